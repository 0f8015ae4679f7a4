' Stand-in for the default browser, which these machines lack: the help dialog opens an address in
' it through the shell, and this program only prints the address it was opened with.
Module Browser
    Sub Main(args As String())
        System.Console.WriteLine("Browser stand-in: opening " & String.Join(" ", args))
    End Sub
End Module
