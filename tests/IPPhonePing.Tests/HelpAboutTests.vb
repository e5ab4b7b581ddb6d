''' <summary>
''' Help > Help and Help > About, clicked on the main window's menu.
''' </summary>
Public Class HelpAboutTests

    ''' <summary>
    ''' The menu handler has to show the My.Forms default instance of frmHelp, because that is the
    ''' instance checked here; the text check ties this test to the help wording.
    ''' </summary>
    <Fact>
    Public Sub HelpMenu_OpensTheHelpWindow()
        RunOnUiThread(Sub()
                          MainWindow().Show()
                          MainWindow().HelpToolStripMenuItem1.PerformClick()

                          Dim objHelp As IPPhonePing.frmHelp = IPPhonePing.My.MyProject.Forms.frmHelp
                          Assert.True(objHelp.Visible)
                          Assert.Contains("Click Start Scanning.", objHelp.txtHelp.Text)
                      End Sub)
    End Sub

    <Fact>
    Public Sub AboutMenu_OpensTheAboutWindow()
        RunOnUiThread(Sub()
                          MainWindow().Show()
                          MainWindow().AboutToolStripMenuItem.PerformClick()

                          ' frmAbout_Load fills both labels from My.Application.Info, so these
                          ' literals follow the assembly's title and version, not anything set on
                          ' the form itself.
                          Dim objAbout As IPPhonePing.frmAbout = IPPhonePing.My.MyProject.Forms.frmAbout
                          Assert.True(objAbout.Visible)
                          Assert.Equal("IPPhonePing", objAbout.lblTitle.Text)
                          Assert.Equal("Version 1.0.0.0", objAbout.lblVersion.Text)
                          Assert.NotNull(objAbout.pic7940.Image)
                      End Sub)
    End Sub
End Class
