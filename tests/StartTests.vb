' Start, settings, language and loading a panorama with its metadata.
Public Class StartTests
    <Fact>
    Public Sub SettingsComeBackAfterARestartWithTheUiInTheSavedLanguage()
        ' The language, name, position and tool path are changed here and then closed, and a
        ' second form must read all of them back, so they are expected to be stored when the form
        ' closes.
        Dim f As PanoFix.Form1 = NeueForm()
        Assert.Equal("Load", f.Button1Laden.Text)
        Assert.True(f.Button1Laden.Enabled)
        f.LangBox.SelectedIndex = 1
        f.TextBox51Name.Text = "Wella Ria"
        f.Left = 77
        f.exloc = ExifTool
        f.Close()
        ' This form is created without NeueForm so the registry is not rewritten and it reads only
        ' what the first form left.
        Dim g As New PanoFix.Form1()
        g.Show()
        Application.DoEvents()
        Assert.Equal(1, g.LangBox.SelectedIndex)
        Assert.Equal("Laden", g.Button1Laden.Text)
        Assert.Equal("Einstellungen", g.TabPage5.Text)
        Assert.Equal("Wella Ria", g.TextBox51Name.Text)
        ' The Button5 caption follows the name setting, not a fixed text.
        Assert.Equal("Wella Ria", g.Button5WellaRia.Text)
        Assert.Equal(77, g.Left)
        Assert.Equal(ExifTool, g.exloc)
        g.Close()
    End Sub

    <Fact>
    Public Sub LoadingShowsSizeRatioAndMetadata()
        Dim f As PanoFix.Form1 = NeueForm()
        ' 800 by 400 is exactly 2:1, so the ratio is shown in green. The longitude keeps its
        ' number, and W appears only in the Ref box.
        Laden(f, Panorama(800, 400, 0, 0, "-Make=Canon ""-Model=EOS 5"" -GPSLatitude=52.520094 -GPSLatitudeRef=N " &
              "-GPSLongitude=13.410139 -GPSLongitudeRef=W -GPSAltitude=34.5 -GPSAltitudeRef=0 ""-XMP:Rights=(c) Kim Tester 2024, all rights reserved"""))
        Assert.Equal("Size 800 x 400", f.Label1Groesse.Text)
        Assert.Equal("2:1", f.LabelAspectRatio.Text)
        Assert.Equal(Color.ForestGreen, f.LabelAspectRatio.ForeColor)
        Assert.Equal("Canon", f.TextBoxMak.Text)
        Assert.Equal("EOS 5", f.TextBoxMod.Text)
        Assert.Equal("52.520094", f.TextBoxLat.Text)
        Assert.Equal("N", f.TextBoxLatR.Text)
        Assert.Equal("13.410139", f.TextBoxLon.Text)
        Assert.Equal("W", f.TextBoxLonR.Text)
        Assert.Equal("34.5", f.TextBoxHoh.Text)
        Assert.True(f.Button4Google.Enabled)

        ' Laden, then Cancel: the picture, its name and the title stay. The dialog opens in an
        ' empty folder, as Mono's hangs when it is closed while it makes thumbnails.
        Dim name As String = f.fina
        IO.Directory.CreateDirectory(IO.Path.Combine(Ordner, "leer"))
        Environment.CurrentDirectory = IO.Path.Combine(Ordner, "leer")
        ' Button1_Click blocks in its dialog; every 300 ms the timer closes the topmost open form
        ' other than f, which stands in for Cancel.
        Dim zu As New Timer With {.Interval = 300}
        AddHandler zu.Tick, Sub()
                                Dim d As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                If d IsNot f Then d.Close()
                            End Sub
        zu.Start()
        Klick(f, "Button1_Click")
        zu.Stop()
        Assert.Equal(name, f.fina)
        Assert.Equal("PanoFix: " & name, f.Text)

        ' Without a position and not 2:1: the ratio in red, GoogleMaps off, no tag kept from before.
        Laden(f, Panorama(600, 400, 0, 0, ""))
        ' 600 / 400 = 1.5 is not 2:1, so it is shown as a number in red.
        Assert.Equal("1.5", f.LabelAspectRatio.Text)
        Assert.Equal(Color.Red, f.LabelAspectRatio.ForeColor)
        ' Make reads "?" because this file has no tag, which shows nothing is carried over from
        ' the previous picture.
        Assert.Equal("?", f.TextBoxMak.Text)
        Assert.False(f.Button4Google.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub FileAndFolderOfWindowsAndUnixPaths()
        ' file and verz work without showing the form and split at the last "\" or "/", whichever
        ' comes later.
        Dim f As New PanoFix.Form1()
        Assert.Equal("exiftool.exe", f.file("C:\Programme\exiftool.exe"))
        Assert.Equal("C:\Programme", f.verz("C:\Programme\exiftool.exe"))
        Assert.Equal("exiftool.exe", f.file("/work/stubs/exiftool.exe"))
        Assert.Equal("/work/stubs", f.verz("/work/stubs/exiftool.exe"))
        ' With mixed separators the last one counts, so "/work" remains.
        Assert.Equal("/work", f.verz("/work\exiftool.bat"))
        Assert.Equal("exiftool.exe", f.file("exiftool.exe"))
        ' Without any separator, file returns the whole string and verz returns an empty one.
        Assert.Equal("", f.verz("c:"))
    End Sub

    <Fact>
    Public Sub CoordinatesInExifToolsForms()
        Dim f As New PanoFix.Form1()
        ' Degrees, minutes and seconds become 52 + 31/60 + 12.3384/3600 = 52.520094, which is
        ' printed without trailing zeros.
        Assert.Equal("52.520094", f.coord("52 31 12.3384 (52/1 31/1 15423/1250)"))
        Assert.Equal("34.5", f.coord("34.5 (69/2)"))
        Assert.Equal("50", f.coord("50 (300/6)"))
        Assert.Equal("-12.5", f.coord("-12.5 (25/2)"))
        ' 52 + 31/60 + 12/3600 = 52.52 exactly, and 31.2 minutes on the next line also give 0.52.
        Assert.Equal("52.52", f.coord("52 31 12 (52/1 31/1 12/1)"))
        Assert.Equal("52.52", f.coord("52 31.2 0 (52/1 312/10 0/1)"))
        Assert.Equal("-50.5", f.coord("-50.5"))
        ' A value that cannot be read becomes "0".
        Assert.Equal("0", f.coord("?"))
    End Sub
End Class
