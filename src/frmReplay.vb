' Declares part of a Windows Forms replay form: designer controls and menu items, plus the drawing
' state that form code uses, namely a pen, a destination rectangle, a bitmap, colours and flags.
' It also imports the Windows winmm sound function and holds the constructor and disposal. Field
' initializers run before InitializeComponent builds the controls, and Dispose releases the pen
' along with the designer components.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handlers in the other parts of this partial class attach to these controls
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents mnuShotCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents imgServer As System.Windows.Forms.PictureBox
    Friend WithEvents cxmOptions As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuShowLines As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents mnuShowNarrative As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuLinesHide As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLinesShow As System.Windows.Forms.MenuItem
    Friend WithEvents btnPreviousPoint As System.Windows.Forms.MenuItem
    Friend WithEvents btnFirstPoint As System.Windows.Forms.MenuItem
    Friend WithEvents btnLastPoint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAutoReplay As System.Windows.Forms.MenuItem
    Friend WithEvents btnAutoReplayForward As System.Windows.Forms.MenuItem
    Friend WithEvents btnAutoReplayBack As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLineColour As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLineWhite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLineBlack As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlKey As System.Windows.Forms.Panel
    Friend WithEvents s6 As System.Windows.Forms.Label
    Friend WithEvents l5 As System.Windows.Forms.Label
    Friend WithEvents l6 As System.Windows.Forms.Label
    Friend WithEvents l4 As System.Windows.Forms.Label
    Friend WithEvents l3 As System.Windows.Forms.Label
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents s5 As System.Windows.Forms.Label
    Friend WithEvents s4 As System.Windows.Forms.Label
    Friend WithEvents s3 As System.Windows.Forms.Label
    Friend WithEvents s2 As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents s0 As System.Windows.Forms.Label
    Friend WithEvents p6 As System.Windows.Forms.PictureBox
    Friend WithEvents l0 As System.Windows.Forms.Label
    Friend WithEvents s1 As System.Windows.Forms.Label
    Friend WithEvents p5 As System.Windows.Forms.PictureBox
    Friend WithEvents p4 As System.Windows.Forms.PictureBox
    Friend WithEvents p3 As System.Windows.Forms.PictureBox
    Friend WithEvents p2 As System.Windows.Forms.PictureBox
    Friend WithEvents p1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPointNumber As System.Windows.Forms.Label
    ''' <summary>
    ''' PrintForm comes from the Visual Basic PowerPacks library, so that assembly must be
    ''' referenced for the form to compile.
    ''' </summary>
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm

    Dim DoLoad As Boolean
    Dim StartPoint As Point = New Point()
    Dim EndPoint As Point = New Point()
    ''' <summary>
    ''' One pen is created per form instance and reused for drawing. The form owns it, so it is
    ''' released in Dispose rather than by the components container.
    ''' </summary>
    Dim ShotPen As New Pen(Color.Black)
    ''' <summary>
    ''' Starts at the origin with width and height both set to BallSize, evaluated once when the
    ''' form instance is constructed.
    ''' </summary>
    Dim destRect As New Rectangle(0, 0, BallSize, BallSize)
    Dim PlayerT1Colour As Color
    Dim PlayerT2Colour As Color
    Dim PlayerO1Colour As Color
    Dim PlayerO2Colour As Color
    Dim TNearEndTmp As Boolean
    Friend DrawBmap As Bitmap
    Const ScaleReduceFactor As Single = 0.6

    Dim ShotLineColour As Color

    Dim FastForward As Boolean

    ''' <summary>
    ''' Auto marshals the name string as Unicode on Windows NT platforms, matching the W entry
    ''' point. The module handle and flags travel as 32-bit Integers.
    ''' </summary>
    Public Declare Auto Function PlaySoundW Lib "winmm.dll" (ByVal name As String, ByVal hmod As Integer, ByVal flags As Integer) As Integer

    ''' <summary>
    ''' Field initializers above run first, then InitializeComponent creates and lays out the
    ''' designer controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then components.Dispose()
            ' The pen holds a GDI+ handle outside the components container, so it needs its own
            ' release here.
            If ShotPen IsNot Nothing Then ShotPen.Dispose()
        End If
        ' The base call disposes the form's window handle and its child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
