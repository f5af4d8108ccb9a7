Option Strict On

Imports System.Threading
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so Handles clauses on this field's events stay attached when another
    ''' Button is assigned to it.
    ''' </summary>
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

    Public himmel As Color = Color.FromArgb(255, 127, 127, 255)
    Public picpoint As Cursor = Cursors.No
    Public getpick As Boolean = False

    Public sback As New Bitmap(80, 180)
    Public skymap As New Bitmap(2, 256)
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds seven bitmaps, indices 0 to 6.
    ''' </summary>
    Public picmap(6) As Bitmap
    ''' <summary>
    ''' Three rows by two columns: first index 0 to 2, second 0 or 1.
    ''' </summary>
    Public picdim(2, 1) As Integer
    Public exli(9) As exifline
    Public sli(7) As sliderstr

    Public shiftstring As Shiftstr

    Public horimm(2) As Point
    Public horipkt(3) As hop
    ''' <summary>
    ''' Holds 1000 integers, indices 0 to 999.
    ''' </summary>
    Public horiz(999) As Integer

    ''' <summary>
    ''' Controls exist only after InitializeComponent returns, so code touching them must run after
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally lets the base form release its resources even if disposing the component
        ' list throws.
        Try
            ' Components are released only on an explicit Dispose, when disposing is True, and
            ' only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
