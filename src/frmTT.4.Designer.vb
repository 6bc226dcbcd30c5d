Partial Class frmTT
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTT))
        Me.txtPlayerO = New System.Windows.Forms.TextBox
        Me.txtPlayerT = New System.Windows.Forms.TextBox
        Me.txtSetO5 = New System.Windows.Forms.TextBox
        Me.txtSetO4 = New System.Windows.Forms.TextBox
        Me.txtSetO3 = New System.Windows.Forms.TextBox
        Me.txtSetO2 = New System.Windows.Forms.TextBox
        Me.txtSetO1 = New System.Windows.Forms.TextBox
        Me.txtSetT5 = New System.Windows.Forms.TextBox
        Me.txtSetT4 = New System.Windows.Forms.TextBox
        Me.txtSetT3 = New System.Windows.Forms.TextBox
        Me.txtSetT2 = New System.Windows.Forms.TextBox
        Me.txtSetT1 = New System.Windows.Forms.TextBox
        Me.lblPtsT = New System.Windows.Forms.Label
        Me.lblPtsO = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuDeleteMatch = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuEditPlayerProfile = New System.Windows.Forms.MenuItem
        Me.mnuEditPlayerTProfile = New System.Windows.Forms.MenuItem
        Me.mnuEditPlayerOProfile = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuRenamePlayerT = New System.Windows.Forms.MenuItem
        Me.mnuRenamePlayerO = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.mnuNewWindow = New System.Windows.Forms.MenuItem
        Me.mnuNewWindowSame = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuScoreOnly = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnuChangeColor = New System.Windows.Forms.MenuItem
        Me.mnuTextColor = New System.Windows.Forms.MenuItem
        Me.mnuTextWhite = New System.Windows.Forms.MenuItem
        Me.mnuTextBlack = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.mnuZoom = New System.Windows.Forms.MenuItem
        Me.mnuZoomSmall = New System.Windows.Forms.MenuItem
        Me.mnuZoomMedium = New System.Windows.Forms.MenuItem
        Me.mnuZoomLarge = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.mnuZoomFullScreen = New System.Windows.Forms.MenuItem
        Me.mnuBW = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuSettings = New System.Windows.Forms.MenuItem
        Me.mnuTracking = New System.Windows.Forms.MenuItem
        Me.mnuExceptions = New System.Windows.Forms.MenuItem
        Me.mnuUndo = New System.Windows.Forms.MenuItem
        Me.mnuMissedPoint = New System.Windows.Forms.MenuItem
        Me.mnuMissedT = New System.Windows.Forms.MenuItem
        Me.mnuMissedO = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuMissedNotKnown = New System.Windows.Forms.MenuItem
        Me.mnuMissedGame = New System.Windows.Forms.MenuItem
        Me.mnuMissedGameT = New System.Windows.Forms.MenuItem
        Me.mnuMissedGameO = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.mnuMissedGameNotKnown = New System.Windows.Forms.MenuItem
        Me.mnuSwitch = New System.Windows.Forms.MenuItem
        Me.mnuSwitchServer = New System.Windows.Forms.MenuItem
        Me.mnuChangeServer = New System.Windows.Forms.MenuItem
        Me.mnuT1Serving = New System.Windows.Forms.MenuItem
        Me.mnuT2Serving = New System.Windows.Forms.MenuItem
        Me.mnuO1Serving = New System.Windows.Forms.MenuItem
        Me.mnuO2Serving = New System.Windows.Forms.MenuItem
        Me.mnuStartTieBreak = New System.Windows.Forms.MenuItem
        Me.mnu7Point = New System.Windows.Forms.MenuItem
        Me.mnu10Point = New System.Windows.Forms.MenuItem
        Me.mnuEarlyEnd = New System.Windows.Forms.MenuItem
        Me.mnuEnd1 = New System.Windows.Forms.MenuItem
        Me.mnuEnd2 = New System.Windows.Forms.MenuItem
        Me.mnuEnd3 = New System.Windows.Forms.MenuItem
        Me.mnuEnd4 = New System.Windows.Forms.MenuItem
        Me.mnuEnd5 = New System.Windows.Forms.MenuItem
        Me.mnuEnd6 = New System.Windows.Forms.MenuItem
        Me.mnuCancel = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuAddComment = New System.Windows.Forms.MenuItem
        Me.mnuAddCustomStat = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuReShowCommentary = New System.Windows.Forms.MenuItem
        Me.mnuAnalyse = New System.Windows.Forms.MenuItem
        Me.mnuStats = New System.Windows.Forms.MenuItem
        Me.mnuShotsT = New System.Windows.Forms.MenuItem
        Me.mnuGraph = New System.Windows.Forms.MenuItem
        Me.mnuReplay = New System.Windows.Forms.MenuItem
        Me.mnuSummary = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuReport = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.mnuExportForVideo = New System.Windows.Forms.MenuItem
        Me.mnuExportVTTSubtitles = New System.Windows.Forms.MenuItem
        Me.mnuExportSubtitles = New System.Windows.Forms.MenuItem
        Me.mnuGSMAnalysis = New System.Windows.Forms.MenuItem
        Me.radServingO = New System.Windows.Forms.RadioButton
        Me.radServingT = New System.Windows.Forms.RadioButton
        Me.lblTimeNow = New System.Windows.Forms.Label
        Me.tmrAutoRun = New System.Windows.Forms.Timer(Me.components)
        Me.btnContinue = New System.Windows.Forms.Button
        Me.tmrMatchTime = New System.Windows.Forms.Timer(Me.components)
        Me.lblStatus = New System.Windows.Forms.Label
        Me.tmrFlash = New System.Windows.Forms.Timer(Me.components)
        Me.pic = New System.Windows.Forms.PictureBox
        Me.cxmAutoPlay = New System.Windows.Forms.ContextMenu
        Me.mnuAutoFast = New System.Windows.Forms.MenuItem
        Me.mnuAutoMedium = New System.Windows.Forms.MenuItem
        Me.mnuAutoSlow = New System.Windows.Forms.MenuItem
        Me.mnuAutoStop = New System.Windows.Forms.MenuItem
        Me.mnuEditMatchFile = New System.Windows.Forms.MenuItem
        Me.mnuEditSettingsFile = New System.Windows.Forms.MenuItem
        Me.lblPlayerT = New System.Windows.Forms.Label
        Me.lblPlayerO = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblPointWonT = New System.Windows.Forms.Label
        Me.lblFirstServePctO = New System.Windows.Forms.Label
        Me.lblFirstServePctT = New System.Windows.Forms.Label
        Me.lblAcesO = New System.Windows.Forms.Label
        Me.lblAcesT = New System.Windows.Forms.Label
        Me.lblDoubleFaultsO = New System.Windows.Forms.Label
        Me.lblUnforcedErrorsO = New System.Windows.Forms.Label
        Me.lblWinnersO = New System.Windows.Forms.Label
        Me.lblTotPointsWonO = New System.Windows.Forms.Label
        Me.lblDoubleFaultsT = New System.Windows.Forms.Label
        Me.lblUnforcedErrorsT = New System.Windows.Forms.Label
        Me.lblWinnersT = New System.Windows.Forms.Label
        Me.lblTotPointsWonT = New System.Windows.Forms.Label
        Me.cxmAddComment = New System.Windows.Forms.ContextMenu
        Me.mnuAddCommentT = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentO = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentCancel = New System.Windows.Forms.MenuItem
        Me.btnPlayerT = New System.Windows.Forms.Button
        Me.btnPlayerO = New System.Windows.Forms.Button
        Me.Ball = New System.Windows.Forms.PictureBox
        Me.cxmAnalyse = New System.Windows.Forms.ContextMenu
        Me.mnuStats2 = New System.Windows.Forms.MenuItem
        Me.mnuShotsT2 = New System.Windows.Forms.MenuItem
        Me.mnuGraph2 = New System.Windows.Forms.MenuItem
        Me.mnuReplay2 = New System.Windows.Forms.MenuItem
        Me.mnuSummary2 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuReport2 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.mnuExportForVideo2 = New System.Windows.Forms.MenuItem
        Me.mnuExportVTTSubtitles2 = New System.Windows.Forms.MenuItem
        Me.mnuExportSubtitles2 = New System.Windows.Forms.MenuItem
        Me.lblMatchDate = New System.Windows.Forms.Label
        Me.lblEvent = New System.Windows.Forms.Label
        Me.lblCourtSurface = New System.Windows.Forms.Label
        Me.pnlAddComment = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnCancelComment = New System.Windows.Forms.Button
        Me.cmdAddComment = New System.Windows.Forms.Button
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.comComment = New System.Windows.Forms.ComboBox
        Me.radServingT2 = New System.Windows.Forms.RadioButton
        Me.radServingO2 = New System.Windows.Forms.RadioButton
        Me.cxmAddCommentDoubles = New System.Windows.Forms.ContextMenu
        Me.mnuAddCommentTD = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentOD = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentT1 = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentT2 = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentO1 = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentO2 = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentDCancel = New System.Windows.Forms.MenuItem
        Me.pnlCommentary = New System.Windows.Forms.Panel
        Me.lblCommentary = New System.Windows.Forms.Label
        Me.lblClose = New System.Windows.Forms.Label
        Me.tmrCommentary = New System.Windows.Forms.Timer(Me.components)
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.pnlAddCustomStat = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnCancelCustomStat = New System.Windows.Forms.Button
        Me.cmdAddCustomStat = New System.Windows.Forms.Button
        Me.txtCustomStat = New System.Windows.Forms.TextBox
        Me.comCustomStat = New System.Windows.Forms.ComboBox
        Me.cxmPlayerT = New System.Windows.Forms.ContextMenu
        Me.mnuEditProfileT = New System.Windows.Forms.MenuItem
        Me.mnuRenameT = New System.Windows.Forms.MenuItem
        Me.mnuCancelPlayerT = New System.Windows.Forms.MenuItem
        Me.cxmPlayerO = New System.Windows.Forms.ContextMenu
        Me.mnuEditProfileO = New System.Windows.Forms.MenuItem
        Me.mnuRenameO = New System.Windows.Forms.MenuItem
        Me.mnuCancelPlayerO = New System.Windows.Forms.MenuItem
        Me.cxmMissedT = New System.Windows.Forms.ContextMenu
        Me.mnuMissedGameTx = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.txtFocusHold = New System.Windows.Forms.TextBox
        Me.mnuGSMAnalysis2 = New System.Windows.Forms.MenuItem
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ball, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddComment.SuspendLayout()
        Me.pnlCommentary.SuspendLayout()
        Me.pnlAddCustomStat.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPlayerO
        '
        Me.txtPlayerO.BackColor = System.Drawing.Color.White
        Me.txtPlayerO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlayerO.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtPlayerO, "txtPlayerO")
        Me.txtPlayerO.Name = "txtPlayerO"
        '
        'txtPlayerT
        '
        Me.txtPlayerT.BackColor = System.Drawing.Color.White
        Me.txtPlayerT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlayerT.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtPlayerT, "txtPlayerT")
        Me.txtPlayerT.Name = "txtPlayerT"
        '
        'txtSetO5
        '
        Me.txtSetO5.BackColor = System.Drawing.Color.White
        Me.txtSetO5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO5.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtSetO5, "txtSetO5")
        Me.txtSetO5.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO5.Name = "txtSetO5"
        '
        'txtSetO4
        '
        Me.txtSetO4.BackColor = System.Drawing.Color.White
        Me.txtSetO4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO4.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtSetO4, "txtSetO4")
        Me.txtSetO4.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO4.Name = "txtSetO4"
        '
        'txtSetO3
        '
        Me.txtSetO3.BackColor = System.Drawing.Color.White
        Me.txtSetO3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO3.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtSetO3, "txtSetO3")
        Me.txtSetO3.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO3.Name = "txtSetO3"
        '
        'txtSetO2
        '
        Me.txtSetO2.BackColor = System.Drawing.Color.White
        Me.txtSetO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO2.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtSetO2, "txtSetO2")
        Me.txtSetO2.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO2.Name = "txtSetO2"
        '
        'txtSetO1
        '
        Me.txtSetO1.BackColor = System.Drawing.Color.White
        Me.txtSetO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO1.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtSetO1, "txtSetO1")
        Me.txtSetO1.ForeColor = System.Drawing.Color.Black
        Me.txtSetO1.Name = "txtSetO1"
        '
        'txtSetT5
        '
        Me.txtSetT5.BackColor = System.Drawing.Color.White
        Me.txtSetT5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT5.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtSetT5, "txtSetT5")
        Me.txtSetT5.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT5.Name = "txtSetT5"
        '
        'txtSetT4
        '
        Me.txtSetT4.BackColor = System.Drawing.Color.White
        Me.txtSetT4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT4.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtSetT4, "txtSetT4")
        Me.txtSetT4.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT4.Name = "txtSetT4"
        '
        'txtSetT3
        '
        Me.txtSetT3.BackColor = System.Drawing.Color.White
        Me.txtSetT3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT3.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtSetT3, "txtSetT3")
        Me.txtSetT3.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT3.Name = "txtSetT3"
        '
        'txtSetT2
        '
        Me.txtSetT2.BackColor = System.Drawing.Color.White
        Me.txtSetT2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT2.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtSetT2, "txtSetT2")
        Me.txtSetT2.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT2.Name = "txtSetT2"
        '
        'txtSetT1
        '
        Me.txtSetT1.BackColor = System.Drawing.Color.White
        Me.txtSetT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT1.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.txtSetT1, "txtSetT1")
        Me.txtSetT1.ForeColor = System.Drawing.Color.Black
        Me.txtSetT1.Name = "txtSetT1"
        '
        'lblPtsT
        '
        resources.ApplyResources(Me.lblPtsT, "lblPtsT")
        Me.lblPtsT.Name = "lblPtsT"
        '
        'lblPtsO
        '
        resources.ApplyResources(Me.lblPtsO, "lblPtsO")
        Me.lblPtsO.Name = "lblPtsO"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuOptions, Me.mnuExceptions, Me.mnuAnalyse})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDeleteMatch, Me.MenuItem3, Me.mnuEditPlayerProfile, Me.MenuItem11, Me.MenuItem10, Me.mnuNewWindow, Me.mnuNewWindowSame, Me.mnuPrint, Me.MenuItem5, Me.mnuExit})
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        '
        'mnuDeleteMatch
        '
        Me.mnuDeleteMatch.Index = 0
        resources.ApplyResources(Me.mnuDeleteMatch, "mnuDeleteMatch")
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'mnuEditPlayerProfile
        '
        Me.mnuEditPlayerProfile.Index = 2
        Me.mnuEditPlayerProfile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditPlayerTProfile, Me.mnuEditPlayerOProfile})
        resources.ApplyResources(Me.mnuEditPlayerProfile, "mnuEditPlayerProfile")
        '
        'mnuEditPlayerTProfile
        '
        Me.mnuEditPlayerTProfile.Index = 0
        resources.ApplyResources(Me.mnuEditPlayerTProfile, "mnuEditPlayerTProfile")
        '
        'mnuEditPlayerOProfile
        '
        Me.mnuEditPlayerOProfile.Index = 1
        resources.ApplyResources(Me.mnuEditPlayerOProfile, "mnuEditPlayerOProfile")
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 3
        Me.MenuItem11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRenamePlayerT, Me.mnuRenamePlayerO})
        resources.ApplyResources(Me.MenuItem11, "MenuItem11")
        '
        'mnuRenamePlayerT
        '
        Me.mnuRenamePlayerT.Index = 0
        resources.ApplyResources(Me.mnuRenamePlayerT, "mnuRenamePlayerT")
        '
        'mnuRenamePlayerO
        '
        Me.mnuRenamePlayerO.Index = 1
        resources.ApplyResources(Me.mnuRenamePlayerO, "mnuRenamePlayerO")
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 4
        resources.ApplyResources(Me.MenuItem10, "MenuItem10")
        '
        'mnuNewWindow
        '
        Me.mnuNewWindow.Index = 5
        resources.ApplyResources(Me.mnuNewWindow, "mnuNewWindow")
        '
        'mnuNewWindowSame
        '
        Me.mnuNewWindowSame.Index = 6
        resources.ApplyResources(Me.mnuNewWindowSame, "mnuNewWindowSame")
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 7
        resources.ApplyResources(Me.mnuPrint, "mnuPrint")
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 8
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        '
        'mnuExit
        '
        Me.mnuExit.Index = 9
        resources.ApplyResources(Me.mnuExit, "mnuExit")
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 1
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuScoreOnly, Me.MenuItem12, Me.mnuChangeColor, Me.mnuTextColor, Me.MenuItem14, Me.mnuZoom, Me.mnuBW, Me.MenuItem2, Me.mnuSettings, Me.mnuTracking})
        resources.ApplyResources(Me.mnuOptions, "mnuOptions")
        '
        'mnuScoreOnly
        '
        Me.mnuScoreOnly.Index = 0
        resources.ApplyResources(Me.mnuScoreOnly, "mnuScoreOnly")
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 1
        resources.ApplyResources(Me.MenuItem12, "MenuItem12")
        '
        'mnuChangeColor
        '
        Me.mnuChangeColor.Index = 2
        resources.ApplyResources(Me.mnuChangeColor, "mnuChangeColor")
        '
        'mnuTextColor
        '
        Me.mnuTextColor.Index = 3
        Me.mnuTextColor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTextWhite, Me.mnuTextBlack})
        resources.ApplyResources(Me.mnuTextColor, "mnuTextColor")
        '
        'mnuTextWhite
        '
        Me.mnuTextWhite.Index = 0
        resources.ApplyResources(Me.mnuTextWhite, "mnuTextWhite")
        '
        'mnuTextBlack
        '
        Me.mnuTextBlack.Index = 1
        resources.ApplyResources(Me.mnuTextBlack, "mnuTextBlack")
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 4
        resources.ApplyResources(Me.MenuItem14, "MenuItem14")
        '
        'mnuZoom
        '
        Me.mnuZoom.Index = 5
        Me.mnuZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuZoomSmall, Me.mnuZoomMedium, Me.mnuZoomLarge, Me.MenuItem15, Me.mnuZoomFullScreen})
        resources.ApplyResources(Me.mnuZoom, "mnuZoom")
        '
        'mnuZoomSmall
        '
        Me.mnuZoomSmall.Index = 0
        resources.ApplyResources(Me.mnuZoomSmall, "mnuZoomSmall")
        '
        'mnuZoomMedium
        '
        Me.mnuZoomMedium.Index = 1
        resources.ApplyResources(Me.mnuZoomMedium, "mnuZoomMedium")
        '
        'mnuZoomLarge
        '
        Me.mnuZoomLarge.Index = 2
        resources.ApplyResources(Me.mnuZoomLarge, "mnuZoomLarge")
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 3
        resources.ApplyResources(Me.MenuItem15, "MenuItem15")
        '
        'mnuZoomFullScreen
        '
        Me.mnuZoomFullScreen.Index = 4
        resources.ApplyResources(Me.mnuZoomFullScreen, "mnuZoomFullScreen")
        '
        'mnuBW
        '
        Me.mnuBW.Index = 6
        resources.ApplyResources(Me.mnuBW, "mnuBW")
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 7
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'mnuSettings
        '
        Me.mnuSettings.Index = 8
        resources.ApplyResources(Me.mnuSettings, "mnuSettings")
        '
        'mnuTracking
        '
        resources.ApplyResources(Me.mnuTracking, "mnuTracking")
        Me.mnuTracking.Index = 9
        '
        'mnuExceptions
        '
        Me.mnuExceptions.Index = 2
        Me.mnuExceptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUndo, Me.mnuMissedPoint, Me.mnuMissedGame, Me.mnuSwitch, Me.mnuStartTieBreak, Me.mnuEarlyEnd, Me.MenuItem4, Me.mnuAddComment, Me.mnuAddCustomStat, Me.MenuItem1, Me.mnuReShowCommentary})
        resources.ApplyResources(Me.mnuExceptions, "mnuExceptions")
        '
        'mnuUndo
        '
        Me.mnuUndo.Index = 0
        resources.ApplyResources(Me.mnuUndo, "mnuUndo")
        '
        'mnuMissedPoint
        '
        Me.mnuMissedPoint.Index = 1
        Me.mnuMissedPoint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMissedT, Me.mnuMissedO, Me.MenuItem6, Me.mnuMissedNotKnown})
        resources.ApplyResources(Me.mnuMissedPoint, "mnuMissedPoint")
        '
        'mnuMissedT
        '
        Me.mnuMissedT.Index = 0
        resources.ApplyResources(Me.mnuMissedT, "mnuMissedT")
        '
        'mnuMissedO
        '
        Me.mnuMissedO.Index = 1
        resources.ApplyResources(Me.mnuMissedO, "mnuMissedO")
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        '
        'mnuMissedNotKnown
        '
        Me.mnuMissedNotKnown.Index = 3
        resources.ApplyResources(Me.mnuMissedNotKnown, "mnuMissedNotKnown")
        '
        'mnuMissedGame
        '
        Me.mnuMissedGame.Index = 2
        Me.mnuMissedGame.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMissedGameT, Me.mnuMissedGameO, Me.MenuItem9, Me.mnuMissedGameNotKnown})
        resources.ApplyResources(Me.mnuMissedGame, "mnuMissedGame")
        '
        'mnuMissedGameT
        '
        Me.mnuMissedGameT.Index = 0
        resources.ApplyResources(Me.mnuMissedGameT, "mnuMissedGameT")
        '
        'mnuMissedGameO
        '
        Me.mnuMissedGameO.Index = 1
        resources.ApplyResources(Me.mnuMissedGameO, "mnuMissedGameO")
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 2
        resources.ApplyResources(Me.MenuItem9, "MenuItem9")
        '
        'mnuMissedGameNotKnown
        '
        Me.mnuMissedGameNotKnown.Index = 3
        resources.ApplyResources(Me.mnuMissedGameNotKnown, "mnuMissedGameNotKnown")
        '
        'mnuSwitch
        '
        Me.mnuSwitch.Index = 3
        Me.mnuSwitch.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSwitchServer, Me.mnuChangeServer})
        resources.ApplyResources(Me.mnuSwitch, "mnuSwitch")
        '
        'mnuSwitchServer
        '
        Me.mnuSwitchServer.Index = 0
        resources.ApplyResources(Me.mnuSwitchServer, "mnuSwitchServer")
        '
        'mnuChangeServer
        '
        Me.mnuChangeServer.Index = 1
        Me.mnuChangeServer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuT1Serving, Me.mnuT2Serving, Me.mnuO1Serving, Me.mnuO2Serving})
        resources.ApplyResources(Me.mnuChangeServer, "mnuChangeServer")
        '
        'mnuT1Serving
        '
        Me.mnuT1Serving.Index = 0
        resources.ApplyResources(Me.mnuT1Serving, "mnuT1Serving")
        '
        'mnuT2Serving
        '
        Me.mnuT2Serving.Index = 1
        resources.ApplyResources(Me.mnuT2Serving, "mnuT2Serving")
        '
        'mnuO1Serving
        '
        Me.mnuO1Serving.Index = 2
        resources.ApplyResources(Me.mnuO1Serving, "mnuO1Serving")
        '
        'mnuO2Serving
        '
        Me.mnuO2Serving.Index = 3
        resources.ApplyResources(Me.mnuO2Serving, "mnuO2Serving")
        '
        'mnuStartTieBreak
        '
        Me.mnuStartTieBreak.Index = 4
        Me.mnuStartTieBreak.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu7Point, Me.mnu10Point})
        resources.ApplyResources(Me.mnuStartTieBreak, "mnuStartTieBreak")
        '
        'mnu7Point
        '
        Me.mnu7Point.Index = 0
        resources.ApplyResources(Me.mnu7Point, "mnu7Point")
        '
        'mnu10Point
        '
        Me.mnu10Point.Index = 1
        resources.ApplyResources(Me.mnu10Point, "mnu10Point")
        '
        'mnuEarlyEnd
        '
        Me.mnuEarlyEnd.Index = 5
        Me.mnuEarlyEnd.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEnd1, Me.mnuEnd2, Me.mnuEnd3, Me.mnuEnd4, Me.mnuEnd5, Me.mnuEnd6, Me.mnuCancel})
        resources.ApplyResources(Me.mnuEarlyEnd, "mnuEarlyEnd")
        '
        'mnuEnd1
        '
        Me.mnuEnd1.Index = 0
        resources.ApplyResources(Me.mnuEnd1, "mnuEnd1")
        '
        'mnuEnd2
        '
        Me.mnuEnd2.Index = 1
        resources.ApplyResources(Me.mnuEnd2, "mnuEnd2")
        '
        'mnuEnd3
        '
        Me.mnuEnd3.Index = 2
        resources.ApplyResources(Me.mnuEnd3, "mnuEnd3")
        '
        'mnuEnd4
        '
        Me.mnuEnd4.Index = 3
        resources.ApplyResources(Me.mnuEnd4, "mnuEnd4")
        '
        'mnuEnd5
        '
        Me.mnuEnd5.Index = 4
        resources.ApplyResources(Me.mnuEnd5, "mnuEnd5")
        '
        'mnuEnd6
        '
        Me.mnuEnd6.Index = 5
        resources.ApplyResources(Me.mnuEnd6, "mnuEnd6")
        '
        'mnuCancel
        '
        Me.mnuCancel.Index = 6
        resources.ApplyResources(Me.mnuCancel, "mnuCancel")
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 7
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        '
        'mnuAddComment
        '
        Me.mnuAddComment.Index = 8
        resources.ApplyResources(Me.mnuAddComment, "mnuAddComment")
        '
        'mnuAddCustomStat
        '
        Me.mnuAddCustomStat.Index = 9
        resources.ApplyResources(Me.mnuAddCustomStat, "mnuAddCustomStat")
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 10
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'mnuReShowCommentary
        '
        Me.mnuReShowCommentary.Index = 10
        resources.ApplyResources(Me.mnuReShowCommentary, "mnuReShowCommentary")
        '
        'mnuAnalyse
        '
        Me.mnuAnalyse.Index = 3
        Me.mnuAnalyse.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuStats, Me.mnuShotsT, Me.mnuGraph, Me.mnuReplay, Me.mnuSummary, Me.MenuItem7, Me.mnuReport, Me.MenuItem17, Me.MenuItem16})
        resources.ApplyResources(Me.mnuAnalyse, "mnuAnalyse")
        '
        'mnuStats
        '
        Me.mnuStats.Index = 0
        resources.ApplyResources(Me.mnuStats, "mnuStats")
        '
        'mnuShotsT
        '
        Me.mnuShotsT.Index = 1
        resources.ApplyResources(Me.mnuShotsT, "mnuShotsT")
        '
        'mnuGraph
        '
        Me.mnuGraph.Index = 2
        resources.ApplyResources(Me.mnuGraph, "mnuGraph")
        '
        'mnuReplay
        '
        Me.mnuReplay.Index = 3
        resources.ApplyResources(Me.mnuReplay, "mnuReplay")
        '
        'mnuSummary
        '
        Me.mnuSummary.Index = 4
        resources.ApplyResources(Me.mnuSummary, "mnuSummary")
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        resources.ApplyResources(Me.MenuItem7, "MenuItem7")
        '
        'mnuReport
        '
        Me.mnuReport.Index = 6
        resources.ApplyResources(Me.mnuReport, "mnuReport")
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 7
        resources.ApplyResources(Me.MenuItem17, "MenuItem17")
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 8
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExportForVideo, Me.mnuExportVTTSubtitles, Me.mnuExportSubtitles, Me.mnuGSMAnalysis})
        resources.ApplyResources(Me.MenuItem16, "MenuItem16")
        '
        'mnuExportForVideo
        '
        Me.mnuExportForVideo.Index = 0
        resources.ApplyResources(Me.mnuExportForVideo, "mnuExportForVideo")
        '
        'mnuExportVTTSubtitles
        '
        Me.mnuExportVTTSubtitles.Index = 1
        resources.ApplyResources(Me.mnuExportVTTSubtitles, "mnuExportVTTSubtitles")
        '
        'mnuExportSubtitles
        '
        Me.mnuExportSubtitles.Index = 2
        resources.ApplyResources(Me.mnuExportSubtitles, "mnuExportSubtitles")
        '
        'mnuGSMAnalysis
        '
        Me.mnuGSMAnalysis.Index = 3
        resources.ApplyResources(Me.mnuGSMAnalysis, "mnuGSMAnalysis")
        '
        'radServingO
        '
        resources.ApplyResources(Me.radServingO, "radServingO")
        Me.radServingO.Name = "radServingO"
        '
        'radServingT
        '
        resources.ApplyResources(Me.radServingT, "radServingT")
        Me.radServingT.Name = "radServingT"
        '
        'lblTimeNow
        '
        resources.ApplyResources(Me.lblTimeNow, "lblTimeNow")
        Me.lblTimeNow.Name = "lblTimeNow"
        '
        'tmrAutoRun
        '
        Me.tmrAutoRun.Interval = 1000
        '
        'btnContinue
        '
        Me.btnContinue.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnContinue, "btnContinue")
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.UseVisualStyleBackColor = False
        '
        'tmrMatchTime
        '
        Me.tmrMatchTime.Interval = 5000
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.Name = "lblStatus"
        '
        'tmrFlash
        '
        Me.tmrFlash.Interval = 600
        '
        'pic
        '
        resources.ApplyResources(Me.pic, "pic")
        Me.pic.Name = "pic"
        Me.pic.TabStop = False
        '
        'cxmAutoPlay
        '
        Me.cxmAutoPlay.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAutoFast, Me.mnuAutoMedium, Me.mnuAutoSlow, Me.mnuAutoStop, Me.mnuEditMatchFile, Me.mnuEditSettingsFile})
        '
        'mnuAutoFast
        '
        Me.mnuAutoFast.Index = 0
        resources.ApplyResources(Me.mnuAutoFast, "mnuAutoFast")
        '
        'mnuAutoMedium
        '
        Me.mnuAutoMedium.Index = 1
        resources.ApplyResources(Me.mnuAutoMedium, "mnuAutoMedium")
        '
        'mnuAutoSlow
        '
        Me.mnuAutoSlow.Index = 2
        resources.ApplyResources(Me.mnuAutoSlow, "mnuAutoSlow")
        '
        'mnuAutoStop
        '
        Me.mnuAutoStop.Index = 3
        resources.ApplyResources(Me.mnuAutoStop, "mnuAutoStop")
        '
        'mnuEditMatchFile
        '
        Me.mnuEditMatchFile.Index = 4
        resources.ApplyResources(Me.mnuEditMatchFile, "mnuEditMatchFile")
        '
        'mnuEditSettingsFile
        '
        Me.mnuEditSettingsFile.Index = 5
        resources.ApplyResources(Me.mnuEditSettingsFile, "mnuEditSettingsFile")
        '
        'lblPlayerT
        '
        resources.ApplyResources(Me.lblPlayerT, "lblPlayerT")
        Me.lblPlayerT.Name = "lblPlayerT"
        '
        'lblPlayerO
        '
        resources.ApplyResources(Me.lblPlayerO, "lblPlayerO")
        Me.lblPlayerO.Name = "lblPlayerO"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lblPointWonT
        '
        resources.ApplyResources(Me.lblPointWonT, "lblPointWonT")
        Me.lblPointWonT.Name = "lblPointWonT"
        '
        'lblFirstServePctO
        '
        resources.ApplyResources(Me.lblFirstServePctO, "lblFirstServePctO")
        Me.lblFirstServePctO.Name = "lblFirstServePctO"
        '
        'lblFirstServePctT
        '
        resources.ApplyResources(Me.lblFirstServePctT, "lblFirstServePctT")
        Me.lblFirstServePctT.Name = "lblFirstServePctT"
        '
        'lblAcesO
        '
        resources.ApplyResources(Me.lblAcesO, "lblAcesO")
        Me.lblAcesO.Name = "lblAcesO"
        '
        'lblAcesT
        '
        resources.ApplyResources(Me.lblAcesT, "lblAcesT")
        Me.lblAcesT.Name = "lblAcesT"
        '
        'lblDoubleFaultsO
        '
        resources.ApplyResources(Me.lblDoubleFaultsO, "lblDoubleFaultsO")
        Me.lblDoubleFaultsO.Name = "lblDoubleFaultsO"
        '
        'lblUnforcedErrorsO
        '
        resources.ApplyResources(Me.lblUnforcedErrorsO, "lblUnforcedErrorsO")
        Me.lblUnforcedErrorsO.Name = "lblUnforcedErrorsO"
        '
        'lblWinnersO
        '
        resources.ApplyResources(Me.lblWinnersO, "lblWinnersO")
        Me.lblWinnersO.Name = "lblWinnersO"
        '
        'lblTotPointsWonO
        '
        resources.ApplyResources(Me.lblTotPointsWonO, "lblTotPointsWonO")
        Me.lblTotPointsWonO.Name = "lblTotPointsWonO"
        '
        'lblDoubleFaultsT
        '
        resources.ApplyResources(Me.lblDoubleFaultsT, "lblDoubleFaultsT")
        Me.lblDoubleFaultsT.Name = "lblDoubleFaultsT"
        '
        'lblUnforcedErrorsT
        '
        resources.ApplyResources(Me.lblUnforcedErrorsT, "lblUnforcedErrorsT")
        Me.lblUnforcedErrorsT.Name = "lblUnforcedErrorsT"
        '
        'lblWinnersT
        '
        resources.ApplyResources(Me.lblWinnersT, "lblWinnersT")
        Me.lblWinnersT.Name = "lblWinnersT"
        '
        'lblTotPointsWonT
        '
        resources.ApplyResources(Me.lblTotPointsWonT, "lblTotPointsWonT")
        Me.lblTotPointsWonT.Name = "lblTotPointsWonT"
        '
        'cxmAddComment
        '
        Me.cxmAddComment.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddCommentT, Me.mnuAddCommentO, Me.mnuAddCommentCancel})
        '
        'mnuAddCommentT
        '
        Me.mnuAddCommentT.Index = 0
        resources.ApplyResources(Me.mnuAddCommentT, "mnuAddCommentT")
        '
        'mnuAddCommentO
        '
        Me.mnuAddCommentO.Index = 1
        resources.ApplyResources(Me.mnuAddCommentO, "mnuAddCommentO")
        '
        'mnuAddCommentCancel
        '
        Me.mnuAddCommentCancel.Index = 2
        resources.ApplyResources(Me.mnuAddCommentCancel, "mnuAddCommentCancel")
        '
        'btnPlayerT
        '
        Me.btnPlayerT.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnPlayerT, "btnPlayerT")
        Me.btnPlayerT.Name = "btnPlayerT"
        Me.btnPlayerT.UseVisualStyleBackColor = False
        '
        'btnPlayerO
        '
        Me.btnPlayerO.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnPlayerO, "btnPlayerO")
        Me.btnPlayerO.Name = "btnPlayerO"
        Me.btnPlayerO.UseVisualStyleBackColor = False
        '
        'Ball
        '
        resources.ApplyResources(Me.Ball, "Ball")
        Me.Ball.Name = "Ball"
        Me.Ball.TabStop = False
        '
        'cxmAnalyse
        '
        Me.cxmAnalyse.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuStats2, Me.mnuShotsT2, Me.mnuGraph2, Me.mnuReplay2, Me.mnuSummary2, Me.MenuItem8, Me.mnuReport2, Me.MenuItem20, Me.MenuItem19})
        '
        'mnuStats2
        '
        Me.mnuStats2.Index = 0
        resources.ApplyResources(Me.mnuStats2, "mnuStats2")
        '
        'mnuShotsT2
        '
        Me.mnuShotsT2.Index = 1
        resources.ApplyResources(Me.mnuShotsT2, "mnuShotsT2")
        '
        'mnuGraph2
        '
        Me.mnuGraph2.Index = 2
        resources.ApplyResources(Me.mnuGraph2, "mnuGraph2")
        '
        'mnuReplay2
        '
        Me.mnuReplay2.Index = 3
        resources.ApplyResources(Me.mnuReplay2, "mnuReplay2")
        '
        'mnuSummary2
        '
        Me.mnuSummary2.Index = 4
        resources.ApplyResources(Me.mnuSummary2, "mnuSummary2")
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 5
        resources.ApplyResources(Me.MenuItem8, "MenuItem8")
        '
        'mnuReport2
        '
        Me.mnuReport2.Index = 6
        resources.ApplyResources(Me.mnuReport2, "mnuReport2")
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 7
        resources.ApplyResources(Me.MenuItem20, "MenuItem20")
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 8
        Me.MenuItem19.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExportForVideo2, Me.mnuExportVTTSubtitles2, Me.mnuExportSubtitles2, Me.mnuGSMAnalysis2})
        resources.ApplyResources(Me.MenuItem19, "MenuItem19")
        '
        'mnuExportForVideo2
        '
        Me.mnuExportForVideo2.Index = 0
        resources.ApplyResources(Me.mnuExportForVideo2, "mnuExportForVideo2")
        '
        'mnuExportVTTSubtitles2
        '
        Me.mnuExportVTTSubtitles2.Index = 1
        resources.ApplyResources(Me.mnuExportVTTSubtitles2, "mnuExportVTTSubtitles2")
        '
        'mnuExportSubtitles2
        '
        Me.mnuExportSubtitles2.Index = 2
        resources.ApplyResources(Me.mnuExportSubtitles2, "mnuExportSubtitles2")
        '
        'lblMatchDate
        '
        resources.ApplyResources(Me.lblMatchDate, "lblMatchDate")
        Me.lblMatchDate.Name = "lblMatchDate"
        '
        'lblEvent
        '
        resources.ApplyResources(Me.lblEvent, "lblEvent")
        Me.lblEvent.Name = "lblEvent"
        '
        'lblCourtSurface
        '
        resources.ApplyResources(Me.lblCourtSurface, "lblCourtSurface")
        Me.lblCourtSurface.Name = "lblCourtSurface"
        '
        'pnlAddComment
        '
        Me.pnlAddComment.BackColor = System.Drawing.Color.White
        Me.pnlAddComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAddComment.Controls.Add(Me.Label6)
        Me.pnlAddComment.Controls.Add(Me.btnCancelComment)
        Me.pnlAddComment.Controls.Add(Me.cmdAddComment)
        Me.pnlAddComment.Controls.Add(Me.txtComment)
        Me.pnlAddComment.Controls.Add(Me.comComment)
        resources.ApplyResources(Me.pnlAddComment, "pnlAddComment")
        Me.pnlAddComment.Name = "pnlAddComment"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'btnCancelComment
        '
        Me.btnCancelComment.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnCancelComment, "btnCancelComment")
        Me.btnCancelComment.Name = "btnCancelComment"
        Me.btnCancelComment.UseVisualStyleBackColor = False
        '
        'cmdAddComment
        '
        Me.cmdAddComment.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.cmdAddComment, "cmdAddComment")
        Me.cmdAddComment.Name = "cmdAddComment"
        Me.cmdAddComment.UseVisualStyleBackColor = False
        '
        'txtComment
        '
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtComment, "txtComment")
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Tag = "cmb"
        '
        'comComment
        '
        resources.ApplyResources(Me.comComment, "comComment")
        Me.comComment.Name = "comComment"
        '
        'radServingT2
        '
        resources.ApplyResources(Me.radServingT2, "radServingT2")
        Me.radServingT2.Name = "radServingT2"
        '
        'radServingO2
        '
        resources.ApplyResources(Me.radServingO2, "radServingO2")
        Me.radServingO2.Name = "radServingO2"
        '
        'cxmAddCommentDoubles
        '
        Me.cxmAddCommentDoubles.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddCommentTD, Me.mnuAddCommentOD, Me.mnuAddCommentT1, Me.mnuAddCommentT2, Me.mnuAddCommentO1, Me.mnuAddCommentO2, Me.mnuAddCommentDCancel})
        '
        'mnuAddCommentTD
        '
        Me.mnuAddCommentTD.Index = 0
        resources.ApplyResources(Me.mnuAddCommentTD, "mnuAddCommentTD")
        '
        'mnuAddCommentOD
        '
        Me.mnuAddCommentOD.Index = 1
        resources.ApplyResources(Me.mnuAddCommentOD, "mnuAddCommentOD")
        '
        'mnuAddCommentT1
        '
        Me.mnuAddCommentT1.Index = 2
        resources.ApplyResources(Me.mnuAddCommentT1, "mnuAddCommentT1")
        '
        'mnuAddCommentT2
        '
        Me.mnuAddCommentT2.Index = 3
        resources.ApplyResources(Me.mnuAddCommentT2, "mnuAddCommentT2")
        '
        'mnuAddCommentO1
        '
        Me.mnuAddCommentO1.Index = 4
        resources.ApplyResources(Me.mnuAddCommentO1, "mnuAddCommentO1")
        '
        'mnuAddCommentO2
        '
        Me.mnuAddCommentO2.Index = 5
        resources.ApplyResources(Me.mnuAddCommentO2, "mnuAddCommentO2")
        '
        'mnuAddCommentDCancel
        '
        Me.mnuAddCommentDCancel.Index = 6
        resources.ApplyResources(Me.mnuAddCommentDCancel, "mnuAddCommentDCancel")
        '
        'pnlCommentary
        '
        Me.pnlCommentary.BackColor = System.Drawing.Color.White
        Me.pnlCommentary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCommentary.Controls.Add(Me.lblCommentary)
        Me.pnlCommentary.Controls.Add(Me.lblClose)
        resources.ApplyResources(Me.pnlCommentary, "pnlCommentary")
        Me.pnlCommentary.Name = "pnlCommentary"
        '
        'lblCommentary
        '
        resources.ApplyResources(Me.lblCommentary, "lblCommentary")
        Me.lblCommentary.Name = "lblCommentary"
        '
        'lblClose
        '
        resources.ApplyResources(Me.lblClose, "lblClose")
        Me.lblClose.ForeColor = System.Drawing.Color.DarkGray
        Me.lblClose.Name = "lblClose"
        '
        'tmrCommentary
        '
        Me.tmrCommentary.Interval = 5000
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'pnlAddCustomStat
        '
        Me.pnlAddCustomStat.BackColor = System.Drawing.Color.White
        Me.pnlAddCustomStat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAddCustomStat.Controls.Add(Me.Label7)
        Me.pnlAddCustomStat.Controls.Add(Me.btnCancelCustomStat)
        Me.pnlAddCustomStat.Controls.Add(Me.cmdAddCustomStat)
        Me.pnlAddCustomStat.Controls.Add(Me.txtCustomStat)
        Me.pnlAddCustomStat.Controls.Add(Me.comCustomStat)
        resources.ApplyResources(Me.pnlAddCustomStat, "pnlAddCustomStat")
        Me.pnlAddCustomStat.Name = "pnlAddCustomStat"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'btnCancelCustomStat
        '
        resources.ApplyResources(Me.btnCancelCustomStat, "btnCancelCustomStat")
        Me.btnCancelCustomStat.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelCustomStat.Name = "btnCancelCustomStat"
        Me.btnCancelCustomStat.UseVisualStyleBackColor = False
        '
        'cmdAddCustomStat
        '
        resources.ApplyResources(Me.cmdAddCustomStat, "cmdAddCustomStat")
        Me.cmdAddCustomStat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddCustomStat.Name = "cmdAddCustomStat"
        Me.cmdAddCustomStat.UseVisualStyleBackColor = False
        '
        'txtCustomStat
        '
        resources.ApplyResources(Me.txtCustomStat, "txtCustomStat")
        Me.txtCustomStat.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomStat.Name = "txtCustomStat"
        Me.txtCustomStat.Tag = "cmb"
        '
        'comCustomStat
        '
        resources.ApplyResources(Me.comCustomStat, "comCustomStat")
        Me.comCustomStat.Name = "comCustomStat"
        '
        'cxmPlayerT
        '
        Me.cxmPlayerT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditProfileT, Me.mnuRenameT, Me.mnuCancelPlayerT})
        '
        'mnuEditProfileT
        '
        Me.mnuEditProfileT.Index = 0
        resources.ApplyResources(Me.mnuEditProfileT, "mnuEditProfileT")
        '
        'mnuRenameT
        '
        Me.mnuRenameT.Index = 1
        resources.ApplyResources(Me.mnuRenameT, "mnuRenameT")
        '
        'mnuCancelPlayerT
        '
        Me.mnuCancelPlayerT.Index = 2
        resources.ApplyResources(Me.mnuCancelPlayerT, "mnuCancelPlayerT")
        '
        'cxmPlayerO
        '
        Me.cxmPlayerO.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditProfileO, Me.mnuRenameO, Me.mnuCancelPlayerO})
        '
        'mnuEditProfileO
        '
        Me.mnuEditProfileO.Index = 0
        resources.ApplyResources(Me.mnuEditProfileO, "mnuEditProfileO")
        '
        'mnuRenameO
        '
        Me.mnuRenameO.Index = 1
        resources.ApplyResources(Me.mnuRenameO, "mnuRenameO")
        '
        'mnuCancelPlayerO
        '
        Me.mnuCancelPlayerO.Index = 2
        resources.ApplyResources(Me.mnuCancelPlayerO, "mnuCancelPlayerO")
        '
        'cxmMissedT
        '
        Me.cxmMissedT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMissedGameTx, Me.MenuItem13})
        '
        'mnuMissedGameTx
        '
        Me.mnuMissedGameTx.Index = 0
        resources.ApplyResources(Me.mnuMissedGameTx, "mnuMissedGameTx")
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 1
        resources.ApplyResources(Me.MenuItem13, "MenuItem13")
        '
        'txtFocusHold
        '
        resources.ApplyResources(Me.txtFocusHold, "txtFocusHold")
        Me.txtFocusHold.Name = "txtFocusHold"
        '
        'mnuGSMAnalysis2
        '
        Me.mnuGSMAnalysis2.Index = 3
        resources.ApplyResources(Me.mnuGSMAnalysis2, "mnuGSMAnalysis2")
        '
        'frmTT
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.MediumPurple
        Me.Controls.Add(Me.txtFocusHold)
        Me.Controls.Add(Me.pnlAddCustomStat)
        Me.Controls.Add(Me.pnlCommentary)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pnlAddComment)
        Me.Controls.Add(Me.txtSetO5)
        Me.Controls.Add(Me.txtSetT5)
        Me.Controls.Add(Me.txtSetO4)
        Me.Controls.Add(Me.txtSetT4)
        Me.Controls.Add(Me.txtSetO3)
        Me.Controls.Add(Me.txtSetT3)
        Me.Controls.Add(Me.txtSetO2)
        Me.Controls.Add(Me.txtSetT2)
        Me.Controls.Add(Me.txtSetO1)
        Me.Controls.Add(Me.txtSetT1)
        Me.Controls.Add(Me.txtPlayerO)
        Me.Controls.Add(Me.txtPlayerT)
        Me.Controls.Add(Me.Ball)
        Me.Controls.Add(Me.radServingO2)
        Me.Controls.Add(Me.radServingT2)
        Me.Controls.Add(Me.lblEvent)
        Me.Controls.Add(Me.lblTotPointsWonT)
        Me.Controls.Add(Me.lblWinnersT)
        Me.Controls.Add(Me.lblUnforcedErrorsT)
        Me.Controls.Add(Me.lblDoubleFaultsT)
        Me.Controls.Add(Me.lblTotPointsWonO)
        Me.Controls.Add(Me.lblWinnersO)
        Me.Controls.Add(Me.lblUnforcedErrorsO)
        Me.Controls.Add(Me.lblDoubleFaultsO)
        Me.Controls.Add(Me.lblAcesT)
        Me.Controls.Add(Me.lblAcesO)
        Me.Controls.Add(Me.lblFirstServePctT)
        Me.Controls.Add(Me.lblFirstServePctO)
        Me.Controls.Add(Me.lblPointWonT)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPlayerT)
        Me.Controls.Add(Me.radServingO)
        Me.Controls.Add(Me.radServingT)
        Me.Controls.Add(Me.lblPtsO)
        Me.Controls.Add(Me.lblPtsT)
        Me.Controls.Add(Me.lblTimeNow)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnPlayerT)
        Me.Controls.Add(Me.btnPlayerO)
        Me.Controls.Add(Me.lblPlayerO)
        Me.Controls.Add(Me.lblMatchDate)
        Me.Controls.Add(Me.lblCourtSurface)
        Me.Controls.Add(Me.pic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Menu = Me.MainMenu1
        Me.Name = "frmTT"
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ball, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddComment.ResumeLayout(False)
        Me.pnlAddComment.PerformLayout()
        Me.pnlCommentary.ResumeLayout(False)
        Me.pnlCommentary.PerformLayout()
        Me.pnlAddCustomStat.ResumeLayout(False)
        Me.pnlAddCustomStat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
