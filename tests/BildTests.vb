' Showing and shifting the panorama, the colour sliders, Null and the histogram.
Public Class BildTests
    ''' <summary>The mean colour of a rectangle of a bitmap.</summary>
    Function Mittel(ByVal b As Bitmap, ByVal r As Rectangle) As Color
        Dim rot, gruen, blau As Long
        For x As Integer = r.Left To r.Right - 1
            For y As Integer = r.Top To r.Bottom - 1
                Dim c As Color = b.GetPixel(x, y)
                rot += c.R : gruen += c.G : blau += c.B
            Next
        Next
        Dim n As Integer = r.Width * r.Height
        Return Color.FromArgb(CInt(rot / n), CInt(gruen / n), CInt(blau / n))
    End Function

    Function Rot(ByVal f As PanoFix.Form1) As Integer
        ' Column of the red block's left edge in the shown picture: the first red pixel in its row.
        Dim b As Bitmap = CType(f.PictureBox1.Image, Bitmap)
        Dim y As Integer = b.Height * 65 \ 100
        For x As Integer = 0 To b.Width - 1
            If b.GetPixel(x, y).R > 200 And b.GetPixel(x, y).G < 60 Then Return x
        Next
        Return -1
    End Function

    <Fact>
    Public Sub TheLoadedPanoramaIsShownAndShiftsRoundWithTheMouse()
        Dim f As PanoFix.Form1 = NeueForm()
        Laden(f, Panorama(1600, 800, 0, 0, ""))
        Dim b As Bitmap = CType(f.PictureBox1.Image, Bitmap)
        Assert.Equal(f.PictureBox1.Width - 2, b.Width)
        Assert.Equal(0, Rot(f))
        Nah(Color.FromArgb(120, 170, 230), Mittel(b, New Rectangle(b.Width \ 2, 10, 20, 20)))
        Assert.Equal(Cursors.SizeWE, f.PictureBox1.Cursor)

        Maus(f, "PictureBox1_MouseDown", 300, 100)
        Maus(f, "PictureBox1_MouseMove", 350, 100)
        Maus(f, "PictureBox1_MouseMove", 400, 100)
        Maus(f, "PictureBox1_MouseUp", 400, 100)
        Assert.Equal(100, Rot(f))
        Assert.Equal("Shift = 100", f.LabelShift.Text)
        Maus(f, "PictureBox1_MouseMove", 500, 100) ' button up: no shift
        Assert.Equal(100, Rot(f))

        ' Leftwards past the edge: the block comes in again at the right.
        Maus(f, "PictureBox1_MouseDown", 300, 100)
        Maus(f, "PictureBox1_MouseMove", 100, 100)
        Assert.Equal(b.Width - 100, f.picshift)
        Assert.Equal(b.Width - 100, Rot(f))

        Klick(f, "LabelShift_Click")
        Assert.Equal(0, Rot(f))
        Assert.Equal("Shift = 0", f.LabelShift.Text)
        f.Close()
    End Sub

    Sub Schiebe(ByVal f As PanoFix.Form1, ByVal i As Integer, ByVal va As Integer)
        ' Press on slider i's marker and drag it to the value va.
        Dim s As PanoFix.sliderstr = f.sli(i)
        Maus(f, "PictureBoxSlider_MouseDown", (s.m1 + s.m2) \ 2, s.tp + 20)
        Maus(f, "PictureBoxSlider_MouseMove", s.fl + (100 + va) * (s.fr - s.fl) \ 200, s.tp + 20)
        Maus(f, "PictureBoxSlider_MouseUp", 0, 0)
    End Sub

    <Fact>
    Public Sub SlidersChangeThePictureAsTheirIconsSayAndNullRestoresIt()
        Dim f As PanoFix.Form1 = NeueForm()
        Laden(f, Panorama(800, 400, 0, 0, ""))
        Dim b As Bitmap = CType(f.PictureBox1.Image, Bitmap)
        Dim himmel As New Rectangle(b.Width \ 2, 10, 20, 20)
        Dim vorher As Color = Mittel(b, himmel)

        Schiebe(f, 1, 100)
        Assert.Equal(100, f.sli(1).va)
        Assert.True(f.vaeri.ro > 1)
        Assert.True(f.colorchanged)
        Assert.True(Mittel(b, himmel).R > vorher.R + 30)
        Assert.InRange(CInt(Mittel(b, himmel).B), vorher.B - 2, vorher.B + 2)

        Klick(f, "Button8_Click")
        Assert.Equal(0, f.sli(1).va)
        Nah(vorher, Mittel(b, himmel))

        Schiebe(f, 4, -100) ' saturation down: grey
        Dim grau As Color = Mittel(b, himmel)
        Assert.True(Math.Abs(CInt(grau.R) - grau.B) < 5)

        Klick(f, "Button8_Click")
        Schiebe(f, 5, 50) ' brightness up
        Assert.True(Mittel(b, himmel).G > vorher.G + 20)

        Klick(f, "Button8_Click")
        Schiebe(f, 6, 100) ' contrast up: the light sky lighter
        Assert.True(Mittel(b, himmel).B > vorher.B + 10)

        Klick(f, "Button8_Click")
        Schiebe(f, 7, 100) ' gamma: mid-tones lighter, the ends kept
        Assert.True(Mittel(b, himmel).R > vorher.R + 20)
        Assert.True(f.vaeri.ga > 0)

        ' A slider is clamped at its end.
        Schiebe(f, 2, 300)
        Assert.Equal(100, f.sli(2).va)
        f.Close()
    End Sub

    <Fact>
    Public Sub TheHistogramHasItsPeaksAtThePicturesValues()
        Dim f As PanoFix.Form1 = NeueForm()
        Laden(f, Panorama(800, 400, 0, 0, ""))
        Klick(f, "Button9_Click")
        Assert.True(f.Timer1.Enabled)
        Klick(f, "Timer1_Tick")
        ' Sky brightness (120 + 170 + 230) / 3 = 173, ground (60 + 90 + 40) / 3 = 63: the tallest
        ' bars, stretched to the box height, stand there.
        Dim h As Bitmap = f.picmap(6)
        Assert.InRange(Spitze(h, 130, 256), 171, 177)
        Assert.InRange(Spitze(h, 1, 129), 61, 67)
        Assert.True(Hoehe(h, Spitze(h, 1, 256)) > 250)
        Assert.True(Hoehe(h, 120) < 3)

        Klick(f, "Button9_Click") ' red, green and blue apiece
        Klick(f, "Timer1_Tick")
        Assert.InRange(Spitze(h, 200, 256), 228, 234)
        Assert.True(Hoehe(h, 174) < 3)

        Klick(f, "Button9_Click")
        Assert.Equal(0, f.histo.hi)
        Assert.False(f.Timer1.Enabled)
        f.Close()
    End Sub

    Function Spitze(ByVal h As Bitmap, ByVal von As Integer, ByVal bis As Integer) As Integer
        ' The column of the tallest bar from von to bis.
        Spitze = von
        For x As Integer = von To bis
            If Hoehe(h, x) > Hoehe(h, Spitze) Then Spitze = x
        Next
    End Function

    Sub Nah(ByVal erwartet As Color, ByVal c As Color)
        ' Equal but for what JPEG changes.
        Assert.InRange(CInt(c.R), erwartet.R - 3, erwartet.R + 3)
        Assert.InRange(CInt(c.G), erwartet.G - 3, erwartet.G + 3)
        Assert.InRange(CInt(c.B), erwartet.B - 3, erwartet.B + 3)
    End Sub

    Function Hoehe(ByVal h As Bitmap, ByVal x As Integer) As Integer
        ' Height of the bar in column x of the histogram box, counting opaque dark pixels.
        Dim n As Integer
        For y As Integer = 1 To 256
            Dim c As Color = h.GetPixel(x, y)
            If CInt(c.R) + c.G + c.B < 400 Then n += 1
        Next
        Return n
    End Function
End Class
