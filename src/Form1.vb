Option Strict On

Imports System.Threading
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button5MibelioLantera As System.Windows.Forms.Button

    'Konstanten
    Public Const rand As Integer = 2
    Public Const regsoft As String = "SymeRio"
    Public Const regprog As String = "PanoramaFixer"

    'Variablen
    Public fina As String
    Public exloc As String
    Public fibat As String
    Public fitmp As String
    Public lim As Integer = 100
    ''' <summary>
    ''' The pens and the font are created once with the form; disposing one of them elsewhere would
    ''' break every later use of that field.
    ''' </summary>
    Public npen As New Pen(Brushes.Red, 3)
    Public mpen As New Pen(Brushes.Orange, 1)
    Public ft As New Font("arial", 10)
    Public picshift As Single
    Public picshiftadd As Single
    Public mausdown As Integer
    Public busy As Boolean = False
    Public colorchanged As Boolean = False

    Public histo As histr
    Public vaeri As vaeristr
    Public zeit As zeitstr

    Public mk As String
    Public mo As String
    Public hres1 As String
    Public hres2 As String
    Public modus As String = "nix"

    ''' <summary>
    ''' Alpha 255 makes the starting sky colour fully opaque, with red 127, green 127 and blue 255.
    ''' </summary>
    Public himmel As Color = Color.FromArgb(255, 127, 127, 255)
    Public picpoint As Cursor = Cursors.No
    Public getpick As Boolean = False

    ''' <summary>
    ''' Both bitmaps are created with the form, so they are never Nothing: sback is 80 by 180
    ''' pixels, skymap 2 by 256.
    ''' </summary>
    Public sback As New Bitmap(80, 180)
    Public skymap As New Bitmap(2, 256)
    ''' <summary>
    ''' Seven bitmaps, indices 0 to 6; the slots start as Nothing until a bitmap is assigned.
    ''' </summary>
    Public picmap(6) As Bitmap
    ''' <summary>
    ''' Two dimensions of 3 by 2 entries: first index 0 to 2, second index 0 to 1.
    ''' </summary>
    Public picdim(2, 1) As Integer
    ''' <summary>
    ''' Ten entries, 0 to 9.
    ''' </summary>
    Public exli(9) As exifline
    ''' <summary>
    ''' Eight entries, 0 to 7.
    ''' </summary>
    Public sli(7) As sliderstr

    Public shiftstring As Shiftstr

    ''' <summary>
    ''' Three points, 0 to 2.
    ''' </summary>
    Public horimm(2) As Point
    ''' <summary>
    ''' Four entries, 0 to 3.
    ''' </summary>
    Public horipkt(3) As hop
    ''' <summary>
    ''' VB array bounds are upper indices, so horiz has 1000 entries, 0 to 999; any index outside
    ''' that range throws IndexOutOfRangeException.
    ''' </summary>
    Public horiz(999) As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form still releases its window handle and controls even if
        ' disposing the component list throws.
        Try
            ' components stays Nothing when the designer added no non-visual components, and when
            ' disposing is False the call comes from the finalizer, so managed objects are left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
