' A COM client's part: creates Miridor.RegCheck by its ProgId and launches the check.
Module Program
    Sub Main(args As String())
        Dim check = CreateObject("Miridor.RegCheck")
        check.Test()
        Console.WriteLine(check.LaunchCheck(args(0), args(1), args(2)))
        Console.WriteLine(check.mdvInit)
    End Sub
End Module
