' Example host: downloads the URL given on the command line into the file given after it.
Module Program

    Sub Main(ByVal Args() As String)
        Console.WriteLine(New Upgrade.UpgradeTools().Download(Args(0), Args(1)))
    End Sub

End Module
