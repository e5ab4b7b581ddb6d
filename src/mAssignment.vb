Imports System.IO
Imports System.Net

Module mAssignment

    ''' <summary>
    ''' One device record parsed from a phone's XML page. sErrorMessage is reset to "" for every tag
    ''' read.
    ''' </summary>
    Structure structXMLFile
        Dim sMACAddress As String
        Dim sHostName As String
        Dim sPhoneDN As String
        Dim sAppLoadID As String
        Dim sBootLoadID As String
        Dim sSerialNumber As String
        Dim sModelNumber As String
        Dim sErrorMessage As String
    End Structure

    Structure structXMLPorts
        Dim sSwitchName As String
        Dim sSwitchPort As String
        Dim sSwitchIP As String
        Dim sSwitchSpeed As String
        Dim sErrorMessage As String
    End Structure

    ''' <summary>
    ''' Splits lowercased phone XML into one structXMLFile per sStartTag found. Each record's seven
    ''' fields are looked up in sTags order, each searched from llNextTag up to the record's sEndTag,
    ''' so a tag that the record lacks is not taken from a later record. Any exception,
    ''' such as a missing tag making Substring fail, ends parsing silently and the records gathered
    ''' so far are returned.
    ''' </summary>
    Function g_sStripXML(ByVal sXMLText As String, ByVal sStartTag As String, ByVal sEndTag As String) As ArrayList
        Dim llNextTag As Integer
        Dim llEnd As Integer
        Dim llStart As Integer
        Dim llTextLength As Integer  ' how long is the text between the any two tags
        Dim lsTextBetweenTags As String
        Dim lh As Integer
        Dim sTags() As String

        Dim uStruct As structXMLFile
        Dim lsTag As String
        Dim alRecords As ArrayList
        Dim llArrayElement As Integer  ' for each box found one Array element is added

        Dim lsEndTag As String
        Dim llRecordEnd As Integer
        '---------------------
        alRecords = New ArrayList

        ' Tags are lowercase because g_sGetXMLFile lowercases the page, so these only match text
        ' that went through it.
        sTags = New String() {"macaddress>", "hostname>", "phonedn>", "apploadid>", "bootloadid>", "serialnumber>", "modelnumber>"}

        Try
            Do While sXMLText.IndexOf(sStartTag, llNextTag) <> -1  'look for the next occurens of the tag.
                ' when search text was found insert data into alRecords

                'll = lo: lh = hi --> Count
                lh = 0
                llRecordEnd = sXMLText.IndexOf(sEndTag, llNextTag)
                For Each lsTag In sTags

                    ' lh follows the For Each position, so lsTag is rebuilt as the opening tag for
                    ' the same entry.
                    lsTag = "<" & sTags(lh)
                    lsEndTag = "</" & sTags(lh)
                    llStart = sXMLText.IndexOf(lsTag, llNextTag, llRecordEnd - llNextTag)
                    ' The closing tag is searched from the opening tag, so it must come after it.
                    llEnd = sXMLText.IndexOf(lsEndTag, llStart)

                    ' Example: "<hostname>SEP1</hostname>" at llStart 0 gives llEnd 14, and 14 - 0
                    ' - 10 = 4 characters.
                    llTextLength = llEnd - llStart - lsTag.Length

                    uStruct.sErrorMessage = ""

                    lsTextBetweenTags = sXMLText.Substring(llStart + lsTag.Length, llTextLength)

                    Select Case lsTag
                        Case "<macaddress>"
                            uStruct.sMACAddress = lsTextBetweenTags
                        Case "<hostname>"
                            uStruct.sHostName = lsTextBetweenTags
                        Case "<phonedn>"
                            uStruct.sPhoneDN = lsTextBetweenTags
                        Case "<apploadid>"
                            uStruct.sAppLoadID = lsTextBetweenTags
                        Case "<bootloadid>"
                            uStruct.sBootLoadID = lsTextBetweenTags
                        Case "<serialnumber>"
                            uStruct.sSerialNumber = lsTextBetweenTags
                        Case "<modelnumber>"
                            uStruct.sModelNumber = lsTextBetweenTags
                        Case Else
                            uStruct.sErrorMessage = lsTag & " Is not a valid Tag. Please check your XML File and try again"
                            Exit For
                    End Select

                    lh = lh + 1

                Next 'next tag

                ' uStruct is a structure, so the list gets a boxed copy and reusing uStruct for
                ' the next record leaves stored ones unchanged.
                alRecords.Insert(llArrayElement, uStruct) ' add found criteria to alRecords
                llArrayElement = llArrayElement + 1

                ' The next record is searched one character past the end tag found here.
                llNextTag = sXMLText.IndexOf(sEndTag, llNextTag + 1)
                llNextTag = llNextTag + 1
            Loop
        Catch ex As Exception

        End Try

        g_sStripXML = alRecords

    End Function

    ''' <summary>
    ''' Same scan as g_sStripXML, filling structXMLPorts with the switch name, IP, port and speed
    ''' from each record.
    ''' </summary>
    Function g_sStripPortXML(ByVal sXMLText As String, ByVal sStartTag As String, ByVal sEndTag As String) As ArrayList
        Dim llNextTag As Integer
        Dim llEnd As Integer
        Dim llStart As Integer
        Dim llTextLength As Integer  ' how long is the text between the any two tags
        Dim lsTextBetweenTags As String
        Dim lh As Integer
        Dim sTags() As String

        Dim uStruct As structXMLPorts
        Dim lsTag As String
        Dim alRecords As ArrayList
        Dim llArrayElement As Integer  ' for each box found one Array element is added

        Dim lsEndTag As String
        Dim llRecordEnd As Integer
        '---------------------
        alRecords = New ArrayList


        ' The same tag order applies here: each tag is searched from the record start up to its end.
        sTags = New String() {"deviceid>", "ipaddress>", "port>", "portspeed>"}

        Try
            Do While sXMLText.IndexOf(sStartTag, llNextTag) <> -1  'look for the next occurens of the tag.
                ' when search text was found insert data into alRecords

                'll = lo: lh = hi --> Count
                lh = 0
                llRecordEnd = sXMLText.IndexOf(sEndTag, llNextTag)
                For Each lsTag In sTags

                    lsTag = "<" & sTags(lh)
                    lsEndTag = "</" & sTags(lh)
                    llStart = sXMLText.IndexOf(lsTag, llNextTag, llRecordEnd - llNextTag)
                    llEnd = sXMLText.IndexOf(lsEndTag, llStart)

                    llTextLength = llEnd - llStart - lsTag.Length

                    uStruct.sErrorMessage = ""

                    lsTextBetweenTags = sXMLText.Substring(llStart + lsTag.Length, llTextLength)

                    Select Case lsTag
                        Case "<deviceid>"
                            uStruct.sSwitchName = lsTextBetweenTags
                        Case "<ipaddress>"
                            uStruct.sSwitchIP = lsTextBetweenTags
                        Case "<port>"
                            uStruct.sSwitchPort = lsTextBetweenTags
                        Case "<portspeed>"
                            uStruct.sSwitchSpeed = lsTextBetweenTags
                        Case Else
                            uStruct.sErrorMessage = lsTag & " Is not a valid Tag. Please check your XML File and try again"
                            Exit For
                    End Select

                    lh = lh + 1

                Next 'next tag

                alRecords.Insert(llArrayElement, uStruct) ' add found criteria to alRecords
                llArrayElement = llArrayElement + 1

                llNextTag = sXMLText.IndexOf(sEndTag, llNextTag + 1)
                llNextTag = llNextTag + 1
            Loop
        Catch ex As Exception

        End Try

        g_sStripPortXML = alRecords

    End Function


    ''' <summary>
    ''' Downloads the page as ASCII text and lowercases it, so returned values such as host names
    ''' come back in lowercase. On any error the function returns Nothing.
    ''' </summary>
    Function g_sGetXMLFile(sFileLocation As String) As String

        Try
            Dim strContent As String
            Dim objHTTP As WebClient
            Dim BytesOfContent As Byte()

            objHTTP = New WebClient

            BytesOfContent = objHTTP.DownloadData(sFileLocation)
            strContent = (System.Text.Encoding.ASCII.GetString(BytesOfContent))
            strContent = strContent.ToLower
            g_sGetXMLFile = strContent

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Returns the whole file, or Nothing on error with the message in ErrInfo.
    ''' </summary>
    Function GetFileContents(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
        Dim strContents As String
        Dim objReader As StreamReader

        Try
            objReader = New StreamReader(FullPath)

            strContents = objReader.ReadToEnd()

            objReader.Close()

            Return strContents

        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Overwrites FullPath. Returns True only if both the write and the close succeeded.
    ''' </summary>
    Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objReader As StreamWriter

        Try
            objReader = New StreamWriter(FullPath)
            objReader.Write(strData)
            objReader.Close()
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try

        Return bAns
    End Function

    ''' <summary>
    ''' Returns six entries, index 0 to 5. Lines are read in groups of six, so with more than six
    ''' lines a later group overwrites earlier slots. Slots past the end of the file stay Nothing,
    ''' and every slot is Nothing when the file or folder is only being created or cannot be.
    ''' </summary>
    Function ReadFile()
        Dim fOpenFile As System.IO.StreamReader
        Dim fCreateFile As System.IO.StreamWriter
        Dim sPreviousSearches(5) As String
        Dim i As Integer

        ' A folder that cannot be created, read or written, such as one under Program Files for a
        ' user who is not an administrator, leaves the history empty.
        Try
            ' check to see if the directory exists.
            If System.IO.Directory.Exists("C:\Program Files\SerialGrabber\") = True Then
                ' if the directory exists, check to see if a textfile with the list of previous searches exists
                If System.IO.File.Exists("C:\Program Files\SerialGrabber\SearchListing.txt") = True Then
                    'if the file does exist then load sPreviousSearches with its contents
                    ' load file
                    fOpenFile = System.IO.File.OpenText("C:\Program Files\SerialGrabber\SearchListing.txt")
                    ' read file      
                    While fOpenFile.Peek <> -1
                        ' ReadLine gives Nothing once the file has run out mid-group.
                        For i = 0 To 5
                            sPreviousSearches(i) = fOpenFile.ReadLine
                        Next
                    End While

                    fOpenFile.Close()
                Else
                    ' if the file does not exist, create the file
                    fCreateFile = File.CreateText("C:\Program Files\SerialGrabber\SearchListing.txt")
                    fCreateFile.Close()
                End If

            Else
                ' if the directory does not exists, create the directory and the file
                System.IO.Directory.CreateDirectory("C:\Program Files\SerialGrabber\")
                fCreateFile = File.CreateText("C:\Program Files\SerialGrabber\SearchListing.txt")
                fCreateFile.Close()
            End If
        Catch ex As Exception
        End Try
        Return sPreviousSearches
    End Function

    ''' <summary>
    ''' Rewrites the list file with exactly six lines. The array needs at least six elements, and
    ''' the folder has to exist, which ReadFile ensures.
    ''' </summary>
    Function WriteFile(sPreviousSearches() As String)
        Dim fCreateFile As System.IO.StreamWriter

        ' Where the file cannot be written, the history is not kept.
        Try
            fCreateFile = File.CreateText("C:\Program Files\SerialGrabber\SearchListing.txt")
            fCreateFile.WriteLine(sPreviousSearches(0))
            fCreateFile.WriteLine(sPreviousSearches(1))
            fCreateFile.WriteLine(sPreviousSearches(2))
            fCreateFile.WriteLine(sPreviousSearches(3))
            fCreateFile.WriteLine(sPreviousSearches(4))
            fCreateFile.WriteLine(sPreviousSearches(5))
            fCreateFile.Close()
        Catch ex As Exception
        End Try
    End Function


End Module
