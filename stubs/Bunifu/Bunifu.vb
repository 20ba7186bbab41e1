' Stand-in for the Bunifu UI control library (Bunifu.Framework.UI), which no registry here serves.
' It holds only the members that BradeMex calls, each done with plain Windows Forms.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Bunifu.Framework.UI

    ''' <summary>A drop-down list that raises onItemSelected when its selection changes.</summary>
    Public Class BunifuDropdown
        Inherits ComboBox

        Public Event onItemSelected As EventHandler

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public Sub AddItem(item As String)
            Items.Add(item)
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public Shadows ReadOnly Property selectedValue As String
            Get
                Return CStr(SelectedItem)
            End Get
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent onItemSelected(Me, e)
        End Sub
    End Class

    ''' <summary>A switch that toggles Value on click, before its Click handlers run.</summary>
    Public Class BunifuSwitch
        Inherits CheckBox

        Public Sub New()
            Appearance = Appearance.Button
        End Sub

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property
    End Class

    ''' <summary>A check box that raises OnChange when it is checked or cleared.</summary>
    Public Class BunifuCheckbox
        Inherits CheckBox

        Public Event OnChange As EventHandler

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent OnChange(Me, e)
        End Sub
    End Class

    ''' <summary>A text box that masks its text when isPassword and raises OnValueChanged.</summary>
    Public Class BunifuMaterialTextbox
        Inherits TextBox

        Public Event OnValueChanged As EventHandler

        Public Property isPassword As Boolean
            Get
                Return UseSystemPasswordChar
            End Get
            Set(value As Boolean)
                UseSystemPasswordChar = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent OnValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>A clickable picture.</summary>
    Public Class BunifuImageButton
        Inherits PictureBox

        Public Property ImageActive As Image
        Public Property Zoom As Integer

        Public Sub New()
            Cursor = Cursors.Hand
        End Sub
    End Class

    ''' <summary>A flat clickable button.</summary>
    Public Class BunifuFlatButton
        Inherits Button

        Public Sub New()
            FlatStyle = FlatStyle.Flat
        End Sub
    End Class

    ''' <summary>Rounds the corners of its target control.</summary>
    Public Class BunifuElipse
        Inherits Component

        Private WithEvents Target As Control
        Public Property ElipseRadius As Integer = 5

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property TargetControl As Control
            Get
                Return Target
            End Get
            Set(value As Control)
                Target = value
                Round()
            End Set
        End Property

        Private Sub Round() Handles Target.Resize
            Dim d As Integer = Math.Max(1, ElipseRadius * 2)
            Dim path As New GraphicsPath()
            path.AddArc(0, 0, d, d, 180, 90)
            path.AddArc(Target.Width - d, 0, d, d, 270, 90)
            path.AddArc(Target.Width - d, Target.Height - d, d, d, 0, 90)
            path.AddArc(0, Target.Height - d, d, d, 90, 90)
            path.CloseFigure()
            Target.Region = New Region(path)
        End Sub
    End Class

    ''' <summary>Moves the form of its target control while the target is dragged.</summary>
    Public Class BunifuDragControl
        Inherits Component

        Private WithEvents Target As Control
        Private Grip As Point
        Public Property Fixed As Boolean
        Public Property Horizontal As Boolean = True
        Public Property Vertical As Boolean = True

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property TargetControl As Control
            Get
                Return Target
            End Get
            Set(value As Control)
                Target = value
            End Set
        End Property

        Private Sub Target_MouseDown(sender As Object, e As MouseEventArgs) Handles Target.MouseDown
            Grip = e.Location
        End Sub

        Private Sub Target_MouseMove(sender As Object, e As MouseEventArgs) Handles Target.MouseMove
            If e.Button <> MouseButtons.Left Then Return
            Dim form As Form = Target.FindForm()
            Dim x As Integer = If(Horizontal, e.X - Grip.X, 0)
            Dim y As Integer = If(Vertical, e.Y - Grip.Y, 0)
            form.Location = New Point(form.Left + x, form.Top + y)
        End Sub
    End Class

End Namespace
