Imports System.Drawing.Printing
Partial Public Class frmShotAnalyse
    Inherits Form

    ''' <summary>
    ''' Built once when the form is constructed, as a square at the origin sized from BallSize, so a
    ''' later change to BallSize does not resize it. CInt rounds halves to the nearest even number,
    ''' so a BallSize of 6.5 gives 6.
    ''' </summary>
    Dim destRect As New Rectangle(0, 0, CInt([Global].BallSize), CInt([Global].BallSize))
    Dim ShotPen As New Pen(Color.Black)
    Dim StartPoint As New Point(0, 0)
    Dim EndPoint As New Point(0, 0)
    Dim DoTwoPasses As Boolean = False
    ''' <summary>
    ''' Read from the resources once, when the form is constructed, so a language change made after
    ''' that is not reflected here.
    ''' </summary>
    Dim strAny As String = [Global].GetResString("Any")

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent, so BallSize and the
    ''' resource strings must already be available when the form is created.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ShotPen.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
#End Region

End Class
