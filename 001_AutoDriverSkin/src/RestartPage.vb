''' <summary>
''' Shown by InstallWindow when one-key install has finished. The drivers take effect only after
''' Windows restarts, so the page offers to restart now or to close and restart later. 002's build
''' takes this same file.
''' </summary>
Public Class RestartPage
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Restart_Button As System.Windows.Forms.Button
    Friend WithEvents Later_Button As System.Windows.Forms.Button

    Public Sub New()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Restart_Button = New System.Windows.Forms.Button()
        Me.Later_Button = New System.Windows.Forms.Button()
        ' Layout is suspended while the controls are configured and added. ResumeLayout(False) and
        ' then PerformLayout at the end apply one layout pass instead of one per property change.
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.DarkTurquoise
        Me.Label1.Location = New System.Drawing.Point(30, 30)
        Me.Label1.Name = "Label1"
        ' vbCrLf splits the message into two lines, and AutoSize lets the label grow to fit both
        ' from its 30,30 origin.
        Me.Label1.Text = "The drivers are installed." & vbCrLf & "Windows must restart to finish the installation."
        '
        'Restart_Button
        '
        Me.Restart_Button.Location = New System.Drawing.Point(30, 90)
        Me.Restart_Button.Name = "Restart_Button"
        Me.Restart_Button.Size = New System.Drawing.Size(140, 30)
        Me.Restart_Button.Text = "Restart Now"
        '
        'Later_Button
        '
        Me.Later_Button.Location = New System.Drawing.Point(190, 90)
        Me.Later_Button.Name = "Later_Button"
        Me.Later_Button.Size = New System.Drawing.Size(140, 30)
        Me.Later_Button.Text = "Restart Later"
        '
        'RestartPage
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        ' At 380 by 150 the client area holds both 140-pixel buttons side by side: one spans x 30
        ' to 170, the other 190 to 330, each at y 90 to 120.
        Me.ClientSize = New System.Drawing.Size(380, 150)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Restart_Button)
        Me.Controls.Add(Me.Later_Button)
        ' FixedToolWindow gives a frame that cannot be resized, with a small title bar and no
        ' minimize or maximize button.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "RestartPage"
        Me.Text = "Restart"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub Restart_Button_Click(sender As Object, e As EventArgs) Handles Restart_Button.Click
        ' -r asks Windows to restart and -t 0 sets a zero-second delay. Process.Start returns
        ' without waiting, and no Try here catches a failure to launch the tool.
        Process.Start("shutdown.exe", "-r -t 0")
    End Sub

    Private Sub Later_Button_Click(sender As Object, e As EventArgs) Handles Later_Button.Click
        Me.Close()
    End Sub
End Class
