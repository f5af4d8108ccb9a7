' The horizon tab: automatisch, korrigieren, Null and neu laden.
Public Class HorizontTests
    ''' <summary>
    ''' Subtracts the row of the second found point from the first, so a flat horizon gives about 0;
    ''' a border at 500 ± 40 on a 1000-row picture gives about 80.
    ''' </summary>
    Function Spanne(ByVal f As PanoFix.Form1) As Integer
        ' How far the found horizon runs up and down, in full-size pixels.
        Return f.horipkt(0).y0 - f.horipkt(1).y0
    End Function

    <Fact>
    Public Sub AutomatischFindsAmplitudeAndPhaseAndKorrigierenFlattensTheHorizon()
        Dim f As PanoFix.Form1 = NeueForm()
        ' The border swings 40 rows either way with phase 30, so the span before correction and
        ' the trackbar values after Automatisch should sit near 80, 40 and 30.
        Laden(f, Panorama(2000, 1000, 40, 30, ""))
        f.Width = 960 ' the lower extreme near 60 degrees then lies in the first 200 columns
        Klick(f, "TabPage3_Enter")
        Assert.InRange(Spanne(f), 70, 90)

        ' For this small swing, Automatisch must choose the Radio000 step and put amplitude and
        ' phase into the two trackbars.
        Klick(f, "Button6_Click")
        Assert.True(f.Radio000.Checked)
        Assert.InRange(f.TrackBar2HoriV.Value, 36, 44)
        Assert.InRange(f.TrackBar1HoriH.Value, 27, 33)

        ' Korrigieren flattens the horizon, then disables itself and zeroes the vertical bar; neu
        ' laden brings back the old span and enables it again.
        Klick(f, "Button7_Click")
        Assert.InRange(Spanne(f), 0, 10)
        Assert.False(f.Button7HoriKorr.Enabled)
        Assert.Equal(0, f.TrackBar2HoriV.Value)

        Klick(f, "Button10HoriNeu_Click")
        Assert.InRange(Spanne(f), 70, 90)
        Assert.True(f.Button7HoriKorr.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub KorrigierenKeepsTheRadioStepAndNullZeroesTheSettings()
        Dim f As PanoFix.Form1 = NeueForm()
        ' A swing of 150 rows is large enough that Automatisch picks Radio100 instead of Radio000,
        ' with the bars then in 44 to 56 and -66 to -54.
        Laden(f, Panorama(1600, 1600, 150, -60, ""))
        Klick(f, "TabPage3_Enter")
        Klick(f, "Button6_Click")
        Assert.True(f.Radio100.Checked)
        Assert.InRange(f.TrackBar2HoriV.Value, 44, 56)
        Assert.InRange(f.TrackBar1HoriH.Value, -66, -54)

        Klick(f, "Button11_Click")
        Assert.True(f.Radio000.Checked)
        Assert.Equal(0, f.TrackBar2HoriV.Value)
        Assert.Equal(0, f.TrackBar1HoriH.Value)

        Klick(f, "Button6_Click")
        Klick(f, "Button7_Click")
        ' The second Automatisch has to find the swing of 150 again after Null, and correcting
        ' returns the radio to Radio000.
        Assert.InRange(f.horimm(2).Y, 144, 156)
        Assert.True(f.Radio000.Checked)
        Assert.InRange(Spanne(f), 0, 12)
        f.Close()
    End Sub

    <Fact>
    Public Sub APictureWithoutABrightnessDropGetsTheLowestLimit()
        Dim f As PanoFix.Form1 = NeueForm()
        Dim name As String = IO.Path.Combine(Ordner, Guid.NewGuid().ToString("N") & ".jpg")
        Using b As New Bitmap(800, 400), g As Graphics = Graphics.FromImage(b)
            ' A uniform dark picture has no brightness drop, so the limit bar must end at its
            ' minimum.
            g.Clear(Color.FromArgb(20, 20, 30)) ' a night without a horizon to find
            b.Save(name, Imaging.ImageFormat.Jpeg)
        End Using
        Laden(f, name)
        Klick(f, "TabPage3_Enter")
        Assert.Equal(f.TrackBar3Limit.Minimum, f.TrackBar3Limit.Value)
        f.Close()
    End Sub
End Class
