' Stand-in for RegAsm.exe: there is no COM here to register an assembly into, so it only reports
' what it was asked to register and whether that file is there.
Module RegAsm
    Function Main(ByVal args() As String) As Integer
        If args.Length = 0 Then
            Console.Error.WriteLine("RegAsm stand-in: no assembly given")
            Return 1
        End If
        Console.WriteLine("RegAsm stand-in: register " & String.Join(" ", args) & If(IO.File.Exists(args(0)), "", " (not found)"))
        Return If(IO.File.Exists(args(0)), 0, 1)
    End Function
End Module
