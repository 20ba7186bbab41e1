''' <summary>
''' The program's own themed controls, in their plainest working form.
''' </summary>
Public Class ButtonBlue
    Inherits Button

    Public Sub New()
        FlatStyle = FlatStyle.Flat
        BackColor = Color.SteelBlue
        ForeColor = Color.White
    End Sub
End Class

Public Class ChromeCheckbox
    Inherits CheckBox
End Class

Public Class TxtBox
    Inherits TextBox
End Class
