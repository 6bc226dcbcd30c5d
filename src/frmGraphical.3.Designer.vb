Partial Class frmGraphical
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraphical))
        Me.Ball = New System.Windows.Forms.PictureBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.cxmServeIn = New System.Windows.Forms.ContextMenu
        Me.mnuServeIn = New System.Windows.Forms.MenuItem
        Me.mnuServeWinner = New System.Windows.Forms.MenuItem
        Me.mnuServeAce = New System.Windows.Forms.MenuItem
        Me.mnuServeLet = New System.Windows.Forms.MenuItem
        Me.mnuServeCancel = New System.Windows.Forms.MenuItem
        Me.cxmServeOut = New System.Windows.Forms.ContextMenu
        Me.mnuServeOut = New System.Windows.Forms.MenuItem
        Me.mnuServeOutOffNet = New System.Windows.Forms.MenuItem
        Me.mnuServeOutCancel = New System.Windows.Forms.MenuItem
        Me.cxmShotType = New System.Windows.Forms.ContextMenu
        Me.mnuForehand = New System.Windows.Forms.MenuItem
        Me.mnuBackhand = New System.Windows.Forms.MenuItem
        Me.mnuShotCancel = New System.Windows.Forms.MenuItem
        Me.cxmPointWon = New System.Windows.Forms.ContextMenu
        Me.mnuWonWinner = New System.Windows.Forms.MenuItem
        Me.mnuWonForcingError = New System.Windows.Forms.MenuItem
        Me.mnuWonPassingShot = New System.Windows.Forms.MenuItem
        Me.mnuWonNetCord = New System.Windows.Forms.MenuItem
        Me.mnuPutAway = New System.Windows.Forms.MenuItem
        Me.mnuWonCancel = New System.Windows.Forms.MenuItem
        Me.cxmPointOut = New System.Windows.Forms.ContextMenu
        Me.mnuOut = New System.Windows.Forms.MenuItem
        Me.mnuOutPass = New System.Windows.Forms.MenuItem
        Me.mnuOutPressing = New System.Windows.Forms.MenuItem
        Me.mnuOutOffNet = New System.Windows.Forms.MenuItem
        Me.mnuOutCancel = New System.Windows.Forms.MenuItem
        Me.btnOptions = New System.Windows.Forms.Button
        Me.cxmOptions = New System.Windows.Forms.ContextMenu
        Me.mnuUndoShot = New System.Windows.Forms.MenuItem
        Me.mnuMissedServe = New System.Windows.Forms.MenuItem
        Me.mnuMissedPoint = New System.Windows.Forms.MenuItem
        Me.mnuMissedT = New System.Windows.Forms.MenuItem
        Me.mnuMissedO = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.mnuMissedNotKnown = New System.Windows.Forms.MenuItem
        Me.mnuMissedGame = New System.Windows.Forms.MenuItem
        Me.mnuMissedGameT = New System.Windows.Forms.MenuItem
        Me.mnuMissedGameO = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuMissedGameNotKnown = New System.Windows.Forms.MenuItem
        Me.mnuSwitch = New System.Windows.Forms.MenuItem
        Me.mnuSwitchServer = New System.Windows.Forms.MenuItem
        Me.mnuChangeServer = New System.Windows.Forms.MenuItem
        Me.mnuT1Serving = New System.Windows.Forms.MenuItem
        Me.mnuT2Serving = New System.Windows.Forms.MenuItem
        Me.mnuO1Serving = New System.Windows.Forms.MenuItem
        Me.mnuO2Serving = New System.Windows.Forms.MenuItem
        Me.mnuChangeServeCourt = New System.Windows.Forms.MenuItem
        Me.mnuChangeEnds = New System.Windows.Forms.MenuItem
        Me.mnuStartTieBreak = New System.Windows.Forms.MenuItem
        Me.mnu7Point = New System.Windows.Forms.MenuItem
        Me.mnu10Point = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuAddComment = New System.Windows.Forms.MenuItem
        Me.mnuAddCustomStat = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuReShowCommentary = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuCourtView = New System.Windows.Forms.MenuItem
        Me.mnuCourtEndOn = New System.Windows.Forms.MenuItem
        Me.mnuCourtSideOn = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuChangeColor = New System.Windows.Forms.MenuItem
        Me.mnuLineColour = New System.Windows.Forms.MenuItem
        Me.mnuLineWhite = New System.Windows.Forms.MenuItem
        Me.mnuLineBlack = New System.Windows.Forms.MenuItem
        Me.mnuTextColor = New System.Windows.Forms.MenuItem
        Me.mnuTextWhite = New System.Windows.Forms.MenuItem
        Me.mnuTextBlack = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuZoom = New System.Windows.Forms.MenuItem
        Me.mnuZoomSmall = New System.Windows.Forms.MenuItem
        Me.mnuZoomMedium = New System.Windows.Forms.MenuItem
        Me.mnuZoomLarge = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mnuZoomFullScreen = New System.Windows.Forms.MenuItem
        Me.mnuBW = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuSettings = New System.Windows.Forms.MenuItem
        Me.mnuShowScore = New System.Windows.Forms.MenuItem
        Me.mnuOptionsCancel = New System.Windows.Forms.MenuItem
        Me.cxmServeNet = New System.Windows.Forms.ContextMenu
        Me.mnuServeNetted = New System.Windows.Forms.MenuItem
        Me.mnuServeNetCancel = New System.Windows.Forms.MenuItem
        Me.cxmServeFootFault = New System.Windows.Forms.ContextMenu
        Me.mnuServeFootFault = New System.Windows.Forms.MenuItem
        Me.mnuServeFootCancel = New System.Windows.Forms.MenuItem
        Me.cxmPointNet = New System.Windows.Forms.ContextMenu
        Me.mnuNet = New System.Windows.Forms.MenuItem
        Me.mnuNetPass = New System.Windows.Forms.MenuItem
        Me.mnuNetPressing = New System.Windows.Forms.MenuItem
        Me.mnuNetCancel = New System.Windows.Forms.MenuItem
        Me.pnlAddComment = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCancelComment = New System.Windows.Forms.Button
        Me.cmdAddComment = New System.Windows.Forms.Button
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.comComment = New System.Windows.Forms.ComboBox
        Me.cxmAddComment = New System.Windows.Forms.ContextMenu
        Me.mnuAddCommentT = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentO = New System.Windows.Forms.MenuItem
        Me.mnuCancelComment = New System.Windows.Forms.MenuItem
        Me.cxmPlayer = New System.Windows.Forms.ContextMenu
        Me.mnuPlayer1 = New System.Windows.Forms.MenuItem
        Me.mnuPlayer2 = New System.Windows.Forms.MenuItem
        Me.mnuPlayerCancel = New System.Windows.Forms.MenuItem
        Me.cxmShotType2 = New System.Windows.Forms.ContextMenu
        Me.mnuDrive = New System.Windows.Forms.MenuItem
        Me.mnuSlice = New System.Windows.Forms.MenuItem
        Me.mnuVolley = New System.Windows.Forms.MenuItem
        Me.mnuSmash = New System.Windows.Forms.MenuItem
        Me.mnuLob = New System.Windows.Forms.MenuItem
        Me.mnuDropShot = New System.Windows.Forms.MenuItem
        Me.mnuHalfVolley = New System.Windows.Forms.MenuItem
        Me.mnuShot2Cancel = New System.Windows.Forms.MenuItem
        Me.cxmAddCommentDoubles = New System.Windows.Forms.ContextMenu
        Me.mnuAddCommentTD = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentOD = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentT1 = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentT2 = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentO1 = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentO2 = New System.Windows.Forms.MenuItem
        Me.mnuAddCommentDCancel = New System.Windows.Forms.MenuItem
        Me.cxmReturnIn = New System.Windows.Forms.ContextMenu
        Me.mnuReturnIn = New System.Windows.Forms.MenuItem
        Me.mnuReturnVolleyed = New System.Windows.Forms.MenuItem
        Me.mnuReturnWinner = New System.Windows.Forms.MenuItem
        Me.mnuReturnForcingError = New System.Windows.Forms.MenuItem
        Me.mnuReturnPassingShot = New System.Windows.Forms.MenuItem
        Me.mnuReturnNetCord = New System.Windows.Forms.MenuItem
        Me.mnuReturnInOffNet = New System.Windows.Forms.MenuItem
        Me.mnuReturnCancel = New System.Windows.Forms.MenuItem
        Me.imgServer = New System.Windows.Forms.PictureBox
        Me.tmrDefaultMnu = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFlash = New System.Windows.Forms.Timer(Me.components)
        Me.pnlCommentary = New System.Windows.Forms.Panel
        Me.lblCommentary = New System.Windows.Forms.Label
        Me.lblClose = New System.Windows.Forms.Label
        Me.tmrCommentary = New System.Windows.Forms.Timer(Me.components)
        Me.pnlAddCustomStat = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnCancelCustomStat = New System.Windows.Forms.Button
        Me.cmdAddCustomStat = New System.Windows.Forms.Button
        Me.txtCustomStat = New System.Windows.Forms.TextBox
        Me.comCustomStat = New System.Windows.Forms.ComboBox
        CType(Me.Ball, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddComment.SuspendLayout()
        CType(Me.imgServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCommentary.SuspendLayout()
        Me.pnlAddCustomStat.SuspendLayout()
        Me.SuspendLayout()
        '
        'Ball
        '
        Me.Ball.AccessibleDescription = Nothing
        Me.Ball.AccessibleName = Nothing
        resources.ApplyResources(Me.Ball, "Ball")
        Me.Ball.BackgroundImage = Nothing
        Me.Ball.Font = Nothing
        Me.Ball.ImageLocation = Nothing
        Me.Ball.Name = "Ball"
        Me.Ball.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.AccessibleDescription = Nothing
        Me.lblStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Name = "lblStatus"
        '
        'cxmServeIn
        '
        Me.cxmServeIn.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuServeIn, Me.mnuServeWinner, Me.mnuServeAce, Me.mnuServeLet, Me.mnuServeCancel})
        resources.ApplyResources(Me.cxmServeIn, "cxmServeIn")
        '
        'mnuServeIn
        '
        Me.mnuServeIn.DefaultItem = True
        resources.ApplyResources(Me.mnuServeIn, "mnuServeIn")
        Me.mnuServeIn.Index = 0
        '
        'mnuServeWinner
        '
        resources.ApplyResources(Me.mnuServeWinner, "mnuServeWinner")
        Me.mnuServeWinner.Index = 1
        '
        'mnuServeAce
        '
        resources.ApplyResources(Me.mnuServeAce, "mnuServeAce")
        Me.mnuServeAce.Index = 2
        '
        'mnuServeLet
        '
        resources.ApplyResources(Me.mnuServeLet, "mnuServeLet")
        Me.mnuServeLet.Index = 3
        '
        'mnuServeCancel
        '
        resources.ApplyResources(Me.mnuServeCancel, "mnuServeCancel")
        Me.mnuServeCancel.Index = 4
        '
        'cxmServeOut
        '
        Me.cxmServeOut.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuServeOut, Me.mnuServeOutOffNet, Me.mnuServeOutCancel})
        resources.ApplyResources(Me.cxmServeOut, "cxmServeOut")
        '
        'mnuServeOut
        '
        Me.mnuServeOut.DefaultItem = True
        resources.ApplyResources(Me.mnuServeOut, "mnuServeOut")
        Me.mnuServeOut.Index = 0
        '
        'mnuServeOutOffNet
        '
        resources.ApplyResources(Me.mnuServeOutOffNet, "mnuServeOutOffNet")
        Me.mnuServeOutOffNet.Index = 1
        '
        'mnuServeOutCancel
        '
        resources.ApplyResources(Me.mnuServeOutCancel, "mnuServeOutCancel")
        Me.mnuServeOutCancel.Index = 2
        '
        'cxmShotType
        '
        Me.cxmShotType.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuForehand, Me.mnuBackhand, Me.mnuShotCancel})
        resources.ApplyResources(Me.cxmShotType, "cxmShotType")
        '
        'mnuForehand
        '
        resources.ApplyResources(Me.mnuForehand, "mnuForehand")
        Me.mnuForehand.Index = 0
        '
        'mnuBackhand
        '
        resources.ApplyResources(Me.mnuBackhand, "mnuBackhand")
        Me.mnuBackhand.Index = 1
        '
        'mnuShotCancel
        '
        resources.ApplyResources(Me.mnuShotCancel, "mnuShotCancel")
        Me.mnuShotCancel.Index = 2
        '
        'cxmPointWon
        '
        Me.cxmPointWon.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWonWinner, Me.mnuWonForcingError, Me.mnuWonPassingShot, Me.mnuWonNetCord, Me.mnuPutAway, Me.mnuWonCancel})
        resources.ApplyResources(Me.cxmPointWon, "cxmPointWon")
        '
        'mnuWonWinner
        '
        Me.mnuWonWinner.DefaultItem = True
        resources.ApplyResources(Me.mnuWonWinner, "mnuWonWinner")
        Me.mnuWonWinner.Index = 0
        '
        'mnuWonForcingError
        '
        resources.ApplyResources(Me.mnuWonForcingError, "mnuWonForcingError")
        Me.mnuWonForcingError.Index = 1
        '
        'mnuWonPassingShot
        '
        resources.ApplyResources(Me.mnuWonPassingShot, "mnuWonPassingShot")
        Me.mnuWonPassingShot.Index = 2
        '
        'mnuWonNetCord
        '
        resources.ApplyResources(Me.mnuWonNetCord, "mnuWonNetCord")
        Me.mnuWonNetCord.Index = 3
        '
        'mnuPutAway
        '
        resources.ApplyResources(Me.mnuPutAway, "mnuPutAway")
        Me.mnuPutAway.Index = 4
        '
        'mnuWonCancel
        '
        resources.ApplyResources(Me.mnuWonCancel, "mnuWonCancel")
        Me.mnuWonCancel.Index = 5
        '
        'cxmPointOut
        '
        Me.cxmPointOut.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOut, Me.mnuOutPass, Me.mnuOutPressing, Me.mnuOutOffNet, Me.mnuOutCancel})
        resources.ApplyResources(Me.cxmPointOut, "cxmPointOut")
        '
        'mnuOut
        '
        Me.mnuOut.DefaultItem = True
        resources.ApplyResources(Me.mnuOut, "mnuOut")
        Me.mnuOut.Index = 0
        '
        'mnuOutPass
        '
        resources.ApplyResources(Me.mnuOutPass, "mnuOutPass")
        Me.mnuOutPass.Index = 1
        '
        'mnuOutPressing
        '
        resources.ApplyResources(Me.mnuOutPressing, "mnuOutPressing")
        Me.mnuOutPressing.Index = 2
        '
        'mnuOutOffNet
        '
        resources.ApplyResources(Me.mnuOutOffNet, "mnuOutOffNet")
        Me.mnuOutOffNet.Index = 3
        '
        'mnuOutCancel
        '
        resources.ApplyResources(Me.mnuOutCancel, "mnuOutCancel")
        Me.mnuOutCancel.Index = 4
        '
        'btnOptions
        '
        Me.btnOptions.AccessibleDescription = Nothing
        Me.btnOptions.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOptions, "btnOptions")
        Me.btnOptions.BackColor = System.Drawing.SystemColors.Control
        Me.btnOptions.BackgroundImage = Nothing
        Me.btnOptions.ContextMenu = Me.cxmOptions
        Me.btnOptions.Font = Nothing
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.TabStop = False
        Me.btnOptions.UseVisualStyleBackColor = False
        '
        'cxmOptions
        '
        Me.cxmOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUndoShot, Me.mnuMissedServe, Me.mnuMissedPoint, Me.mnuMissedGame, Me.mnuSwitch, Me.mnuStartTieBreak, Me.MenuItem1, Me.mnuAddComment, Me.mnuAddCustomStat, Me.MenuItem3, Me.mnuReShowCommentary, Me.mnuOptions, Me.mnuShowScore, Me.mnuOptionsCancel})
        resources.ApplyResources(Me.cxmOptions, "cxmOptions")
        '
        'mnuUndoShot
        '
        resources.ApplyResources(Me.mnuUndoShot, "mnuUndoShot")
        Me.mnuUndoShot.Index = 0
        '
        'mnuMissedServe
        '
        resources.ApplyResources(Me.mnuMissedServe, "mnuMissedServe")
        Me.mnuMissedServe.Index = 1
        '
        'mnuMissedPoint
        '
        resources.ApplyResources(Me.mnuMissedPoint, "mnuMissedPoint")
        Me.mnuMissedPoint.Index = 2
        Me.mnuMissedPoint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMissedT, Me.mnuMissedO, Me.MenuItem6, Me.mnuMissedNotKnown})
        '
        'mnuMissedT
        '
        resources.ApplyResources(Me.mnuMissedT, "mnuMissedT")
        Me.mnuMissedT.Index = 0
        '
        'mnuMissedO
        '
        resources.ApplyResources(Me.mnuMissedO, "mnuMissedO")
        Me.mnuMissedO.Index = 1
        '
        'MenuItem6
        '
        resources.ApplyResources(Me.MenuItem6, "MenuItem6")
        Me.MenuItem6.Index = 2
        '
        'mnuMissedNotKnown
        '
        resources.ApplyResources(Me.mnuMissedNotKnown, "mnuMissedNotKnown")
        Me.mnuMissedNotKnown.Index = 3
        '
        'mnuMissedGame
        '
        resources.ApplyResources(Me.mnuMissedGame, "mnuMissedGame")
        Me.mnuMissedGame.Index = 3
        Me.mnuMissedGame.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMissedGameT, Me.mnuMissedGameO, Me.MenuItem8, Me.mnuMissedGameNotKnown})
        '
        'mnuMissedGameT
        '
        resources.ApplyResources(Me.mnuMissedGameT, "mnuMissedGameT")
        Me.mnuMissedGameT.Index = 0
        '
        'mnuMissedGameO
        '
        resources.ApplyResources(Me.mnuMissedGameO, "mnuMissedGameO")
        Me.mnuMissedGameO.Index = 1
        '
        'MenuItem8
        '
        resources.ApplyResources(Me.MenuItem8, "MenuItem8")
        Me.MenuItem8.Index = 2
        '
        'mnuMissedGameNotKnown
        '
        resources.ApplyResources(Me.mnuMissedGameNotKnown, "mnuMissedGameNotKnown")
        Me.mnuMissedGameNotKnown.Index = 3
        '
        'mnuSwitch
        '
        resources.ApplyResources(Me.mnuSwitch, "mnuSwitch")
        Me.mnuSwitch.Index = 4
        Me.mnuSwitch.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSwitchServer, Me.mnuChangeServer, Me.mnuChangeServeCourt, Me.mnuChangeEnds})
        '
        'mnuSwitchServer
        '
        resources.ApplyResources(Me.mnuSwitchServer, "mnuSwitchServer")
        Me.mnuSwitchServer.Index = 0
        '
        'mnuChangeServer
        '
        resources.ApplyResources(Me.mnuChangeServer, "mnuChangeServer")
        Me.mnuChangeServer.Index = 1
        Me.mnuChangeServer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuT1Serving, Me.mnuT2Serving, Me.mnuO1Serving, Me.mnuO2Serving})
        '
        'mnuT1Serving
        '
        resources.ApplyResources(Me.mnuT1Serving, "mnuT1Serving")
        Me.mnuT1Serving.Index = 0
        '
        'mnuT2Serving
        '
        resources.ApplyResources(Me.mnuT2Serving, "mnuT2Serving")
        Me.mnuT2Serving.Index = 1
        '
        'mnuO1Serving
        '
        resources.ApplyResources(Me.mnuO1Serving, "mnuO1Serving")
        Me.mnuO1Serving.Index = 2
        '
        'mnuO2Serving
        '
        resources.ApplyResources(Me.mnuO2Serving, "mnuO2Serving")
        Me.mnuO2Serving.Index = 3
        '
        'mnuChangeServeCourt
        '
        resources.ApplyResources(Me.mnuChangeServeCourt, "mnuChangeServeCourt")
        Me.mnuChangeServeCourt.Index = 2
        '
        'mnuChangeEnds
        '
        resources.ApplyResources(Me.mnuChangeEnds, "mnuChangeEnds")
        Me.mnuChangeEnds.Index = 3
        '
        'mnuStartTieBreak
        '
        resources.ApplyResources(Me.mnuStartTieBreak, "mnuStartTieBreak")
        Me.mnuStartTieBreak.Index = 5
        Me.mnuStartTieBreak.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu7Point, Me.mnu10Point})
        '
        'mnu7Point
        '
        resources.ApplyResources(Me.mnu7Point, "mnu7Point")
        Me.mnu7Point.Index = 0
        '
        'mnu10Point
        '
        resources.ApplyResources(Me.mnu10Point, "mnu10Point")
        Me.mnu10Point.Index = 1
        '
        'MenuItem1
        '
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = 6
        '
        'mnuAddComment
        '
        resources.ApplyResources(Me.mnuAddComment, "mnuAddComment")
        Me.mnuAddComment.Index = 7
        '
        'mnuAddCustomStat
        '
        resources.ApplyResources(Me.mnuAddCustomStat, "mnuAddCustomStat")
        Me.mnuAddCustomStat.Index = 8
        '
        'MenuItem3
        '
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        Me.MenuItem3.Index = 9
        '
        'mnuReShowCommentary
        '
        resources.ApplyResources(Me.mnuReShowCommentary, "mnuReShowCommentary")
        Me.mnuReShowCommentary.Index = 10
        '
        'mnuOptions
        '
        resources.ApplyResources(Me.mnuOptions, "mnuOptions")
        Me.mnuOptions.Index = 11
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCourtView, Me.MenuItem2, Me.mnuChangeColor, Me.mnuLineColour, Me.mnuTextColor, Me.MenuItem5, Me.mnuZoom, Me.mnuBW, Me.MenuItem4, Me.mnuSettings})
        '
        'mnuCourtView
        '
        resources.ApplyResources(Me.mnuCourtView, "mnuCourtView")
        Me.mnuCourtView.Index = 0
        Me.mnuCourtView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCourtEndOn, Me.mnuCourtSideOn})
        '
        'mnuCourtEndOn
        '
        resources.ApplyResources(Me.mnuCourtEndOn, "mnuCourtEndOn")
        Me.mnuCourtEndOn.Index = 0
        '
        'mnuCourtSideOn
        '
        resources.ApplyResources(Me.mnuCourtSideOn, "mnuCourtSideOn")
        Me.mnuCourtSideOn.Index = 1
        '
        'MenuItem2
        '
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        Me.MenuItem2.Index = 1
        '
        'mnuChangeColor
        '
        resources.ApplyResources(Me.mnuChangeColor, "mnuChangeColor")
        Me.mnuChangeColor.Index = 2
        '
        'mnuLineColour
        '
        resources.ApplyResources(Me.mnuLineColour, "mnuLineColour")
        Me.mnuLineColour.Index = 3
        Me.mnuLineColour.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLineWhite, Me.mnuLineBlack})
        '
        'mnuLineWhite
        '
        resources.ApplyResources(Me.mnuLineWhite, "mnuLineWhite")
        Me.mnuLineWhite.Index = 0
        '
        'mnuLineBlack
        '
        resources.ApplyResources(Me.mnuLineBlack, "mnuLineBlack")
        Me.mnuLineBlack.Index = 1
        '
        'mnuTextColor
        '
        resources.ApplyResources(Me.mnuTextColor, "mnuTextColor")
        Me.mnuTextColor.Index = 4
        Me.mnuTextColor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTextWhite, Me.mnuTextBlack})
        '
        'mnuTextWhite
        '
        resources.ApplyResources(Me.mnuTextWhite, "mnuTextWhite")
        Me.mnuTextWhite.Index = 0
        '
        'mnuTextBlack
        '
        resources.ApplyResources(Me.mnuTextBlack, "mnuTextBlack")
        Me.mnuTextBlack.Index = 1
        '
        'MenuItem5
        '
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        Me.MenuItem5.Index = 5
        '
        'mnuZoom
        '
        resources.ApplyResources(Me.mnuZoom, "mnuZoom")
        Me.mnuZoom.Index = 6
        Me.mnuZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuZoomSmall, Me.mnuZoomMedium, Me.mnuZoomLarge, Me.MenuItem13, Me.mnuZoomFullScreen})
        '
        'mnuZoomSmall
        '
        resources.ApplyResources(Me.mnuZoomSmall, "mnuZoomSmall")
        Me.mnuZoomSmall.Index = 0
        '
        'mnuZoomMedium
        '
        resources.ApplyResources(Me.mnuZoomMedium, "mnuZoomMedium")
        Me.mnuZoomMedium.Index = 1
        '
        'mnuZoomLarge
        '
        resources.ApplyResources(Me.mnuZoomLarge, "mnuZoomLarge")
        Me.mnuZoomLarge.Index = 2
        '
        'MenuItem13
        '
        resources.ApplyResources(Me.MenuItem13, "MenuItem13")
        Me.MenuItem13.Index = 3
        '
        'mnuZoomFullScreen
        '
        resources.ApplyResources(Me.mnuZoomFullScreen, "mnuZoomFullScreen")
        Me.mnuZoomFullScreen.Index = 4
        '
        'mnuBW
        '
        resources.ApplyResources(Me.mnuBW, "mnuBW")
        Me.mnuBW.Index = 7
        '
        'MenuItem4
        '
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        Me.MenuItem4.Index = 8
        '
        'mnuSettings
        '
        resources.ApplyResources(Me.mnuSettings, "mnuSettings")
        Me.mnuSettings.Index = 9
        '
        'mnuShowScore
        '
        resources.ApplyResources(Me.mnuShowScore, "mnuShowScore")
        Me.mnuShowScore.Index = 12
        '
        'mnuOptionsCancel
        '
        resources.ApplyResources(Me.mnuOptionsCancel, "mnuOptionsCancel")
        Me.mnuOptionsCancel.Index = 13
        '
        'cxmServeNet
        '
        Me.cxmServeNet.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuServeNetted, Me.mnuServeNetCancel})
        resources.ApplyResources(Me.cxmServeNet, "cxmServeNet")
        '
        'mnuServeNetted
        '
        Me.mnuServeNetted.DefaultItem = True
        resources.ApplyResources(Me.mnuServeNetted, "mnuServeNetted")
        Me.mnuServeNetted.Index = 0
        '
        'mnuServeNetCancel
        '
        resources.ApplyResources(Me.mnuServeNetCancel, "mnuServeNetCancel")
        Me.mnuServeNetCancel.Index = 1
        '
        'cxmServeFootFault
        '
        Me.cxmServeFootFault.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuServeFootFault, Me.mnuServeFootCancel})
        resources.ApplyResources(Me.cxmServeFootFault, "cxmServeFootFault")
        '
        'mnuServeFootFault
        '
        Me.mnuServeFootFault.DefaultItem = True
        resources.ApplyResources(Me.mnuServeFootFault, "mnuServeFootFault")
        Me.mnuServeFootFault.Index = 0
        '
        'mnuServeFootCancel
        '
        resources.ApplyResources(Me.mnuServeFootCancel, "mnuServeFootCancel")
        Me.mnuServeFootCancel.Index = 1
        '
        'cxmPointNet
        '
        Me.cxmPointNet.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNet, Me.mnuNetPass, Me.mnuNetPressing, Me.mnuNetCancel})
        resources.ApplyResources(Me.cxmPointNet, "cxmPointNet")
        '
        'mnuNet
        '
        Me.mnuNet.DefaultItem = True
        resources.ApplyResources(Me.mnuNet, "mnuNet")
        Me.mnuNet.Index = 0
        '
        'mnuNetPass
        '
        resources.ApplyResources(Me.mnuNetPass, "mnuNetPass")
        Me.mnuNetPass.Index = 1
        '
        'mnuNetPressing
        '
        resources.ApplyResources(Me.mnuNetPressing, "mnuNetPressing")
        Me.mnuNetPressing.Index = 2
        '
        'mnuNetCancel
        '
        resources.ApplyResources(Me.mnuNetCancel, "mnuNetCancel")
        Me.mnuNetCancel.Index = 3
        '
        'pnlAddComment
        '
        Me.pnlAddComment.AccessibleDescription = Nothing
        Me.pnlAddComment.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlAddComment, "pnlAddComment")
        Me.pnlAddComment.BackColor = System.Drawing.Color.White
        Me.pnlAddComment.BackgroundImage = Nothing
        Me.pnlAddComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAddComment.Controls.Add(Me.Label1)
        Me.pnlAddComment.Controls.Add(Me.btnCancelComment)
        Me.pnlAddComment.Controls.Add(Me.cmdAddComment)
        Me.pnlAddComment.Controls.Add(Me.txtComment)
        Me.pnlAddComment.Controls.Add(Me.comComment)
        Me.pnlAddComment.Font = Nothing
        Me.pnlAddComment.Name = "pnlAddComment"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnCancelComment
        '
        Me.btnCancelComment.AccessibleDescription = Nothing
        Me.btnCancelComment.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancelComment, "btnCancelComment")
        Me.btnCancelComment.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelComment.BackgroundImage = Nothing
        Me.btnCancelComment.Name = "btnCancelComment"
        Me.btnCancelComment.UseVisualStyleBackColor = False
        '
        'cmdAddComment
        '
        Me.cmdAddComment.AccessibleDescription = Nothing
        Me.cmdAddComment.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdAddComment, "cmdAddComment")
        Me.cmdAddComment.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddComment.BackgroundImage = Nothing
        Me.cmdAddComment.Font = Nothing
        Me.cmdAddComment.Name = "cmdAddComment"
        Me.cmdAddComment.UseVisualStyleBackColor = False
        '
        'txtComment
        '
        Me.txtComment.AccessibleDescription = Nothing
        Me.txtComment.AccessibleName = Nothing
        resources.ApplyResources(Me.txtComment, "txtComment")
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.BackgroundImage = Nothing
        Me.txtComment.Font = Nothing
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Tag = "cmb"
        '
        'comComment
        '
        Me.comComment.AccessibleDescription = Nothing
        Me.comComment.AccessibleName = Nothing
        resources.ApplyResources(Me.comComment, "comComment")
        Me.comComment.BackgroundImage = Nothing
        Me.comComment.Font = Nothing
        Me.comComment.Name = "comComment"
        '
        'cxmAddComment
        '
        Me.cxmAddComment.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddCommentT, Me.mnuAddCommentO, Me.mnuCancelComment})
        resources.ApplyResources(Me.cxmAddComment, "cxmAddComment")
        '
        'mnuAddCommentT
        '
        resources.ApplyResources(Me.mnuAddCommentT, "mnuAddCommentT")
        Me.mnuAddCommentT.Index = 0
        '
        'mnuAddCommentO
        '
        resources.ApplyResources(Me.mnuAddCommentO, "mnuAddCommentO")
        Me.mnuAddCommentO.Index = 1
        '
        'mnuCancelComment
        '
        resources.ApplyResources(Me.mnuCancelComment, "mnuCancelComment")
        Me.mnuCancelComment.Index = 2
        '
        'cxmPlayer
        '
        Me.cxmPlayer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPlayer1, Me.mnuPlayer2, Me.mnuPlayerCancel})
        resources.ApplyResources(Me.cxmPlayer, "cxmPlayer")
        '
        'mnuPlayer1
        '
        resources.ApplyResources(Me.mnuPlayer1, "mnuPlayer1")
        Me.mnuPlayer1.Index = 0
        '
        'mnuPlayer2
        '
        resources.ApplyResources(Me.mnuPlayer2, "mnuPlayer2")
        Me.mnuPlayer2.Index = 1
        '
        'mnuPlayerCancel
        '
        resources.ApplyResources(Me.mnuPlayerCancel, "mnuPlayerCancel")
        Me.mnuPlayerCancel.Index = 2
        '
        'cxmShotType2
        '
        Me.cxmShotType2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDrive, Me.mnuSlice, Me.mnuVolley, Me.mnuSmash, Me.mnuLob, Me.mnuDropShot, Me.mnuHalfVolley, Me.mnuShot2Cancel})
        resources.ApplyResources(Me.cxmShotType2, "cxmShotType2")
        '
        'mnuDrive
        '
        resources.ApplyResources(Me.mnuDrive, "mnuDrive")
        Me.mnuDrive.Index = 0
        '
        'mnuSlice
        '
        resources.ApplyResources(Me.mnuSlice, "mnuSlice")
        Me.mnuSlice.Index = 1
        '
        'mnuVolley
        '
        resources.ApplyResources(Me.mnuVolley, "mnuVolley")
        Me.mnuVolley.Index = 2
        '
        'mnuSmash
        '
        resources.ApplyResources(Me.mnuSmash, "mnuSmash")
        Me.mnuSmash.Index = 3
        '
        'mnuLob
        '
        resources.ApplyResources(Me.mnuLob, "mnuLob")
        Me.mnuLob.Index = 4
        '
        'mnuDropShot
        '
        resources.ApplyResources(Me.mnuDropShot, "mnuDropShot")
        Me.mnuDropShot.Index = 5
        '
        'mnuHalfVolley
        '
        resources.ApplyResources(Me.mnuHalfVolley, "mnuHalfVolley")
        Me.mnuHalfVolley.Index = 6
        '
        'mnuShot2Cancel
        '
        resources.ApplyResources(Me.mnuShot2Cancel, "mnuShot2Cancel")
        Me.mnuShot2Cancel.Index = 7
        '
        'cxmAddCommentDoubles
        '
        Me.cxmAddCommentDoubles.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddCommentTD, Me.mnuAddCommentOD, Me.mnuAddCommentT1, Me.mnuAddCommentT2, Me.mnuAddCommentO1, Me.mnuAddCommentO2, Me.mnuAddCommentDCancel})
        resources.ApplyResources(Me.cxmAddCommentDoubles, "cxmAddCommentDoubles")
        '
        'mnuAddCommentTD
        '
        resources.ApplyResources(Me.mnuAddCommentTD, "mnuAddCommentTD")
        Me.mnuAddCommentTD.Index = 0
        '
        'mnuAddCommentOD
        '
        resources.ApplyResources(Me.mnuAddCommentOD, "mnuAddCommentOD")
        Me.mnuAddCommentOD.Index = 1
        '
        'mnuAddCommentT1
        '
        resources.ApplyResources(Me.mnuAddCommentT1, "mnuAddCommentT1")
        Me.mnuAddCommentT1.Index = 2
        '
        'mnuAddCommentT2
        '
        resources.ApplyResources(Me.mnuAddCommentT2, "mnuAddCommentT2")
        Me.mnuAddCommentT2.Index = 3
        '
        'mnuAddCommentO1
        '
        resources.ApplyResources(Me.mnuAddCommentO1, "mnuAddCommentO1")
        Me.mnuAddCommentO1.Index = 4
        '
        'mnuAddCommentO2
        '
        resources.ApplyResources(Me.mnuAddCommentO2, "mnuAddCommentO2")
        Me.mnuAddCommentO2.Index = 5
        '
        'mnuAddCommentDCancel
        '
        resources.ApplyResources(Me.mnuAddCommentDCancel, "mnuAddCommentDCancel")
        Me.mnuAddCommentDCancel.Index = 6
        '
        'cxmReturnIn
        '
        Me.cxmReturnIn.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuReturnIn, Me.mnuReturnVolleyed, Me.mnuReturnWinner, Me.mnuReturnForcingError, Me.mnuReturnPassingShot, Me.mnuReturnNetCord, Me.mnuReturnInOffNet, Me.mnuReturnCancel})
        resources.ApplyResources(Me.cxmReturnIn, "cxmReturnIn")
        '
        'mnuReturnIn
        '
        Me.mnuReturnIn.DefaultItem = True
        resources.ApplyResources(Me.mnuReturnIn, "mnuReturnIn")
        Me.mnuReturnIn.Index = 0
        '
        'mnuReturnVolleyed
        '
        resources.ApplyResources(Me.mnuReturnVolleyed, "mnuReturnVolleyed")
        Me.mnuReturnVolleyed.Index = 1
        '
        'mnuReturnWinner
        '
        resources.ApplyResources(Me.mnuReturnWinner, "mnuReturnWinner")
        Me.mnuReturnWinner.Index = 2
        '
        'mnuReturnForcingError
        '
        resources.ApplyResources(Me.mnuReturnForcingError, "mnuReturnForcingError")
        Me.mnuReturnForcingError.Index = 3
        '
        'mnuReturnPassingShot
        '
        resources.ApplyResources(Me.mnuReturnPassingShot, "mnuReturnPassingShot")
        Me.mnuReturnPassingShot.Index = 4
        '
        'mnuReturnNetCord
        '
        resources.ApplyResources(Me.mnuReturnNetCord, "mnuReturnNetCord")
        Me.mnuReturnNetCord.Index = 5
        '
        'mnuReturnInOffNet
        '
        resources.ApplyResources(Me.mnuReturnInOffNet, "mnuReturnInOffNet")
        Me.mnuReturnInOffNet.Index = 6
        '
        'mnuReturnCancel
        '
        resources.ApplyResources(Me.mnuReturnCancel, "mnuReturnCancel")
        Me.mnuReturnCancel.Index = 7
        '
        'imgServer
        '
        Me.imgServer.AccessibleDescription = Nothing
        Me.imgServer.AccessibleName = Nothing
        resources.ApplyResources(Me.imgServer, "imgServer")
        Me.imgServer.BackgroundImage = Nothing
        Me.imgServer.Font = Nothing
        Me.imgServer.ImageLocation = Nothing
        Me.imgServer.Name = "imgServer"
        Me.imgServer.TabStop = False
        '
        'tmrFlash
        '
        Me.tmrFlash.Enabled = True
        '
        'pnlCommentary
        '
        Me.pnlCommentary.AccessibleDescription = Nothing
        Me.pnlCommentary.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlCommentary, "pnlCommentary")
        Me.pnlCommentary.BackColor = System.Drawing.Color.White
        Me.pnlCommentary.BackgroundImage = Nothing
        Me.pnlCommentary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCommentary.Controls.Add(Me.lblCommentary)
        Me.pnlCommentary.Controls.Add(Me.lblClose)
        Me.pnlCommentary.Font = Nothing
        Me.pnlCommentary.Name = "pnlCommentary"
        '
        'lblCommentary
        '
        Me.lblCommentary.AccessibleDescription = Nothing
        Me.lblCommentary.AccessibleName = Nothing
        resources.ApplyResources(Me.lblCommentary, "lblCommentary")
        Me.lblCommentary.Font = Nothing
        Me.lblCommentary.Name = "lblCommentary"
        '
        'lblClose
        '
        Me.lblClose.AccessibleDescription = Nothing
        Me.lblClose.AccessibleName = Nothing
        resources.ApplyResources(Me.lblClose, "lblClose")
        Me.lblClose.ForeColor = System.Drawing.Color.DarkGray
        Me.lblClose.Name = "lblClose"
        '
        'tmrCommentary
        '
        Me.tmrCommentary.Interval = 5000
        '
        'pnlAddCustomStat
        '
        Me.pnlAddCustomStat.AccessibleDescription = Nothing
        Me.pnlAddCustomStat.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlAddCustomStat, "pnlAddCustomStat")
        Me.pnlAddCustomStat.BackColor = System.Drawing.Color.White
        Me.pnlAddCustomStat.BackgroundImage = Nothing
        Me.pnlAddCustomStat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAddCustomStat.Controls.Add(Me.Label2)
        Me.pnlAddCustomStat.Controls.Add(Me.btnCancelCustomStat)
        Me.pnlAddCustomStat.Controls.Add(Me.cmdAddCustomStat)
        Me.pnlAddCustomStat.Controls.Add(Me.txtCustomStat)
        Me.pnlAddCustomStat.Controls.Add(Me.comCustomStat)
        Me.pnlAddCustomStat.Font = Nothing
        Me.pnlAddCustomStat.Name = "pnlAddCustomStat"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnCancelCustomStat
        '
        Me.btnCancelCustomStat.AccessibleDescription = Nothing
        Me.btnCancelCustomStat.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancelCustomStat, "btnCancelCustomStat")
        Me.btnCancelCustomStat.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelCustomStat.BackgroundImage = Nothing
        Me.btnCancelCustomStat.Name = "btnCancelCustomStat"
        Me.btnCancelCustomStat.UseVisualStyleBackColor = False
        '
        'cmdAddCustomStat
        '
        Me.cmdAddCustomStat.AccessibleDescription = Nothing
        Me.cmdAddCustomStat.AccessibleName = Nothing
        resources.ApplyResources(Me.cmdAddCustomStat, "cmdAddCustomStat")
        Me.cmdAddCustomStat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddCustomStat.BackgroundImage = Nothing
        Me.cmdAddCustomStat.Font = Nothing
        Me.cmdAddCustomStat.Name = "cmdAddCustomStat"
        Me.cmdAddCustomStat.UseVisualStyleBackColor = False
        '
        'txtCustomStat
        '
        Me.txtCustomStat.AccessibleDescription = Nothing
        Me.txtCustomStat.AccessibleName = Nothing
        resources.ApplyResources(Me.txtCustomStat, "txtCustomStat")
        Me.txtCustomStat.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomStat.BackgroundImage = Nothing
        Me.txtCustomStat.Font = Nothing
        Me.txtCustomStat.Name = "txtCustomStat"
        Me.txtCustomStat.Tag = "cmb"
        '
        'comCustomStat
        '
        Me.comCustomStat.AccessibleDescription = Nothing
        Me.comCustomStat.AccessibleName = Nothing
        resources.ApplyResources(Me.comCustomStat, "comCustomStat")
        Me.comCustomStat.BackgroundImage = Nothing
        Me.comCustomStat.Font = Nothing
        Me.comCustomStat.Name = "comCustomStat"
        '
        'frmGraphical
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.pnlAddCustomStat)
        Me.Controls.Add(Me.pnlCommentary)
        Me.Controls.Add(Me.pnlAddComment)
        Me.Controls.Add(Me.imgServer)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Ball)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmGraphical"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.Ball, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddComment.ResumeLayout(False)
        Me.pnlAddComment.PerformLayout()
        CType(Me.imgServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCommentary.ResumeLayout(False)
        Me.pnlCommentary.PerformLayout()
        Me.pnlAddCustomStat.ResumeLayout(False)
        Me.pnlAddCustomStat.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
