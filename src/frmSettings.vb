''' <summary>
''' The settings dialog: it edits the values that Form1 reads when it connects. TextBox5 and
''' pingholder hold "True" or "False"; TextBox3 and TextBox4 the custom proxy.
''' </summary>
Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Private ServerProxyCheck As New CheckBox With {.Text = "Use the server as the custom proxy", .Location = New Point(12, 12), .AutoSize = True}
    Private ProxyHostLabel As New Label With {.Text = "Custom proxy host", .Location = New Point(12, 42), .AutoSize = True}
    Private ProxyHostBox As New TextBox With {.Location = New Point(130, 39), .Width = 150}
    Private ProxyPortLabel As New Label With {.Text = "Custom proxy port", .Location = New Point(12, 72), .AutoSize = True}
    Private ProxyPortBox As New TextBox With {.Location = New Point(130, 69), .Width = 60}
    Private KeepAliveCheck As New CheckBox With {.Text = "Keep-alive ping once connected", .Location = New Point(12, 100), .AutoSize = True}
    Private WithEvents SaveButton As New Button With {.Text = "Save", .Location = New Point(124, 132)}
    Private CancelSettingsButton As New Button With {.Text = "Cancel", .Location = New Point(205, 132), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Settings"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(295, 168)
        Me.CancelButton = CancelSettingsButton
        Me.Controls.AddRange({ServerProxyCheck, ProxyHostLabel, ProxyHostBox, ProxyPortLabel, ProxyPortBox, KeepAliveCheck, SaveButton, CancelSettingsButton})
    End Sub

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ServerProxyCheck.Checked = Form1.TextBox5.Text = "True"
        ProxyHostBox.Text = Form1.TextBox3.Text
        ProxyPortBox.Text = Form1.TextBox4.Text
        KeepAliveCheck.Checked = Form1.pingholder.Text = "True"
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Form1.TextBox5.Text = ServerProxyCheck.Checked.ToString()
        Form1.TextBox3.Text = ProxyHostBox.Text
        Form1.TextBox4.Text = ProxyPortBox.Text
        Form1.pingholder.Text = KeepAliveCheck.Checked.ToString()
        DialogResult = DialogResult.OK
    End Sub
End Class
