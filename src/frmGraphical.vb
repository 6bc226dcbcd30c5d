' Declares the controls, Win32 message codes, private state and sound API import that the rest of
' the form's partial class works with; none of these members has behaviour of its own here. The
' many context menus and menu items are fields that event handlers elsewhere in the class attach
' to, and the private fields carry state between those handlers. All state fields start at their
' type defaults until handler code assigns them.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Partial Public Class frmGraphical
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each WithEvents field lets methods with a Handles clause receive that control's events;
    ''' assigning a different object to the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents mnuServeWinner As System.Windows.Forms.MenuItem
    Friend WithEvents mnuServeAce As System.Windows.Forms.MenuItem
    Friend WithEvents mnuServeLet As System.Windows.Forms.MenuItem
    Friend WithEvents Ball As System.Windows.Forms.PictureBox
    Friend WithEvents mnuServeCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuServeOut As System.Windows.Forms.MenuItem
    Friend WithEvents mnuServeOutCancel As System.Windows.Forms.MenuItem
    Friend WithEvents cxmServeOut As System.Windows.Forms.ContextMenu
    Friend WithEvents cxmShotType As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuShotCancel As System.Windows.Forms.MenuItem
    Friend WithEvents cxmPointWon As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuWonForcingError As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWonWinner As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWonPassingShot As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWonNetCord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWonCancel As System.Windows.Forms.MenuItem
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents cxmOptions As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuShowScore As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedT As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedO As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuForehand As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBackhand As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUndoShot As System.Windows.Forms.MenuItem
    Friend WithEvents mnuServeOutOffNet As System.Windows.Forms.MenuItem
    Friend WithEvents cxmServeNet As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuServeNetted As System.Windows.Forms.MenuItem
    Friend WithEvents mnuServeNetCancel As System.Windows.Forms.MenuItem
    Friend WithEvents cxmServeFootFault As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuServeFootFault As System.Windows.Forms.MenuItem
    Friend WithEvents mnuServeFootCancel As System.Windows.Forms.MenuItem
    Friend WithEvents cxmPointOut As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuOut As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOutOffNet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOutCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNetCancel As System.Windows.Forms.MenuItem
    Friend WithEvents cxmPointNet As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuChangeEnds As System.Windows.Forms.MenuItem
    Friend WithEvents cxmServeIn As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Only the IContainer interface is fixed here; the field stays Nothing until code in the class
    ''' assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents mnuReturnInOffNet As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomLarge As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomFullScreen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedGameNotKnown As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' These are the standard Win32 message codes for pressing (&amp;H201) and releasing
    ''' (&amp;H202) the left mouse button.
    ''' </summary>
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202
    ''' <summary>
    ''' Booleans start as False, so nothing in this group is on before code sets it.
    ''' </summary>
    Private ShotT As Boolean
    Private Player1 As Boolean

    ''' <summary>
    ''' String fields start as Nothing, not an empty string, so code reading them before assignment
    ''' must allow for Nothing.
    ''' </summary>
    Private AutoClick As String
    Private ClickInProgress As Boolean
    ''' <summary>
    ''' The two Short fields hold values from -32768 to 32767.
    ''' </summary>
    Private inleft As Short, inright As Short, lblPlayerT As String, lblPlayerO As String

    ''' <summary>
    ''' Point is a structure, so this starts at (0, 0) rather than Nothing.
    ''' </summary>
    Private LastClickLocation As Point

    Private ps As String

    Private AutoTapServesAndReturns As Boolean
    Private AutoTapKeyShotOutcome As Boolean
    Private AutoTapHold As Boolean

    Private TrackingShotMenus As String

    Private TrackShotTypes As Boolean

    ''' <summary>
    ''' Imports PlaySoundW from winmm.dll as a Shared method, callable without a form instance.
    ''' VBByRefStr passes the VB string by reference, so changes the callee makes are copied back.
    ''' SetLastError lets Marshal.GetLastWin32Error read the failure code after a call. The function
    ''' returns nonzero when the sound plays.
    ''' </summary>
    <DllImport("winmm.dll", _
     CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function PlaySoundW( _
    <MarshalAs(UnmanagedType.VBByRefStr)> _
    ByRef name As String, _
    ByVal hmod As Integer, _
    ByVal flags As Integer _
    ) As Integer
    End Function

End Class
