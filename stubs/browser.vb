' Stand-in for the web browser, compiled into the program only off Windows (see
' src/PanoFix.vbproj and README.md). Mono cannot hand an address to a browser here, so this
' Process, found before System.Diagnostics.Process, prints the address on standard output.
Public Class Process
    Public Shared Sub Start(ByVal address As String)
        Console.WriteLine(address)
    End Sub
End Class
