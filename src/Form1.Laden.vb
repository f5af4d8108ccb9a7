' Keeps the main form's settings in the current user's registry, prepares the form and its slider
' graphics when it is first shown, and loads a picture together with its metadata. Form1_Shown
' runs RegistryLoad before setSprache and reload, so the stored language index and file paths are
' in place first, and FormClosing writes them back through RegistrySave. A load goes from
' Button1_Click or reload into start. start sizes the working bitmaps through makemaps and runs
' the metadata tool through a one-line batch file that writes a text file. It passes each line of
' that file to exifdat, which fills the exli table, and converts the GPS values with coord.
' Form-level state such as fina, picmap, picdim and busy is shared between these methods and the
' resize handler.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes sure the key Software\name\prog exists under the current user, creating each of the
    ''' two levels only when it is not already among the subkey names.
    ''' </summary>
    Sub RegCreate(name As String, prog As String)
        Dim found As Boolean
        Dim teil As String
        Dim sp As String = "Software"
        Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim sk As Microsoft.Win32.RegistryKey = rk.OpenSubKey(sp)
        found = False
        ' The loop does not stop at a match; once found is True it stays True for the rest of the
        ' names.
        For Each teil In sk.GetSubKeyNames
            If teil = name Then
                found = True
            End If
        Next
        sp = sp + "\" + name
        If Not found Then
            ' CreateSubKey returns an open key, which is closed at once because only its existence
            ' is needed here.
            rk.CreateSubKey(sp).Close()
        End If
        sk.Close()
        ' After the step above the key Software\name exists, so it can be reopened to look for
        ' prog beneath it.
        sk = rk.OpenSubKey(sp)
        found = False
        For Each teil In sk.GetSubKeyNames
            If teil = prog Then
                found = True
            End If
        Next
        sp = sp + "\" + prog
        If Not found Then
            rk.CreateSubKey(sp).Close()
        End If
        sk.Close()
        rk.Close()
    End Sub

    ''' <summary>
    ''' Calling RegCreate first means the program's key exists, so OpenSubKey below returns a key
    ''' even on the very first run. Each value has a default for when it has not been saved yet.
    ''' </summary>
    Public Sub RegistryLoad()
        RegCreate(regsoft, regprog)
        ' The current directory at load time is the default folder for both temporary files.
        Dim rf As String = CurDir()
        Dim sa As String = "Software\" + regsoft + "\" + regprog
        Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim sk As Microsoft.Win32.RegistryKey = rk.OpenSubKey(sa)
        Me.Top = sk.GetValue("MainFormTop", 50)
        Me.Left = sk.GetValue("MainFormLeft", 50)
        ' GetValue returns an Object, which is converted implicitly here. A stored or default
        ' width below 660, such as 648, is raised again by Form1_Resize, because setting Width
        ' raises Resize.
        Me.Width = sk.GetValue("MainFormWidth", 648)
        ' The index selects the column of lng, 0 for English and 1 for German, and setSprache
        ' later reads it back from LangBox.
        LangBox.SelectedIndex = sk.GetValue("Language", 0)
        exloc = sk.GetValue("ExifToolLocation", "c:\")
        fibat = sk.GetValue("ExifBatchName", rf + "\exiftool.bat")
        fitmp = sk.GetValue("ExifTextName", rf + "\exiftool.txt")
        sa = sk.GetValue("MyName", "Name?")
        TextBox51Name.Text = sa
        ' The text box keeps the full name, while the button gets a short form. A 14-character
        ' name becomes its first 9 characters plus "...", 12 characters in all.
        If Len(sa) > 10 Then
            sa = sa.Substring(0, 9) + "..."
        End If
        Button5WellaRia.Text = sa
        sk.Close()
    End Sub

    ''' <summary>
    ''' The key is opened with write access (True), which SetValue needs. Integer values are stored
    ''' as DWORD values and strings as string values.
    ''' </summary>
    Sub RegistrySave()
        RegCreate(regsoft, regprog)
        Dim sa As String = "Software\" + regsoft + "\" + regprog
        Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim sk As Microsoft.Win32.RegistryKey = rk.OpenSubKey(sa, True)
        ' A minimized window stands far off screen, so its place is not kept.
        If Me.WindowState <> FormWindowState.Minimized Then
            sk.SetValue("MainFormTop", Me.Top)
            sk.SetValue("MainFormLeft", Me.Left)
            sk.SetValue("MainFormWidth", Me.Width)
        End If
        sk.SetValue("Language", LangBox.SelectedIndex)
        sk.SetValue("ExifToolLocation", exloc)
        sk.SetValue("ExifBatchName", fibat)
        sk.SetValue("ExifTextName", fitmp)
        sk.SetValue("MyName", TextBox51Name.Text)
        sk.Close()
    End Sub

    ''' <summary>
    ''' Saving here runs while the form's controls still hold their current values.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RegistrySave()
    End Sub

    ''' <summary>
    ''' The order matters: RegistryLoad sets LangBox and the tool paths, and defSprachen fills lng
    ''' before setSprache and the check below read them.
    ''' </summary>
    Public Sub Form1_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Dim i As Integer
        RegistryLoad()
        defSprachen()
        setSprache(LangBox.SelectedIndex)
        Me.Text = "Kim's Panofix"
        ' Entry 0 holds only the count of entries (9), which exifdat and start use as their loop
        ' bound. Entries 1 to 9 hold the labels that are matched against tag names in the tool's
        ' output.
        exli(0).num = 9
        exli(1).lab = "Make"
        exli(2).lab = "Model"
        exli(3).lab = "GPSLatitudeRef"
        exli(4).lab = "GPSLatitude"
        exli(5).lab = "GPSLongitudeRef"
        exli(6).lab = "GPSLongitude"
        exli(7).lab = "GPSAltitudeRef"
        exli(8).lab = "GPSAltitude"
        exli(9).lab = "DateTimeOriginal"
        ' A "?" stays in place for every tag that the next parse does not find.
        For i = 1 To exli(0).num
            exli(i).val = "?"
        Next

        For i = 1 To 5
            ' These 1x1 placeholders give makemaps something to Dispose on its first call.
            picmap(i) = New Bitmap(1, 1) 'für dispose nötig; bei größeren Problem
        Next
        picmap(6) = New Bitmap(258, 258) 'für histogramm
        shiftstring.s = 0 ' Shift des Bildes in der Darstellung auf Null setzen
        histo.hi = 0 ' kein Histogramm Anzeigen
        histo.nw = True ' Hi ist neu => autostretch ausführen
        histo.le = 20 ' Lage und Äusmaß des Histogramms festgelegen
        histo.tp = 20
        ' The right and bottom edges are 20 + 258 = 278, so the histogram area matches the 258 x
        ' 258 bitmap in picmap(6).
        histo.re = histo.le + 258
        histo.bo = histo.tp + 258
        resetColors() ' die Werte initialisieren
        ' Each panel is moved into its tab page and pinned to that page's top-left corner.
        PictureBox1.Parent = Me
        Panel1.Parent = TabPage1 'TabPage1 enthält die Panelllen Panel1, Panel2, Panel3 ...
        Panel1.Top = 0
        Panel1.Left = 0
        Panel2.Parent = TabPage2
        Panel2.Top = 0
        Panel2.Left = 0
        Panel3.Parent = TabPage3
        Panel3.Top = 0
        Panel3.Left = 0
        Panel4.Parent = TabPage4
        Panel4.Top = 0
        Panel4.Left = 0
        Panel5.Parent = TabPage5
        Panel5.Top = 0
        Panel5.Left = 0
        Dim TTip As ToolTip = New ToolTip
        TTip.SetToolTip(Button3Ricoh, "Toggle Ricoh Theta")
        TTip.SetToolTip(Button5WellaRia, "Toggle Name")
        TTip.SetToolTip(LabelShift, "Click = 0")
        ' The slider layout and background must exist before reload, because start can lead to
        ' painting.
        sliderinit()

        ' reload does nothing unless fina already holds a file name.
        reload()

        ' Without the metadata tool, loading is disabled and the settings tab is shown.
        If Not FileIO.FileSystem.FileExists(exloc) Then
            Button1Laden.Enabled = False
            TabControl1.SelectTab(TabPage5)
            MessageBox.Show(lng(65, LangBox.SelectedIndex))
        End If
    End Sub

    ''' <summary>
    ''' Holds the window width to at least 660 and to an even number, and gives the picture box a
    ''' 2:1 shape. For example, a width of 661 becomes 662, the box becomes 637 wide and 331 high,
    ''' and the form height becomes Panel1.Height + 34 + 331 + 43.
    ''' </summary>
    Private Sub Form1_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Dim w As Integer = Me.Width
        ' Setting sizes inside this handler raises Resize again, and busy stops that nested call
        ' from running the body twice.
        If busy Then Exit Sub
        busy = True 'das setzen von PictureBox1.Width/Height löst Resize aus! dagegen => busy
        If w < 660 Then
            w = 660
        End If
        ' The width is odd when half of it has a fractional part, for example 661 / 2 = 330.5 >
        ' 330.
        If w / 2 > Int(w / 2) Then
            w = w + 1
        End If
        Me.Width = w
        PictureBox1.Width = w - 25
        PictureBox1.Height = w / 2
        PictureBox1.Left = 5
        PictureBox1.Top = Panel1.Height + 34
        Me.Height = PictureBox1.Top + PictureBox1.Height + 43
        horiz(0) = -1 ' zur kennzeichnung dass die Korrekturlinien etc gelöscht sind!
        ' Maps are rebuilt only when a file is loaded, because makemaps draws from picmap(0) and
        ' needs its size in picdim(0, *).
        If fina > "" Then
            makemaps()
            If horimm(2).Y <> 0 Then horicalc(picmap(1)) 'die Korrektur bleibt, bis neu geladen wird
            DisplayPic()
        End If
        busy = False 'das setzen von PictureBox1.Width/Height löste Resize aus! dagegen => busy
    End Sub

    ''' <summary>
    ''' Lays out seven sliders, numbers 1 to 4 in a left column at x = 2 and numbers 5 to 7 in a
    ''' right column at x = 355, each 265 wide and 33 high with rows 43 apart. Slider 3 gets tp = 2
    ''' + 2 * 43 = 88 and slider 6 gets tp = 2 + 1 * 43 = 45.
    ''' </summary>
    Public Sub sliderinit()
        Dim j As Integer
        For i As Integer = 1 To 7
            sli(i).wi = 265
            sli(i).hi = 33
        Next
        For i As Integer = 1 To 4
            sli(i).lf = 2
            sli(i).tp = 2 + (i - 1) * (sli(1).hi + 10)
            ' fl and fr are the ends of the scale track, inset 7 pixels on each side in the left
            ' column and 6 and 8 pixels in the right column.
            sli(i).fl = sli(i).lf + 7
            sli(i).ft = sli(i).tp
            sli(i).fr = sli(i).lf + sli(i).wi - 7
            sli(i).fb = sli(i).tp + sli(1).hi
        Next

        For i As Integer = 5 To 7
            sli(i).lf = 355
            sli(i).tp = 2 + (i - 5) * (sli(1).hi + 10)
            sli(i).fl = sli(i).lf + 6
            sli(i).ft = sli(i).tp
            sli(i).fr = sli(i).lf + sli(i).wi - 8
            sli(i).fb = sli(i).tp + sli(1).hi
        Next

        For i As Integer = 1 To 7
            ' st is the top of the marker that sliderpaint draws, and mt = ft + 5 is the top of
            ' its tick marks.
            sli(i).st = sli(i).tp + 15
            sli(i).sb = sli(i).fb
            sli(i).mt = sli(i).ft + 5
            sli(i).mb = sli(i).sb
        Next
        sli(0).tp = 0
        sli(0).sl = 0
        sli(0).sr = 0

        'Hintergrund Bilder erstellen
        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(sback)
            g.Clear(System.Windows.Forms.Control.DefaultBackColor)
            g.FillRectangle(New SolidBrush(Color.FromArgb(255, 200, 200)), 0, 2, 36, 34)
            g.FillRectangle(New SolidBrush(Color.FromArgb(130, 255, 130)), 0, 44, 36, 34)
            g.FillRectangle(New SolidBrush(Color.FromArgb(200, 200, 255)), 0, 87, 36, 34)
            g.FillRectangle(New SolidBrush(Color.FromArgb(255, 100, 100)), 0, 131, 18, 17)
            g.FillRectangle(New SolidBrush(Color.FromArgb(100, 100, 255)), 18, 131, 18, 17)
            g.FillRectangle(New SolidBrush(Color.Yellow), 0, 148, 18, 17)
            g.FillRectangle(New SolidBrush(Color.FromArgb(100, 255, 100)), 18, 148, 18, 17)
            For i As Integer = 4 To 33
                ' The grey level runs from 7 * 4 + 23 = 51 to 7 * 33 + 23 = 254. The 7-pixel bars
                ' step by 1 pixel, so each bar covers most of the one before it.
                j = 7 * i + 23
                g.FillRectangle(New SolidBrush(Color.FromArgb(j, j, j)), 38 + i, 2, 7, 34)
            Next
            g.FillRectangle(New SolidBrush(Color.FromArgb(200, 200, 200)), 42, 44, 36, 17)
            g.FillRectangle(New SolidBrush(Color.FromArgb(50, 50, 50)), 42, 61, 36, 17)
            g.FillRectangle(New SolidBrush(Color.FromArgb(50, 50, 50)), 42, 87, 36, 34)
            g.FillPie(New SolidBrush(Color.FromArgb(200, 200, 200)), 7, 52, 70, 69, 0, 90)
            g.Flush()
        End Using
        sliderpaint()
    End Sub

    ''' <summary>
    ''' Draws all seven sliders into a new bitmap and sets it as the slider picture. The marker
    ''' position comes from va in the range -100 to 100 through idex = fl + (100 + va) * tmplen /
    ''' 200, so -100 puts it at fl and 100 puts it at fr.
    ''' </summary>
    Public Sub sliderpaint()
        Dim tmpi As Integer
        Dim pts(2) As Point
        Dim slb As Bitmap = New Bitmap(PictureBoxSlider.Width, PictureBoxSlider.Height)
        Using grafix As Graphics = Graphics.FromImage(slb)
            ' sback is drawn with its left edge 40 pixels left of the box's centre.
            Dim links As Integer = PictureBoxSlider.Width / 2 - 40
            grafix.DrawImage(sback, links, 0)
            For i As Integer = 1 To 7
                Dim tmplen As Integer = sli(i).fr - sli(i).fl
                grafix.FillRectangle(Brushes.White, sli(i).lf, sli(i).tp, sli(i).wi, sli(i).hi)
                grafix.FillRectangle(Brushes.DarkGray, sli(i).fl, sli(i).ft + 15, tmplen, 10)
                ' In a left-column slider tmplen is 251, so tmpi = 25 and the eleven ticks run
                ' from fl to fl + 250.
                tmpi = tmplen / 10
                Dim tmpt As Integer = sli(i).ft + 5
                Dim tmpe As Integer
                For j As Integer = 0 To 10
                    tmpe = sli(i).fl + j * tmpi
                    grafix.DrawLine(Pens.Black, tmpe, tmpt, tmpe, tmpt + 5)
                Next
                grafix.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                Dim idex As Integer = sli(i).fl + (100 + sli(i).va) * tmplen / 200
                Dim lef As Integer = idex - 5
                Dim oben As Integer = sli(i).st
                grafix.FillRectangle(Brushes.CornflowerBlue, lef, oben, 10, 15)
                pts(0).X = lef
                pts(0).Y = oben
                pts(1).X = lef + 10
                pts(1).Y = oben
                pts(2).X = idex
                pts(2).Y = oben - 8
                grafix.FillPolygon(Brushes.CornflowerBlue, pts)
                grafix.SmoothingMode = Drawing2D.SmoothingMode.None
                ' m0 to m3 record the horizontal bounds of the track, widened by 5 pixels at each
                ' end, and of the 10-pixel marker.
                sli(i).m0 = sli(i).fl - 5
                sli(i).m1 = lef
                sli(i).m2 = lef + 10
                sli(i).m3 = sli(i).fr + 5
            Next i
            grafix.Flush()
        End Using
        PictureBoxSlider.Image = slb
    End Sub

    ''' <summary>
    ''' Sizes the working bitmaps picmap(1) to (5) to the picture box less 2 pixels, except
    ''' picmap(4), which takes the original's size. picmap(1) then receives a scaled copy of
    ''' picmap(0). picdim(0, *) must already be set, as start does before calling this.
    ''' </summary>
    Public Sub makemaps()
        picdim(1, 0) = PictureBox1.Width - 2
        picdim(1, 1) = PictureBox1.Height - 2
        ' The old bitmaps are released before being replaced, which is why Form1_Shown creates
        ' placeholders first.
        picmap(1).Dispose()
        picmap(2).Dispose()
        picmap(3).Dispose()
        picmap(4).Dispose()
        picmap(5).Dispose()
        picmap(1) = New Bitmap(picdim(1, 0), picdim(1, 1))
        picmap(2) = New Bitmap(picdim(1, 0), picdim(1, 1))
        picmap(3) = New Bitmap(picdim(1, 0), picdim(1, 1))
        picmap(4) = New Bitmap(picdim(0, 0), picdim(0, 1))
        picmap(5) = New Bitmap(picdim(1, 0), picdim(1, 1))
        Using graph As Graphics = Graphics.FromImage(picmap(1)) 'picmap(1) wird später verwendet!
            graph.DrawImage(picmap(0), 0, 0, picdim(1, 0), picdim(1, 1))
            graph.Flush()
        End Using
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1Laden.Click
        Dim fos As OpenFileDialog = New OpenFileDialog
        fos.ShowDialog()
        ' When the dialog is cancelled FileName stays empty and nothing changes.
        If fos.FileName = "" Then fos.Dispose() : Exit Sub
        Me.Text = ""
        fina = fos.FileName
        fos.Dispose()
        If picmap(0) IsNot Nothing Then picmap(0).Dispose()
        picmap(0) = New Bitmap(fina)
        picpoint = Cursors.SizeWE
        PictureBox1.Cursor = picpoint
        ' Unlike reload, a new file also resets horiz(0).
        horiz(0) = -1 ' zur kennzeichnung dass die Korrekturlinien etc gelöscht sind!
        start()
    End Sub

    ''' <summary>
    ''' Loads fina again from disk and reruns start, for example at startup with a stored name.
    ''' </summary>
    Private Sub reload()
        Me.Text = ""
        If fina = "" Then Exit Sub
        If picmap(0) IsNot Nothing Then picmap(0).Dispose()
        picmap(0) = New Bitmap(fina)
        picpoint = Cursors.SizeWE
        PictureBox1.Cursor = picpoint
        start()
    End Sub

    ''' <summary>
    ''' Resets the per-picture state, shows the size and aspect ratio, then reads the metadata
    ''' through the external tool and shows it. GPS values go through coord, and DateTimeOriginal is
    ''' split into the fields of zeit.
    ''' </summary>
    Public Sub start()
        Dim zahl As Single
        Dim ex As String
        Dim dt As System.DateTime
        Me.Text = "PanoFix: " & fina
        picdim(0, 0) = picmap(0).Width ' breite und Höhe des Originalbildes ...
        picdim(0, 1) = picmap(0).Height ' soll später im dialog änderbar sein!
        makemaps() 'breite und Höhe des bearbeitungsfeldes setzen, und picmap bereitstellen!
        picshift = 0 'mit Maus verschobene Bildausschnitt
        picshiftadd = 0 ' Verschieebungen im Quellbild infolge Ausschnitt

        mausdown = -1 ' die Maus wurde niergends gedrückt!
        colorchanged = False 'Kontrast und Farbe noch nicht geändert
        ' The counter is a Single here, so exli is indexed through an implicit conversion.
        For zahl = 1 To exli(0).num ' liste mit ??? vorbesetzen
            exli(zahl).val = "?"
        Next
        resetColors() 'die Werte die den current zustand beschreiben setzen
        Label1Groesse.Text = lng(14, LangBox.SelectedIndex) & " " & LTrim(Str(picdim(0, 0))) _
        & " x " & LTrim(Str(picdim(0, 1)))
        ' An exact 2:1 picture is shown in green. Any other picture shows its width/height ratio
        ' rounded to two places, in red. For 4000 x 3000, 133.33 + 0.5 truncates to 133, giving
        ' "1.33". For 6000 x 2999 the result is "2", yet still red, because the equality is not
        ' exact.
        If 2 * picdim(0, 1) = picdim(0, 0) Then
            ex = "2:1"
            LabelAspectRatio.ForeColor = Color.ForestGreen
        Else
            zahl = Int(100 * picdim(0, 0) / picdim(0, 1) + 0.5) / 100
            ex = LTrim(Str(zahl))
            LabelAspectRatio.ForeColor = Color.Red
        End If
        LabelAspectRatio.Text = ex

        'jetzt die Exif Daten einlesen (compliated)
        ex = add34(exloc) + " -s " + add34(fina) + " -v > " + add34(fitmp)
        batch(ex)
        TextBoxMod.Text = "" 'damit kein Unfug stehen bleibt!
        TextBoxMak.Text = "" 'damit kein Unfug stehen bleibt!
        GPSOK.Text = ""
        ' File number 1 is free again here, because batch closes it before running the script.
        FileOpen(1, fitmp, OpenMode.Input)
        Try
            Do Until EOF(1)
                exifdat(LineInput(1))
            Loop
        Finally
            FileClose(1)
        End Try
        Kill(fitmp) 'temporäre exif infodatei löschen!
        TextBoxMak.Text = exli(1).val
        TextBoxMod.Text = exli(2).val
        TextBoxLatR.Text = exli(3).val
        TextBoxLat.Text = coord(exli(4).val)
        TextBoxLonR.Text = exli(5).val
        TextBoxLon.Text = coord(exli(6).val)
        TextBoxHoh.Text = coord(exli(8).val)
        ' coord returns "0" when a value is missing, since "?" matches no format and Val("?") is
        ' 0, so the button stays off without a position.
        If TextBoxLat.Text = "0" Or TextBoxLon.Text = "0" Then
            Button4Google.Enabled = False
        Else
            Button4Google.Enabled = True
        End If
        Button7HoriKorr.Enabled = True 'jeden Versuch wert
        ' A new picture starts with no horizon correction, and Form1_Resize checks horimm(2).Y for
        ' this.
        horimm(2).X = 0 'horio Korrektur linke Linie! Normalwert
        horimm(2).Y = 0 'horio Korrektur rechte Linie! Normalwert
        ' Val reads only the leading digits, so a date in the form YYYY:MM:DD HH:MM:SS gives the
        ' year, while "?" gives 0 and falls through to ja = -1. The substrings below rely on the
        ' fixed positions 0, 5, 8, 11, 14 and 17.
        If Val(exli(9).val) > 1 Then
            zeit.ja = Val(exli(9).val.Substring(0, 4))
            zeit.mo = Val(exli(9).val.Substring(5, 2))
            zeit.tg = Val(exli(9).val.Substring(8, 2))
            zeit.st = Val(exli(9).val.Substring(11, 2))
            zeit.mi = Val(exli(9).val.Substring(14, 2))
            zeit.se = Val(exli(9).val.Substring(17, 2))
            zeit.ts = exli(9).val.Substring(11, 5)
            ' The time of day becomes a fraction of a day shifted by half a day. For example,
            ' 18:00 gives 0.75 + 0.5 = 1.25, which the wrap below turns into 0.25, and sz is one
            ' hour later.
            zeit.wz = (zeit.st + zeit.mi / 60) / 24 + 0.5 ' eigentlich galt dieser Zeitwert in einem anderen Zeitzone
            zeit.sz = zeit.wz + 1 / 24 ' jetzt ausrechnen welchem wert es in dieser Zeitzone hätte
            If zeit.wz > 1 Then zeit.wz = zeit.wz - 1 ' zeitverschiebung um Mitternacht abfangen
            If zeit.sz > 1 Then zeit.sz = zeit.sz - 1
            dt = New DateTime(zeit.ja, zeit.mo, zeit.tg) 'jetzt prüfen ob Sommer- oder Winterzeit hat
            ' The daylight saving check uses midnight of the picture's date in the local time
            ' zone.
            zeit.so = System.TimeZone.CurrentTimeZone.IsDaylightSavingTime(dt) 'zur Zeit der Aufnahme
        Else
            zeit.ja = -1
        End If
        DisplayPic()
        ' Setting TopMost on and off brings the window to the front after the batch window.
        TopMost = True
        TopMost = False
    End Sub

    ''' <summary>
    ''' Writes ex as the only command of the batch file fibat, runs it and deletes it afterwards.
    ''' </summary>
    Public Sub batch(ByVal ex As String)
        ' Batch files treat % as a variable marker, so "50%.jpg" is written as "50%%.jpg".
        ex = Replace(ex, "%", "%%") 'Prozentzeichen in Dateinamen für die Batchdatei verdoppeln
        FileOpen(1, fibat, OpenMode.Output)
        Print(1, ex)
        FileClose(1)
        ' Waiting (Wait = True, timeout -1) until the batch file ends ensures the text file is
        ' complete before the caller reads it.
        Shell(fibat, AppWinStyle.NormalFocus, True, -1)
        Kill(fibat) 'temporäres Script löschen!
    End Sub

    ''' <summary>
    ''' Returns f between double quotes, so a path with spaces stays one argument on the command
    ''' line.
    ''' </summary>
    Public Function add34(ByVal f As String) As String
        add34 = ControlChars.Quote + f + ControlChars.Quote
    End Function

    ''' <summary>
    ''' Turns a GPS value in one of four text forms into decimal degrees, rounded to six places.
    ''' Each test runs in turn, so a later matching form overwrites an earlier one. A leading minus
    ''' is removed first and applied again at the end. "5 22 46.48 (...)" gives 5 + 22/60 +
    ''' 46.48/3600, which is 5.379578.
    ''' </summary>
    Public Function coord(ByVal tx As String) As String
        Dim he As Double
        Dim sig As Boolean = False
        Dim t As String = tx
        If t.Substring(0, 1) = "-" Then
            t = t.Substring(1)
            sig = True
        End If
        'LatR  et value: "50 (302n/6n)"
        If System.Text.RegularExpressions.Regex.Match(tx, "\d+ \(\d+\/\d+").Success Then
            Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(tx, "(\d+\.?\d*) \(")
            he = Val(m.Groups(1).Value)
        End If
        'nikon value: "5 22 46.48 (1765656/65536)"
        If System.Text.RegularExpressions.Regex.Match(tx, "\d+ \d+\.?\d* \d.*? \(\d+\/\d+").Success Then
            Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(tx, "(\d+) (\d+\.?\d*) (\d+\.?\d*) ")
            he = Val(m.Groups(1).Value) + Val(m.Groups(2).Value) / 60 + Val(m.Groups(3).Value) / 3600
        End If
        'LAtR  etValue: "50"
        If (Val(t) <> 0) And InStr(t, " ") = 0 Then
            he = Val(t)
        End If
        'microsoft: "52 deg 18' 60.00"" N (52.4, "
        If System.Text.RegularExpressions.Regex.Match(tx, "\d+ deg \d+. \d.*? \(\d+\/\d+").Success Then
            ' Any single character may follow the minutes and the seconds, such as a quote mark.
            ' "52 deg 18' 60.00"" gives 52 + 0.3 + 0.016667, which is 52.316667.
            Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(tx, "(\d+) deg (\d+). (\d+\.\d+).")
            he = Val(m.Groups(1).Value) + Val(m.Groups(2).Value) / 60 + Val(m.Groups(3).Value) / 3600
        End If
        ' Int rounds down, so adding 0.5 first rounds to the nearest millionth.
        he = Int(1000000 * he + 0.5) / 1000000
        If sig Then he = -he
        ' Str puts a leading space before a non-negative number, which LTrim removes.
        coord = LTrim(Str(he))
    End Function

    Public Sub exifdat(ByVal t As String)
        Dim i, j, k As Integer
        Dim s, label As String
        i = InStr(t, ")")
        ' Only lines whose first ")" lies in the first half and before an "=" are used. From "
        ' 3) Make = Foo", the number is 3, the label is MAKE and the value is Foo.
        If i > 0 And i < Len(t) / 2 And InStr(t, "=") > i Then
            ' The tag number is read from the two characters before ")", so " 3" gives 3.
            j = i - 2
            s = t.Substring(j, 2)
            k = Val(s)
            j = InStr(t, "=")
            s = t.Substring(i, j - i - 1)
            s = UCase(LTrim(RTrim(s)))
            label = t.Substring(j + 1)
            label = LTrim(RTrim(label))
            ' Every entry with a matching label is updated, and a later line with the same tag
            ' replaces an earlier value.
            For i = 1 To exli(0).num
                If UCase(exli(i).lab) = s Then
                    exli(i).num = k
                    exli(i).val = label
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the first l characters of e in upper case.
    ''' </summary>
    Public Function exiflab(ByVal e As String, ByVal l As Integer) As String
        exiflab = UCase(e.Substring(0, l))
    End Function

    ''' <summary>
    ''' Returns the text after " : ". In "Make : Foo" InStr gives 5 (1-based), and Substring(7)
    ''' (0-based) starts at "Foo".
    ''' </summary>
    Public Function exifval(ByVal e As String) As String
        Dim i As Integer
        i = InStr(e, " : ")
        exifval = e.Substring(i + 2)
    End Function

    ''' <summary>
    ''' Texts of the user interface: lng(number, language), language 0 = english, 1 = deutsch.
    ''' </summary>
    Public lng(70, 1) As String

    ''' <summary>
    ''' Indices without a text, such as 3 or 12, stay Nothing. Row 65 is the warning that
    ''' Form1_Shown shows, and rows 66 and 67 hold the texts for picking the tool.
    ''' </summary>
    Public Sub defSprachen()
        lng(1, 0) = "Control" : lng(1, 1) = "Steuerung"
        lng(2, 0) = "Colours" : lng(2, 1) = "Farben"
        lng(4, 0) = "Sky" : lng(4, 1) = "Himmel"
        lng(5, 0) = "Settings" : lng(5, 1) = "Einstellungen"
        lng(10, 0) = "Load" : lng(10, 1) = "Laden"
        lng(11, 0) = "Save" : lng(11, 1) = "Speichern"
        lng(13, 0) = "m high" : lng(13, 1) = "m hoch"
        lng(14, 0) = "Size" : lng(14, 1) = "Größe"
        lng(20, 0) = "Zero" : lng(20, 1) = "Null"
        lng(21, 0) = "Histogram" : lng(21, 1) = "Histogramm"
        lng(30, 0) = "automatic" : lng(30, 1) = "automatisch"
        lng(31, 0) = "correct" : lng(31, 1) = "korrigieren"
        lng(32, 0) = "reload" : lng(32, 1) = "neu laden"
        lng(37, 0) = "measured" : lng(37, 1) = "gemessen"
        lng(38, 0) = "set" : lng(38, 1) = "eingestellt"
        lng(40, 0) = "Horizon" : lng(40, 1) = "Horizont"
        lng(43, 0) = "Limit" : lng(43, 1) = "Grenze"
        lng(50, 0) = "Choose colour" : lng(50, 1) = "Farbe wählen"
        lng(51, 0) = "Colour from picture" : lng(51, 1) = "Farbe aus Bild"
        lng(60, 0) = "My name" : lng(60, 1) = "Mein Name"
        lng(61, 0) = "Language:" : lng(61, 1) = "Sprache:"
        lng(62, 0) = "Temp. text:" : lng(62, 1) = "Temp. Text:"
        lng(63, 0) = "Temp. batch:" : lng(63, 1) = "Temp. Batch:"
        lng(65, 0) = "ExifTool was not found. Please set its place on the settings tab."
        lng(65, 1) = "ExifTool wurde nicht gefunden. Bitte auf der Seite Einstellungen angeben, wo es liegt."
        lng(66, 0) = "Please pick exiftool.exe." : lng(66, 1) = "Bitte exiftool.exe auswählen."
        lng(67, 0) = " is not exiftool.exe" : lng(67, 1) = " ist nicht exiftool.exe"
    End Sub

    ''' <summary>
    ''' l must be 0 or 1, the column range of lng. Row 40 serves both the third tab and the horizon
    ''' label. start later overwrites Label1Groesse with the picture size added.
    ''' </summary>
    Public Sub setSprache(ByVal l As Integer)
        TabPage1.Text = lng(1, l)
        TabPage2.Text = lng(2, l)
        TabPage3.Text = lng(40, l)
        TabPage4.Text = lng(4, l)
        TabPage5.Text = lng(5, l)
        Button1Laden.Text = lng(10, l)
        Button2Speichern.Text = lng(11, l)
        Label4mhoch.Text = lng(13, l)
        Label1Groesse.Text = lng(14, l)
        Button8Null.Text = lng(20, l)
        Button11HoriNull.Text = lng(20, l)
        Button9Histo.Text = lng(21, l)
        Button6HoriAuto.Text = lng(30, l)
        Button7HoriKorr.Text = lng(31, l)
        Button10HoriNeu.Text = lng(32, l)
        Label13Horizont.Text = lng(40, l)
        Label14Limit.Text = lng(43, l)
        Button41FarbWahl.Text = lng(50, l)
        Button42FarbPick.Text = lng(51, l)
        Label59Name.Text = lng(60, l)
        Label57Language.Text = lng(61, l)
        Label55TempTxt.Text = lng(62, l)
        Label53Batch.Text = lng(63, l)
    End Sub

End Class
