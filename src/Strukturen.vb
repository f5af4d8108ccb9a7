'Die Strukturen der Felder in Form1.vb
Public Structure histr
    Public hi As Integer 'Histogramm: 0 = keins, 1 = Helligkeit, 2 = Rot, Grün, Blau
    Public nw As Boolean 'neu => Balken auf die Höhe strecken
    Public sx As Single 'Streckfaktor, -1 = noch keiner
    Public le, tp, re, bo As Integer 'Lage im Bild
End Structure

Public Structure vaeristr
    Public ro, gr, bl, sa, he, ko, ga As Single
End Structure

Public Structure zeitstr
    Public ja, mo, tg, st, mi, se As Integer
    Public ts As String
    Public wz, sz As Double
    Public so As Boolean
End Structure

Public Structure exifline
    Public num As Integer
    Public lab, val As String
End Structure

Public Structure sliderstr
    Public lf, tp, wi, hi, fl, ft, fr, fb, st, sb, mt, mb, sl, sr, va, m0, m1, m2, m3 As Integer
End Structure

Public Structure Shiftstr
    Public s As Integer
End Structure

Public Structure hop
    Public x0, x1, x2, y0, y1 As Integer
End Structure
