' Declares the fields of a Windows Forms form. These are the controls for filter panels of check
' boxes with apply buttons, menu and context-menu items for display and print options, a key panel
' of labels and picture boxes, and two print components. Alongside them are private colour and
' flag state, a public bitmap, a scaling constant and an imported sound function. Each control
' field is declared WithEvents, so event handlers elsewhere in the partial class can attach
' through Handles clauses. Option Explicit On makes any undeclared variable in this file a compile
' error.
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Printing

Partial Public Class frmShotAnalyse
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance moves every Handles-bound
    ''' handler from the old control to the new one, and setting a field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents mnuShotCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents imgServer As System.Windows.Forms.PictureBox
    Friend WithEvents pnlFilter As System.Windows.Forms.Panel
    Friend WithEvents btnApplyFilter As System.Windows.Forms.Button
    Friend WithEvents mnuFilter As System.Windows.Forms.MenuItem
    Friend WithEvents lblForehands As System.Windows.Forms.Label
    Friend WithEvents chkFHDrive As System.Windows.Forms.CheckBox
    Friend WithEvents chkFHSlice As System.Windows.Forms.CheckBox
    Friend WithEvents chkFHVolley As System.Windows.Forms.CheckBox
    Friend WithEvents chkFHDropShot As System.Windows.Forms.CheckBox
    Friend WithEvents chkFHHalfVolley As System.Windows.Forms.CheckBox
    Friend WithEvents chkFHSmash As System.Windows.Forms.CheckBox
    Friend WithEvents chkFHLob As System.Windows.Forms.CheckBox
    Friend WithEvents lblBackhands As System.Windows.Forms.Label
    Friend WithEvents chkBHDropShot As System.Windows.Forms.CheckBox
    Friend WithEvents chkBHHalfVolley As System.Windows.Forms.CheckBox
    Friend WithEvents chkBHSmash As System.Windows.Forms.CheckBox
    Friend WithEvents chkBHLob As System.Windows.Forms.CheckBox
    Friend WithEvents chkBHVolley As System.Windows.Forms.CheckBox
    Friend WithEvents chkBHDrive As System.Windows.Forms.CheckBox
    Friend WithEvents chkBHSlice As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The options menu uses the MenuItem-based ContextMenu, so its entries are the MenuItem fields
    ''' declared here, not ToolStrip items.
    ''' </summary>
    Friend WithEvents cxmOptions As System.Windows.Forms.ContextMenu
    Friend WithEvents chkSecondServeDu As System.Windows.Forms.CheckBox
    Friend WithEvents chkFirstServeDu As System.Windows.Forms.CheckBox
    Friend WithEvents chkFirstServeAd As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecondServeAd As System.Windows.Forms.CheckBox
    Friend WithEvents lblServesAd As System.Windows.Forms.Label
    Friend WithEvents lblServesDeuce As System.Windows.Forms.Label
    Friend WithEvents chkShowLets As System.Windows.Forms.CheckBox
    Friend WithEvents chkErrors As System.Windows.Forms.CheckBox
    Friend WithEvents chkWinningShots As System.Windows.Forms.CheckBox
    Friend WithEvents chkFarEnd As System.Windows.Forms.CheckBox
    Friend WithEvents chkNearEnd As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mnuShowShotsFromOriginalEnd As System.Windows.Forms.MenuItem
    Friend WithEvents pnlSetFilter As System.Windows.Forms.Panel
    Friend WithEvents chkSet4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSet5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSet2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSet3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSet1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mnuFilterSet As System.Windows.Forms.MenuItem
    Friend WithEvents btnApplySetFilter As System.Windows.Forms.Button
    Friend WithEvents pnlPlayerFilter As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mnuPlayerFilter As System.Windows.Forms.MenuItem
    Friend WithEvents btnApplyPlayerFilter As System.Windows.Forms.Button
    Friend WithEvents mnuShowLines As System.Windows.Forms.MenuItem

    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A PrintDocument raises PrintPage once per page during Print, and drawing happens in the
    ''' handler for that event; WithEvents lets that handler bind with a Handles clause.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    Friend WithEvents txtNarrative As System.Windows.Forms.Label
    Friend WithEvents mnuShowNarrative As System.Windows.Forms.MenuItem
    Friend WithEvents lblFirstServeDu As System.Windows.Forms.Label
    Friend WithEvents lblSecondServeDu As System.Windows.Forms.Label
    Friend WithEvents lblFirstServeAd As System.Windows.Forms.Label
    Friend WithEvents lblSecondServeAd As System.Windows.Forms.Label

    ''' <summary>
    ''' This field is not WithEvents, so no Handles clause can bind to it; it only holds an
    ''' IContainer reference.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents mnuShowExceptServes As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem

    Friend WithEvents mnuGraphicsSmoothing As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSmallBallSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowNames As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents chkUp As System.Windows.Forms.CheckBox
    Friend WithEvents chkDown As System.Windows.Forms.CheckBox
    Friend WithEvents mnuBW As System.Windows.Forms.MenuItem
    Friend WithEvents chkIn As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOverlayNumbers As System.Windows.Forms.MenuItem
    Friend WithEvents mnuChangeColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLineColour As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLineWhite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLineBlack As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTextColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTextWhite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTextBlack As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOverlayCounts As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOverlayPercents As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHideShots As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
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
    ''' <summary>
    ''' This type comes from the Visual Basic Power Packs assembly, so the project must reference
    ''' Microsoft.VisualBasic.PowerPacks for this field to compile.
    ''' </summary>
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm

    ''' <summary>
    ''' System.Drawing.Color is a structure, so each of these four colours is Color.Empty until
    ''' something assigns it.
    ''' </summary>
    Private PlayerT1Colour As System.Drawing.Color
    Private PlayerT2Colour As System.Drawing.Color
    Private PlayerO1Colour As System.Drawing.Color
    Private PlayerO2Colour As System.Drawing.Color
    ''' <summary>
    ''' As Boolean fields, FirstLoad, DoLoad and CountNeeded start as False, so any code that reads
    ''' them before they are set sees False.
    ''' </summary>
    Private FirstLoad As Boolean
    Private DoLoad As Boolean
    Private CountNeeded As Boolean
    ''' <summary>
    ''' Like the player colours, this Color starts as Color.Empty until it is assigned.
    ''' </summary>
    Private ShotLineColour As System.Drawing.Color
    ''' <summary>
    ''' As a String field, this starts as Nothing, not an empty string, until assigned.
    ''' </summary>
    Private GameScorePoints As String
    ''' <summary>
    ''' DrawBmap is Public, so code outside the form can read or replace it; a Bitmap holds GDI+
    ''' resources that only Dispose releases promptly.
    ''' </summary>
    Public DrawBmap As System.Drawing.Bitmap
    ''' <summary>
    ''' Being a Const, the factor is fixed at compile time. Multiplying a size by it keeps 60
    ''' percent, so 500 pixels becomes 300 and 250 becomes 150.
    ''' </summary>
    Private Const ScaleReduceFactor As Single = 0.6F

    ''' <summary>
    ''' Calls the PlaySoundW export of winmm.dll, the Unicode form of the Win32 PlaySound function.
    ''' Its parameters are a sound name or file path, a module handle used only when the sound is a
    ''' resource, and a bitmask of SND_ flags. It returns nonzero when the sound was played or
    ''' queued.
    ''' </summary>
    Public Declare Auto Function PlaySoundW Lib "winmm.dll" (ByVal name As String, ByVal hmod As Integer, ByVal flags As Integer) As Integer
End Class
