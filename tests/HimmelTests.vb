' The sky tab: the ramp in skymap, a colour picked from the picture, Reset.
Public Class HimmelTests
    <Fact>
    Public Sub TheRampFollowsTheTrackBarsAndResetBringsBackTheThinBand()
        Dim f As PanoFix.Form1 = NeueForm()
        Laden(f, Panorama(800, 400, 0, 0, ""))
        Klick(f, "TabPage4_Enter")
        ' Start: only the very top rows.
        Assert.Equal(255, f.skymap.GetPixel(0, 0).A)
        Assert.Equal(0, f.skymap.GetPixel(1, 5).A)

        ' Opaque down to 50 % of the upper half, fading out at 25 %.
        f.TrackBar1.Value = 50
        f.TrackBar2.Value = 25
        Aufruf(f, "TrackBar12_Scroll", f.TrackBar1, EventArgs.Empty)
        Assert.Equal(255, f.skymap.GetPixel(0, 127).A)
        Assert.InRange(CInt(f.skymap.GetPixel(0, 160).A), 100, 155)
        Assert.Equal(0, f.skymap.GetPixel(0, 200).A)
        Assert.Equal(Color.FromArgb(127, 127, 255), Color.FromArgb(f.skymap.GetPixel(0, 0).ToArgb() Or &HFF000000))
        ' The shown picture: the cap over the top quarter, the sky below the fade untouched.
        Dim b As Bitmap = CType(f.PictureBox1.Image, Bitmap)
        Assert.Equal(Color.FromArgb(127, 127, 255).ToArgb(), b.GetPixel(b.Width \ 2, b.Height \ 8).ToArgb())
        Assert.InRange(CInt(b.GetPixel(b.Width \ 2, b.Height * 2 \ 5).B), 227, 233)

        ' TrackBar2 not below TrackBar1: a hard edge.
        f.TrackBar2.Value = 60
        Aufruf(f, "TrackBar12_Scroll", f.TrackBar2, EventArgs.Empty)
        Assert.Equal(255, f.skymap.GetPixel(0, 127).A)
        Assert.Equal(0, f.skymap.GetPixel(0, 129).A)

        Klick(f, "Button43_Click")
        Assert.Equal(100, f.TrackBar1.Value)
        Assert.Equal(99, f.TrackBar2.Value)
        Assert.Equal(0, f.skymap.GetPixel(0, 5).A)
        f.Close()
    End Sub

    <Fact>
    Public Sub AClickAfterFarbeAusBildTakesTheColourUnderItWithoutShifting()
        Dim f As PanoFix.Form1 = NeueForm()
        Laden(f, Panorama(800, 400, 0, 0, ""))
        Klick(f, "TabPage4_Enter")
        Klick(f, "Button42_Click")
        Assert.Equal(Cursors.Cross, f.PictureBox1.Cursor)
        Dim b As Bitmap = CType(f.PictureBox1.Image, Bitmap)
        Maus(f, "PictureBox1_MouseDown", 10, b.Height * 65 \ 100)
        Maus(f, "PictureBox1_MouseMove", 200, b.Height * 65 \ 100)
        Assert.Equal(0, f.picshift)
        Assert.False(f.getpick)
        Assert.Equal(Cursors.Hand, f.PictureBox1.Cursor)
        Assert.True(f.himmel.R > 200 And f.himmel.G < 60)
        Assert.True(f.skymap.GetPixel(0, 0).R > 200)
        f.Close()
    End Sub
End Class
