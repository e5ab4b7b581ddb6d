Imports System.IO

''' <summary>
''' Start, Previous searches and Exit: the history of the last three ranges.
''' </summary>
Public Class HistoryTests

    ''' <summary>
    ''' Three ranges as start and end pairs; the first pair is the one the main window shows on
    ''' lbl1.
    ''' </summary>
    Private ReadOnly asHistory As String() = {"127.0.1.1", "127.0.1.9", "127.0.2.1", "127.0.2.9", "127.0.3.1", "127.0.3.9"}

    <Fact>
    Public Sub Start_ShowsTheLastThreeRangesOfTheHistoryFile()
        RunOnUiThread(Sub()
                          WriteHistory(asHistory)
                          MainWindow().Show()

                          Assert.Equal("127.0.1.1  -->  127.0.1.9", MainWindow().lbl1.Text)
                          Assert.Equal("127.0.2.1  -->  127.0.2.9", MainWindow().lbl2.Text)
                          Assert.Equal("127.0.3.1  -->  127.0.3.9", MainWindow().lbl3.Text)
                      End Sub)
    End Sub

    ''' <summary>
    ''' With no history file, the program creates an empty one, each label shows only the arrow, and
    ''' choosing rad1 copies those empty ends into the boxes.
    ''' </summary>
    <Fact>
    Public Sub Start_WithoutHistoryCreatesTheFileAndShowsEmptyRangesThatRad1Fills()
        RunOnUiThread(Sub()
                          MainWindow().Show()
                          MainWindow().rad1.Checked = True

                          Assert.Equal("  -->  ", MainWindow().lbl1.Text)
                          Assert.Equal("", MainWindow().txt1st.Text & MainWindow().txt8th.Text)
                          Assert.Equal("", File.ReadAllText(HistoryFile))
                      End Sub)
    End Sub

    <Fact>
    Public Sub History_ThatCannotBeWrittenLeavesTheStartAndTheExitButtonWorking()
        RunOnUiThread(Sub()
                          ' A folder in the file's place: its creation and writing are denied.
                          Directory.CreateDirectory(HistoryFile)
                          Dim objForm As IPPhonePing.frmIPPhonePing = MainWindow()
                          objForm.Show()
                          ' Loading still completes, with empty ranges, when the history file
                          ' cannot be created.
                          Assert.Equal("  -->  ", objForm.lbl1.Text)

                          ' Exit still closes the form even though writing the history fails.
                          objForm.btnExit.PerformClick()
                          Assert.True(objForm.IsDisposed)
                      End Sub)
    End Sub

    <Fact>
    Public Sub ExitButton_WritesTheRangesThatTheNextStartShowsAndRad2Fills()
        RunOnUiThread(Sub()
                          Dim objForm As IPPhonePing.frmIPPhonePing = StartAndScanARange()
                          objForm.btnExit.PerformClick()

                          Assert.True(objForm.IsDisposed)
                          Assert.Equal({"127.0.0.1", "127.0.0.1", "127.0.1.1", "127.0.1.9", "127.0.2.1", "127.0.2.9"}, File.ReadAllLines(HistoryFile))

                          ' The old form is disposed, so MainWindow now gives a new default
                          ' instance, which reads the file again.
                          objForm = MainWindow()
                          objForm.Show()
                          Assert.Equal("127.0.0.1  -->  127.0.0.1", objForm.lbl1.Text)
                          ' rad2 picks the second range in the file, which was lbl1's range before
                          ' the scan.
                          objForm.rad2.Checked = True
                          Assert.Equal({"127", "0", "1", "1", "127", "0", "1", "9"},
                                       {objForm.txt1st.Text, objForm.txt2nd.Text, objForm.txt3rd.Text, objForm.txt4th.Text,
                                        objForm.txt5th.Text, objForm.txt6th.Text, objForm.txt7th.Text, objForm.txt8th.Text})
                      End Sub)
    End Sub

    <Fact>
    Public Sub FileExit_ClosesWithoutWritingTheHistory()
        RunOnUiThread(Sub()
                          Dim objForm As IPPhonePing.frmIPPhonePing = StartAndScanARange()
                          objForm.ExitToolStripMenuItem.PerformClick()

                          Assert.True(objForm.IsDisposed)
                          ' File > Exit leaves the file exactly as WriteHistory wrote it.
                          Assert.Equal(asHistory, File.ReadAllLines(HistoryFile))
                      End Sub)
    End Sub

    ''' <summary>
    ''' Starts with asHistory in the history file, and records the range 127.0.0.1 to 127.0.0.1 by a
    ''' scan whose save dialog is closed.
    ''' </summary>
    Private Function StartAndScanARange() As IPPhonePing.frmIPPhonePing
        WriteHistory(asHistory)
        Dim objForm As IPPhonePing.frmIPPhonePing = MainWindow()
        objForm.Show()
        ' A one-address range keeps the scan short.
        SetRange(objForm, "127.0.0.1", "127.0.0.1")
        ' Armed before the click, since PerformClick does not return until the modal Save As
        ' dialog that ends the scan is closed.
        WhenDialogOpens(Sub(f) f.Close())
        objForm.btnGetXML.PerformClick()
        Return objForm
    End Function
End Class
