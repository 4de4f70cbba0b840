' Usage: CreateRSSExample.exe PATH SERVER - writes a new menu file for SERVER to PATH and prints it.
Module Example
    Sub Main(ByVal args() As String)
        Call New CreateRSS.RSScreater().CreateNew(args(0), args(1))
        Console.WriteLine(IO.File.ReadAllText(args(0)))
    End Sub
End Module
