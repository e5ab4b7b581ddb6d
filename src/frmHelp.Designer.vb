<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtHelp = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtHelp
        '
        Me.txtHelp.Location = New System.Drawing.Point(12, 12)
        Me.txtHelp.Multiline = True
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ReadOnly = True
        Me.txtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(410, 250)
        Me.txtHelp.TabIndex = 1
        Me.txtHelp.Text = "Enter the start address of the range in the four boxes above ""To"" and the end address in the four boxes below it." & _
            vbCrLf & vbCrLf & "Tick the columns to list. The switch columns (Switch Name, Switch IP Address, Switch Port and Switch Port Speed) are only available for some phone models, Eg. 7940G/7960G." & _
            vbCrLf & vbCrLf & "Click Start Scanning. Every address in the range is pinged, and each IP phone that answers is listed with the chosen columns. Click Cancel Scan to stop the scan." & _
            vbCrLf & vbCrLf & "At the end of a scan, or later with File > Save, save the result as an HTML page or as a CSV file by choosing the file type in the save dialog." & _
            vbCrLf & vbCrLf & "Use Previous Search lists the last three ranges; choose one to fill in the boxes again." & _
            vbCrLf & vbCrLf & "Exit remembers the ranges and closes the program."
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(347, 272)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 307)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtHelp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
