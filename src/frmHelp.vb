''' <summary>
''' Tells how to use the main window. Opened from Help > Help.
''' </summary>
Public Class frmHelp

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
