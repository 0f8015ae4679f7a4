' Stand-in for Internet Explorer (IExplore), which is not on these machines: the help dialog starts
' it by name with an address, and this program only prints the address it was asked to open.
Module IExplore
    Sub Main(args As String())
        System.Console.WriteLine("IExplore stand-in: opening " & String.Join(" ", args))
    End Sub
End Module
