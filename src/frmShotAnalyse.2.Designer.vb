Partial Class frmShotAnalyse
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShotAnalyse))
        Me.btnOptions = New System.Windows.Forms.Button
        Me.lblPlayerT1 = New System.Windows.Forms.Label
        Me.cxmOptions = New System.Windows.Forms.ContextMenu
        Me.mnuFilter = New System.Windows.Forms.MenuItem
        Me.mnuFilterSet = New System.Windows.Forms.MenuItem
        Me.mnuGameScoreFilter = New System.Windows.Forms.MenuItem
        Me.mnuPlayerFilter = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuOverlayNumbers = New System.Windows.Forms.MenuItem
        Me.mnuOverlayCounts = New System.Windows.Forms.MenuItem
        Me.mnuOverlayPercents = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuHideShots = New System.Windows.Forms.MenuItem
        Me.mnuShowLines = New System.Windows.Forms.MenuItem
        Me.mnuShow = New System.Windows.Forms.MenuItem
        Me.mnuShowExceptServes = New System.Windows.Forms.MenuItem
        Me.mnuHide = New System.Windows.Forms.MenuItem
        Me.mnuShowShotsFromOriginalEnd = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuShowNames = New System.Windows.Forms.MenuItem
        Me.mnuShowNarrative = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuGraphicsSmoothing = New System.Windows.Forms.MenuItem
        Me.mnuSmallBallSize = New System.Windows.Forms.MenuItem
        Me.mnuDisplayShotKey = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuChangeColor = New System.Windows.Forms.MenuItem
        Me.mnuLineColour = New System.Windows.Forms.MenuItem
        Me.mnuLineWhite = New System.Windows.Forms.MenuItem
        Me.mnuLineBlack = New System.Windows.Forms.MenuItem
        Me.mnuTextColor = New System.Windows.Forms.MenuItem
        Me.mnuTextWhite = New System.Windows.Forms.MenuItem
        Me.mnuTextBlack = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuBW = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuShotCancel = New System.Windows.Forms.MenuItem
        Me.imgServer = New System.Windows.Forms.PictureBox
        Me.pnlFilter = New System.Windows.Forms.Panel
        Me.btnApplyFilter = New System.Windows.Forms.Button
        Me.pnlLine = New System.Windows.Forms.Panel
        Me.lblSecondReturnAd = New System.Windows.Forms.Label
        Me.lblFirstReturnAd = New System.Windows.Forms.Label
        Me.lblSecondReturnDu = New System.Windows.Forms.Label
        Me.lblFirstReturnDu = New System.Windows.Forms.Label
        Me.chkSecondReturnAd = New System.Windows.Forms.CheckBox
        Me.chkFirstReturnAd = New System.Windows.Forms.CheckBox
        Me.chkSecondReturnDu = New System.Windows.Forms.CheckBox
        Me.chkFirstReturnDu = New System.Windows.Forms.CheckBox
        Me.chkShowLets = New System.Windows.Forms.CheckBox
        Me.lblBHHalfVolley = New System.Windows.Forms.Label
        Me.lblBHDropShot = New System.Windows.Forms.Label
        Me.lblBHLob = New System.Windows.Forms.Label
        Me.lblBHSmash = New System.Windows.Forms.Label
        Me.lblBHVolley = New System.Windows.Forms.Label
        Me.lblBHSlice = New System.Windows.Forms.Label
        Me.lblBHDrive = New System.Windows.Forms.Label
        Me.lblFHHalfVolley = New System.Windows.Forms.Label
        Me.lblFHDropShot = New System.Windows.Forms.Label
        Me.lblFHLob = New System.Windows.Forms.Label
        Me.lblFHSmash = New System.Windows.Forms.Label
        Me.lblFHVolley = New System.Windows.Forms.Label
        Me.lblFHSlice = New System.Windows.Forms.Label
        Me.lblFHDrive = New System.Windows.Forms.Label
        Me.lblSecondServeAd = New System.Windows.Forms.Label
        Me.lblFirstServeAd = New System.Windows.Forms.Label
        Me.lblSecondServeDu = New System.Windows.Forms.Label
        Me.lblFirstServeDu = New System.Windows.Forms.Label
        Me.chkIn = New System.Windows.Forms.CheckBox
        Me.chkNearEnd = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkErrors = New System.Windows.Forms.CheckBox
        Me.chkFarEnd = New System.Windows.Forms.CheckBox
        Me.chkSecondServeAd = New System.Windows.Forms.CheckBox
        Me.chkSecondServeDu = New System.Windows.Forms.CheckBox
        Me.chkWinningShots = New System.Windows.Forms.CheckBox
        Me.lblServesDeuce = New System.Windows.Forms.Label
        Me.chkFirstServeAd = New System.Windows.Forms.CheckBox
        Me.chkBHDropShot = New System.Windows.Forms.CheckBox
        Me.chkBHHalfVolley = New System.Windows.Forms.CheckBox
        Me.chkBHSmash = New System.Windows.Forms.CheckBox
        Me.chkBHLob = New System.Windows.Forms.CheckBox
        Me.chkBHVolley = New System.Windows.Forms.CheckBox
        Me.chkBHDrive = New System.Windows.Forms.CheckBox
        Me.chkBHSlice = New System.Windows.Forms.CheckBox
        Me.lblBackhands = New System.Windows.Forms.Label
        Me.chkFHDropShot = New System.Windows.Forms.CheckBox
        Me.chkFHHalfVolley = New System.Windows.Forms.CheckBox
        Me.chkFHSmash = New System.Windows.Forms.CheckBox
        Me.chkFHLob = New System.Windows.Forms.CheckBox
        Me.chkFHVolley = New System.Windows.Forms.CheckBox
        Me.chkFHDrive = New System.Windows.Forms.CheckBox
        Me.chkFHSlice = New System.Windows.Forms.CheckBox
        Me.chkFirstServeDu = New System.Windows.Forms.CheckBox
        Me.lblServesAd = New System.Windows.Forms.Label
        Me.lblForehands = New System.Windows.Forms.Label
        Me.pnlSetFilter = New System.Windows.Forms.Panel
        Me.chkSet4 = New System.Windows.Forms.CheckBox
        Me.chkSet5 = New System.Windows.Forms.CheckBox
        Me.chkSet2 = New System.Windows.Forms.CheckBox
        Me.chkSet3 = New System.Windows.Forms.CheckBox
        Me.chkSet1 = New System.Windows.Forms.CheckBox
        Me.btnApplySetFilter = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlPlayerFilter = New System.Windows.Forms.Panel
        Me.btnApplyPlayerFilter = New System.Windows.Forms.Button
        Me.chkPlayerO = New System.Windows.Forms.CheckBox
        Me.chkPlayerT = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPlayerO1 = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.txtNarrative = New System.Windows.Forms.Label
        Me.pnlPlayerFilterDoubles = New System.Windows.Forms.Panel
        Me.chkPlayerO2 = New System.Windows.Forms.CheckBox
        Me.chkPlayerO1 = New System.Windows.Forms.CheckBox
        Me.btnApplyPlayerFilterDbls = New System.Windows.Forms.Button
        Me.chkPlayerT2 = New System.Windows.Forms.CheckBox
        Me.chkPlayerT1 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblPlayerT2 = New System.Windows.Forms.Label
        Me.lblPlayerO2 = New System.Windows.Forms.Label
        Me.lblSets = New System.Windows.Forms.Label
        Me.pnlGameScoreFilter = New System.Windows.Forms.Panel
        Me.chkDown = New System.Windows.Forms.CheckBox
        Me.chkUp = New System.Windows.Forms.CheckBox
        Me.comGameScoreFilter = New System.Windows.Forms.ComboBox
        Me.btnApplyGameScoreFilter = New System.Windows.Forms.Button
        Me.chk0000 = New System.Windows.Forms.CheckBox
        Me.chk1500 = New System.Windows.Forms.CheckBox
        Me.chk3000 = New System.Windows.Forms.CheckBox
        Me.chk4000 = New System.Windows.Forms.CheckBox
        Me.chk0015 = New System.Windows.Forms.CheckBox
        Me.chk0030 = New System.Windows.Forms.CheckBox
        Me.chk0040 = New System.Windows.Forms.CheckBox
        Me.chk1515 = New System.Windows.Forms.CheckBox
        Me.chk1530 = New System.Windows.Forms.CheckBox
        Me.chk1540 = New System.Windows.Forms.CheckBox
        Me.chk3015 = New System.Windows.Forms.CheckBox
        Me.chk3030 = New System.Windows.Forms.CheckBox
        Me.chk3040 = New System.Windows.Forms.CheckBox
        Me.chk4015 = New System.Windows.Forms.CheckBox
        Me.chk4030 = New System.Windows.Forms.CheckBox
        Me.chk4040 = New System.Windows.Forms.CheckBox
        Me.chk40A = New System.Windows.Forms.CheckBox
        Me.chkA40 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.pnlKey = New System.Windows.Forms.Panel
        Me.s6 = New System.Windows.Forms.Label
        Me.l5 = New System.Windows.Forms.Label
        Me.l6 = New System.Windows.Forms.Label
        Me.l4 = New System.Windows.Forms.Label
        Me.l3 = New System.Windows.Forms.Label
        Me.l2 = New System.Windows.Forms.Label
        Me.l1 = New System.Windows.Forms.Label
        Me.s5 = New System.Windows.Forms.Label
        Me.s4 = New System.Windows.Forms.Label
        Me.s3 = New System.Windows.Forms.Label
        Me.s2 = New System.Windows.Forms.Label
        Me.lblClose = New System.Windows.Forms.Label
        Me.s0 = New System.Windows.Forms.Label
        Me.p6 = New System.Windows.Forms.PictureBox
        Me.l0 = New System.Windows.Forms.Label
        Me.s1 = New System.Windows.Forms.Label
        Me.p5 = New System.Windows.Forms.PictureBox
        Me.p4 = New System.Windows.Forms.PictureBox
        Me.p3 = New System.Windows.Forms.PictureBox
        Me.p2 = New System.Windows.Forms.PictureBox
        Me.p1 = New System.Windows.Forms.PictureBox
        CType(Me.imgServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFilter.SuspendLayout()
        Me.pnlSetFilter.SuspendLayout()
        Me.pnlPlayerFilter.SuspendLayout()
        Me.pnlPlayerFilterDoubles.SuspendLayout()
        Me.pnlGameScoreFilter.SuspendLayout()
        Me.pnlKey.SuspendLayout()
        CType(Me.p6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOptions
        '
        Me.btnOptions.AccessibleDescription = Nothing
        Me.btnOptions.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOptions, "btnOptions")
        Me.btnOptions.BackColor = System.Drawing.SystemColors.Control
        Me.btnOptions.BackgroundImage = Nothing
        Me.btnOptions.Font = Nothing
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.UseVisualStyleBackColor = False
        '
        'lblPlayerT1
        '
        Me.lblPlayerT1.AccessibleDescription = Nothing
        Me.lblPlayerT1.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPlayerT1, "lblPlayerT1")
        Me.lblPlayerT1.Name = "lblPlayerT1"
        '
        'cxmOptions
        '
        Me.cxmOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFilter, Me.mnuFilterSet, Me.mnuGameScoreFilter, Me.mnuPlayerFilter, Me.MenuItem8, Me.mnuOverlayNumbers, Me.mnuShowLines, Me.mnuShowShotsFromOriginalEnd, Me.MenuItem2, Me.mnuOptions, Me.mnuPrint, Me.mnuExit, Me.mnuShotCancel})
        resources.ApplyResources(Me.cxmOptions, "cxmOptions")
        '
        'mnuFilter
        '
        resources.ApplyResources(Me.mnuFilter, "mnuFilter")
        Me.mnuFilter.Index = 0
        '
        'mnuFilterSet
        '
        resources.ApplyResources(Me.mnuFilterSet, "mnuFilterSet")
        Me.mnuFilterSet.Index = 1
        '
        'mnuGameScoreFilter
        '
        resources.ApplyResources(Me.mnuGameScoreFilter, "mnuGameScoreFilter")
        Me.mnuGameScoreFilter.Index = 2
        '
        'mnuPlayerFilter
        '
        resources.ApplyResources(Me.mnuPlayerFilter, "mnuPlayerFilter")
        Me.mnuPlayerFilter.Index = 3
        '
        'MenuItem8
        '
        resources.ApplyResources(Me.MenuItem8, "MenuItem8")
        Me.MenuItem8.Index = 4
        '
        'mnuOverlayNumbers
        '
        resources.ApplyResources(Me.mnuOverlayNumbers, "mnuOverlayNumbers")
        Me.mnuOverlayNumbers.Index = 5
        Me.mnuOverlayNumbers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOverlayCounts, Me.mnuOverlayPercents, Me.MenuItem7, Me.mnuHideShots})
        '
        'mnuOverlayCounts
        '
        Me.mnuOverlayCounts.Checked = True
        resources.ApplyResources(Me.mnuOverlayCounts, "mnuOverlayCounts")
        Me.mnuOverlayCounts.Index = 0
        Me.mnuOverlayCounts.Tag = "Counts"
        '
        'mnuOverlayPercents
        '
        Me.mnuOverlayPercents.Checked = True
        resources.ApplyResources(Me.mnuOverlayPercents, "mnuOverlayPercents")
        Me.mnuOverlayPercents.Index = 1
        Me.mnuOverlayPercents.Tag = "%'s"
        '
        'MenuItem7
        '
        resources.ApplyResources(Me.MenuItem7, "MenuItem7")
        Me.MenuItem7.Index = 2
        '
        'mnuHideShots
        '
        resources.ApplyResources(Me.mnuHideShots, "mnuHideShots")
        Me.mnuHideShots.Index = 3
        Me.mnuHideShots.Tag = "Hide Shots"
        '
        'mnuShowLines
        '
        resources.ApplyResources(Me.mnuShowLines, "mnuShowLines")
        Me.mnuShowLines.Index = 6
        Me.mnuShowLines.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShow, Me.mnuShowExceptServes, Me.mnuHide})
        '
        'mnuShow
        '
        resources.ApplyResources(Me.mnuShow, "mnuShow")
        Me.mnuShow.Index = 0
        Me.mnuShow.Tag = "Show"
        '
        'mnuShowExceptServes
        '
        Me.mnuShowExceptServes.Checked = True
        resources.ApplyResources(Me.mnuShowExceptServes, "mnuShowExceptServes")
        Me.mnuShowExceptServes.Index = 1
        Me.mnuShowExceptServes.Tag = "Show Except Serves"
        '
        'mnuHide
        '
        resources.ApplyResources(Me.mnuHide, "mnuHide")
        Me.mnuHide.Index = 2
        Me.mnuHide.Tag = "Hide"
        '
        'mnuShowShotsFromOriginalEnd
        '
        resources.ApplyResources(Me.mnuShowShotsFromOriginalEnd, "mnuShowShotsFromOriginalEnd")
        Me.mnuShowShotsFromOriginalEnd.Index = 7
        Me.mnuShowShotsFromOriginalEnd.Tag = "Show Shots From Original End"
        '
        'MenuItem2
        '
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        Me.MenuItem2.Index = 8
        '
        'mnuOptions
        '
        resources.ApplyResources(Me.mnuOptions, "mnuOptions")
        Me.mnuOptions.Index = 9
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowNames, Me.mnuShowNarrative, Me.MenuItem3, Me.mnuGraphicsSmoothing, Me.mnuSmallBallSize, Me.mnuDisplayShotKey, Me.MenuItem1, Me.mnuChangeColor, Me.mnuLineColour, Me.mnuTextColor, Me.MenuItem4, Me.mnuBW})
        '
        'mnuShowNames
        '
        Me.mnuShowNames.Checked = True
        resources.ApplyResources(Me.mnuShowNames, "mnuShowNames")
        Me.mnuShowNames.Index = 0
        Me.mnuShowNames.Tag = "Show Name(s)"
        '
        'mnuShowNarrative
        '
        Me.mnuShowNarrative.Checked = True
        resources.ApplyResources(Me.mnuShowNarrative, "mnuShowNarrative")
        Me.mnuShowNarrative.Index = 1
        Me.mnuShowNarrative.Tag = "Show Narrative"
        '
        'MenuItem3
        '
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        Me.MenuItem3.Index = 2
        '
        'mnuGraphicsSmoothing
        '
        Me.mnuGraphicsSmoothing.Checked = True
        resources.ApplyResources(Me.mnuGraphicsSmoothing, "mnuGraphicsSmoothing")
        Me.mnuGraphicsSmoothing.Index = 3
        Me.mnuGraphicsSmoothing.Tag = "Line Graphics Smoothing"
        '
        'mnuSmallBallSize
        '
        resources.ApplyResources(Me.mnuSmallBallSize, "mnuSmallBallSize")
        Me.mnuSmallBallSize.Index = 4
        Me.mnuSmallBallSize.Tag = "Small Ball Size"
        '
        'mnuDisplayShotKey
        '
        resources.ApplyResources(Me.mnuDisplayShotKey, "mnuDisplayShotKey")
        Me.mnuDisplayShotKey.Index = 5
        Me.mnuDisplayShotKey.Tag = "Display Shot Key"
        '
        'MenuItem1
        '
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = 6
        '
        'mnuChangeColor
        '
        resources.ApplyResources(Me.mnuChangeColor, "mnuChangeColor")
        Me.mnuChangeColor.Index = 7
        '
        'mnuLineColour
        '
        resources.ApplyResources(Me.mnuLineColour, "mnuLineColour")
        Me.mnuLineColour.Index = 8
        Me.mnuLineColour.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLineWhite, Me.mnuLineBlack})
        '
        'mnuLineWhite
        '
        resources.ApplyResources(Me.mnuLineWhite, "mnuLineWhite")
        Me.mnuLineWhite.Index = 0
        Me.mnuLineWhite.Tag = "LineWhite"
        '
        'mnuLineBlack
        '
        resources.ApplyResources(Me.mnuLineBlack, "mnuLineBlack")
        Me.mnuLineBlack.Index = 1
        Me.mnuLineBlack.Tag = "LineBlack"
        '
        'mnuTextColor
        '
        resources.ApplyResources(Me.mnuTextColor, "mnuTextColor")
        Me.mnuTextColor.Index = 9
        Me.mnuTextColor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTextWhite, Me.mnuTextBlack})
        '
        'mnuTextWhite
        '
        resources.ApplyResources(Me.mnuTextWhite, "mnuTextWhite")
        Me.mnuTextWhite.Index = 0
        Me.mnuTextWhite.Tag = "TextWhite"
        '
        'mnuTextBlack
        '
        resources.ApplyResources(Me.mnuTextBlack, "mnuTextBlack")
        Me.mnuTextBlack.Index = 1
        Me.mnuTextBlack.Tag = "TextBlack"
        '
        'MenuItem4
        '
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        Me.MenuItem4.Index = 10
        '
        'mnuBW
        '
        resources.ApplyResources(Me.mnuBW, "mnuBW")
        Me.mnuBW.Index = 11
        Me.mnuBW.Tag = "View Black && White"
        '
        'mnuPrint
        '
        resources.ApplyResources(Me.mnuPrint, "mnuPrint")
        Me.mnuPrint.Index = 10
        '
        'mnuExit
        '
        resources.ApplyResources(Me.mnuExit, "mnuExit")
        Me.mnuExit.Index = 11
        '
        'mnuShotCancel
        '
        resources.ApplyResources(Me.mnuShotCancel, "mnuShotCancel")
        Me.mnuShotCancel.Index = 12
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
        'pnlFilter
        '
        Me.pnlFilter.AccessibleDescription = Nothing
        Me.pnlFilter.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlFilter, "pnlFilter")
        Me.pnlFilter.BackColor = System.Drawing.Color.White
        Me.pnlFilter.BackgroundImage = Nothing
        Me.pnlFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFilter.Controls.Add(Me.btnApplyFilter)
        Me.pnlFilter.Controls.Add(Me.pnlLine)
        Me.pnlFilter.Controls.Add(Me.lblSecondReturnAd)
        Me.pnlFilter.Controls.Add(Me.lblFirstReturnAd)
        Me.pnlFilter.Controls.Add(Me.lblSecondReturnDu)
        Me.pnlFilter.Controls.Add(Me.lblFirstReturnDu)
        Me.pnlFilter.Controls.Add(Me.chkSecondReturnAd)
        Me.pnlFilter.Controls.Add(Me.chkFirstReturnAd)
        Me.pnlFilter.Controls.Add(Me.chkSecondReturnDu)
        Me.pnlFilter.Controls.Add(Me.chkFirstReturnDu)
        Me.pnlFilter.Controls.Add(Me.chkShowLets)
        Me.pnlFilter.Controls.Add(Me.lblBHHalfVolley)
        Me.pnlFilter.Controls.Add(Me.lblBHDropShot)
        Me.pnlFilter.Controls.Add(Me.lblBHLob)
        Me.pnlFilter.Controls.Add(Me.lblBHSmash)
        Me.pnlFilter.Controls.Add(Me.lblBHVolley)
        Me.pnlFilter.Controls.Add(Me.lblBHSlice)
        Me.pnlFilter.Controls.Add(Me.lblBHDrive)
        Me.pnlFilter.Controls.Add(Me.lblFHHalfVolley)
        Me.pnlFilter.Controls.Add(Me.lblFHDropShot)
        Me.pnlFilter.Controls.Add(Me.lblFHLob)
        Me.pnlFilter.Controls.Add(Me.lblFHSmash)
        Me.pnlFilter.Controls.Add(Me.lblFHVolley)
        Me.pnlFilter.Controls.Add(Me.lblFHSlice)
        Me.pnlFilter.Controls.Add(Me.lblFHDrive)
        Me.pnlFilter.Controls.Add(Me.lblSecondServeAd)
        Me.pnlFilter.Controls.Add(Me.lblFirstServeAd)
        Me.pnlFilter.Controls.Add(Me.lblSecondServeDu)
        Me.pnlFilter.Controls.Add(Me.lblFirstServeDu)
        Me.pnlFilter.Controls.Add(Me.chkIn)
        Me.pnlFilter.Controls.Add(Me.chkNearEnd)
        Me.pnlFilter.Controls.Add(Me.Label1)
        Me.pnlFilter.Controls.Add(Me.Label2)
        Me.pnlFilter.Controls.Add(Me.chkErrors)
        Me.pnlFilter.Controls.Add(Me.chkFarEnd)
        Me.pnlFilter.Controls.Add(Me.chkSecondServeAd)
        Me.pnlFilter.Controls.Add(Me.chkSecondServeDu)
        Me.pnlFilter.Controls.Add(Me.chkWinningShots)
        Me.pnlFilter.Controls.Add(Me.lblServesDeuce)
        Me.pnlFilter.Controls.Add(Me.chkFirstServeAd)
        Me.pnlFilter.Controls.Add(Me.chkBHDropShot)
        Me.pnlFilter.Controls.Add(Me.chkBHHalfVolley)
        Me.pnlFilter.Controls.Add(Me.chkBHSmash)
        Me.pnlFilter.Controls.Add(Me.chkBHLob)
        Me.pnlFilter.Controls.Add(Me.chkBHVolley)
        Me.pnlFilter.Controls.Add(Me.chkBHDrive)
        Me.pnlFilter.Controls.Add(Me.chkBHSlice)
        Me.pnlFilter.Controls.Add(Me.lblBackhands)
        Me.pnlFilter.Controls.Add(Me.chkFHDropShot)
        Me.pnlFilter.Controls.Add(Me.chkFHHalfVolley)
        Me.pnlFilter.Controls.Add(Me.chkFHSmash)
        Me.pnlFilter.Controls.Add(Me.chkFHLob)
        Me.pnlFilter.Controls.Add(Me.chkFHVolley)
        Me.pnlFilter.Controls.Add(Me.chkFHDrive)
        Me.pnlFilter.Controls.Add(Me.chkFHSlice)
        Me.pnlFilter.Controls.Add(Me.chkFirstServeDu)
        Me.pnlFilter.Controls.Add(Me.lblServesAd)
        Me.pnlFilter.Controls.Add(Me.lblForehands)
        Me.pnlFilter.Font = Nothing
        Me.pnlFilter.Name = "pnlFilter"
        '
        'btnApplyFilter
        '
        Me.btnApplyFilter.AccessibleDescription = Nothing
        Me.btnApplyFilter.AccessibleName = Nothing
        resources.ApplyResources(Me.btnApplyFilter, "btnApplyFilter")
        Me.btnApplyFilter.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyFilter.BackgroundImage = Nothing
        Me.btnApplyFilter.Font = Nothing
        Me.btnApplyFilter.Name = "btnApplyFilter"
        Me.btnApplyFilter.TabStop = False
        Me.btnApplyFilter.UseVisualStyleBackColor = False
        '
        'pnlLine
        '
        Me.pnlLine.AccessibleDescription = Nothing
        Me.pnlLine.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlLine, "pnlLine")
        Me.pnlLine.BackgroundImage = Nothing
        Me.pnlLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLine.Font = Nothing
        Me.pnlLine.Name = "pnlLine"
        '
        'lblSecondReturnAd
        '
        Me.lblSecondReturnAd.AccessibleDescription = Nothing
        Me.lblSecondReturnAd.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSecondReturnAd, "lblSecondReturnAd")
        Me.lblSecondReturnAd.Font = Nothing
        Me.lblSecondReturnAd.ForeColor = System.Drawing.Color.Blue
        Me.lblSecondReturnAd.Name = "lblSecondReturnAd"
        '
        'lblFirstReturnAd
        '
        Me.lblFirstReturnAd.AccessibleDescription = Nothing
        Me.lblFirstReturnAd.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFirstReturnAd, "lblFirstReturnAd")
        Me.lblFirstReturnAd.Font = Nothing
        Me.lblFirstReturnAd.ForeColor = System.Drawing.Color.Blue
        Me.lblFirstReturnAd.Name = "lblFirstReturnAd"
        '
        'lblSecondReturnDu
        '
        Me.lblSecondReturnDu.AccessibleDescription = Nothing
        Me.lblSecondReturnDu.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSecondReturnDu, "lblSecondReturnDu")
        Me.lblSecondReturnDu.Font = Nothing
        Me.lblSecondReturnDu.ForeColor = System.Drawing.Color.Blue
        Me.lblSecondReturnDu.Name = "lblSecondReturnDu"
        '
        'lblFirstReturnDu
        '
        Me.lblFirstReturnDu.AccessibleDescription = Nothing
        Me.lblFirstReturnDu.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFirstReturnDu, "lblFirstReturnDu")
        Me.lblFirstReturnDu.Font = Nothing
        Me.lblFirstReturnDu.ForeColor = System.Drawing.Color.Blue
        Me.lblFirstReturnDu.Name = "lblFirstReturnDu"
        '
        'chkSecondReturnAd
        '
        Me.chkSecondReturnAd.AccessibleDescription = Nothing
        Me.chkSecondReturnAd.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSecondReturnAd, "chkSecondReturnAd")
        Me.chkSecondReturnAd.BackgroundImage = Nothing
        Me.chkSecondReturnAd.Font = Nothing
        Me.chkSecondReturnAd.Name = "chkSecondReturnAd"
        '
        'chkFirstReturnAd
        '
        Me.chkFirstReturnAd.AccessibleDescription = Nothing
        Me.chkFirstReturnAd.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFirstReturnAd, "chkFirstReturnAd")
        Me.chkFirstReturnAd.BackgroundImage = Nothing
        Me.chkFirstReturnAd.Font = Nothing
        Me.chkFirstReturnAd.Name = "chkFirstReturnAd"
        '
        'chkSecondReturnDu
        '
        Me.chkSecondReturnDu.AccessibleDescription = Nothing
        Me.chkSecondReturnDu.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSecondReturnDu, "chkSecondReturnDu")
        Me.chkSecondReturnDu.BackgroundImage = Nothing
        Me.chkSecondReturnDu.Font = Nothing
        Me.chkSecondReturnDu.Name = "chkSecondReturnDu"
        '
        'chkFirstReturnDu
        '
        Me.chkFirstReturnDu.AccessibleDescription = Nothing
        Me.chkFirstReturnDu.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFirstReturnDu, "chkFirstReturnDu")
        Me.chkFirstReturnDu.BackgroundImage = Nothing
        Me.chkFirstReturnDu.Font = Nothing
        Me.chkFirstReturnDu.Name = "chkFirstReturnDu"
        '
        'chkShowLets
        '
        Me.chkShowLets.AccessibleDescription = Nothing
        Me.chkShowLets.AccessibleName = Nothing
        resources.ApplyResources(Me.chkShowLets, "chkShowLets")
        Me.chkShowLets.BackgroundImage = Nothing
        Me.chkShowLets.Font = Nothing
        Me.chkShowLets.Name = "chkShowLets"
        '
        'lblBHHalfVolley
        '
        Me.lblBHHalfVolley.AccessibleDescription = Nothing
        Me.lblBHHalfVolley.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBHHalfVolley, "lblBHHalfVolley")
        Me.lblBHHalfVolley.Font = Nothing
        Me.lblBHHalfVolley.ForeColor = System.Drawing.Color.Blue
        Me.lblBHHalfVolley.Name = "lblBHHalfVolley"
        '
        'lblBHDropShot
        '
        Me.lblBHDropShot.AccessibleDescription = Nothing
        Me.lblBHDropShot.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBHDropShot, "lblBHDropShot")
        Me.lblBHDropShot.Font = Nothing
        Me.lblBHDropShot.ForeColor = System.Drawing.Color.Blue
        Me.lblBHDropShot.Name = "lblBHDropShot"
        '
        'lblBHLob
        '
        Me.lblBHLob.AccessibleDescription = Nothing
        Me.lblBHLob.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBHLob, "lblBHLob")
        Me.lblBHLob.Font = Nothing
        Me.lblBHLob.ForeColor = System.Drawing.Color.Blue
        Me.lblBHLob.Name = "lblBHLob"
        '
        'lblBHSmash
        '
        Me.lblBHSmash.AccessibleDescription = Nothing
        Me.lblBHSmash.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBHSmash, "lblBHSmash")
        Me.lblBHSmash.Font = Nothing
        Me.lblBHSmash.ForeColor = System.Drawing.Color.Blue
        Me.lblBHSmash.Name = "lblBHSmash"
        '
        'lblBHVolley
        '
        Me.lblBHVolley.AccessibleDescription = Nothing
        Me.lblBHVolley.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBHVolley, "lblBHVolley")
        Me.lblBHVolley.Font = Nothing
        Me.lblBHVolley.ForeColor = System.Drawing.Color.Blue
        Me.lblBHVolley.Name = "lblBHVolley"
        '
        'lblBHSlice
        '
        Me.lblBHSlice.AccessibleDescription = Nothing
        Me.lblBHSlice.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBHSlice, "lblBHSlice")
        Me.lblBHSlice.Font = Nothing
        Me.lblBHSlice.ForeColor = System.Drawing.Color.Blue
        Me.lblBHSlice.Name = "lblBHSlice"
        '
        'lblBHDrive
        '
        Me.lblBHDrive.AccessibleDescription = Nothing
        Me.lblBHDrive.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBHDrive, "lblBHDrive")
        Me.lblBHDrive.Font = Nothing
        Me.lblBHDrive.ForeColor = System.Drawing.Color.Blue
        Me.lblBHDrive.Name = "lblBHDrive"
        '
        'lblFHHalfVolley
        '
        Me.lblFHHalfVolley.AccessibleDescription = Nothing
        Me.lblFHHalfVolley.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFHHalfVolley, "lblFHHalfVolley")
        Me.lblFHHalfVolley.Font = Nothing
        Me.lblFHHalfVolley.ForeColor = System.Drawing.Color.Blue
        Me.lblFHHalfVolley.Name = "lblFHHalfVolley"
        '
        'lblFHDropShot
        '
        Me.lblFHDropShot.AccessibleDescription = Nothing
        Me.lblFHDropShot.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFHDropShot, "lblFHDropShot")
        Me.lblFHDropShot.Font = Nothing
        Me.lblFHDropShot.ForeColor = System.Drawing.Color.Blue
        Me.lblFHDropShot.Name = "lblFHDropShot"
        '
        'lblFHLob
        '
        Me.lblFHLob.AccessibleDescription = Nothing
        Me.lblFHLob.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFHLob, "lblFHLob")
        Me.lblFHLob.Font = Nothing
        Me.lblFHLob.ForeColor = System.Drawing.Color.Blue
        Me.lblFHLob.Name = "lblFHLob"
        '
        'lblFHSmash
        '
        Me.lblFHSmash.AccessibleDescription = Nothing
        Me.lblFHSmash.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFHSmash, "lblFHSmash")
        Me.lblFHSmash.Font = Nothing
        Me.lblFHSmash.ForeColor = System.Drawing.Color.Blue
        Me.lblFHSmash.Name = "lblFHSmash"
        '
        'lblFHVolley
        '
        Me.lblFHVolley.AccessibleDescription = Nothing
        Me.lblFHVolley.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFHVolley, "lblFHVolley")
        Me.lblFHVolley.Font = Nothing
        Me.lblFHVolley.ForeColor = System.Drawing.Color.Blue
        Me.lblFHVolley.Name = "lblFHVolley"
        '
        'lblFHSlice
        '
        Me.lblFHSlice.AccessibleDescription = Nothing
        Me.lblFHSlice.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFHSlice, "lblFHSlice")
        Me.lblFHSlice.Font = Nothing
        Me.lblFHSlice.ForeColor = System.Drawing.Color.Blue
        Me.lblFHSlice.Name = "lblFHSlice"
        '
        'lblFHDrive
        '
        Me.lblFHDrive.AccessibleDescription = Nothing
        Me.lblFHDrive.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFHDrive, "lblFHDrive")
        Me.lblFHDrive.Font = Nothing
        Me.lblFHDrive.ForeColor = System.Drawing.Color.Blue
        Me.lblFHDrive.Name = "lblFHDrive"
        '
        'lblSecondServeAd
        '
        Me.lblSecondServeAd.AccessibleDescription = Nothing
        Me.lblSecondServeAd.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSecondServeAd, "lblSecondServeAd")
        Me.lblSecondServeAd.Font = Nothing
        Me.lblSecondServeAd.ForeColor = System.Drawing.Color.Blue
        Me.lblSecondServeAd.Name = "lblSecondServeAd"
        '
        'lblFirstServeAd
        '
        Me.lblFirstServeAd.AccessibleDescription = Nothing
        Me.lblFirstServeAd.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFirstServeAd, "lblFirstServeAd")
        Me.lblFirstServeAd.Font = Nothing
        Me.lblFirstServeAd.ForeColor = System.Drawing.Color.Blue
        Me.lblFirstServeAd.Name = "lblFirstServeAd"
        '
        'lblSecondServeDu
        '
        Me.lblSecondServeDu.AccessibleDescription = Nothing
        Me.lblSecondServeDu.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSecondServeDu, "lblSecondServeDu")
        Me.lblSecondServeDu.Font = Nothing
        Me.lblSecondServeDu.ForeColor = System.Drawing.Color.Blue
        Me.lblSecondServeDu.Name = "lblSecondServeDu"
        '
        'lblFirstServeDu
        '
        Me.lblFirstServeDu.AccessibleDescription = Nothing
        Me.lblFirstServeDu.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFirstServeDu, "lblFirstServeDu")
        Me.lblFirstServeDu.Font = Nothing
        Me.lblFirstServeDu.ForeColor = System.Drawing.Color.Blue
        Me.lblFirstServeDu.Name = "lblFirstServeDu"
        '
        'chkIn
        '
        Me.chkIn.AccessibleDescription = Nothing
        Me.chkIn.AccessibleName = Nothing
        resources.ApplyResources(Me.chkIn, "chkIn")
        Me.chkIn.BackgroundImage = Nothing
        Me.chkIn.Checked = True
        Me.chkIn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIn.Font = Nothing
        Me.chkIn.Name = "chkIn"
        '
        'chkNearEnd
        '
        Me.chkNearEnd.AccessibleDescription = Nothing
        Me.chkNearEnd.AccessibleName = Nothing
        resources.ApplyResources(Me.chkNearEnd, "chkNearEnd")
        Me.chkNearEnd.BackgroundImage = Nothing
        Me.chkNearEnd.Checked = True
        Me.chkNearEnd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNearEnd.Font = Nothing
        Me.chkNearEnd.Name = "chkNearEnd"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'chkErrors
        '
        Me.chkErrors.AccessibleDescription = Nothing
        Me.chkErrors.AccessibleName = Nothing
        resources.ApplyResources(Me.chkErrors, "chkErrors")
        Me.chkErrors.BackgroundImage = Nothing
        Me.chkErrors.Checked = True
        Me.chkErrors.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkErrors.Font = Nothing
        Me.chkErrors.Name = "chkErrors"
        '
        'chkFarEnd
        '
        Me.chkFarEnd.AccessibleDescription = Nothing
        Me.chkFarEnd.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFarEnd, "chkFarEnd")
        Me.chkFarEnd.BackgroundImage = Nothing
        Me.chkFarEnd.Checked = True
        Me.chkFarEnd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFarEnd.Font = Nothing
        Me.chkFarEnd.Name = "chkFarEnd"
        '
        'chkSecondServeAd
        '
        Me.chkSecondServeAd.AccessibleDescription = Nothing
        Me.chkSecondServeAd.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSecondServeAd, "chkSecondServeAd")
        Me.chkSecondServeAd.BackgroundImage = Nothing
        Me.chkSecondServeAd.Font = Nothing
        Me.chkSecondServeAd.Name = "chkSecondServeAd"
        '
        'chkSecondServeDu
        '
        Me.chkSecondServeDu.AccessibleDescription = Nothing
        Me.chkSecondServeDu.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSecondServeDu, "chkSecondServeDu")
        Me.chkSecondServeDu.BackgroundImage = Nothing
        Me.chkSecondServeDu.Font = Nothing
        Me.chkSecondServeDu.Name = "chkSecondServeDu"
        '
        'chkWinningShots
        '
        Me.chkWinningShots.AccessibleDescription = Nothing
        Me.chkWinningShots.AccessibleName = Nothing
        resources.ApplyResources(Me.chkWinningShots, "chkWinningShots")
        Me.chkWinningShots.BackgroundImage = Nothing
        Me.chkWinningShots.Checked = True
        Me.chkWinningShots.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWinningShots.Font = Nothing
        Me.chkWinningShots.Name = "chkWinningShots"
        '
        'lblServesDeuce
        '
        Me.lblServesDeuce.AccessibleDescription = Nothing
        Me.lblServesDeuce.AccessibleName = Nothing
        resources.ApplyResources(Me.lblServesDeuce, "lblServesDeuce")
        Me.lblServesDeuce.Name = "lblServesDeuce"
        '
        'chkFirstServeAd
        '
        Me.chkFirstServeAd.AccessibleDescription = Nothing
        Me.chkFirstServeAd.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFirstServeAd, "chkFirstServeAd")
        Me.chkFirstServeAd.BackgroundImage = Nothing
        Me.chkFirstServeAd.Font = Nothing
        Me.chkFirstServeAd.Name = "chkFirstServeAd"
        '
        'chkBHDropShot
        '
        Me.chkBHDropShot.AccessibleDescription = Nothing
        Me.chkBHDropShot.AccessibleName = Nothing
        resources.ApplyResources(Me.chkBHDropShot, "chkBHDropShot")
        Me.chkBHDropShot.BackgroundImage = Nothing
        Me.chkBHDropShot.Font = Nothing
        Me.chkBHDropShot.Name = "chkBHDropShot"
        '
        'chkBHHalfVolley
        '
        Me.chkBHHalfVolley.AccessibleDescription = Nothing
        Me.chkBHHalfVolley.AccessibleName = Nothing
        resources.ApplyResources(Me.chkBHHalfVolley, "chkBHHalfVolley")
        Me.chkBHHalfVolley.BackgroundImage = Nothing
        Me.chkBHHalfVolley.Font = Nothing
        Me.chkBHHalfVolley.Name = "chkBHHalfVolley"
        '
        'chkBHSmash
        '
        Me.chkBHSmash.AccessibleDescription = Nothing
        Me.chkBHSmash.AccessibleName = Nothing
        resources.ApplyResources(Me.chkBHSmash, "chkBHSmash")
        Me.chkBHSmash.BackgroundImage = Nothing
        Me.chkBHSmash.Font = Nothing
        Me.chkBHSmash.Name = "chkBHSmash"
        '
        'chkBHLob
        '
        Me.chkBHLob.AccessibleDescription = Nothing
        Me.chkBHLob.AccessibleName = Nothing
        resources.ApplyResources(Me.chkBHLob, "chkBHLob")
        Me.chkBHLob.BackgroundImage = Nothing
        Me.chkBHLob.Font = Nothing
        Me.chkBHLob.Name = "chkBHLob"
        '
        'chkBHVolley
        '
        Me.chkBHVolley.AccessibleDescription = Nothing
        Me.chkBHVolley.AccessibleName = Nothing
        resources.ApplyResources(Me.chkBHVolley, "chkBHVolley")
        Me.chkBHVolley.BackgroundImage = Nothing
        Me.chkBHVolley.Font = Nothing
        Me.chkBHVolley.Name = "chkBHVolley"
        '
        'chkBHDrive
        '
        Me.chkBHDrive.AccessibleDescription = Nothing
        Me.chkBHDrive.AccessibleName = Nothing
        resources.ApplyResources(Me.chkBHDrive, "chkBHDrive")
        Me.chkBHDrive.BackgroundImage = Nothing
        Me.chkBHDrive.Font = Nothing
        Me.chkBHDrive.Name = "chkBHDrive"
        '
        'chkBHSlice
        '
        Me.chkBHSlice.AccessibleDescription = Nothing
        Me.chkBHSlice.AccessibleName = Nothing
        resources.ApplyResources(Me.chkBHSlice, "chkBHSlice")
        Me.chkBHSlice.BackgroundImage = Nothing
        Me.chkBHSlice.Font = Nothing
        Me.chkBHSlice.Name = "chkBHSlice"
        '
        'lblBackhands
        '
        Me.lblBackhands.AccessibleDescription = Nothing
        Me.lblBackhands.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBackhands, "lblBackhands")
        Me.lblBackhands.Name = "lblBackhands"
        '
        'chkFHDropShot
        '
        Me.chkFHDropShot.AccessibleDescription = Nothing
        Me.chkFHDropShot.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFHDropShot, "chkFHDropShot")
        Me.chkFHDropShot.BackgroundImage = Nothing
        Me.chkFHDropShot.Font = Nothing
        Me.chkFHDropShot.Name = "chkFHDropShot"
        '
        'chkFHHalfVolley
        '
        Me.chkFHHalfVolley.AccessibleDescription = Nothing
        Me.chkFHHalfVolley.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFHHalfVolley, "chkFHHalfVolley")
        Me.chkFHHalfVolley.BackgroundImage = Nothing
        Me.chkFHHalfVolley.Font = Nothing
        Me.chkFHHalfVolley.Name = "chkFHHalfVolley"
        '
        'chkFHSmash
        '
        Me.chkFHSmash.AccessibleDescription = Nothing
        Me.chkFHSmash.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFHSmash, "chkFHSmash")
        Me.chkFHSmash.BackgroundImage = Nothing
        Me.chkFHSmash.Font = Nothing
        Me.chkFHSmash.Name = "chkFHSmash"
        '
        'chkFHLob
        '
        Me.chkFHLob.AccessibleDescription = Nothing
        Me.chkFHLob.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFHLob, "chkFHLob")
        Me.chkFHLob.BackgroundImage = Nothing
        Me.chkFHLob.Font = Nothing
        Me.chkFHLob.Name = "chkFHLob"
        '
        'chkFHVolley
        '
        Me.chkFHVolley.AccessibleDescription = Nothing
        Me.chkFHVolley.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFHVolley, "chkFHVolley")
        Me.chkFHVolley.BackgroundImage = Nothing
        Me.chkFHVolley.Font = Nothing
        Me.chkFHVolley.Name = "chkFHVolley"
        '
        'chkFHDrive
        '
        Me.chkFHDrive.AccessibleDescription = Nothing
        Me.chkFHDrive.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFHDrive, "chkFHDrive")
        Me.chkFHDrive.BackgroundImage = Nothing
        Me.chkFHDrive.Font = Nothing
        Me.chkFHDrive.Name = "chkFHDrive"
        '
        'chkFHSlice
        '
        Me.chkFHSlice.AccessibleDescription = Nothing
        Me.chkFHSlice.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFHSlice, "chkFHSlice")
        Me.chkFHSlice.BackgroundImage = Nothing
        Me.chkFHSlice.Font = Nothing
        Me.chkFHSlice.Name = "chkFHSlice"
        '
        'chkFirstServeDu
        '
        Me.chkFirstServeDu.AccessibleDescription = Nothing
        Me.chkFirstServeDu.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFirstServeDu, "chkFirstServeDu")
        Me.chkFirstServeDu.BackgroundImage = Nothing
        Me.chkFirstServeDu.Checked = True
        Me.chkFirstServeDu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFirstServeDu.Font = Nothing
        Me.chkFirstServeDu.Name = "chkFirstServeDu"
        '
        'lblServesAd
        '
        Me.lblServesAd.AccessibleDescription = Nothing
        Me.lblServesAd.AccessibleName = Nothing
        resources.ApplyResources(Me.lblServesAd, "lblServesAd")
        Me.lblServesAd.Name = "lblServesAd"
        '
        'lblForehands
        '
        Me.lblForehands.AccessibleDescription = Nothing
        Me.lblForehands.AccessibleName = Nothing
        resources.ApplyResources(Me.lblForehands, "lblForehands")
        Me.lblForehands.Name = "lblForehands"
        '
        'pnlSetFilter
        '
        Me.pnlSetFilter.AccessibleDescription = Nothing
        Me.pnlSetFilter.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlSetFilter, "pnlSetFilter")
        Me.pnlSetFilter.BackColor = System.Drawing.Color.White
        Me.pnlSetFilter.BackgroundImage = Nothing
        Me.pnlSetFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSetFilter.Controls.Add(Me.chkSet4)
        Me.pnlSetFilter.Controls.Add(Me.chkSet5)
        Me.pnlSetFilter.Controls.Add(Me.chkSet2)
        Me.pnlSetFilter.Controls.Add(Me.chkSet3)
        Me.pnlSetFilter.Controls.Add(Me.chkSet1)
        Me.pnlSetFilter.Controls.Add(Me.btnApplySetFilter)
        Me.pnlSetFilter.Controls.Add(Me.Label3)
        Me.pnlSetFilter.Font = Nothing
        Me.pnlSetFilter.Name = "pnlSetFilter"
        '
        'chkSet4
        '
        Me.chkSet4.AccessibleDescription = Nothing
        Me.chkSet4.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSet4, "chkSet4")
        Me.chkSet4.BackgroundImage = Nothing
        Me.chkSet4.Checked = True
        Me.chkSet4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSet4.Font = Nothing
        Me.chkSet4.Name = "chkSet4"
        '
        'chkSet5
        '
        Me.chkSet5.AccessibleDescription = Nothing
        Me.chkSet5.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSet5, "chkSet5")
        Me.chkSet5.BackgroundImage = Nothing
        Me.chkSet5.Checked = True
        Me.chkSet5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSet5.Font = Nothing
        Me.chkSet5.Name = "chkSet5"
        '
        'chkSet2
        '
        Me.chkSet2.AccessibleDescription = Nothing
        Me.chkSet2.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSet2, "chkSet2")
        Me.chkSet2.BackgroundImage = Nothing
        Me.chkSet2.Checked = True
        Me.chkSet2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSet2.Font = Nothing
        Me.chkSet2.Name = "chkSet2"
        '
        'chkSet3
        '
        Me.chkSet3.AccessibleDescription = Nothing
        Me.chkSet3.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSet3, "chkSet3")
        Me.chkSet3.BackgroundImage = Nothing
        Me.chkSet3.Checked = True
        Me.chkSet3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSet3.Font = Nothing
        Me.chkSet3.Name = "chkSet3"
        '
        'chkSet1
        '
        Me.chkSet1.AccessibleDescription = Nothing
        Me.chkSet1.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSet1, "chkSet1")
        Me.chkSet1.BackgroundImage = Nothing
        Me.chkSet1.Checked = True
        Me.chkSet1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSet1.Font = Nothing
        Me.chkSet1.Name = "chkSet1"
        '
        'btnApplySetFilter
        '
        Me.btnApplySetFilter.AccessibleDescription = Nothing
        Me.btnApplySetFilter.AccessibleName = Nothing
        resources.ApplyResources(Me.btnApplySetFilter, "btnApplySetFilter")
        Me.btnApplySetFilter.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplySetFilter.BackgroundImage = Nothing
        Me.btnApplySetFilter.Font = Nothing
        Me.btnApplySetFilter.Name = "btnApplySetFilter"
        Me.btnApplySetFilter.TabStop = False
        Me.btnApplySetFilter.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'pnlPlayerFilter
        '
        Me.pnlPlayerFilter.AccessibleDescription = Nothing
        Me.pnlPlayerFilter.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlPlayerFilter, "pnlPlayerFilter")
        Me.pnlPlayerFilter.BackColor = System.Drawing.Color.White
        Me.pnlPlayerFilter.BackgroundImage = Nothing
        Me.pnlPlayerFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPlayerFilter.Controls.Add(Me.btnApplyPlayerFilter)
        Me.pnlPlayerFilter.Controls.Add(Me.chkPlayerO)
        Me.pnlPlayerFilter.Controls.Add(Me.chkPlayerT)
        Me.pnlPlayerFilter.Controls.Add(Me.Label4)
        Me.pnlPlayerFilter.Font = Nothing
        Me.pnlPlayerFilter.Name = "pnlPlayerFilter"
        '
        'btnApplyPlayerFilter
        '
        Me.btnApplyPlayerFilter.AccessibleDescription = Nothing
        Me.btnApplyPlayerFilter.AccessibleName = Nothing
        resources.ApplyResources(Me.btnApplyPlayerFilter, "btnApplyPlayerFilter")
        Me.btnApplyPlayerFilter.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyPlayerFilter.BackgroundImage = Nothing
        Me.btnApplyPlayerFilter.Font = Nothing
        Me.btnApplyPlayerFilter.Name = "btnApplyPlayerFilter"
        Me.btnApplyPlayerFilter.TabStop = False
        Me.btnApplyPlayerFilter.UseVisualStyleBackColor = False
        '
        'chkPlayerO
        '
        Me.chkPlayerO.AccessibleDescription = Nothing
        Me.chkPlayerO.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPlayerO, "chkPlayerO")
        Me.chkPlayerO.BackgroundImage = Nothing
        Me.chkPlayerO.Font = Nothing
        Me.chkPlayerO.Name = "chkPlayerO"
        '
        'chkPlayerT
        '
        Me.chkPlayerT.AccessibleDescription = Nothing
        Me.chkPlayerT.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPlayerT, "chkPlayerT")
        Me.chkPlayerT.BackgroundImage = Nothing
        Me.chkPlayerT.Font = Nothing
        Me.chkPlayerT.Name = "chkPlayerT"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblPlayerO1
        '
        Me.lblPlayerO1.AccessibleDescription = Nothing
        Me.lblPlayerO1.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPlayerO1, "lblPlayerO1")
        Me.lblPlayerO1.ForeColor = System.Drawing.Color.Gray
        Me.lblPlayerO1.Name = "lblPlayerO1"
        '
        'txtNarrative
        '
        Me.txtNarrative.AccessibleDescription = Nothing
        Me.txtNarrative.AccessibleName = Nothing
        resources.ApplyResources(Me.txtNarrative, "txtNarrative")
        Me.txtNarrative.Font = Nothing
        Me.txtNarrative.Name = "txtNarrative"
        '
        'pnlPlayerFilterDoubles
        '
        Me.pnlPlayerFilterDoubles.AccessibleDescription = Nothing
        Me.pnlPlayerFilterDoubles.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlPlayerFilterDoubles, "pnlPlayerFilterDoubles")
        Me.pnlPlayerFilterDoubles.BackColor = System.Drawing.Color.White
        Me.pnlPlayerFilterDoubles.BackgroundImage = Nothing
        Me.pnlPlayerFilterDoubles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPlayerFilterDoubles.Controls.Add(Me.chkPlayerO2)
        Me.pnlPlayerFilterDoubles.Controls.Add(Me.chkPlayerO1)
        Me.pnlPlayerFilterDoubles.Controls.Add(Me.btnApplyPlayerFilterDbls)
        Me.pnlPlayerFilterDoubles.Controls.Add(Me.chkPlayerT2)
        Me.pnlPlayerFilterDoubles.Controls.Add(Me.chkPlayerT1)
        Me.pnlPlayerFilterDoubles.Controls.Add(Me.Label5)
        Me.pnlPlayerFilterDoubles.Font = Nothing
        Me.pnlPlayerFilterDoubles.Name = "pnlPlayerFilterDoubles"
        '
        'chkPlayerO2
        '
        Me.chkPlayerO2.AccessibleDescription = Nothing
        Me.chkPlayerO2.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPlayerO2, "chkPlayerO2")
        Me.chkPlayerO2.BackgroundImage = Nothing
        Me.chkPlayerO2.Font = Nothing
        Me.chkPlayerO2.Name = "chkPlayerO2"
        '
        'chkPlayerO1
        '
        Me.chkPlayerO1.AccessibleDescription = Nothing
        Me.chkPlayerO1.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPlayerO1, "chkPlayerO1")
        Me.chkPlayerO1.BackgroundImage = Nothing
        Me.chkPlayerO1.Font = Nothing
        Me.chkPlayerO1.Name = "chkPlayerO1"
        '
        'btnApplyPlayerFilterDbls
        '
        Me.btnApplyPlayerFilterDbls.AccessibleDescription = Nothing
        Me.btnApplyPlayerFilterDbls.AccessibleName = Nothing
        resources.ApplyResources(Me.btnApplyPlayerFilterDbls, "btnApplyPlayerFilterDbls")
        Me.btnApplyPlayerFilterDbls.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyPlayerFilterDbls.BackgroundImage = Nothing
        Me.btnApplyPlayerFilterDbls.Font = Nothing
        Me.btnApplyPlayerFilterDbls.Name = "btnApplyPlayerFilterDbls"
        Me.btnApplyPlayerFilterDbls.TabStop = False
        Me.btnApplyPlayerFilterDbls.UseVisualStyleBackColor = False
        '
        'chkPlayerT2
        '
        Me.chkPlayerT2.AccessibleDescription = Nothing
        Me.chkPlayerT2.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPlayerT2, "chkPlayerT2")
        Me.chkPlayerT2.BackgroundImage = Nothing
        Me.chkPlayerT2.Font = Nothing
        Me.chkPlayerT2.Name = "chkPlayerT2"
        '
        'chkPlayerT1
        '
        Me.chkPlayerT1.AccessibleDescription = Nothing
        Me.chkPlayerT1.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPlayerT1, "chkPlayerT1")
        Me.chkPlayerT1.BackgroundImage = Nothing
        Me.chkPlayerT1.Font = Nothing
        Me.chkPlayerT1.Name = "chkPlayerT1"
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = Nothing
        Me.Label5.AccessibleName = Nothing
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lblPlayerT2
        '
        Me.lblPlayerT2.AccessibleDescription = Nothing
        Me.lblPlayerT2.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPlayerT2, "lblPlayerT2")
        Me.lblPlayerT2.ForeColor = System.Drawing.Color.Gray
        Me.lblPlayerT2.Name = "lblPlayerT2"
        '
        'lblPlayerO2
        '
        Me.lblPlayerO2.AccessibleDescription = Nothing
        Me.lblPlayerO2.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPlayerO2, "lblPlayerO2")
        Me.lblPlayerO2.ForeColor = System.Drawing.Color.Gray
        Me.lblPlayerO2.Name = "lblPlayerO2"
        '
        'lblSets
        '
        Me.lblSets.AccessibleDescription = Nothing
        Me.lblSets.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSets, "lblSets")
        Me.lblSets.Font = Nothing
        Me.lblSets.ForeColor = System.Drawing.Color.Gray
        Me.lblSets.Name = "lblSets"
        '
        'pnlGameScoreFilter
        '
        Me.pnlGameScoreFilter.AccessibleDescription = Nothing
        Me.pnlGameScoreFilter.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlGameScoreFilter, "pnlGameScoreFilter")
        Me.pnlGameScoreFilter.BackColor = System.Drawing.Color.White
        Me.pnlGameScoreFilter.BackgroundImage = Nothing
        Me.pnlGameScoreFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGameScoreFilter.Controls.Add(Me.chkDown)
        Me.pnlGameScoreFilter.Controls.Add(Me.chkUp)
        Me.pnlGameScoreFilter.Controls.Add(Me.comGameScoreFilter)
        Me.pnlGameScoreFilter.Controls.Add(Me.btnApplyGameScoreFilter)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk0000)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk1500)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk3000)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk4000)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk0015)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk0030)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk0040)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk1515)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk1530)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk1540)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk3015)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk3030)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk3040)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk4015)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk4030)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk4040)
        Me.pnlGameScoreFilter.Controls.Add(Me.chk40A)
        Me.pnlGameScoreFilter.Controls.Add(Me.chkA40)
        Me.pnlGameScoreFilter.Controls.Add(Me.Label6)
        Me.pnlGameScoreFilter.Font = Nothing
        Me.pnlGameScoreFilter.Name = "pnlGameScoreFilter"
        '
        'chkDown
        '
        Me.chkDown.AccessibleDescription = Nothing
        Me.chkDown.AccessibleName = Nothing
        resources.ApplyResources(Me.chkDown, "chkDown")
        Me.chkDown.BackgroundImage = Nothing
        Me.chkDown.Checked = True
        Me.chkDown.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDown.Font = Nothing
        Me.chkDown.Name = "chkDown"
        '
        'chkUp
        '
        Me.chkUp.AccessibleDescription = Nothing
        Me.chkUp.AccessibleName = Nothing
        resources.ApplyResources(Me.chkUp, "chkUp")
        Me.chkUp.BackgroundImage = Nothing
        Me.chkUp.Checked = True
        Me.chkUp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUp.Font = Nothing
        Me.chkUp.Name = "chkUp"
        '
        'comGameScoreFilter
        '
        Me.comGameScoreFilter.AccessibleDescription = Nothing
        Me.comGameScoreFilter.AccessibleName = Nothing
        resources.ApplyResources(Me.comGameScoreFilter, "comGameScoreFilter")
        Me.comGameScoreFilter.BackColor = System.Drawing.Color.White
        Me.comGameScoreFilter.BackgroundImage = Nothing
        Me.comGameScoreFilter.Font = Nothing
        Me.comGameScoreFilter.Name = "comGameScoreFilter"
        '
        'btnApplyGameScoreFilter
        '
        Me.btnApplyGameScoreFilter.AccessibleDescription = Nothing
        Me.btnApplyGameScoreFilter.AccessibleName = Nothing
        resources.ApplyResources(Me.btnApplyGameScoreFilter, "btnApplyGameScoreFilter")
        Me.btnApplyGameScoreFilter.BackColor = System.Drawing.SystemColors.Control
        Me.btnApplyGameScoreFilter.BackgroundImage = Nothing
        Me.btnApplyGameScoreFilter.Font = Nothing
        Me.btnApplyGameScoreFilter.Name = "btnApplyGameScoreFilter"
        Me.btnApplyGameScoreFilter.TabStop = False
        Me.btnApplyGameScoreFilter.UseVisualStyleBackColor = False
        '
        'chk0000
        '
        Me.chk0000.AccessibleDescription = Nothing
        Me.chk0000.AccessibleName = Nothing
        resources.ApplyResources(Me.chk0000, "chk0000")
        Me.chk0000.BackgroundImage = Nothing
        Me.chk0000.Checked = True
        Me.chk0000.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk0000.Font = Nothing
        Me.chk0000.Name = "chk0000"
        '
        'chk1500
        '
        Me.chk1500.AccessibleDescription = Nothing
        Me.chk1500.AccessibleName = Nothing
        resources.ApplyResources(Me.chk1500, "chk1500")
        Me.chk1500.BackgroundImage = Nothing
        Me.chk1500.Checked = True
        Me.chk1500.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk1500.Font = Nothing
        Me.chk1500.Name = "chk1500"
        '
        'chk3000
        '
        Me.chk3000.AccessibleDescription = Nothing
        Me.chk3000.AccessibleName = Nothing
        resources.ApplyResources(Me.chk3000, "chk3000")
        Me.chk3000.BackgroundImage = Nothing
        Me.chk3000.Checked = True
        Me.chk3000.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3000.Font = Nothing
        Me.chk3000.Name = "chk3000"
        '
        'chk4000
        '
        Me.chk4000.AccessibleDescription = Nothing
        Me.chk4000.AccessibleName = Nothing
        resources.ApplyResources(Me.chk4000, "chk4000")
        Me.chk4000.BackgroundImage = Nothing
        Me.chk4000.Checked = True
        Me.chk4000.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk4000.Font = Nothing
        Me.chk4000.Name = "chk4000"
        '
        'chk0015
        '
        Me.chk0015.AccessibleDescription = Nothing
        Me.chk0015.AccessibleName = Nothing
        resources.ApplyResources(Me.chk0015, "chk0015")
        Me.chk0015.BackgroundImage = Nothing
        Me.chk0015.Checked = True
        Me.chk0015.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk0015.Font = Nothing
        Me.chk0015.Name = "chk0015"
        '
        'chk0030
        '
        Me.chk0030.AccessibleDescription = Nothing
        Me.chk0030.AccessibleName = Nothing
        resources.ApplyResources(Me.chk0030, "chk0030")
        Me.chk0030.BackgroundImage = Nothing
        Me.chk0030.Checked = True
        Me.chk0030.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk0030.Font = Nothing
        Me.chk0030.Name = "chk0030"
        '
        'chk0040
        '
        Me.chk0040.AccessibleDescription = Nothing
        Me.chk0040.AccessibleName = Nothing
        resources.ApplyResources(Me.chk0040, "chk0040")
        Me.chk0040.BackgroundImage = Nothing
        Me.chk0040.Checked = True
        Me.chk0040.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk0040.Font = Nothing
        Me.chk0040.Name = "chk0040"
        '
        'chk1515
        '
        Me.chk1515.AccessibleDescription = Nothing
        Me.chk1515.AccessibleName = Nothing
        resources.ApplyResources(Me.chk1515, "chk1515")
        Me.chk1515.BackgroundImage = Nothing
        Me.chk1515.Checked = True
        Me.chk1515.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk1515.Font = Nothing
        Me.chk1515.Name = "chk1515"
        '
        'chk1530
        '
        Me.chk1530.AccessibleDescription = Nothing
        Me.chk1530.AccessibleName = Nothing
        resources.ApplyResources(Me.chk1530, "chk1530")
        Me.chk1530.BackgroundImage = Nothing
        Me.chk1530.Checked = True
        Me.chk1530.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk1530.Font = Nothing
        Me.chk1530.Name = "chk1530"
        '
        'chk1540
        '
        Me.chk1540.AccessibleDescription = Nothing
        Me.chk1540.AccessibleName = Nothing
        resources.ApplyResources(Me.chk1540, "chk1540")
        Me.chk1540.BackgroundImage = Nothing
        Me.chk1540.Checked = True
        Me.chk1540.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk1540.Font = Nothing
        Me.chk1540.Name = "chk1540"
        '
        'chk3015
        '
        Me.chk3015.AccessibleDescription = Nothing
        Me.chk3015.AccessibleName = Nothing
        resources.ApplyResources(Me.chk3015, "chk3015")
        Me.chk3015.BackgroundImage = Nothing
        Me.chk3015.Checked = True
        Me.chk3015.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3015.Font = Nothing
        Me.chk3015.Name = "chk3015"
        '
        'chk3030
        '
        Me.chk3030.AccessibleDescription = Nothing
        Me.chk3030.AccessibleName = Nothing
        resources.ApplyResources(Me.chk3030, "chk3030")
        Me.chk3030.BackgroundImage = Nothing
        Me.chk3030.Checked = True
        Me.chk3030.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3030.Font = Nothing
        Me.chk3030.Name = "chk3030"
        '
        'chk3040
        '
        Me.chk3040.AccessibleDescription = Nothing
        Me.chk3040.AccessibleName = Nothing
        resources.ApplyResources(Me.chk3040, "chk3040")
        Me.chk3040.BackgroundImage = Nothing
        Me.chk3040.Checked = True
        Me.chk3040.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3040.Font = Nothing
        Me.chk3040.Name = "chk3040"
        '
        'chk4015
        '
        Me.chk4015.AccessibleDescription = Nothing
        Me.chk4015.AccessibleName = Nothing
        resources.ApplyResources(Me.chk4015, "chk4015")
        Me.chk4015.BackgroundImage = Nothing
        Me.chk4015.Checked = True
        Me.chk4015.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk4015.Font = Nothing
        Me.chk4015.Name = "chk4015"
        '
        'chk4030
        '
        Me.chk4030.AccessibleDescription = Nothing
        Me.chk4030.AccessibleName = Nothing
        resources.ApplyResources(Me.chk4030, "chk4030")
        Me.chk4030.BackgroundImage = Nothing
        Me.chk4030.Checked = True
        Me.chk4030.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk4030.Font = Nothing
        Me.chk4030.Name = "chk4030"
        '
        'chk4040
        '
        Me.chk4040.AccessibleDescription = Nothing
        Me.chk4040.AccessibleName = Nothing
        resources.ApplyResources(Me.chk4040, "chk4040")
        Me.chk4040.BackgroundImage = Nothing
        Me.chk4040.Checked = True
        Me.chk4040.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk4040.Font = Nothing
        Me.chk4040.Name = "chk4040"
        '
        'chk40A
        '
        Me.chk40A.AccessibleDescription = Nothing
        Me.chk40A.AccessibleName = Nothing
        resources.ApplyResources(Me.chk40A, "chk40A")
        Me.chk40A.BackgroundImage = Nothing
        Me.chk40A.Checked = True
        Me.chk40A.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk40A.Font = Nothing
        Me.chk40A.Name = "chk40A"
        '
        'chkA40
        '
        Me.chkA40.AccessibleDescription = Nothing
        Me.chkA40.AccessibleName = Nothing
        resources.ApplyResources(Me.chkA40, "chkA40")
        Me.chkA40.BackgroundImage = Nothing
        Me.chkA40.Checked = True
        Me.chkA40.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkA40.Font = Nothing
        Me.chkA40.Name = "chkA40"
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'PrintForm1
        '
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'pnlKey
        '
        Me.pnlKey.AccessibleDescription = Nothing
        Me.pnlKey.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlKey, "pnlKey")
        Me.pnlKey.BackColor = System.Drawing.Color.White
        Me.pnlKey.BackgroundImage = Nothing
        Me.pnlKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlKey.Controls.Add(Me.s6)
        Me.pnlKey.Controls.Add(Me.l5)
        Me.pnlKey.Controls.Add(Me.l6)
        Me.pnlKey.Controls.Add(Me.l4)
        Me.pnlKey.Controls.Add(Me.l3)
        Me.pnlKey.Controls.Add(Me.l2)
        Me.pnlKey.Controls.Add(Me.l1)
        Me.pnlKey.Controls.Add(Me.s5)
        Me.pnlKey.Controls.Add(Me.s4)
        Me.pnlKey.Controls.Add(Me.s3)
        Me.pnlKey.Controls.Add(Me.s2)
        Me.pnlKey.Controls.Add(Me.lblClose)
        Me.pnlKey.Controls.Add(Me.s0)
        Me.pnlKey.Controls.Add(Me.p6)
        Me.pnlKey.Controls.Add(Me.l0)
        Me.pnlKey.Controls.Add(Me.s1)
        Me.pnlKey.Controls.Add(Me.p5)
        Me.pnlKey.Controls.Add(Me.p4)
        Me.pnlKey.Controls.Add(Me.p3)
        Me.pnlKey.Controls.Add(Me.p2)
        Me.pnlKey.Controls.Add(Me.p1)
        Me.pnlKey.Font = Nothing
        Me.pnlKey.Name = "pnlKey"
        '
        's6
        '
        Me.s6.AccessibleDescription = Nothing
        Me.s6.AccessibleName = Nothing
        resources.ApplyResources(Me.s6, "s6")
        Me.s6.BackColor = System.Drawing.Color.White
        Me.s6.Name = "s6"
        '
        'l5
        '
        Me.l5.AccessibleDescription = Nothing
        Me.l5.AccessibleName = Nothing
        resources.ApplyResources(Me.l5, "l5")
        Me.l5.BackColor = System.Drawing.Color.White
        Me.l5.Name = "l5"
        '
        'l6
        '
        Me.l6.AccessibleDescription = Nothing
        Me.l6.AccessibleName = Nothing
        resources.ApplyResources(Me.l6, "l6")
        Me.l6.BackColor = System.Drawing.Color.White
        Me.l6.Name = "l6"
        '
        'l4
        '
        Me.l4.AccessibleDescription = Nothing
        Me.l4.AccessibleName = Nothing
        resources.ApplyResources(Me.l4, "l4")
        Me.l4.BackColor = System.Drawing.Color.White
        Me.l4.Name = "l4"
        '
        'l3
        '
        Me.l3.AccessibleDescription = Nothing
        Me.l3.AccessibleName = Nothing
        resources.ApplyResources(Me.l3, "l3")
        Me.l3.BackColor = System.Drawing.Color.White
        Me.l3.Name = "l3"
        '
        'l2
        '
        Me.l2.AccessibleDescription = Nothing
        Me.l2.AccessibleName = Nothing
        resources.ApplyResources(Me.l2, "l2")
        Me.l2.BackColor = System.Drawing.Color.White
        Me.l2.Name = "l2"
        '
        'l1
        '
        Me.l1.AccessibleDescription = Nothing
        Me.l1.AccessibleName = Nothing
        resources.ApplyResources(Me.l1, "l1")
        Me.l1.BackColor = System.Drawing.Color.White
        Me.l1.Name = "l1"
        '
        's5
        '
        Me.s5.AccessibleDescription = Nothing
        Me.s5.AccessibleName = Nothing
        resources.ApplyResources(Me.s5, "s5")
        Me.s5.BackColor = System.Drawing.Color.White
        Me.s5.Name = "s5"
        '
        's4
        '
        Me.s4.AccessibleDescription = Nothing
        Me.s4.AccessibleName = Nothing
        resources.ApplyResources(Me.s4, "s4")
        Me.s4.BackColor = System.Drawing.Color.White
        Me.s4.Name = "s4"
        '
        's3
        '
        Me.s3.AccessibleDescription = Nothing
        Me.s3.AccessibleName = Nothing
        resources.ApplyResources(Me.s3, "s3")
        Me.s3.BackColor = System.Drawing.Color.White
        Me.s3.Name = "s3"
        '
        's2
        '
        Me.s2.AccessibleDescription = Nothing
        Me.s2.AccessibleName = Nothing
        resources.ApplyResources(Me.s2, "s2")
        Me.s2.BackColor = System.Drawing.Color.White
        Me.s2.Name = "s2"
        '
        'lblClose
        '
        Me.lblClose.AccessibleDescription = Nothing
        Me.lblClose.AccessibleName = Nothing
        resources.ApplyResources(Me.lblClose, "lblClose")
        Me.lblClose.ForeColor = System.Drawing.Color.DarkGray
        Me.lblClose.Name = "lblClose"
        '
        's0
        '
        Me.s0.AccessibleDescription = Nothing
        Me.s0.AccessibleName = Nothing
        resources.ApplyResources(Me.s0, "s0")
        Me.s0.BackColor = System.Drawing.Color.White
        Me.s0.Name = "s0"
        '
        'p6
        '
        Me.p6.AccessibleDescription = Nothing
        Me.p6.AccessibleName = Nothing
        resources.ApplyResources(Me.p6, "p6")
        Me.p6.BackColor = System.Drawing.Color.White
        Me.p6.BackgroundImage = Nothing
        Me.p6.Font = Nothing
        Me.p6.ImageLocation = Nothing
        Me.p6.Name = "p6"
        Me.p6.TabStop = False
        '
        'l0
        '
        Me.l0.AccessibleDescription = Nothing
        Me.l0.AccessibleName = Nothing
        resources.ApplyResources(Me.l0, "l0")
        Me.l0.BackColor = System.Drawing.Color.White
        Me.l0.Name = "l0"
        '
        's1
        '
        Me.s1.AccessibleDescription = Nothing
        Me.s1.AccessibleName = Nothing
        resources.ApplyResources(Me.s1, "s1")
        Me.s1.BackColor = System.Drawing.Color.White
        Me.s1.Name = "s1"
        '
        'p5
        '
        Me.p5.AccessibleDescription = Nothing
        Me.p5.AccessibleName = Nothing
        resources.ApplyResources(Me.p5, "p5")
        Me.p5.BackColor = System.Drawing.Color.White
        Me.p5.BackgroundImage = Nothing
        Me.p5.Font = Nothing
        Me.p5.ImageLocation = Nothing
        Me.p5.Name = "p5"
        Me.p5.TabStop = False
        '
        'p4
        '
        Me.p4.AccessibleDescription = Nothing
        Me.p4.AccessibleName = Nothing
        resources.ApplyResources(Me.p4, "p4")
        Me.p4.BackColor = System.Drawing.Color.White
        Me.p4.BackgroundImage = Nothing
        Me.p4.Font = Nothing
        Me.p4.ImageLocation = Nothing
        Me.p4.Name = "p4"
        Me.p4.TabStop = False
        '
        'p3
        '
        Me.p3.AccessibleDescription = Nothing
        Me.p3.AccessibleName = Nothing
        resources.ApplyResources(Me.p3, "p3")
        Me.p3.BackColor = System.Drawing.Color.White
        Me.p3.BackgroundImage = Nothing
        Me.p3.Font = Nothing
        Me.p3.ImageLocation = Nothing
        Me.p3.Name = "p3"
        Me.p3.TabStop = False
        '
        'p2
        '
        Me.p2.AccessibleDescription = Nothing
        Me.p2.AccessibleName = Nothing
        resources.ApplyResources(Me.p2, "p2")
        Me.p2.BackColor = System.Drawing.Color.White
        Me.p2.BackgroundImage = Nothing
        Me.p2.Font = Nothing
        Me.p2.ImageLocation = Nothing
        Me.p2.Name = "p2"
        Me.p2.TabStop = False
        '
        'p1
        '
        Me.p1.AccessibleDescription = Nothing
        Me.p1.AccessibleName = Nothing
        resources.ApplyResources(Me.p1, "p1")
        Me.p1.BackColor = System.Drawing.Color.White
        Me.p1.BackgroundImage = Nothing
        Me.p1.Font = Nothing
        Me.p1.ImageLocation = Nothing
        Me.p1.Name = "p1"
        Me.p1.TabStop = False
        '
        'frmShotAnalyse
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Ivory
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.pnlKey)
        Me.Controls.Add(Me.pnlFilter)
        Me.Controls.Add(Me.pnlSetFilter)
        Me.Controls.Add(Me.pnlPlayerFilter)
        Me.Controls.Add(Me.pnlPlayerFilterDoubles)
        Me.Controls.Add(Me.pnlGameScoreFilter)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.txtNarrative)
        Me.Controls.Add(Me.imgServer)
        Me.Controls.Add(Me.lblPlayerT1)
        Me.Controls.Add(Me.lblSets)
        Me.Controls.Add(Me.lblPlayerO2)
        Me.Controls.Add(Me.lblPlayerT2)
        Me.Controls.Add(Me.lblPlayerO1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmShotAnalyse"
        CType(Me.imgServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFilter.ResumeLayout(False)
        Me.pnlSetFilter.ResumeLayout(False)
        Me.pnlPlayerFilter.ResumeLayout(False)
        Me.pnlPlayerFilterDoubles.ResumeLayout(False)
        Me.pnlGameScoreFilter.ResumeLayout(False)
        Me.pnlKey.ResumeLayout(False)
        CType(Me.p6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
