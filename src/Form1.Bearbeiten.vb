' Edits a 360-degree panorama held in the picmap bitmaps: colour adjustments, detection and
' sine-shaped correction of a wavy horizon, a sky cap over the upper half, a wrap-around shift and
' a histogram, plus the tool paths and EXIF fields used when saving. Most handlers end in
' DisplayPic, which colours the preview picmap(1) into picmap(2) with faerbe, draws it shifted
' into picmap(3), lays the sky cap from skymap over it and, in the horizon modes, adds the overlay
' that Horizont draws into picmap(5). Horizont keeps its per-column result in horiz and only
' recomputes after a handler sets horiz(0) to -1. The shared flags busy and modus keep handlers
' that move controls from recomputing midway. Saving repeats the colour, horizon and shift steps
' on the full-size picmap(0), writes a JPEG and passes an exiftool command line to batch.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws Orig into Ziel through one colour matrix and a gamma, both built from vaeri. The
    ''' source and target rectangles both use Ziel's size, so pixels are copied one to one without
    ''' scaling.
    ''' </summary>
    Public Sub faerbe(ByVal Orig As Bitmap, ByVal Ziel As Bitmap)

        Dim breit, hoch As Int32
        Dim rx, gx, bx, saturate As Single
        Dim hue, sich, kon, gam As Single
        Dim i As Single
        breit = Ziel.Width
        hoch = Ziel.Height
        Dim destRect As New Rectangle(0, 0, breit, hoch)
        Dim CA As New Imaging.ImageAttributes

        rx = vaeri.ro
        gx = vaeri.gr
        bx = vaeri.bl

        saturate = vaeri.sa
        hue = vaeri.he
        sich = vaeri.ko
        gam = vaeri.ga

        Dim Lum1, Lum2, Lum3 As Single
        ' i centres the contrast factor sich on mid-grey: a channel value x becomes sich*x +
        ' (1-sich)/2, so 0.5 stays 0.5. For example, sich = 2 maps 0.25 to 0 and 0.75 to 1. hue is
        ' added on top as a plain offset.
        i = (1 - sich) / 2
        ' The three weights add up to 1. With saturate = 0 every output channel gets the same
        ' weighted sum of R, G and B, which is a grey. With saturate = 1 the weights are all 0 and
        ' only the diagonal remains. Above 1 they turn negative and push the channels apart.
        Lum3 = (1 - saturate) * 0.2734
        Lum2 = (1 - saturate) * 0.6373
        Lum1 = (1 - saturate) * 0.0893

        ' CM scales each channel on its own. ColorMatrix works on a row vector (R, G, B, A, 1), so
        ' row 4 of Cus is the added offset.
        Dim CM As New Imaging.ColorMatrix(New Single()() {
                             New Single() {rx, 0, 0, 0, 0},
                             New Single() {0, gx, 0, 0, 0},
                             New Single() {0, 0, bx, 0, 0},
                             New Single() {0, 0, 0, 1, 0},
                             New Single() {0, 0, 0, 0, 1}
                                                         })

        Dim Cus As New Imaging.ColorMatrix(New Single()() {
             New Single() {sich * (Lum3 + saturate), sich * Lum3, sich * Lum3, 0, 0},
             New Single() {sich * Lum2, sich * (Lum2 + saturate), sich * Lum2, 0, 0},
             New Single() {sich * Lum1, sich * Lum1, sich * (Lum1 + saturate), 0, 0},
             New Single() {0, 0, 0, 1, 0},
             New Single() {i + hue, i + hue, i + hue, 0, 1}
                                                            })

        ' With row vectors, the product CM·Cus applies CM first, so the channel gains act before
        ' saturation and contrast. Because CM is diagonal, row k of the result is row k of Cus
        ' times the k-th gain.
        Dim CMy As Imaging.ColorMatrix = MatrixMultiply(CM, Cus)
        CA.SetColorMatrix(CMy)
        ' vaeri.ga runs from 2 down to 0.5 as its slider moves right.
        CA.SetGamma(gam)

        Dim canvas As Graphics = Graphics.FromImage(Ziel)
        canvas.DrawImage(Orig, destRect, 0, 0, breit, hoch, GraphicsUnit.Pixel, CA)
        canvas.Flush()
        canvas.Dispose()
        CA.Dispose()

    End Sub

    ''' <summary>
    ''' A plain 5×5 product: entry (col, i) is the sum over j of m1(col, j)·m2(j, i). Each of the
    ''' three Do loops runs its index from 0 to 4.
    ''' </summary>
    Public Function MatrixMultiply(ByVal m1 As System.Drawing.Imaging.ColorMatrix, ByVal m2 As System.Drawing.Imaging.ColorMatrix) As Drawing.Imaging.ColorMatrix

        Dim cm As New System.Drawing.Imaging.ColorMatrix(New Single()() {
             New Single() {0, 0, 0, 0, 0},
             New Single() {0, 0, 0, 0, 0},
             New Single() {0, 0, 0, 0, 0},
             New Single() {0, 0, 0, 0, 0},
             New Single() {0, 0, 0, 0, 0}
                                                            })
        Dim col, i, j As Integer
        Dim sum As Single
        col = 0
        Do

            i = 0
            Do
                sum = 0
                j = 0
                Do
                    sum += m1(col, j) * m2(j, i)
                    j += 1
                Loop Until j > 4
                cm(col, i) = sum
                i += 1
            Loop Until i > 4
            col += 1
        Loop Until col > 4
        MatrixMultiply = cm
    End Function

    Public Sub resetColors()
        ' busy stays set while the values change, so doHoriV and the phase track bar handler
        ' return at once meanwhile.
        busy = True
        Dim q As Integer
        For q = 1 To 7
            sli(q).va = 0
        Next q
        ' These are the values PictureBoxSlider_MouseMove derives from va = 0, so the sliders and
        ' the colours agree. With them, faerbe's matrix is the identity and the gamma is 1.
        vaeri.ro = 1.0
        vaeri.gr = 1.0
        vaeri.bl = 1.0
        vaeri.sa = 1.0
        vaeri.he = 0.0
        vaeri.ko = 1.0
        vaeri.ga = 1.0
        sliderpaint()
        colorchanged = False
        busy = False
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8Null.Click
        resetColors()
        DisplayPic()
        sliderpaint()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9Histo.Click
        ' Each click moves histo.hi through 1 (brightness), 2 (red, green and blue) and back to 0
        ' (off). sx = -1 and nw make histoUpdate rescale the bars for the newly chosen view.
        histo.sx = -1
        histo.hi = histo.hi + 1
        histo.nw = True
        If histo.hi > 2 Then
            histo.hi = 0
            histo.nw = False
        End If
        DisplayPic()
    End Sub

    ''' <summary>
    ''' This runs only while a histogram is shown, because DisplayPic enables the timer only then.
    ''' The histogram is rebuilt from the current colours before the redraw shows it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        histoUpdate()
        DisplayPic()
    End Sub

    Function file(ByVal path As String) As String
        file = Replace(path, "/", "\")
        Dim c As Integer
        ' InStr is 1-based and Substring is 0-based, so Substring(c) drops the separator itself.
        ' For example, "C:\a\b.exe" or "/a/b.exe" gives "b.exe", and a path with no separator comes
        ' back whole.
        c = InStr(file, "\")
        Do While InStr(c + 1, file, "\") > 0
            c = InStr(c + 1, file, "\")
        Loop
        file = file.Substring(c)
    End Function

    ''' <summary>
    ''' Returns the folder part of path, cut at the last separator, found as in file. It cuts the
    ''' unreplaced path, whose positions match because Replace keeps the length.
    ''' </summary>
    Function verz(ByVal path As String) As String
        verz = Replace(path, "/", "\")
        Dim c As Integer
        c = InStr(verz, "\")
        Do While InStr(c + 1, verz, "\") > 0
            c = InStr(c + 1, verz, "\")
        Loop
        ' For example, "C:\a\b.exe" gives "C:\a", "/a/b.exe" gives "/a", and "c:" gives "".
        verz = path.Substring(0, Math.Max(c - 1, 0))
    End Function

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Label52EXIFtoolLoc.Text = exloc
        Label54BatchLoc.Text = fibat
        Label56TempTxtLoc.Text = fitmp
        Panel3.Visible = True
        Panel3.Top = Panel1.Top
        Panel2.Visible = False 'colenh und transf
        Panel1.Visible = False 'demosaik
    End Sub

    Private Sub Label52EXIFtoolLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label52EXIFtoolLoc.Click
        Dim d As New OpenFileDialog
        Dim akerg As Integer
        Dim anam As String
        d.InitialDirectory = verz(exloc)
        d.Title = lng(66, LangBox.SelectedIndex)
        d.Filter = "Programme|*.exe"
        ' Any other file name reopens the dialog with a title naming the wrong file. Lower-casing
        ' makes the name check ignore case.
        Do
            akerg = d.ShowDialog
            ' On cancel, exloc stays unchanged.
            If akerg <> DialogResult.OK Then Return
            anam = LCase(file(d.FileName))
            d.Title = anam & lng(67, LangBox.SelectedIndex)
        Loop Until anam = "exiftool.exe"
        exloc = d.FileName
        Label52EXIFtoolLoc.Text = exloc
        ' Button1Laden becomes usable once an exiftool.exe has been chosen.
        Button1Laden.Enabled = True
    End Sub

    Private Sub Label54BatchLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label54BatchLoc.Click
        Dim d As FolderBrowserDialog
        Dim akerg As Integer
        d = FolderBrowserDialog1
        d.SelectedPath = verz(fibat)
        akerg = d.ShowDialog
        If akerg <> DialogResult.OK Then Return
        ' Only the folder is chosen; the file name is fixed.
        fibat = d.SelectedPath & "\exiftool.bat"
        Label54BatchLoc.Text = fibat
    End Sub

    Private Sub Label56TempTxtLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label56TempTxtLoc.Click
        Dim d As FolderBrowserDialog
        Dim akerg As Integer
        d = FolderBrowserDialog1
        d.SelectedPath = verz(fitmp)
        akerg = d.ShowDialog
        If akerg <> DialogResult.OK Then Return
        fitmp = d.SelectedPath & "\exiftool.txt"
        Label56TempTxtLoc.Text = fitmp
    End Sub

    ''' <summary>
    ''' Each tab shows its own panel, hides the others and sets modus, which decides what DisplayPic
    ''' draws. This tab also switches the histogram off.
    ''' </summary>
    Private Sub TabPage1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Enter
        Panel1.Visible = True
        PictureBox1.Cursor = picpoint
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        Panel5.Visible = False
        histo.hi = 0
        histo.nw = True
        modus = "nix"
        DisplayPic()
    End Sub


    Private Sub TabPage2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Enter
        Panel1.Visible = False 'demosaik
        Panel2.Visible = True 'colenh und transf
        PictureBox1.Cursor = picpoint
        Panel3.Visible = False
        Panel4.Visible = False
        Panel5.Visible = False
        modus = "nix"
        DisplayPic()
    End Sub


    Private Sub TabPage3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Enter
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = True
        PictureBox1.Cursor = picpoint
        Panel4.Visible = False
        Panel5.Visible = False
        histo.hi = 0
        histo.nw = True
        ' "hori" makes DisplayPic run Horizont and lay its overlay over the picture.
        modus = "hori"
        DisplayPic()
    End Sub

    Private Sub TabPage4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage4.Enter
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = True
        PictureBox1.Cursor = Cursors.Hand
        Panel5.Visible = False
        ' In this mode skymap is rebuilt before the redraw.
        modus = "himmel"
        zeigeHimmel()
        DisplayPic()
    End Sub

    Private Sub TabPage5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage5.Enter

        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        Panel5.Visible = True
        PictureBox1.Cursor = Cursors.No
        modus = "nix"
        ' Only the three exiftool paths are refreshed; the picture is not redrawn.
        Label52EXIFtoolLoc.Text = exloc
        Label54BatchLoc.Text = fibat
        Label56TempTxtLoc.Text = fitmp
    End Sub

    Private Sub TrackBar3Limit_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar3Limit.Scroll
        ' "horimanu" makes Horizont use the track bar value as its threshold instead of estimating
        ' one. horiz(0) = -1 forces detection to run again.
        modus = "horimanu"
        Label14Limit.Text = lng(43, LangBox.SelectedIndex) & Str(TrackBar3Limit.Value)
        horiz(0) = -1
        Horizont()
        DisplayPic()
    End Sub

    ''' <summary>
    ''' Finds the horizon in the preview picmap(1), column by column, within 100 rows of the middle.
    ''' It then estimates the wave's amplitude and the columns of its highest and lowest points, and
    ''' draws the found line, the markers and the red sine set by the controls into picmap(5).
    ''' </summary>
    Sub Horizont()

        ' Button6 sets this mode while it moves controls, so the events those controls raise
        ' cannot rerun detection.
        If modus = "horiauto" Then Return

        Dim MyColor As Color
        Dim q, i, j, k, l, ymin, wmax, w As Integer
        Dim brightup, bright As Integer
        Dim horizid(200) As Integer
        Dim langu As Integer
        langu = LangBox.SelectedIndex
        Dim pendelpunkt(2) As Point
        Dim dashValues(1) As Single
        dashValues(0) = 10
        dashValues(1) = dashValues(0)

        Dim myPen As Pen = New Pen(Brushes.Yellow, 1)
        myPen.DashPattern = dashValues

        Dim p, dx, ddx As Single
        Dim brightsum As Long

        w = picmap(1).Width
        wmax = w - 1
        ymin = CInt(picmap(1).Height / 2)
        brightsum = 0
        If fina = "" Then myPen.Dispose() : Exit Sub

        ' horiz(0) = -1 marks the result as stale. Any other value means horiz and picmap(5) still
        ' hold the last run, so nothing is redone.
        If horiz(0) > -1 Then myPen.Dispose() : Return

        ' ReDim clears every column to 0, which from here on means no horizon was found.
        ReDim horiz(picmap(1).Width)
        horiz(0) = 0

        'horizont finden

        If modus <> "horimanu" Then
            ' This estimates the threshold automatically. In each column it finds the first
            ' downward brightness drop of more than 20 in the 201-row band around the middle and
            ' takes the midpoint of the two values, e.g. 180 above and 100 below gives 140.
            ' Columns without such a drop add 0, which pulls the average down; the result is kept
            ' within the track bar's range.
            For i = 1 To wmax
                MyColor = picmap(1).GetPixel(i, ymin - 101)
                brightup = CInt(MyColor.R / 3 + MyColor.G / 3 + MyColor.B / 3)
                For j = 0 To 200
                    MyColor = picmap(1).GetPixel(i, ymin + j - 100)
                    bright = CInt(MyColor.R / 3 + MyColor.G / 3 + MyColor.B / 3)
                    If bright < brightup - 20 Then
                        brightsum = CLng(brightsum + (bright + brightup) / 2)
                        j = 999
                    End If
                    brightup = bright
                Next j

            Next i

            TrackBar3Limit.Value = Math.Max(TrackBar3Limit.Minimum, Math.Min(TrackBar3Limit.Maximum, CInt(brightsum / wmax)))
            Label14Limit.Text = lng(43, LangBox.SelectedIndex) & Str(TrackBar3Limit.Value)
        End If
        ' From here modus is "hori" again, so a manual threshold holds for this run only. The next
        ' stale recompute estimates the threshold afresh.
        modus = "hori"
        lim = TrackBar3Limit.Value


        ' A column's horizon is a step, going down, from brighter than lim to darker than lim. The
        ' step counts only if the ten rows above it are at least lim and the eleven rows from the
        ' step on are at most lim. The last such step in the column wins. j runs from 12 to 190 so
        ' that both windows stay within 0 to 200.
        For i = 0 To wmax
            For j = 0 To 200
                MyColor = picmap(1).GetPixel(i, ymin + j - 100)
                horizid(j) = CInt(MyColor.R / 3 + MyColor.G / 3 + MyColor.B / 3)
            Next j
            k = 0
            For j = 12 To 190
                If horizid(j) < lim And horizid(j - 1) > lim Then
                    k = 1
                    For q = j - 10 To j - 1
                        If horizid(q) < lim Then k = 0
                    Next q

                    For q = j To j + 10
                        If horizid(q) > lim Then k = 0
                    Next q
                    If k > 0 Then horiz(i) = ymin + j - 100
                End If
            Next j
        Next i

        ' horizid is reused here to count the found horizon rows for each band offset from 0 to
        ' 200.
        For i = 0 To 200
            horizid(i) = 0
        Next i
        For i = 0 To wmax
            If horiz(i) > 0 Then
                j = horiz(i) + 100 - ymin
                horizid(j) = horizid(j) + 1
            End If
        Next i
        ' l is the most common offset; on a tie it is the first one, which is the highest row.
        j = 0
        l = 0
        For i = 0 To 200
            If horizid(i) > j Then
                j = horizid(i)
                l = i
            End If
        Next i
        ' Walking up and down from the peak to the first empty offset gives the run of occupied
        ' offsets around it. y1 of horipkt(0) is its top and y1 of horipkt(1) its bottom; for
        ' example, counts at 95 to 105 give 95 and 105. If no empty offset is found, the old value
        ' stays.
        For i = l To 10 Step -1
            If horizid(i) = 0 Then
                horipkt(0).y1 = i + 1
                i = 10
            End If
        Next i
        For i = l To 190
            If horizid(i) = 0 Then
                horipkt(1).y1 = i - 1
                i = 190
            End If
        Next i

        For i = 0 To horipkt(0).y1
            horizid(i) = 0
        Next i
        If horipkt(1).y1 > 0 Then
            For i = horipkt(1).y1 To 200
                horizid(i) = 0
            Next i
        End If
        ' A column more than 3 rows off its left neighbour is set to 0. The next column then has
        ' no valid neighbour and is left unchecked.
        For i = 1 To wmax
            If horiz(i) > 10 And horiz(i - 1) > 10 Then
                If Math.Abs(horiz(i) - horiz(i - 1)) > 3 Then horiz(i) = 0
            End If
        Next i

        ' p is the preview-to-full-size scale. y0 turns a band offset into full-size pixels above
        ' the middle. For example, with p = 0.25, 95 gives 20 and 105 gives -20, so dx, half their
        ' difference, is 20.
        p = picmap(1).Height / picmap(0).Height
        horipkt(0).y0 = CInt((100 - horipkt(0).y1) / p)
        horipkt(1).y0 = CInt((100 - horipkt(1).y1) / p)
        dx = (horipkt(0).y0 - horipkt(1).y0) / 2

        dx = Int(dx + 0.5)

        hres1 = lng(40, langu) & " " & lng(37, langu) & " +/-" & Str(dx) & " px."
        hres2 = ""
        Label13Horizont.Text = hres1 & hres2
        Dim gr = Graphics.FromImage(picmap(5))
        Try

            gr.Clear(Color.Transparent)
            Dim ax, ax1, q0x, q0y, qax, qay, qal, qsr, qsrEnd, qalEnd, herr, iy As Integer

            ' q0y starts at the first column that has a horizon; setting i to wmax ends the loop.
            For i = 0 To wmax
                If horiz(i) > 10 Then
                    q0y = horiz(i)
                    i = wmax
                End If
            Next i
            q0x = 0
            qsr = 9999
            qal = -9999
            ' A point joins the lime line only if it lies flatter than 45 degrees from the last
            ' joined point, which skips stray jumps. qsr and qax keep the smallest row (the
            ' highest point) and the column where it first occurs; qal and qay keep the largest
            ' row and its column.
            For i = 1 To wmax
                If horiz(i) > 10 Then
                    q = horiz(i)
                    If Math.Abs(q0y - q) < Math.Abs(i - q0x) Then
                        gr.DrawLine(Pens.Lime, q0x, q0y, i, q)
                        q0x = i
                        q0y = q

                        If q < qsr Then
                            qsr = q
                            qax = i
                        End If
                        If q > qal Then
                            qal = q
                            qay = i
                        End If
                    End If
                End If
            Next i
            ' Going right to left, the first hit is the last column holding that row. Adding 1
            ' keeps 0 free to mean not found. Averaging the first and last column puts the marker
            ' in the middle of a flat top or bottom.
            For i = wmax To 0 Step -1
                q = horiz(i)
                If q = qsr And qsrEnd = 0 Then qsrEnd = i + 1
                If q = qal And qalEnd = 0 Then qalEnd = i + 1
            Next i
            ' x1 is the preview column, x0 the full-size column and x2 the angle round the
            ' panorama; for example, column 250 of 1000 is 90 degrees.
            ax = CInt((qay + qalEnd) / 2)
            horipkt(1).x1 = ax
            horipkt(1).x0 = CInt(ax / p)
            horipkt(1).x2 = CInt(ax * 360 / w)
            Dreieck3(ax, qal, horipkt(1).y0, Color.Lime, gr)
            ax = CInt((qax + qsrEnd) / 2)
            horipkt(0).x1 = ax
            horipkt(0).x0 = CInt(ax / p)
            horipkt(0).x2 = CInt(ax * 360 / w)
            Dreieck3(ax, qsr, horipkt(0).y0, Color.Lime, gr)
            herr = getHoriV()

            ' The red curve is the correction the controls describe: row = middle +
            ' p·amplitude·sin(angle + phase). It is drawn as segments from the previous column k.
            ax1 = CInt(ymin + p * herr * Math.Sin(TrackBar1HoriH.Value * Math.PI / 180))

            For i = 1 To wmax
                ddx = 360 * i / w + TrackBar1HoriH.Value
                iy = CInt(ymin + p * herr * Math.Sin(ddx * Math.PI / 180))
                gr.DrawLine(Pens.Red, k, ax1, i, iy)
                k = i
                ax1 = iy
            Next i
            ' The sine is 1 at 90 degrees minus the phase, so horipkt(2) marks the curve's lowest
            ' point on screen and horipkt(3), at 270 minus the phase, its highest. Their labels
            ' are positive above the middle, as y0 is for the found points.
            horipkt(2).x2 = 90 - TrackBar1HoriH.Value
            horipkt(2).x1 = CInt(horipkt(2).x2 * w / 360)
            horipkt(2).x0 = CInt(horipkt(2).x1 / p)
            horipkt(2).y1 = CInt(ymin + p * getHoriV())
            horipkt(2).y0 = -getHoriV()
            Dreieck3(horipkt(2).x1, horipkt(2).y1, horipkt(2).y0, Color.Red, gr)
            horipkt(3).x2 = 270 - TrackBar1HoriH.Value
            horipkt(3).x1 = CInt(horipkt(3).x2 * w / 360)
            horipkt(3).x0 = CInt(horipkt(3).x1 / p)
            horipkt(3).y1 = CInt(ymin - p * getHoriV())
            horipkt(3).y0 = getHoriV()
            Dreieck3(horipkt(3).x1, horipkt(3).y1, horipkt(3).y0, Color.Red, gr)

            ' A dashed reference line at the middle row.
            gr.DrawLine(myPen, 0, ymin, wmax, ymin)
            gr.Flush()

        Finally
            If Not gr Is Nothing Then gr.Dispose()
        End Try
        myPen.Dispose()

    End Sub


    ''' <summary>
    ''' Draws the marker three times, one panorama width apart, so it still shows when its column
    ''' lies up to one width outside the picture or is wrapped round by rundum.
    ''' </summary>
    Sub Dreieck3(ByVal x As Integer, ByVal y As Integer, ByVal z As Integer, ByVal c As Color, ByVal gr As Graphics)

        Dim w As Integer
        w = picmap(1).Width
        Dreieck(x, y, z, c, gr)
        Dreieck(x - w, y, z, c, gr)
        Dreieck(x + w, y, z, c, gr)

    End Sub

    ''' <summary>
    ''' Draws a triangle with its tip at (x, y) and a 20-pixel base above it for z ≥ 0, or below it
    ''' for z &lt; 0. The value z is written in a white box beyond the base.
    ''' </summary>
    Sub Dreieck(ByVal x As Integer, ByVal y As Integer, ByVal z As Integer, ByVal c As Color, ByVal gr As Graphics)

        Dim s, vz As Integer
        Dim sb As New SolidBrush(c)
        Dim pts(2) As Point
        Dim f As New Font("arial", 8)
        Dim t As String

        ' Str puts a space before non-negative numbers, and for z > 0 that space is replaced by
        ' "+". For example, 5 gives "+5", -5 stays "-5" and 0 stays " 0".
        t = Str(z)
        vz = Math.Sign(z)
        If vz = 0 Then vz = 1
        If z > 0 Then t = "+" & LTrim(t)
        s = CInt(gr.MeasureString(t, f).Width)
        pts(1).X = x
        pts(1).Y = y
        pts(0).X = pts(1).X - 10
        pts(2).X = pts(1).X + 10
        pts(0).Y = pts(1).Y - vz * 20
        pts(2).Y = pts(0).Y
        gr.FillPolygon(sb, pts)
        ' The box is centred on x, with 2 pixels of padding on each side.
        x = CInt(x - s / 2 - 2)
        If z < 0 Then
            y = y + 25
        Else
            y = y - 40
        End If
        gr.FillRectangle(Brushes.White, x, y, s + 4, 14)
        gr.DrawString(t, f, Brushes.Black, x + 2, y)
        sb.Dispose()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Each radio button and the amplitude track bar rerun the horizon display, but only once a
    ''' file is loaded.
    ''' </summary>
    Private Sub Radio000_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio000.CheckedChanged
        If fina > "" Then doHoriV()
    End Sub

    Private Sub Radio100_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio100.CheckedChanged
        If fina > "" Then doHoriV()
    End Sub

    Private Sub Radio200_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio200.CheckedChanged
        If fina > "" Then doHoriV()
    End Sub

    Private Sub Radio300_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio300.CheckedChanged
        If fina > "" Then doHoriV()
    End Sub

    Private Sub TrackBar2HoriV_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2HoriV.Scroll
        If fina > "" Then doHoriV()
    End Sub


    Private Sub doHoriV()
        ' busy stops this from running again from events it triggers itself. It also keeps it idle
        ' while Button6 or Button11 set the controls.
        If busy Then Return

        busy = True
        Dim tmp, langu As Integer
        langu = LangBox.SelectedIndex
        ' Marking the horizon stale makes DisplayPic redraw the red curve with the new amplitude.
        horiz(0) = -1
        DisplayPic()
        tmp = getHoriV()
        hres2 = " " & lng(38, langu) & " +/-" & Str(tmp) & " px."
        Label13Horizont.Text = hres1 & hres2
        busy = False

    End Sub

    ''' <summary>
    ''' Returns the amplitude in full-size pixels: the track bar plus 100, 200 or 300 from the radio
    ''' choice. For example, 40 with Radio200 gives 240.
    ''' </summary>
    Private Function getHoriV() As Integer

        getHoriV = TrackBar2HoriV.Value
        If Radio100.Checked Then getHoriV += 100
        If Radio200.Checked Then getHoriV += 200
        If Radio300.Checked Then getHoriV += 300

    End Function

    Private Sub TrackBar1HoriH_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1HoriH.Scroll
        If busy Then Return
        busy = True
        ' The phase in degrees of the red curve; the guard and the stale mark work as in doHoriV.
        horiz(0) = -1
        DisplayPic()
        busy = False

    End Sub

    ''' <summary>
    ''' Sets the controls from the last detection so that the red curve lies on the found horizon.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6HoriAuto.Click
        busy = True
        Dim tmp, langu As Integer
        langu = LangBox.SelectedIndex
        modus = "horiauto"
        ' The amplitude is split into the radio's hundreds and a remainder of up to 100 for the
        ' track bar. For example, 250 gives Radio200 and 50, and 300 gives Radio200 and 100.
        tmp = CInt((horipkt(0).y0 - horipkt(1).y0) / 2)
        Radio100.Checked = False
        Radio200.Checked = False
        Radio300.Checked = False
        Radio000.Checked = True
        If tmp > 300 Then
            tmp -= 300
            Radio300.Checked = True
        End If
        If tmp > 200 Then
            tmp -= 200
            Radio200.Checked = True
        End If
        If tmp > 100 Then
            tmp -= 100
            Radio100.Checked = True
        End If
        TrackBar2HoriV.Value = tmp
        ' The phase puts the red curve's highest point (270 minus the phase) on the found highest
        ' point, taking the two found points as 180 degrees apart. For example, highest at 300 and
        ' lowest at 120 give a mean of 210 and a phase of 180 - 210 = -30, and 270 + 30 = 300.
        tmp = CInt((horipkt(0).x2 + horipkt(1).x2) / 2)
        If horipkt(0).x2 > horipkt(1).x2 Then
            tmp = 180 - tmp
        Else
            tmp = 360 - tmp
        End If
        If tmp > 180 Then tmp -= 360
        If tmp < -180 Then tmp += 360
        TrackBar1HoriH.Value = tmp

        horiz(0) = -1
        tmp = getHoriV()
        hres2 = " " & lng(38, langu) & " +/-" & Str(tmp) & " px."
        Label13Horizont.Text = hres1 & hres2
        ' "horimanu" keeps the current threshold for this rerun, while busy still blocks the event
        ' handlers.
        modus = "horimanu"

        Horizont()
        DisplayPic()
        busy = False
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7HoriKorr.Click
        ' Phase and amplitude are stored before horicalc, which applies them and which saving
        ' applies again at full size. The controls are then zeroed so the corrected image starts
        ' from no offset.
        horimm(2).X = TrackBar1HoriH.Value
        horimm(2).Y = getHoriV()
        horicalc(picmap(1))
        Button7HoriKorr.Enabled = False
        TrackBar1HoriH.Value = 0
        TrackBar2HoriV.Value = 0
        Radio000.Checked = True
        hres2 = ""
        Label13Horizont.Text = hres1 & hres2
        ' Detection reruns on the corrected preview.
        horiz(0) = -1
        modus = "hori"
        DisplayPic()

    End Sub


    Public Sub DisplayPic()
        If fina = "" Then Return
        ' picmap(1) gets the colours into picmap(2), which is shown shifted in picmap(3) with the
        ' sky cap, the horizon lines and the histogram over it.
        faerbe(picmap(1), picmap(2))
        Using g As Graphics = Graphics.FromImage(picmap(3))
            rundum(g, picmap(2), picshift)
            himmelkappe(g, picmap(3).Width, picmap(3).Height)
            If modus = "hori" Or modus = "horimanu" Then
                Horizont()
                rundum(g, picmap(5), picshift)
            End If
            ' 258 is the size of the histogram box: 256 bars plus a 1-pixel frame on each side.
            If histo.hi > 0 Then g.DrawImage(picmap(6), histo.le, histo.tp, 258, 258)
        End Using
        Timer1.Enabled = histo.hi > 0
        PictureBox1.Image = picmap(3)
        PictureBox1.Refresh()
        LabelShift.Text = "Shift = " & CInt(picshift)
    End Sub

    Sub rundum(ByVal g As Graphics, ByVal bild As Bitmap, ByVal s As Single)
        ' A 360-degree panorama has no edge: what is shifted out on one side comes in on the other.
        g.DrawImage(bild, s, 0, bild.Width, bild.Height)
        ' The second copy, one width to the left, fills the area from 0 to s. For example, width
        ' 1000 and s = 300 draw at 300 and at -700. The mouse handler keeps picshift between 0 and
        ' the width.
        g.DrawImage(bild, s - bild.Width, 0, bild.Width, bild.Height)
    End Sub

    Sub himmelkappe(ByVal g As Graphics, ByVal breit As Integer, ByVal hoch As Integer)
        ' skymap is stretched over the upper half. Nearest neighbour and a width reaching out on both
        ' sides keep the cap's edges from fading.
        g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
        g.DrawImage(skymap, New Rectangle(-breit, 0, 3 * breit, hoch \ 2))
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseDown
        If fina = "" Then Return
        ' In pick mode the click takes the sky colour from the displayed picture, with the point
        ' clamped to its size. Otherwise a left press starts a drag at e.X.
        If getpick Then
            himmel = picmap(3).GetPixel(Math.Min(e.X, picmap(3).Width - 1), Math.Min(e.Y, picmap(3).Height - 1))
            getpick = False
            PictureBox1.Cursor = Cursors.Hand
            zeigeHimmel()
            DisplayPic()
        ElseIf e.Button = MouseButtons.Left Then
            mausdown = e.X
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseMove
        If mausdown < 0 Or e.Button <> MouseButtons.Left Then Return
        ' The drag distance is added and wrapped into 0 to the width. VB's Mod keeps the sign,
        ' hence the correction; for example, width 1000, shift 10 and a move of -30 give -20,
        ' which becomes 980.
        picshift = (picshift + e.X - mausdown) Mod picmap(2).Width
        If picshift < 0 Then picshift += picmap(2).Width
        mausdown = e.X
        DisplayPic()
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBox1.MouseUp
        ' -1 means no drag, which MouseMove checks.
        mausdown = -1
    End Sub

    Private Sub LabelShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelShift.Click
        picshift = 0
        DisplayPic()
    End Sub

    Private Sub PictureBoxSlider_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBoxSlider.MouseDown
        ' sli(0).sl holds the slider being dragged, 0 = none.
        sli(0).sl = 0
        For i As Integer = 1 To 7
            If e.Y >= sli(i).tp And e.Y <= sli(i).fb And e.X >= sli(i).m0 And e.X <= sli(i).m3 Then sli(0).sl = i
        Next
        ' Calling MouseMove sets the value at once on a plain click.
        PictureBoxSlider_MouseMove(sender, e)
    End Sub

    Private Sub PictureBoxSlider_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBoxSlider.MouseMove
        ' A drag only acts with the left button and on a slider chosen in MouseDown. For example,
        ' fl = 10, fr = 210 and X = 160 give va = 50.
        Dim i As Integer = sli(0).sl
        If i = 0 Or e.Button <> MouseButtons.Left Then Return
        ' The inverse of sliderpaint: the track from fl to fr holds -100 to 100.
        sli(i).va = Math.Max(-100, Math.Min(100, CInt((e.X - sli(i).fl) * 200 / (sli(i).fr - sli(i).fl) - 100)))
        sliderpaint()
        ' va = 0 gives the neutral values of resetColors.
        vaeri.ro = 1 + sli(1).va / 200
        vaeri.gr = 1 + sli(2).va / 200
        vaeri.bl = 1 + sli(3).va / 200
        ' Over -100 to 100 this gives gains of 0.5 to 1.5, saturation 0 to 2, offset -0.4 to 0.4,
        ' contrast 0.5 to 2, and gamma from 2 down to 0.5.
        vaeri.sa = 1 + sli(4).va / 100
        vaeri.he = sli(5).va / 250
        vaeri.ko = 2 ^ (sli(6).va / 100)
        vaeri.ga = 2 ^ (-sli(7).va / 100)
        colorchanged = True
        DisplayPic()
    End Sub

    Private Sub PictureBoxSlider_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBoxSlider.MouseUp
        sli(0).sl = 0
    End Sub

    ''' <summary>
    ''' Copies the bitmap into one Integer per pixel, row after row. At 32 bits per pixel the stride
    ''' is exactly four times the width, so the rows join without gaps. Each value holds blue in
    ''' bits 0-7, green in 8-15, red in 16-23 and alpha above.
    ''' </summary>
    Function holePixel(ByVal bmp As Bitmap) As Integer()
        Dim bd As Imaging.BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim px(bmp.Width * bmp.Height - 1) As Integer
        Runtime.InteropServices.Marshal.Copy(bd.Scan0, px, 0, px.Length)
        bmp.UnlockBits(bd)
        Return px
    End Function

    Public Sub histoUpdate()
        If histo.hi = 0 Or fina = "" Then Return
        ' n(0, v) counts the brightness v, n(1..3, v) red, green and blue.
        Dim n(3, 255) As Integer
        Dim r, gr, b, k, max As Integer
        For Each c As Integer In holePixel(picmap(2))
            r = (c >> 16) And 255
            gr = (c >> 8) And 255
            b = c And 255
            n(0, (r + gr + b) \ 3) += 1
            n(1, r) += 1
            n(2, gr) += 1
            n(3, b) += 1
        Next
        ' max is the tallest bar among the series shown: brightness alone for hi = 1, and the
        ' three channels otherwise.
        For k = 0 To 255
            If histo.hi = 1 Then max = Math.Max(max, n(0, k)) Else max = Math.Max(max, Math.Max(n(1, k), Math.Max(n(2, k), n(3, k))))
        Next
        ' A new histogram gets its bars stretched to the box height; later ones keep that scale.
        If histo.nw Or histo.sx <= 0 Then
            ' For example, max 1000 gives sx 0.256, so a count of 500 draws 128 pixels. Under a
            ' kept scale, taller bars are capped at 255.
            histo.sx = 256 / Math.Max(max, 1)
            histo.nw = False
        End If
        Dim stift() As Pen = {Pens.Black, Pens.Red, Pens.Green, Pens.Blue}
        Using g As Graphics = Graphics.FromImage(picmap(6))
            g.Clear(Color.FromArgb(200, 255, 255, 255))
            g.DrawRectangle(Pens.Gray, 0, 0, 257, 257)
            ' hi = 1 draws only series 0 in black; otherwise series 1 to 3 are drawn over each
            ' other. Each bar stands at x = k + 1 and rises from row 256.
            For j As Integer = If(histo.hi = 1, 0, 1) To If(histo.hi = 1, 0, 3)
                For k = 0 To 255
                    g.DrawLine(stift(j), k + 1, 256, k + 1, 256 - Math.Min(255, CInt(n(j, k) * histo.sx)))
                Next
            Next
        End Using
    End Sub

    Public Sub horicalc(ByVal bmp As Bitmap)
        ' Each column moves up or down by the red line's offset, the amplitude horimm(2).Y (in
        ' full-size pixels) times the sine of its angle plus the phase horimm(2).X.
        Dim w As Integer = bmp.Width
        Dim h As Integer = bmp.Height
        ' p scales the full-size amplitude to this bitmap's height, so the same call serves both
        ' the preview and the full-size image.
        Dim p As Double = h / picdim(0, 1)
        Dim alt() As Integer = holePixel(bmp)
        Dim neu(alt.Length - 1) As Integer
        Dim off As Integer
        For x As Integer = 0 To w - 1
            off = CInt(p * horimm(2).Y * Math.Sin((360 * x / w + horimm(2).X) * Math.PI / 180))
            For y As Integer = 0 To h - 1
                ' Each pixel takes its value from off rows further down, clamped to the picture. A
                ' positive offset therefore lifts the column and repeats its edge rows; for
                ' example, off = 5 moves row 505 to row 500.
                neu(y * w + x) = alt(Math.Min(h - 1, Math.Max(0, y + off)) * w + x)
            Next
        Next
        ' The shifted copy is written back over the same bitmap.
        Dim bd As Imaging.BitmapData = bmp.LockBits(New Rectangle(0, 0, w, h), Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format32bppArgb)
        Runtime.InteropServices.Marshal.Copy(neu, 0, bd.Scan0, neu.Length)
        bmp.UnlockBits(bd)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11HoriNull.Click
        ' busy blocks the handlers while the three controls are zeroed, so doHoriV redraws the
        ' horizon only once, at the end.
        busy = True
        Radio000.Checked = True
        TrackBar2HoriV.Value = 0
        TrackBar1HoriH.Value = 0
        busy = False
        doHoriV()
    End Sub

    Private Sub Button10HoriNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10HoriNeu.Click
        ' Marks the detection stale before reload.
        horiz(0) = -1
        reload()
    End Sub

    Public Sub zeigeHimmel()
        ' Row r of skymap (top first) lies at the height h, in percent of the upper half above
        ' the horizon: opaque above TrackBar1, fading to transparent at TrackBar2.
        Dim h As Double
        Dim a As Integer
        For r As Integer = 0 To 255
            h = 100 * (256 - r) / 256
            If h >= TrackBar1.Value Then
                a = 255
            ElseIf h <= TrackBar2.Value Or TrackBar2.Value >= TrackBar1.Value Then
                a = 0
            Else
                ' For example, TrackBar1 = 80 and TrackBar2 = 60: h = 70 gives alpha 128.
                a = CInt(255 * (h - TrackBar2.Value) / (TrackBar1.Value - TrackBar2.Value))
            End If
            ' skymap is two pixels wide, and himmelkappe stretches it over the full width.
            skymap.SetPixel(0, r, Color.FromArgb(a, himmel))
            skymap.SetPixel(1, r, Color.FromArgb(a, himmel))
        Next
        Dim vorschau As New Bitmap(PictureBox2.Width, PictureBox2.Height)
        Using g As Graphics = Graphics.FromImage(vorschau)
            g.Clear(Color.White)
            ' Twice the preview height makes the upper half, where the cap is drawn, fill the
            ' whole preview.
            himmelkappe(g, vorschau.Width, 2 * vorschau.Height)
        End Using
        PictureBox2.Image = vorschau
    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41FarbWahl.Click
        ColorDialog1.Color = himmel
        If ColorDialog1.ShowDialog() = DialogResult.OK Then himmel = ColorDialog1.Color
        zeigeHimmel()
        DisplayPic()
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42FarbPick.Click
        ' Arms pick mode; the next press in PictureBox1 takes the colour.
        getpick = True
        PictureBox1.Cursor = Cursors.Cross
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43Reset.Click
        himmel = Color.FromArgb(255, 127, 127, 255)
        ' With 100 and 99, only rows whose height lies above 99 percent get any opacity, which are
        ' the top three rows of skymap.
        TrackBar1.Value = 100
        TrackBar2.Value = 99
        zeigeHimmel()
        DisplayPic()
    End Sub

    Private Sub TrackBar12_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll, TrackBar2.Scroll
        zeigeHimmel()
        DisplayPic()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3Ricoh.Click
        ' 360-degree viewers take a RICOH THETA S picture for a panorama.
        If TextBoxMak.Text = "RICOH" And TextBoxMod.Text = "RICOH THETA S" Then
            ' A second click puts back the make and model held in exli(1) and exli(2).
            TextBoxMak.Text = exli(1).val
            TextBoxMod.Text = exli(2).val
        Else
            TextBoxMak.Text = "RICOH"
            TextBoxMod.Text = "RICOH THETA S"
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5WellaRia.Click
        ' Toggles the artist field between empty and the name from TextBox51Name.
        If TextBoxArtist.Text = TextBox51Name.Text Then TextBoxArtist.Text = "" Else TextBoxArtist.Text = TextBox51Name.Text
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4Google.Click
        ' S and W become a minus sign before the coordinate, giving signed values in the map
        ' query.
        Process.Start("https://www.google.com/maps?q=" & If(TextBoxLatR.Text = "S", "-", "") & TextBoxLat.Text _
            & "," & If(TextBoxLonR.Text = "W", "-", "") & TextBoxLon.Text)
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51Download.Click
        Process.Start("https://exiftool.org/")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2Speichern.Click
        If fina = "" Then Return
        Dim d As New SaveFileDialog
        d.Filter = "JPEG|*.jpg"
        d.InitialDirectory = verz(fina)
        ' Suggests the original's name with a suffix and the .jpg extension, in the original's
        ' folder.
        d.FileName = IO.Path.GetFileNameWithoutExtension(fina) & "_fix.jpg"
        If d.ShowDialog = DialogResult.OK Then speichern(d.FileName)
        d.Dispose()
    End Sub

    Public Sub speichern(ByVal ziel As String)
        ' The full-size result in picmap(4): colours, horizon correction, shift and sky cap.
        Dim bild As New Bitmap(picdim(0, 0), picdim(0, 1))
        faerbe(picmap(0), bild)
        ' The correction is skipped when the stored amplitude is 0.
        If horimm(2).Y <> 0 Then horicalc(bild)
        Using g As Graphics = Graphics.FromImage(picmap(4))
            ' The shift was measured on the preview, so it is scaled by the ratio of full to
            ' preview width. For example, 250 on a 1000-wide preview becomes 1000 on a 4000-wide
            ' image.
            rundum(g, bild, picshift * picdim(0, 0) / picdim(1, 0))
            himmelkappe(g, picdim(0, 0), picdim(0, 1))
        End Using
        bild.Dispose()
        picmap(4).Save(ziel, Imaging.ImageFormat.Jpeg)
        ' The original's tags, and the first tab's fields on top of them.
        Dim ex As String = add34(exloc) + " -overwrite_original -TagsFromFile " + add34(fina) + " -all:all" _
            + exiftag("Make", TextBoxMak.Text) + exiftag("Model", TextBoxMod.Text) + exiftag("Artist", TextBoxArtist.Text)
        If Button4Google.Enabled Then
            ex = ex + exiftag("GPSLatitude", TextBoxLat.Text) + exiftag("GPSLatitudeRef", TextBoxLatR.Text) _
                + exiftag("GPSLongitude", TextBoxLon.Text) + exiftag("GPSLongitudeRef", TextBoxLonR.Text) _
                + exiftag("GPSAltitude", TextBoxHoh.Text)
        End If
        ' exiftool copies every tag from the original with -TagsFromFile, and the later
        ' -Name=value arguments then set the edited fields. The saved file is the last argument.
        batch(ex + " " + add34(ziel))
    End Sub

    Function exiftag(ByVal name As String, ByVal wert As String) As String
        ' "?" stands for a tag that the original does not have.
        If wert = "?" Then Return ""
        ' Each argument starts with a space so that the results can be appended one after another.
        Return " " + add34("-" + name + "=" + wert)
    End Function

End Class
