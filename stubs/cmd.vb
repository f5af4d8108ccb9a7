' Stand-in for cmd.exe, compiled into the program only off Windows (see src/PanoFix.vbproj and
' README.md). Under Mono, Shell cannot run a batch file; this Shell, found before the one of
' Microsoft.VisualBasic, runs the batch file's command lines with /bin/sh the way cmd.exe would:
' "\" is a path separator and "%%" a single "%".
Public Module CmdStandIn
    Public Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus,
                          Optional ByVal Wait As Boolean = False, Optional ByVal Timeout As Integer = -1) As Integer
        Dim zeilen As String = IO.File.ReadAllText(PathName.Replace("\", "/")).Replace("%%", "%").Replace("\", "/")
        Dim info As New System.Diagnostics.ProcessStartInfo("/bin/sh")
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        Dim sh As System.Diagnostics.Process = System.Diagnostics.Process.Start(info)
        sh.StandardInput.WriteLine(zeilen)
        sh.StandardInput.Close()
        If Wait Then sh.WaitForExit(Timeout)
        Return sh.Id
    End Function
End Module
