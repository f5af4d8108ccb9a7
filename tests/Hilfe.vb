' Test helpers: a form started as the program starts it, panoramas made by the tests, and calls
' of the form's private event handlers.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Hilfe
    Public ReadOnly Ordner As String = IO.Path.Combine(IO.Path.GetTempPath(), "panofix-tests")
    Public ReadOnly ExifTool As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/exiftool.exe"))
    Const Schluessel As String = "Software\SymeRio\PanoramaFixer"

    ''' <summary>Settings in the registry as the settings tab leaves them, then the form shown.</summary>
    Function NeueForm(Optional ByVal sprache As Integer = 0) As PanoFix.Form1
        IO.Directory.CreateDirectory(Ordner)
        Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Schluessel)
            k.SetValue("ExifToolLocation", ExifTool)
            k.SetValue("ExifBatchName", Ordner & "\exiftool.bat")
            k.SetValue("ExifTextName", Ordner & "\exiftool.txt")
            k.SetValue("Language", sprache)
            k.SetValue("MyName", "Kim Tester")
            k.SetValue("MainFormWidth", 660)
        End Using
        Dim f As New PanoFix.Form1()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' A JPEG panorama: sky above, ground below, the border at height / 2 + amplitude x sin(x + phase),
    ''' a red block at the left edge, tagged by exiftool with the given arguments.
    ''' </summary>
    Function Panorama(ByVal breit As Integer, ByVal hoch As Integer, ByVal amplitude As Double, ByVal phase As Double, ByVal tags As String) As String
        Dim name As String = IO.Path.Combine(Ordner, Guid.NewGuid().ToString("N") & ".jpg")
        Using b As New Bitmap(breit, hoch), g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.FromArgb(120, 170, 230))
            For x As Integer = 0 To breit - 1
                Dim y As Integer = CInt(hoch / 2 + amplitude * Math.Sin(2 * Math.PI * x / breit + phase * Math.PI / 180))
                g.FillRectangle(New SolidBrush(Color.FromArgb(60, 90, 40)), x, y, 1, hoch - y)
            Next
            g.FillRectangle(Brushes.Red, 0, hoch * 6 \ 10, breit \ 20, hoch \ 10)
            b.Save(name, Imaging.ImageFormat.Jpeg)
        End Using
        If tags <> "" Then Exif("-q -overwrite_original " & tags & " """ & name & """")
        Return name
    End Function

    Function Exif(ByVal args As String) As String
        Dim info As New Diagnostics.ProcessStartInfo(ExifTool, args)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Diagnostics.Process = Diagnostics.Process.Start(info)
            Dim aus As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return aus
        End Using
    End Function

    ''' <summary>What Button1_Click does once its dialog has given the file name.</summary>
    Sub Laden(ByVal f As PanoFix.Form1, ByVal name As String)
        f.fina = name
        f.horiz(0) = -1
        Aufruf(f, "reload")
    End Sub

    Function Aufruf(ByVal f As PanoFix.Form1, ByVal methode As String, ParamArray args() As Object) As Object
        Return GetType(PanoFix.Form1).GetMethod(methode, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(f, args)
    End Function

    Sub Klick(ByVal f As PanoFix.Form1, ByVal methode As String)
        Aufruf(f, methode, f, EventArgs.Empty)
    End Sub

    Sub Maus(ByVal f As PanoFix.Form1, ByVal methode As String, ByVal x As Integer, ByVal y As Integer)
        Aufruf(f, methode, f, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub
End Module
