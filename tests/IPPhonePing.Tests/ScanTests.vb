Imports System.IO

''' <summary>
''' Scan a range, Cancel Scan and Save, against the IP phone stand-in on 127.0.0.1 to 127.0.0.3.
''' </summary>
Public Class ScanTests
    Implements IClassFixture(Of PhoneStandIn)

    ''' <summary>
    ''' The four switch boxes add the Switch Name, Switch IP, Switch Port and Switch Port Speed
    ''' columns to the heading and to each row.
    ''' </summary>
    <Fact>
    Public Sub Scan_ListsEachPhoneInTheCheckedColumns()
        RunOnUiThread(Sub()
                          Dim objForm As IPPhonePing.frmIPPhonePing = MainWindow()
                          objForm.Show()
                          SetRange(objForm, "127.0.0.1", "127.0.0.3")
                          objForm.chkSwitch.Checked = True
                          objForm.chkSwitchIP.Checked = True
                          objForm.chkSwitchPort.Checked = True
                          objForm.chkSwitchSpeed.Checked = True
                          ' Closing the Save As dialog that ends the scan lets PerformClick
                          ' return; the list records that exactly one dialog opened.
                          Dim asDialogs As List(Of String) = WhenDialogOpens(Sub(f) f.Close())
                          objForm.btnGetXML.PerformClick()

                          ' Item 0 is the heading; the phone rows follow in the order the ping
                          ' replies arrive, which varies, so they are sorted before the
                          ' comparison.
                          Dim asLines As List(Of String) = objForm.lstFixedAssets.Items.Cast(Of String).ToList()
                          Assert.Equal(4, asLines.Count)
                          Assert.Equal("IP Address     Phone DN     Serial No.   MAC Address   Model No. Switch Name Switch IP     Switch PortSwitch Port Speed ", asLines(0))
                          Assert.Equal({"127.0.0.1      4001         inm10010001  001a2b3c4d01  cp-7960g  sw-floor1   192.0.2.11    fastethernet0/1100 full          ",
                                        "127.0.0.2      4002         inm10020002  001a2b3c4d02  cp-7940g  sw-floor2   192.0.2.12    fastethernet0/710 half           ",
                                        "127.0.0.3      4003         fch10030003  001a2b3c4d03  cp-7912g                                                        "},
                                       asLines.Skip(1).OrderBy(Function(s) s))
                          Assert.Equal("Scan Complete", objForm.txtLog.Text)
                          Assert.Equal({"Save As"}, asDialogs)
                      End Sub)
    End Sub

    <Fact>
    Public Sub Scan_WalksOverTheEndOfTheFourthOctet()
        RunOnUiThread(Sub()
                          Dim objForm As IPPhonePing.frmIPPhonePing = MainWindow()
                          objForm.Show()
                          SetRange(objForm, "127.0.0.254", "127.0.1.1")
                          WhenDialogOpens(Sub(f) f.Close())
                          objForm.btnGetXML.PerformClick()

                          ' asReturn holds the addresses found in the walk; it is sorted because
                          ' the replies arrive in any order.
                          Assert.Equal({"127.0.0.254", "127.0.0.255", "127.0.1.0", "127.0.1.1"}, objForm.asReturn.Cast(Of String).OrderBy(Function(s) s))
                      End Sub)
    End Sub

    ''' <summary>
    ''' Calls the parsing functions directly, so this test needs neither the window thread nor the
    ''' phone stub.
    ''' </summary>
    <Fact>
    Public Sub PageParsing_ReadsEachRecordAndStopsAtOneWithoutATag()
        ' {0} marks each record with its number, so the result shows which records were read.
        Dim sRecord As String = "<deviceinformation><macaddress>m{0}</macaddress><hostname>h</hostname><phonedn>d{0}</phonedn><apploadid>a</apploadid>" &
                                "<bootloadid>b</bootloadid><serialnumber>s{0}</serialnumber><modelnumber>n</modelnumber></deviceinformation>"
        ' Records 1 and 2 are complete, record 3 has only macaddress, and record 4 is complete
        ' again; only 1 and 2 are expected, so parsing ends at the first record missing a tag
        ' rather than skipping it.
        Dim alRecords As ArrayList = IPPhonePing.mAssignment.g_sStripXML(String.Format(sRecord, 1) & String.Format(sRecord, 2) & "<deviceinformation><macaddress>m3</macaddress></deviceinformation>" & String.Format(sRecord, 4),
                                                                         "<deviceinformation>", "</deviceinformation>")
        ' The first port record has no portspeed, so by the same rule nothing is read, not even
        ' the complete second record.
        Dim alPorts As ArrayList = IPPhonePing.mAssignment.g_sStripPortXML("<portinformation><deviceid>a</deviceid><ipaddress>i</ipaddress><port>p</port></portinformation>" &
                                                                           "<portinformation><deviceid>b</deviceid><ipaddress>j</ipaddress><port>q</port><portspeed>s</portspeed></portinformation>",
                                                                           "<portinformation>", "</portinformation>")

        Assert.Equal({"d1/s1", "d2/s2"}, alRecords.Cast(Of IPPhonePing.mAssignment.structXMLFile).Select(Function(r) r.sPhoneDN & "/" & r.sSerialNumber))
        Assert.Empty(alPorts)
    End Sub

    ''' <summary>
    ''' A non-number in the third box must turn only that box red, log the message and ping nothing.
    ''' </summary>
    <Fact>
    Public Sub InvalidRange_TurnsTheBoxRedAndPingsNothing()
        RunOnUiThread(Sub()
                          Dim objForm As IPPhonePing.frmIPPhonePing = MainWindow()
                          objForm.Show()
                          SetRange(objForm, "127.0.0.1", "127.0.0.3")
                          objForm.txt3rd.Text = "x"
                          Dim asDialogs As List(Of String) = WhenDialogOpens(Sub(f) f.Close())
                          objForm.btnGetXML.PerformClick()

                          Assert.Equal(Color.Red, objForm.txt3rd.BackColor)
                          Assert.NotEqual(Color.Red, objForm.txt4th.BackColor)
                          Assert.Equal("Invalid IP Address Range", objForm.txtLog.Text)
                          Assert.Empty(objForm.asReturn)
                          ' The single dialog seen is not Save As, so no save follows an invalid
                          ' range.
                          Assert.Equal(1, asDialogs.Count)
                          Assert.NotEqual("Save As", asDialogs(0))
                      End Sub)
    End Sub

    <Fact>
    Public Sub CancelScan_StopsTheWalkOrTheReadsWithoutTheSaveDialog()
        RunOnUiThread(Sub()
                          Dim objForm As IPPhonePing.frmIPPhonePing = MainWindow()
                          objForm.Show()
                          SetRange(objForm, "127.0.0.1", "127.0.0.3")
                          Dim asDialogs As List(Of String) = WhenDialogOpens(Sub(f) f.Close())
                          ' Handled by the scan's first message pump, in the walk of the range.
                          objForm.BeginInvoke(New Action(AddressOf objForm.btnStop.PerformClick))
                          objForm.btnGetXML.PerformClick()

                          Assert.Equal("Scan Cancelled", objForm.txtLog.Text)
                          Assert.DoesNotContain("127.0.0.3", objForm.asReturn.Cast(Of String))

                          ' Using disposes the timer after the second scan, so it cannot click
                          ' Cancel Scan later in the test.
                          Using objTimer As New System.Windows.Forms.Timer With {.Interval = 1}
                              ' Clicks Cancel Scan once the first phone is listed, at the message pump after its read.
                              AddHandler objTimer.Tick, Sub() If objForm.lstFixedAssets.Items.Count > 0 Then objForm.btnStop.PerformClick()
                              objTimer.Start()
                              objForm.btnGetXML.PerformClick()
                          End Using

                          ' Two items: the heading and the one phone listed before the stop.
                          Assert.Equal(2, objForm.lstFixedAssets.Items.Count)
                          ' Neither cancelled scan opened Save As, so the armed timer never found
                          ' a dialog.
                          Assert.Empty(asDialogs)
                      End Sub)
    End Sub

    <Fact>
    Public Sub StartScanning_DuringAScanStartsNoSecondOne()
        RunOnUiThread(Sub()
                          Dim objForm As IPPhonePing.frmIPPhonePing = MainWindow()
                          Dim asDialogs As New List(Of String)
                          Dim answer As Action(Of Form) = Nothing
                          ' answer re-arms WhenDialogOpens after each window, so every modal
                          ' window is recorded, not only the first.
                          answer = Sub(f)
                                       asDialogs.Add(f.Text)
                                       f.Close()
                                       WhenDialogOpens(answer)
                                   End Sub
                          objForm.Show()
                          SetRange(objForm, "127.0.0.1", "127.0.0.3")
                          WhenDialogOpens(answer)
                          ' This queued second click runs inside the first scan's message pumping;
                          ' the asserts show that it starts no scan: one heading and three phones,
                          ' one Save As, and the button enabled again.
                          objForm.BeginInvoke(New Action(AddressOf objForm.btnGetXML.PerformClick))
                          objForm.btnGetXML.PerformClick()
                          ' Handles any messages still queued, such as the second click, before
                          ' the asserts.
                          Application.DoEvents()

                          Assert.Equal(4, objForm.lstFixedAssets.Items.Count)
                          Assert.Equal({"Save As"}, asDialogs)
                          Assert.True(objForm.btnGetXML.Enabled)
                      End Sub)
    End Sub

    <Fact>
    Public Sub Save_KeepsTheHeadingWhenTheLastAddressIsNoPhone()
        RunOnUiThread(Sub()
                          Dim objForm As IPPhonePing.frmIPPhonePing = MainWindow()
                          objForm.Show()
                          objForm.asReturn.AddRange({"127.0.0.2", "127.0.0.4"})
                          WhenDialogOpens(Sub(f) f.Close())
                          objForm.getInfo()

                          ' Both outputs keep the heading even though the last address gave
                          ' nothing.
                          Assert.Contains("<TABLE BORDER>" & vbCrLf & "<td><B>IP Address</B></td>", objForm.sPageText)
                          Assert.StartsWith("IP Address,Phone DN,Serial No,MAC Address,Model No," & vbCrLf & "127.0.0.2,", objForm.sCSVText)
                      End Sub)
    End Sub

    <Fact>
    Public Sub Save_WritesTheHtmlPageForTheFirstFilterAndTheCsvTextForTheSecond()
        RunOnUiThread(Sub()
                          Dim objForm As IPPhonePing.frmIPPhonePing = MainWindow()
                          ' Full paths inside the per-test temporary working folder that
                          ' RunOnUiThread sets.
                          Dim sHTMLFile As String = Path.GetFullPath("phones.html")
                          Dim sCSVFile As String = Path.GetFullPath("phones.csv")
                          objForm.Show()
                          SetRange(objForm, "127.0.0.2", "127.0.0.2")
                          ' Filter 1 saves the page after the scan; File > Save then opens the
                          ' dialog again, and filter 2 saves the CSV text of the same scan.
                          WhenDialogOpens(Sub(f) SaveAs(f, 1, sHTMLFile))
                          objForm.btnGetXML.PerformClick()
                          WhenDialogOpens(Sub(f) SaveAs(f, 2, sCSVFile))
                          objForm.SaveToolStripMenuItem.PerformClick()

                          Dim sHTML As String = File.ReadAllText(sHTMLFile)
                          Assert.StartsWith("<HTML><HEAD><TITLE>", sHTML)
                          Assert.Contains("<td><B>IP Address</B></td><td><B>Phone DN</B></td><td><B>Serial No</B></td><td><B>MAC Address</B></td><td><B>Model No</B></td>" &
                                          "<TR><td>127.0.0.2</td><td>4002</td><td>inm10020002</td><td>001a2b3c4d02</td><td>cp-7940g</td>", sHTML)
                          Assert.Contains("Grand Total: 1", sHTML)
                          ' Each CSV line ends with a comma and CRLF, and the text ends with one
                          ' more CRLF.
                          Assert.Equal("IP Address,Phone DN,Serial No,MAC Address,Model No," & vbCrLf &
                                       "127.0.0.2,4002,inm10020002,001a2b3c4d02,cp-7940g," & vbCrLf & vbCrLf, File.ReadAllText(sCSVFile))
                      End Sub)
    End Sub
End Class
