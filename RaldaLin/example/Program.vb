' Example host: shows a SecurityControl for the score given on the command line.
Module Program

    Sub Main(ByVal Args() As String)
        Dim Form As New Form()
        Dim Control As New RaldaLin.SecurityControl()
        Form.Controls.Add(Control)
        Control.SetLevel(CInt(Args(0)))
        Console.WriteLine(Control.GetLevel())
        Application.Run(Form)
    End Sub

End Module
