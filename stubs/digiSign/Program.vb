' Stand-in for the signing application (digiSign.exe) that the launcher unpacks and starts: it
' prints the arguments it was started with, and ends.
Module Program
    Sub Main(args As String())
        Console.WriteLine("digiSign started with: " & String.Join(" ", args))
    End Sub
End Module
