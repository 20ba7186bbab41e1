''' <summary>
''' The notification window: after Show, lbl shows a text in a colour, and the window hides itself
''' a few seconds later.
''' </summary>
Public Class frm_notification
    Inherits System.Windows.Forms.Form

    Private WithEvents Message As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Private WithEvents HideTimer As New Timer With {.Interval = 3000}

    Public Sub New()
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.StartPosition = FormStartPosition.Manual
        Me.BackColor = Color.FromArgb(48, 48, 48)
        Me.Size = New Size(280, 50)
        Me.Controls.Add(Message)
    End Sub

    Public Sub lbl(color As Color, text As String)
        Message.ForeColor = color
        Message.Text = text
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Location = New Point(area.Right - Width - 10, area.Bottom - Height - 10)
        HideTimer.Stop()
        HideTimer.Start()
    End Sub

    Private Sub HideTimer_Tick(sender As Object, e As EventArgs) Handles HideTimer.Tick
        HideTimer.Stop()
        Hide()
    End Sub
End Class
