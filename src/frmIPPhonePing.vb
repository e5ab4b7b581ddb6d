Imports System.IO

''' <summary>
''' This is the main form. It checks the eight octet boxes, walks the range, fetches
''' DeviceInformationX and PortInformationX for each address in asReturn, and builds the list box
''' lines plus the HTML and CSV text for saving.
''' </summary>
Public Class frmIPPhonePing
    Private g_iCounter As Integer
    Private sCurrentIPAddress As String
    Public sPreviousSearches As String()
    Public sWords(3) As String
    Public g_sStartDeviceTag As String = "<deviceinformation>"
    Public g_sEndDeviceTag As String = "</deviceinformation>"
    Public g_sStartPortTag As String = "<portinformation>"
    Public g_sEndPortTag As String = "</portinformation>"
    Dim g_asList_Array As New ArrayList
    Dim g_asPortList_Array As New ArrayList
    Public asReturn As New ArrayList
    Public g_sXMLText As String
    Public g_sPortXMLText As String
    ''' <summary>
    ''' bStop is set by the Cancel handlers, read by PingHosts and getInfo, and reset at each start.
    ''' </summary>
    Public bStop As Boolean
    Public sPageText As String
    Public sCSVText As String
    Dim bValidRange As Boolean = True

    ''' <summary>
    ''' The list and the address results are cleared on each start, so every scan begins from an
    ''' empty asReturn.
    ''' </summary>
    Private Sub btnGetXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetXML.Click
        Try
            ' Start Scanning stays disabled until this scan ends, so no second scan starts inside it.
            btnGetXML.Enabled = False
            lstFixedAssets.Items.Clear()
            asReturn.Clear()
            bStop = False
            bValidRange = True

            getPinger()
            ' getInfo only reads the addresses that are already in asReturn when it starts. This
            ' two second wait keeps the window pumping messages before that point.
            Pause(2)
            If bValidRange = False Then Exit Sub

            getInfo()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            btnGetXML.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' This busy-waits for intSecs seconds while processing window messages. Pause(2) started at
    ''' 10:00:00 returns at 10:00:02 or just after.
    ''' </summary>
    Private Sub Pause(ByVal intSecs As Integer)
        Dim dteEnd As Date
        dteEnd = DateAdd("s", intSecs, Now())

        Do While Now < dteEnd
            ' Clicks are handled during the wait, so Cancel Scan can set bStop. Start Scanning is
            ' disabled until the scan ends.
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub

    Public Sub getPinger()
        Dim i1st As Integer
        Dim i2nd As Integer
        Dim i3rd As Integer
        Dim i4th As Integer
        Dim i5th As Integer
        Dim i6th As Integer
        Dim i7th As Integer
        Dim i8th As Integer

        Dim s1st As String = txt1st.Text
        Dim s2nd As String = txt2nd.Text
        Dim s3rd As String = txt3rd.Text
        Dim s4th As String = txt4th.Text
        Dim s5th As String = txt5th.Text
        Dim s6th As String = txt6th.Text
        Dim s7th As String = txt7th.Text
        Dim s8th As String = txt8th.Text

        ' Text that is not a number from 0 to 255 is rejected. Every box is checked, so all the
        ' bad boxes turn red at once.
        If IsNumeric(s1st) AndAlso s1st >= 0 AndAlso s1st <= 255 Then
            i1st = s1st
        Else
            txt1st.BackColor = Color.Red
            bValidRange = False
        End If

        If IsNumeric(s2nd) AndAlso s2nd >= 0 AndAlso s2nd <= 255 Then
            i2nd = s2nd
        Else
            txt2nd.BackColor = Color.Red
            bValidRange = False
        End If

        If IsNumeric(s3rd) AndAlso s3rd >= 0 AndAlso s3rd <= 255 Then
            i3rd = s3rd
        Else
            txt3rd.BackColor = Color.Red
            bValidRange = False
        End If

        If IsNumeric(s4th) AndAlso s4th >= 0 AndAlso s4th <= 255 Then
            i4th = s4th
        Else
            txt4th.BackColor = Color.Red
            bValidRange = False
        End If

        If IsNumeric(s5th) AndAlso s5th >= 0 AndAlso s5th <= 255 Then
            i5th = s5th
        Else
            txt5th.BackColor = Color.Red
            bValidRange = False
        End If

        If IsNumeric(s6th) AndAlso s6th >= 0 AndAlso s6th <= 255 Then
            i6th = s6th
        Else
            txt6th.BackColor = Color.Red
            bValidRange = False
        End If

        If IsNumeric(s7th) AndAlso s7th >= 0 AndAlso s7th <= 255 Then
            i7th = s7th
        Else
            txt7th.BackColor = Color.Red
            bValidRange = False
        End If

        If IsNumeric(s8th) AndAlso s8th >= 0 AndAlso s8th <= 255 Then
            i8th = s8th
        Else
            txt8th.BackColor = Color.Red
            bValidRange = False
        End If

        ' bValidRange must be True on entry: btnGetXML_Click resets it, and this method only ever
        ' clears it. Red boxes stay red until a scan reaches the end of getInfo.
        If bValidRange = False Then
            MessageBox.Show("A number from 0 to 255 must be entered into the highlighted Octet(s). Please try again.")
            txtLog.Text = "Invalid IP Address Range"
        ElseIf bValidRange = True Then
            ' The history is recorded after PingHosts returns, so a range is remembered even if
            ' the scan was cancelled.
            PingHosts(i1st, i2nd, i3rd, i4th, i5th, i6th, i7th, i8th)

            'Remember the searches
            sPreviousSearches(5) = sPreviousSearches(3)
            ' Together with the line above, this moves the middle pair into the oldest slots (4,
            ' 5) and drops the oldest pair. sPreviousSearches holds three start/end pairs: (0, 1)
            ' newest, then (2, 3), then (4, 5).
            sPreviousSearches(4) = sPreviousSearches(2)
            sPreviousSearches(3) = sPreviousSearches(1)
            sPreviousSearches(2) = sPreviousSearches(0)
            ' The addresses are stored as dotted strings so SplitStringIntoWords can split them
            ' back into the four boxes.
            sPreviousSearches(1) = i5th & "." & i6th & "." & i7th & "." & i8th
            sPreviousSearches(0) = i1st & "." & i2nd & "." & i3rd & "." & i4th
        End If

    End Sub

    Public Sub getInfo()

        Dim i As Integer
        Dim iCounter As Integer
        Dim sText As String
        Dim sURL As String
        Dim sPortURL As String
        Dim sCSV As String
        Dim sReturn() As String = New String(3) {}
        Dim sHeader() As String = New String(3) {}

        'Reinitialise our string then populate
        g_iCounter = 0

        For i = 0 To asReturn.Count - 1
            If bStop Then Exit For

            ' Both pages are read over plain HTTP on the default port, using the paths below.
            sURL = "http://" & asReturn(i) & "/DeviceInformationX"
            sPortURL = "http://" & asReturn(i) & "/PortInformationX"

            sCurrentIPAddress = asReturn(i)
            g_sXMLText = mAssignment.g_sGetXMLFile(sURL)
            g_sPortXMLText = mAssignment.g_sGetXMLFile(sPortURL)

            sReturn = DisplayValues()
            'sReturn(0) = HTML row
            'sReturn(1) = CSV row
            'sReturn(2) = HTML title
            'sReturn(3) = CSV title
            ' An address without a good record returns no titles, so the last titles returned are kept.
            If sReturn(2) <> "" Then sHeader = sReturn

            sText = sText & sReturn(0) & vbNewLine
            sCSV = sCSV & sReturn(1) & vbNewLine

            ' iCounter counts every address fetched, including those that returned only an error
            ' message, and becomes the Grand Total.
            iCounter = iCounter + 1

            Application.DoEvents()
        Next

        '   Set up to write to HTML/CSV file from here

        '   HTML Page info
        ' put in HTML header for web page
        sPageText = g_sHTMLHeader("Cisco IP Phone Serial Grabber") & vbCrLf
        sPageText = sPageText & "<TABLE BORDER>" & vbCrLf
        ' Put in header line for table
        sPageText = sPageText & sHeader(2)
        sPageText = sPageText & sText & vbCrLf
        'Add Grand total to HTML page
        sPageText = sPageText & vbCrLf & "<TABLE BORDER>Grand Total: " & iCounter & "</TABLE>" & vbCrLf
        sPageText = sPageText & "</TABLE>" & vbCrLf
        'put in HTML footer for web page
        sPageText = sPageText & g_sHTMLFooter() & vbCrLf
        'End HTML Page info

        'CSV Output Data
        'Put in header line for CSV Table
        sCSVText = sHeader(3)
        sCSVText = sCSVText & vbCrLf & sCSV & vbCrLf

        ' A cancelled scan is not offered for saving here, but the built text can still be saved
        ' from File > Save.
        If bStop Then
            'Exit here if stop is clicked
        Else
            SaveTheFile()
        End If

        txtLog.Text = "Scan Complete"
        ' This clears the red highlights left by an earlier invalid attempt.
        txt1st.BackColor = System.Drawing.Color.White
        txt2nd.BackColor = System.Drawing.Color.White
        txt3rd.BackColor = System.Drawing.Color.White
        txt4th.BackColor = System.Drawing.Color.White
        txt5th.BackColor = System.Drawing.Color.White
        txt6th.BackColor = System.Drawing.Color.White
        txt7th.BackColor = System.Drawing.Color.White
        txt8th.BackColor = System.Drawing.Color.White

        If bStop Then txtLog.Text = "Scan Cancelled"
    End Sub

    Public Function DisplayValues() As String()
        Dim i As Integer
        Dim sMACAddress As String
        Dim sModelNumber As String
        Dim sPhoneDN As String
        Dim sSerialNumber As String
        Dim iRecords As Integer
        Dim sArray As String()
        Dim sTitle As String
        Dim sDetail As String
        Dim sDetailCSV As String

        Dim sSwitchName As String = ""
        Dim sSwitchPort As String = ""
        Dim sSwitchIP As String = ""
        Dim sSwitchSpeed As String = ""

        Dim sHTMLTitle As String
        Dim sDetailHTML As String
        Dim sCSVTitle As String

        'Reinitialise our string 
        ReDim sArray(3)

        g_asList_Array = mAssignment.g_sStripXML(g_sXMLText, g_sStartDeviceTag, g_sEndDeviceTag)
        g_asPortList_Array = mAssignment.g_sStripPortXML(g_sPortXMLText, g_sStartPortTag, g_sEndPortTag)

        Try
            'Load into an array
            iRecords = g_asList_Array.Count
            Do While i <> iRecords
                Dim structXMLFile As mAssignment.structXMLFile = CType(g_asList_Array(i), mAssignment.structXMLFile)

                If structXMLFile.sErrorMessage <> "" Then
                    lstFixedAssets.Items.Add(structXMLFile.sErrorMessage)
                Else
                    '*****Get our Port Information*****
                    If g_asPortList_Array.Count <> 0 Then
                        ' Port record i is paired with device record i. When the port list is
                        ' non-empty, it must have an entry for every device index; otherwise the
                        ' cast or index throws, and the Catch below returns sArray as filled so
                        ' far. An empty port list leaves the four switch fields as empty strings.
                        Dim structXMLPorts As mAssignment.structXMLPorts = CType(g_asPortList_Array(i), mAssignment.structXMLPorts)
                        sSwitchName = structXMLPorts.sSwitchName
                        sSwitchPort = structXMLPorts.sSwitchPort
                        sSwitchIP = structXMLPorts.sSwitchIP
                        sSwitchSpeed = structXMLPorts.sSwitchSpeed
                    End If

                    sMACAddress = structXMLFile.sMACAddress
                    sModelNumber = structXMLFile.sModelNumber
                    sPhoneDN = structXMLFile.sPhoneDN
                    sSerialNumber = structXMLFile.sSerialNumber

                    If chkIPAddress.Checked = True Then
                        sTitle = "IP Address".PadRight(15)
                        ' The padded widths line up under the heading only because the list box
                        ' uses the fixed-width Courier New font. 15 characters fits the longest
                        ' dotted address, 255.255.255.255. PadRight never truncates, so a longer
                        ' value pushes the later columns right.
                        sDetail = sCurrentIPAddress.PadRight(15)
                        sHTMLTitle = "<td><B>IP Address</B></td>"
                        sDetailHTML = "<td>" & HtmlText(sCurrentIPAddress) & "</td>"
                        sCSVTitle = "IP Address,"
                        ' CSV fields are written unquoted and each is followed by a comma, so the
                        ' header and every row end with a trailing comma.
                        sDetailCSV = sCurrentIPAddress & ","
                    End If

                    If chkPhoneDN.Checked = True Then
                        sTitle = sTitle & "Phone DN".PadRight(13)
                        sDetail = sDetail & sPhoneDN.PadRight(13)
                        sHTMLTitle = sHTMLTitle & "<td><B>Phone DN</B></td>"
                        sDetailHTML = sDetailHTML & "<td>" & HtmlText(sPhoneDN) & "</td>"
                        sCSVTitle = sCSVTitle & "Phone DN,"
                        sDetailCSV = sDetailCSV & sPhoneDN & ","
                    End If

                    If chkSerialNo.Checked = True Then
                        sTitle = sTitle & "Serial No.".PadRight(13)
                        sDetail = sDetail & sSerialNumber.PadRight(13)
                        sHTMLTitle = sHTMLTitle & "<td><B>Serial No</B></td>"
                        sDetailHTML = sDetailHTML & "<td>" & HtmlText(sSerialNumber) & "</td>"
                        sCSVTitle = sCSVTitle & "Serial No,"
                        sDetailCSV = sDetailCSV & sSerialNumber & ","
                    End If

                    If chkMAC.Checked = True Then
                        sTitle = sTitle & "MAC Address".PadRight(14)
                        sDetail = sDetail & sMACAddress.PadRight(14)
                        sHTMLTitle = sHTMLTitle & "<td><B>MAC Address</B></td>"
                        sDetailHTML = sDetailHTML & "<td>" & HtmlText(sMACAddress) & "</td>"
                        sCSVTitle = sCSVTitle & "MAC Address,"
                        sDetailCSV = sDetailCSV & sMACAddress & ","
                    End If

                    If chkModelNo.Checked = True Then
                        sTitle = sTitle & "Model No.".PadRight(10)
                        sDetail = sDetail & sModelNumber.PadRight(10)
                        sHTMLTitle = sHTMLTitle & "<td><B>Model No</B></td>"
                        sDetailHTML = sDetailHTML & "<td>" & HtmlText(sModelNumber) & "</td>"
                        sCSVTitle = sCSVTitle & "Model No,"
                        sDetailCSV = sDetailCSV & sModelNumber & ","
                    End If

                    If chkSwitch.Checked = True Then
                        sTitle = sTitle & "Switch Name".PadRight(12)
                        sDetail = sDetail & sSwitchName.PadRight(12)
                        sHTMLTitle = sHTMLTitle & "<td><B>Switch Name</B></td>"
                        sDetailHTML = sDetailHTML & "<td>" & HtmlText(sSwitchName) & "</td>"
                        sCSVTitle = sCSVTitle & "Switch Name,"
                        sDetailCSV = sDetailCSV & sSwitchName & ","
                    End If

                    If chkSwitchIP.Checked = True Then
                        sTitle = sTitle & "Switch IP".PadRight(14)
                        sDetail = sDetail & sSwitchIP.PadRight(14)
                        sHTMLTitle = sHTMLTitle & "<td><B>Switch IP</B></td>"
                        sDetailHTML = sDetailHTML & "<td>" & HtmlText(sSwitchIP) & "</td>"
                        sCSVTitle = sCSVTitle & "Switch IP,"
                        sDetailCSV = sDetailCSV & sSwitchIP & ","
                    End If

                    If chkSwitchPort.Checked = True Then
                        sTitle = sTitle & "Switch Port".PadRight(10)
                        sDetail = sDetail & sSwitchPort.PadRight(10)
                        sHTMLTitle = sHTMLTitle & "<td><B>Switch Port</B></td>"
                        sDetailHTML = sDetailHTML & "<td>" & HtmlText(sSwitchPort) & "</td>"
                        sCSVTitle = sCSVTitle & "Switch Port,"
                        sDetailCSV = sDetailCSV & sSwitchPort & ","
                    End If

                    If chkSwitchSpeed.Checked = True Then
                        sTitle = sTitle & "Switch Port Speed".PadRight(18)
                        sDetail = sDetail & sSwitchSpeed.PadRight(18)
                        sHTMLTitle = sHTMLTitle & "<td><B>Switch Port Speed</B></td>"
                        sDetailHTML = sDetailHTML & "<td>" & HtmlText(sSwitchSpeed) & "</td>"
                        sCSVTitle = sCSVTitle & "Switch Port Speed,"
                        sDetailCSV = sDetailCSV & sSwitchSpeed & ","
                    End If

                    ' getInfo resets g_iCounter to 0 before the first address, so the heading line
                    ' goes into the list box once per scan, above the first good record.
                    If g_iCounter = 0 Then
                        lstFixedAssets.Items.Add(sTitle)
                        g_iCounter = g_iCounter + 1
                    End If

                    lstFixedAssets.Items.Add(sDetail)
                    ' sArray is overwritten for each good record, so only the last one on the page
                    ' is returned, while every record is added to the list box. Error records add
                    ' nothing to sArray.
                    sArray(0) = "<TR>" & sDetailHTML & "</TR>"
                    sArray(1) = sDetailCSV
                    sArray(2) = sHTMLTitle
                    sArray(3) = sCSVTitle

                    g_iCounter = g_iCounter + 1
                End If

                i = i + 1
            Loop

        Catch ex As Exception

        End Try

        Return sArray

    End Function

    Private Function g_sHTMLHeader(ByVal sTitleNameA As String) As String
        Dim sHTMLFormat As String
        sHTMLFormat = "<HTML><HEAD><TITLE>" & sTitleNameA & "</TITLE></HEAD><BODY>"
        sHTMLFormat = sHTMLFormat & "<H1>" & sTitleNameA & "</H1><HR>"
        Return sHTMLFormat
    End Function

    Private Function g_sHTMLFooter() As String
        Dim sHTMLFormat As String
        sHTMLFormat = ("</BODY></HTML>")
        Return sHTMLFormat
    End Function

    Private Function HtmlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        ' The ampersand is replaced first so the entities added by the later replacements are not
        ' escaped again. For example, "<" becomes "&lt;", not "&amp;lt;".
        Return sValue.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace("'", "&#39;")
    End Function


    Public Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        bStop = True
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' write last searches out if we exit app by exit button
        mAssignment.WriteFile(sPreviousSearches)
        Me.Close()
    End Sub

    Private Sub brnExit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bStop = True
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        frmHelp.Show()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveTheFile()
    End Sub

    Public Sub SaveTheFile()
        Dim sTitle As String
        Dim objWriter As StreamWriter
        sTitle = "SerialGrabber"
        Try
            With SaveFile
                .FileName = sTitle
                .Filter = "HTML File Format (*.html)|*.html|CSV File Format (*.csv)|*.csv|All files (*.*)|*.*"

                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    sTitle = .FileName
                    objWriter = New StreamWriter(sTitle)

                    ' FilterIndex is 1-based and follows the Filter order. With "All files" (3)
                    ' neither branch runs, and the file, already created or overwritten by
                    ' StreamWriter, stays empty.
                    If .FilterIndex = 2 Then 'If csv was selected in dialog box
                        'This is where the CSV file gets written out
                        objWriter.Write(sCSVText)
                    ElseIf .FilterIndex = 1 Then 'If html was selected in dialog box
                        'This is where the HTML page gets written out
                        objWriter.Write(sPageText)
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' objWriter stays Nothing when the dialog is cancelled.
            If Not objWriter Is Nothing Then
                objWriter.Close()
            End If
        End Try
    End Sub


    Private Sub PingHosts(ByVal i1st As Integer, ByVal i2nd As Integer, ByVal i3rd As Integer, ByVal i4th As Integer, _
                            ByVal i5th As Integer, ByVal i6th As Integer, ByVal i7th As Integer, ByVal i8th As Integer)
        Dim bPingReply As Boolean = True

        Try
            While bPingReply And Not bStop
                sCurrentIPAddress = i1st & "." & i2nd & "." & i3rd & "." & i4th

                Dim clsAsync As New clsPingASync(sCurrentIPAddress)

                If i1st >= i5th And i2nd >= i6th And i3rd >= i7th And i4th >= i8th Then bPingReply = False
                If i4th >= 255 And i3rd >= 255 And i2nd >= 255 And i1st >= 255 Then
                    bPingReply = False
                ElseIf i4th >= 255 And i3rd >= 255 And i2nd >= 255 Then
                    i1st = i1st + 1
                    i2nd = 0
                    i3rd = 0
                    i4th = 0
                ElseIf i4th >= 255 And i3rd >= 255 Then
                    i2nd = i2nd + 1
                    i3rd = 0
                    i4th = 0
                ElseIf i4th >= 255 Then
                    i3rd = i3rd + 1
                    i4th = 0
                Else
                    i4th = i4th + 1
                End If

                ' This lets Cancel Scan set bStop; the loop then ends before the next address.
                Application.DoEvents()

                g_iCounter = g_iCounter + 1
            End While
        Catch ex As Exception
            'Handle the exception
            Dim sInner As String = ""
            If ex.InnerException IsNot Nothing Then sInner = ex.InnerException.ToString
            MessageBox.Show(ex.Message & vbCrLf & sInner, "Button3_Click")
        End Try
    End Sub

    Public Sub getValidIPs(ByVal sTemp As String)
        ' Addresses are fetched in the order they are added here, and duplicates are not removed.
        asReturn.Add(sTemp)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        getInfo()
    End Sub

    Private Sub frmIPPhonePing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This is to populate the form with the last three IP addresses searched in txt file
        sPreviousSearches = mAssignment.ReadFile()
        lbl1.Text = sPreviousSearches(0) & "  -->  " & sPreviousSearches(1)
        lbl2.Text = sPreviousSearches(2) & "  -->  " & sPreviousSearches(3)
        lbl3.Text = sPreviousSearches(4) & "  -->  " & sPreviousSearches(5)
    End Sub

    ''' <summary>
    ''' sWords has four slots, so the string must have at most four dot-separated parts or the index
    ''' overflows. Slots past the last part keep their values from the previous call.
    ''' </summary>
    Private Function SplitStringIntoWords(ByVal sPreviousSearches As String) As Integer
        Dim i As Integer
        ' A range not yet in the history is Nothing and is split as "".
        Dim strTemp As String = If(sPreviousSearches, "")
        ' characters to use for splitting include the period .
        Dim chrSplitChars(0) As Char
        chrSplitChars(0) = CChar(".")

        ' Create an array of words by splitting the string
        Dim astrWords As String() = strTemp.Split(chrSplitChars)

        'Populate the array of words
        For i = 0 To UBound(astrWords)
            sWords(i) = astrWords(i)
        Next
    End Function

    Private Sub rad1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad1.CheckedChanged
        ' CheckedChanged also fires when a button is cleared, so the boxes are filled only for the
        ' newly checked one. rad1 reads pair (0, 1), rad2 reads (2, 3) and rad3 reads (4, 5),
        ' matching lbl1 to lbl3.
        If rad1.Checked Then
            'First Address
            SplitStringIntoWords(sPreviousSearches(0))
            txt1st.Text = sWords(0)
            txt2nd.Text = sWords(1)
            txt3rd.Text = sWords(2)
            txt4th.Text = sWords(3)

            'Second Address
            SplitStringIntoWords(sPreviousSearches(1))
            txt5th.Text = sWords(0)
            txt6th.Text = sWords(1)
            txt7th.Text = sWords(2)
            txt8th.Text = sWords(3)
        End If
    End Sub

    Private Sub rad2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad2.CheckedChanged
        If rad2.Checked Then
            'First Address
            SplitStringIntoWords(sPreviousSearches(2))
            txt1st.Text = sWords(0)
            txt2nd.Text = sWords(1)
            txt3rd.Text = sWords(2)
            txt4th.Text = sWords(3)

            'Second Address
            SplitStringIntoWords(sPreviousSearches(3))
            txt5th.Text = sWords(0)
            txt6th.Text = sWords(1)
            txt7th.Text = sWords(2)
            txt8th.Text = sWords(3)
        End If
    End Sub

    Private Sub rad3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad3.CheckedChanged
        If rad3.Checked Then
            'First Address
            SplitStringIntoWords(sPreviousSearches(4))
            txt1st.Text = sWords(0)
            txt2nd.Text = sWords(1)
            txt3rd.Text = sWords(2)
            txt4th.Text = sWords(3)

            'Second Address
            SplitStringIntoWords(sPreviousSearches(5))
            txt5th.Text = sWords(0)
            txt6th.Text = sWords(1)
            txt7th.Text = sWords(2)
            txt8th.Text = sWords(3)
        End If
    End Sub
End Class
