' The first tab's helpers and Speichern.
Public Class MetadatenTests
    Function Browser(ByVal f As PanoFix.Form1, ByVal methode As String) As String
        ' What the button hands to the browser (its stand-in prints the address).
        Dim aus As New IO.StringWriter()
        Dim vorher As IO.TextWriter = Console.Out
        Console.SetOut(aus)
        Klick(f, methode)
        ' The old writer goes back before the result is read, so output from later tests is not
        ' swallowed.
        Console.SetOut(vorher)
        Return aus.ToString().Trim()
    End Function

    <Fact>
    Public Sub ToggleButtonsSwitchThereAndBack()
        Dim f As PanoFix.Form1 = NeueForm()
        ' The tags are written before loading, so the first Button3 click replaces them with the
        ' preset and the second must restore the loaded values.
        Laden(f, Panorama(800, 400, 0, 0, "-Make=Canon ""-Model=EOS 5"""))
        Klick(f, "Button3_Click")
        Assert.Equal("RICOH", f.TextBoxMak.Text)
        Assert.Equal("RICOH THETA S", f.TextBoxMod.Text)
        Klick(f, "Button3_Click")
        Assert.Equal("Canon", f.TextBoxMak.Text)
        Assert.Equal("EOS 5", f.TextBoxMod.Text)

        ' Button5 alternates between the name that NeueForm stored in the settings and an empty
        ' box.
        Klick(f, "Button5_Click")
        Assert.Equal("Kim Tester", f.TextBoxArtist.Text)
        Klick(f, "Button5_Click")
        Assert.Equal("", f.TextBoxArtist.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub GoogleMapsGetsThePositionWithSouthAndWestNegative()
        Dim f As PanoFix.Form1 = NeueForm()
        ' N and E give positive numbers in the address; changing only the Ref boxes to S and W
        ' must flip both signs without reloading.
        Laden(f, Panorama(800, 400, 0, 0, "-GPSLatitude=52.520094 -GPSLatitudeRef=N -GPSLongitude=13.410139 -GPSLongitudeRef=E"))
        Assert.Contains("52.520094,13.410139", Browser(f, "Button4_Click"))
        f.TextBoxLatR.Text = "S"
        f.TextBoxLonR.Text = "W"
        Assert.Contains("-52.520094,-13.410139", Browser(f, "Button4_Click"))
        Assert.Equal("https://exiftool.org/", Browser(f, "Button51_Click"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SpeichernWritesTheFixedPanoramaAtFullSizeWithTheEditedTags()
        Dim f As PanoFix.Form1 = NeueForm()
        Dim quelle As String = Panorama(1600, 800, 40, 30, "-Make=Canon ""-Model=EOS 5"" -GPSLatitude=52.520094 -GPSLatitudeRef=N " &
              "-GPSLongitude=13.410139 -GPSLongitudeRef=E -GPSAltitude=34.5 ""-DateTimeOriginal=2024:06:01 18:30:00""")
        Laden(f, quelle)
        ' Dragging right by a quarter of the shown width moves the picture a quarter round, so at
        ' full size the red block starts at 400 and is checked at 440 instead of 40.
        Dim breit As Integer = f.picmap(1).Width
        Maus(f, "PictureBox1_MouseDown", 100, 100)
        Maus(f, "PictureBox1_MouseMove", 100 + breit \ 4, 100)
        ' Blue is halved, so the sky's 230 comes out near 115, which the check expects to be
        ' between 110 and 120.
        f.vaeri.bl = 0.5
        Klick(f, "TabPage3_Enter")
        Klick(f, "Button6_Click")
        Klick(f, "Button7_Click")
        ' With TrackBar1 at 80, the cap covers at least the checked row 40 across the full width.
        f.TrackBar1.Value = 80
        Klick(f, "TabPage4_Enter")
        Klick(f, "Button3_Click")
        Klick(f, "Button5_Click")
        f.TextBoxLatR.Text = "S"
        Dim ziel As String = IO.Path.Combine(Ordner, Guid.NewGuid().ToString("N") & "_fix.jpg")
        ' The file is written at the loaded size, not at the shown width, with the horizon
        ' correction and the shift scaled up.
        f.speichern(ziel)

        Using b As New Bitmap(ziel)
            Assert.Equal(1600, b.Width)
            Assert.Equal(800, b.Height)
            ' The red block moved a quarter round; the sky has less blue.
            Assert.True(b.GetPixel(400 + 40, 520).R > 200 And b.GetPixel(40, 520).R < 150)
            Assert.InRange(CInt(b.GetPixel(800, 300).B), 110, 120)
            ' The horizon straightened at full size: sky just above the middle, ground just below.
            For x As Integer = 0 To 1599 Step 100
                Assert.True(b.GetPixel(x, 390).B > 100 And b.GetPixel(x, 410).B < 60, "column " & x)
            Next
            ' The sky cap over the top fifth, from edge to edge.
            For Each x As Integer In {0, 800, 1599}
                Assert.True(Math.Abs(b.GetPixel(x, 40).R - 127) < 6 And b.GetPixel(x, 40).B > 245, "column " & x)
            Next
        End Using
        ' Each value is printed alone on its own line, with coordinates to six places. The
        ' latitude keeps its number but takes S from the edited box, and Make, Model and Artist
        ' come from the two toggles.
        Dim tags As String = Exif("-s -s -s -c %.6f -Make -Model -Artist -GPSLatitude -GPSLongitude -GPSAltitude -DateTimeOriginal """ & ziel & """")
        Assert.Equal({"RICOH", "RICOH THETA S", "Kim Tester", "52.520094 S", "13.410139 E", "34.5 m",
                      "2024:06:01 18:30:00"},
                     tags.Trim().Split({vbLf}, StringSplitOptions.None))
        f.Close()
    End Sub
End Class
