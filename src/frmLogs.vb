' Shows Form1's log text in the vlogs box and keeps the box scrolled to its end. When Form1's
' BunifuDropdown2 is at index 0, 1 or 2, a timer recopies the whole text on every tick; at index 3
' or 4, AddLog appends one line per call instead.
Imports Bunifu.Framework.UI

Public Class frmLogs
    ''' <summary>
    ''' Assigning Text replaces the whole box each tick, so lines appended through AddLog are
    ''' overwritten while the index is 0 to 2.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If (Form1.BunifuDropdown2.selectedIndex = 0) Then
            vlogs.Text = Form1.myLogs.Text
            ' Putting the caret after the last character and then calling ScrollToCaret keeps the
            ' newest entry in view.
            vlogs.SelectionStart = vlogs.Text.Length
            vlogs.ScrollToCaret()
        End If
        If (Form1.BunifuDropdown2.selectedIndex = 1) Then
            vlogs.Text = Form1.myLogs.Text
            vlogs.SelectionStart = vlogs.Text.Length
            vlogs.ScrollToCaret()
        End If
        If (Form1.BunifuDropdown2.selectedIndex = 2) Then
            vlogs.Text = Form1.myLogs.Text
            vlogs.SelectionStart = vlogs.Text.Length
            vlogs.ScrollToCaret()
        End If
    End Sub
    ''' <summary>
    ''' This does nothing unless the index is 3 or 4. Each entry ends with a line feed, Chr(10).
    ''' </summary>
    Public Sub AddLog(log As String)
        If (Form1.BunifuDropdown2.selectedIndex = 3) Then
            vlogs.AppendText(log & Chr(10))
            vlogs.SelectionStart = vlogs.Text.Length
            vlogs.ScrollToCaret()
        End If
        If (Form1.BunifuDropdown2.selectedIndex = 4) Then
            vlogs.AppendText(log & Chr(10))
            vlogs.SelectionStart = vlogs.Text.Length
            vlogs.ScrollToCaret()
        End If
    End Sub

    ''' <summary>
    ''' Hide leaves the form undisposed, so its text survives until it is shown again.
    ''' </summary>
    Private Sub BunifuImageButton1_Click(sender As Object, e As EventArgs) Handles BunifuImageButton1.Click
        Hide()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub FrmLogs_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
