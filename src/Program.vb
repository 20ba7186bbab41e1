Module Program
    Sub Main()
        Application.Run(Form1)
    End Sub
End Module
