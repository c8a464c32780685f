' Stand-in for Internet Explorer, a browser that is not here: it prints the address it was asked to
' open.
Module IEXPLORE
    Sub Main(ByVal args As String())
        System.Console.WriteLine("IEXPLORE " & String.Join(" ", args))
    End Sub
End Module
