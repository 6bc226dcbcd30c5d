Partial Class frmReplay
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReplay))
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.cxmOptions = New System.Windows.Forms.ContextMenu()
        Me.btnNextPoint = New System.Windows.Forms.MenuItem()
        Me.btnPreviousPoint = New System.Windows.Forms.MenuItem()
        Me.btnFirstPoint = New System.Windows.Forms.MenuItem()
        Me.btnLastPoint = New System.Windows.Forms.MenuItem()
        Me.mnuAutoReplay = New System.Windows.Forms.MenuItem()
        Me.btnAutoReplayForward = New System.Windows.Forms.MenuItem()
        Me.btnAutoReplayBack = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuShotSelection = New System.Windows.Forms.MenuItem()
        Me.mnuShowLines = New System.Windows.Forms.MenuItem()
        Me.mnuLinesShow = New System.Windows.Forms.MenuItem()
        Me.mnuLinesServes = New System.Windows.Forms.MenuItem()
        Me.mnuLinesHide = New System.Windows.Forms.MenuItem()
        Me.mnuOriginalEnd = New System.Windows.Forms.MenuItem()
        Me.mnuAutoReplaySpeed = New System.Windows.Forms.MenuItem()
        Me.mnuAutoReplayFast = New System.Windows.Forms.MenuItem()
        Me.mnuAutoReplaySlow = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuView = New System.Windows.Forms.MenuItem()
        Me.mnuShowName = New System.Windows.Forms.MenuItem()
        Me.mnuShowNarrative = New System.Windows.Forms.MenuItem()
        Me.mnuShowComments = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuGraphicsSmoothing = New System.Windows.Forms.MenuItem()
        Me.mnuSmallBallSize = New System.Windows.Forms.MenuItem()
        Me.mnuDisplayShotKey = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuLineColour = New System.Windows.Forms.MenuItem()
        Me.mnuLineWhite = New System.Windows.Forms.MenuItem()
        Me.mnuLineBlack = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuBW = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.mnuShotCancel = New System.Windows.Forms.MenuItem()
        Me.imgServer = New System.Windows.Forms.PictureBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.lblServeNarrative = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.mnuNextPoint = New System.Windows.Forms.Button()
        Me.mnuPreviousPoint = New System.Windows.Forms.Button()
        Me.mnuAutoReplayForward = New System.Windows.Forms.Button()
        Me.mnuLastPoint = New System.Windows.Forms.Button()
        Me.mnuAutoReplayBack = New System.Windows.Forms.Button()
        Me.mnuFirstPoint = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.pnlShotSelection = New System.Windows.Forms.Panel()
        Me.chkLet = New System.Windows.Forms.CheckBox()
        Me.chkKeyShot = New System.Windows.Forms.CheckBox()
        Me.chkSecondServe = New System.Windows.Forms.CheckBox()
        Me.chkServeReturn = New System.Windows.Forms.CheckBox()
        Me.chkFirstServe = New System.Windows.Forms.CheckBox()
        Me.btnApplySetFilter = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFocusHold = New System.Windows.Forms.TextBox()
        Me.tmrReplay = New System.Windows.Forms.Timer(Me.components)
        Me.pnlScore = New System.Windows.Forms.Panel()
        Me.lblPointNumber = New System.Windows.Forms.Label()
        Me.txtSetO5 = New System.Windows.Forms.TextBox()
        Me.txtSetO4 = New System.Windows.Forms.TextBox()
        Me.txtSetO3 = New System.Windows.Forms.TextBox()
        Me.txtSetO2 = New System.Windows.Forms.TextBox()
        Me.txtSetO1 = New System.Windows.Forms.TextBox()
        Me.txtSetT5 = New System.Windows.Forms.TextBox()
        Me.txtSetT4 = New System.Windows.Forms.TextBox()
        Me.txtSetT3 = New System.Windows.Forms.TextBox()
        Me.txtSetT2 = New System.Windows.Forms.TextBox()
        Me.txtSetT1 = New System.Windows.Forms.TextBox()
        Me.lblTimeNow = New System.Windows.Forms.Label()
        Me.Ball = New System.Windows.Forms.PictureBox()
        Me.pnlNames2 = New System.Windows.Forms.Panel()
        Me.lblPlayerO2 = New System.Windows.Forms.Label()
        Me.lblPlayerO1 = New System.Windows.Forms.Label()
        Me.pnlNames1 = New System.Windows.Forms.Panel()
        Me.lblPlayerT2 = New System.Windows.Forms.Label()
        Me.lblPlayerT1 = New System.Windows.Forms.Label()
        Me.lblPtsO = New System.Windows.Forms.Label()
        Me.lblPtsT = New System.Windows.Forms.Label()
        Me.lblReturnNarrative = New System.Windows.Forms.Label()
        Me.lblShotNarrative = New System.Windows.Forms.Label()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.pnlKey = New System.Windows.Forms.Panel()
        Me.s6 = New System.Windows.Forms.Label()
        Me.l5 = New System.Windows.Forms.Label()
        Me.l6 = New System.Windows.Forms.Label()
        Me.l4 = New System.Windows.Forms.Label()
        Me.l3 = New System.Windows.Forms.Label()
        Me.l2 = New System.Windows.Forms.Label()
        Me.l1 = New System.Windows.Forms.Label()
        Me.s5 = New System.Windows.Forms.Label()
        Me.s4 = New System.Windows.Forms.Label()
        Me.s3 = New System.Windows.Forms.Label()
        Me.s2 = New System.Windows.Forms.Label()
        Me.lblClose = New System.Windows.Forms.Label()
        Me.s0 = New System.Windows.Forms.Label()
        Me.p6 = New System.Windows.Forms.PictureBox()
        Me.l0 = New System.Windows.Forms.Label()
        Me.s1 = New System.Windows.Forms.Label()
        Me.p5 = New System.Windows.Forms.PictureBox()
        Me.p4 = New System.Windows.Forms.PictureBox()
        Me.p3 = New System.Windows.Forms.PictureBox()
        Me.p2 = New System.Windows.Forms.PictureBox()
        Me.p1 = New System.Windows.Forms.PictureBox()
        CType(Me.imgServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlShotSelection.SuspendLayout()
        Me.pnlScore.SuspendLayout()
        CType(Me.Ball, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNames2.SuspendLayout()
        Me.pnlNames1.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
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
        'cxmOptions
        '
        Me.cxmOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnNextPoint, Me.btnPreviousPoint, Me.btnFirstPoint, Me.btnLastPoint, Me.mnuAutoReplay, Me.MenuItem4, Me.mnuShotSelection, Me.mnuShowLines, Me.mnuOriginalEnd, Me.mnuAutoReplaySpeed, Me.MenuItem1, Me.mnuView, Me.mnuPrint, Me.mnuExit, Me.mnuShotCancel})
        resources.ApplyResources(Me.cxmOptions, "cxmOptions")
        '
        'btnNextPoint
        '
        resources.ApplyResources(Me.btnNextPoint, "btnNextPoint")
        Me.btnNextPoint.Index = 0
        '
        'btnPreviousPoint
        '
        resources.ApplyResources(Me.btnPreviousPoint, "btnPreviousPoint")
        Me.btnPreviousPoint.Index = 1
        '
        'btnFirstPoint
        '
        resources.ApplyResources(Me.btnFirstPoint, "btnFirstPoint")
        Me.btnFirstPoint.Index = 2
        '
        'btnLastPoint
        '
        resources.ApplyResources(Me.btnLastPoint, "btnLastPoint")
        Me.btnLastPoint.Index = 3
        '
        'mnuAutoReplay
        '
        resources.ApplyResources(Me.mnuAutoReplay, "mnuAutoReplay")
        Me.mnuAutoReplay.Index = 4
        Me.mnuAutoReplay.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.btnAutoReplayForward, Me.btnAutoReplayBack})
        '
        'btnAutoReplayForward
        '
        resources.ApplyResources(Me.btnAutoReplayForward, "btnAutoReplayForward")
        Me.btnAutoReplayForward.Index = 0
        '
        'btnAutoReplayBack
        '
        resources.ApplyResources(Me.btnAutoReplayBack, "btnAutoReplayBack")
        Me.btnAutoReplayBack.Index = 1
        '
        'MenuItem4
        '
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
        Me.MenuItem4.Index = 5
        '
        'mnuShotSelection
        '
        resources.ApplyResources(Me.mnuShotSelection, "mnuShotSelection")
        Me.mnuShotSelection.Index = 6
        '
        'mnuShowLines
        '
        resources.ApplyResources(Me.mnuShowLines, "mnuShowLines")
        Me.mnuShowLines.Index = 7
        Me.mnuShowLines.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLinesShow, Me.mnuLinesServes, Me.mnuLinesHide})
        '
        'mnuLinesShow
        '
        Me.mnuLinesShow.Checked = True
        resources.ApplyResources(Me.mnuLinesShow, "mnuLinesShow")
        Me.mnuLinesShow.Index = 0
        '
        'mnuLinesServes
        '
        resources.ApplyResources(Me.mnuLinesServes, "mnuLinesServes")
        Me.mnuLinesServes.Index = 1
        '
        'mnuLinesHide
        '
        resources.ApplyResources(Me.mnuLinesHide, "mnuLinesHide")
        Me.mnuLinesHide.Index = 2
        '
        'mnuOriginalEnd
        '
        Me.mnuOriginalEnd.Checked = True
        resources.ApplyResources(Me.mnuOriginalEnd, "mnuOriginalEnd")
        Me.mnuOriginalEnd.Index = 8
        '
        'mnuAutoReplaySpeed
        '
        resources.ApplyResources(Me.mnuAutoReplaySpeed, "mnuAutoReplaySpeed")
        Me.mnuAutoReplaySpeed.Index = 9
        Me.mnuAutoReplaySpeed.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAutoReplayFast, Me.mnuAutoReplaySlow})
        '
        'mnuAutoReplayFast
        '
        resources.ApplyResources(Me.mnuAutoReplayFast, "mnuAutoReplayFast")
        Me.mnuAutoReplayFast.Index = 0
        '
        'mnuAutoReplaySlow
        '
        Me.mnuAutoReplaySlow.Checked = True
        resources.ApplyResources(Me.mnuAutoReplaySlow, "mnuAutoReplaySlow")
        Me.mnuAutoReplaySlow.Index = 1
        '
        'MenuItem1
        '
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = 10
        '
        'mnuView
        '
        resources.ApplyResources(Me.mnuView, "mnuView")
        Me.mnuView.Index = 11
        Me.mnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowName, Me.mnuShowNarrative, Me.mnuShowComments, Me.MenuItem2, Me.mnuGraphicsSmoothing, Me.mnuSmallBallSize, Me.mnuDisplayShotKey, Me.MenuItem3, Me.mnuLineColour, Me.MenuItem5, Me.mnuBW})
        '
        'mnuShowName
        '
        Me.mnuShowName.Checked = True
        resources.ApplyResources(Me.mnuShowName, "mnuShowName")
        Me.mnuShowName.Index = 0
        '
        'mnuShowNarrative
        '
        Me.mnuShowNarrative.Checked = True
        resources.ApplyResources(Me.mnuShowNarrative, "mnuShowNarrative")
        Me.mnuShowNarrative.Index = 1
        '
        'mnuShowComments
        '
        Me.mnuShowComments.Checked = True
        resources.ApplyResources(Me.mnuShowComments, "mnuShowComments")
        Me.mnuShowComments.Index = 2
        '
        'MenuItem2
        '
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        Me.MenuItem2.Index = 3
        '
        'mnuGraphicsSmoothing
        '
        Me.mnuGraphicsSmoothing.Checked = True
        resources.ApplyResources(Me.mnuGraphicsSmoothing, "mnuGraphicsSmoothing")
        Me.mnuGraphicsSmoothing.Index = 4
        '
        'mnuSmallBallSize
        '
        resources.ApplyResources(Me.mnuSmallBallSize, "mnuSmallBallSize")
        Me.mnuSmallBallSize.Index = 5
        '
        'mnuDisplayShotKey
        '
        resources.ApplyResources(Me.mnuDisplayShotKey, "mnuDisplayShotKey")
        Me.mnuDisplayShotKey.Index = 6
        '
        'MenuItem3
        '
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        Me.MenuItem3.Index = 7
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
        '
        'mnuLineBlack
        '
        resources.ApplyResources(Me.mnuLineBlack, "mnuLineBlack")
        Me.mnuLineBlack.Index = 1
        '
        'MenuItem5
        '
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        Me.MenuItem5.Index = 9
        '
        'mnuBW
        '
        resources.ApplyResources(Me.mnuBW, "mnuBW")
        Me.mnuBW.Index = 10
        '
        'mnuPrint
        '
        resources.ApplyResources(Me.mnuPrint, "mnuPrint")
        Me.mnuPrint.Index = 12
        '
        'mnuExit
        '
        resources.ApplyResources(Me.mnuExit, "mnuExit")
        Me.mnuExit.Index = 13
        '
        'mnuShotCancel
        '
        resources.ApplyResources(Me.mnuShotCancel, "mnuShotCancel")
        Me.mnuShotCancel.Index = 14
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
        'PrintDocument1
        '
        '
        'lblServeNarrative
        '
        Me.lblServeNarrative.AccessibleDescription = Nothing
        Me.lblServeNarrative.AccessibleName = Nothing
        resources.ApplyResources(Me.lblServeNarrative, "lblServeNarrative")
        Me.lblServeNarrative.Font = Nothing
        Me.lblServeNarrative.Name = "lblServeNarrative"
        '
        'lblComment
        '
        Me.lblComment.AccessibleDescription = Nothing
        Me.lblComment.AccessibleName = Nothing
        resources.ApplyResources(Me.lblComment, "lblComment")
        Me.lblComment.BackColor = System.Drawing.Color.Gold
        Me.lblComment.Font = Nothing
        Me.lblComment.ForeColor = System.Drawing.Color.White
        Me.lblComment.Name = "lblComment"
        '
        'mnuNextPoint
        '
        Me.mnuNextPoint.AccessibleDescription = Nothing
        Me.mnuNextPoint.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuNextPoint, "mnuNextPoint")
        Me.mnuNextPoint.BackColor = System.Drawing.SystemColors.Control
        Me.mnuNextPoint.BackgroundImage = Nothing
        Me.mnuNextPoint.Font = Nothing
        Me.mnuNextPoint.Name = "mnuNextPoint"
        Me.mnuNextPoint.UseVisualStyleBackColor = False
        '
        'mnuPreviousPoint
        '
        Me.mnuPreviousPoint.AccessibleDescription = Nothing
        Me.mnuPreviousPoint.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuPreviousPoint, "mnuPreviousPoint")
        Me.mnuPreviousPoint.BackColor = System.Drawing.SystemColors.Control
        Me.mnuPreviousPoint.BackgroundImage = Nothing
        Me.mnuPreviousPoint.Font = Nothing
        Me.mnuPreviousPoint.Name = "mnuPreviousPoint"
        Me.mnuPreviousPoint.UseVisualStyleBackColor = False
        '
        'mnuAutoReplayForward
        '
        Me.mnuAutoReplayForward.AccessibleDescription = Nothing
        Me.mnuAutoReplayForward.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuAutoReplayForward, "mnuAutoReplayForward")
        Me.mnuAutoReplayForward.BackColor = System.Drawing.SystemColors.Control
        Me.mnuAutoReplayForward.BackgroundImage = Nothing
        Me.mnuAutoReplayForward.Name = "mnuAutoReplayForward"
        Me.mnuAutoReplayForward.UseVisualStyleBackColor = False
        '
        'mnuLastPoint
        '
        Me.mnuLastPoint.AccessibleDescription = Nothing
        Me.mnuLastPoint.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuLastPoint, "mnuLastPoint")
        Me.mnuLastPoint.BackColor = System.Drawing.SystemColors.Control
        Me.mnuLastPoint.BackgroundImage = Nothing
        Me.mnuLastPoint.Font = Nothing
        Me.mnuLastPoint.Name = "mnuLastPoint"
        Me.mnuLastPoint.UseVisualStyleBackColor = False
        '
        'mnuAutoReplayBack
        '
        Me.mnuAutoReplayBack.AccessibleDescription = Nothing
        Me.mnuAutoReplayBack.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuAutoReplayBack, "mnuAutoReplayBack")
        Me.mnuAutoReplayBack.BackColor = System.Drawing.SystemColors.Control
        Me.mnuAutoReplayBack.BackgroundImage = Nothing
        Me.mnuAutoReplayBack.Name = "mnuAutoReplayBack"
        Me.mnuAutoReplayBack.UseVisualStyleBackColor = False
        '
        'mnuFirstPoint
        '
        Me.mnuFirstPoint.AccessibleDescription = Nothing
        Me.mnuFirstPoint.AccessibleName = Nothing
        resources.ApplyResources(Me.mnuFirstPoint, "mnuFirstPoint")
        Me.mnuFirstPoint.BackColor = System.Drawing.SystemColors.Control
        Me.mnuFirstPoint.BackgroundImage = Nothing
        Me.mnuFirstPoint.Font = Nothing
        Me.mnuFirstPoint.Name = "mnuFirstPoint"
        Me.mnuFirstPoint.UseVisualStyleBackColor = False
        '
        'btnStop
        '
        Me.btnStop.AccessibleDescription = Nothing
        Me.btnStop.AccessibleName = Nothing
        resources.ApplyResources(Me.btnStop, "btnStop")
        Me.btnStop.BackColor = System.Drawing.SystemColors.Control
        Me.btnStop.BackgroundImage = Nothing
        Me.btnStop.Font = Nothing
        Me.btnStop.Name = "btnStop"
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'pnlShotSelection
        '
        Me.pnlShotSelection.AccessibleDescription = Nothing
        Me.pnlShotSelection.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlShotSelection, "pnlShotSelection")
        Me.pnlShotSelection.BackColor = System.Drawing.Color.White
        Me.pnlShotSelection.BackgroundImage = Nothing
        Me.pnlShotSelection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShotSelection.Controls.Add(Me.chkLet)
        Me.pnlShotSelection.Controls.Add(Me.chkKeyShot)
        Me.pnlShotSelection.Controls.Add(Me.chkSecondServe)
        Me.pnlShotSelection.Controls.Add(Me.chkServeReturn)
        Me.pnlShotSelection.Controls.Add(Me.chkFirstServe)
        Me.pnlShotSelection.Controls.Add(Me.btnApplySetFilter)
        Me.pnlShotSelection.Controls.Add(Me.Label3)
        Me.pnlShotSelection.Font = Nothing
        Me.pnlShotSelection.Name = "pnlShotSelection"
        '
        'chkLet
        '
        Me.chkLet.AccessibleDescription = Nothing
        Me.chkLet.AccessibleName = Nothing
        resources.ApplyResources(Me.chkLet, "chkLet")
        Me.chkLet.BackgroundImage = Nothing
        Me.chkLet.Font = Nothing
        Me.chkLet.Name = "chkLet"
        '
        'chkKeyShot
        '
        Me.chkKeyShot.AccessibleDescription = Nothing
        Me.chkKeyShot.AccessibleName = Nothing
        resources.ApplyResources(Me.chkKeyShot, "chkKeyShot")
        Me.chkKeyShot.BackgroundImage = Nothing
        Me.chkKeyShot.Checked = True
        Me.chkKeyShot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKeyShot.Font = Nothing
        Me.chkKeyShot.Name = "chkKeyShot"
        '
        'chkSecondServe
        '
        Me.chkSecondServe.AccessibleDescription = Nothing
        Me.chkSecondServe.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSecondServe, "chkSecondServe")
        Me.chkSecondServe.BackgroundImage = Nothing
        Me.chkSecondServe.Checked = True
        Me.chkSecondServe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSecondServe.Font = Nothing
        Me.chkSecondServe.Name = "chkSecondServe"
        '
        'chkServeReturn
        '
        Me.chkServeReturn.AccessibleDescription = Nothing
        Me.chkServeReturn.AccessibleName = Nothing
        resources.ApplyResources(Me.chkServeReturn, "chkServeReturn")
        Me.chkServeReturn.BackgroundImage = Nothing
        Me.chkServeReturn.Checked = True
        Me.chkServeReturn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkServeReturn.Font = Nothing
        Me.chkServeReturn.Name = "chkServeReturn"
        '
        'chkFirstServe
        '
        Me.chkFirstServe.AccessibleDescription = Nothing
        Me.chkFirstServe.AccessibleName = Nothing
        resources.ApplyResources(Me.chkFirstServe, "chkFirstServe")
        Me.chkFirstServe.BackgroundImage = Nothing
        Me.chkFirstServe.Checked = True
        Me.chkFirstServe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFirstServe.Font = Nothing
        Me.chkFirstServe.Name = "chkFirstServe"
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
        'txtFocusHold
        '
        Me.txtFocusHold.AccessibleDescription = Nothing
        Me.txtFocusHold.AccessibleName = Nothing
        resources.ApplyResources(Me.txtFocusHold, "txtFocusHold")
        Me.txtFocusHold.BackgroundImage = Nothing
        Me.txtFocusHold.Font = Nothing
        Me.txtFocusHold.Name = "txtFocusHold"
        '
        'tmrReplay
        '
        Me.tmrReplay.Interval = 1200
        '
        'pnlScore
        '
        Me.pnlScore.AccessibleDescription = Nothing
        Me.pnlScore.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlScore, "pnlScore")
        Me.pnlScore.BackgroundImage = Nothing
        Me.pnlScore.Controls.Add(Me.lblPointNumber)
        Me.pnlScore.Controls.Add(Me.txtSetO5)
        Me.pnlScore.Controls.Add(Me.txtSetO4)
        Me.pnlScore.Controls.Add(Me.txtSetO3)
        Me.pnlScore.Controls.Add(Me.txtSetO2)
        Me.pnlScore.Controls.Add(Me.txtSetO1)
        Me.pnlScore.Controls.Add(Me.txtSetT5)
        Me.pnlScore.Controls.Add(Me.txtSetT4)
        Me.pnlScore.Controls.Add(Me.txtSetT3)
        Me.pnlScore.Controls.Add(Me.txtSetT2)
        Me.pnlScore.Controls.Add(Me.txtSetT1)
        Me.pnlScore.Controls.Add(Me.lblTimeNow)
        Me.pnlScore.Controls.Add(Me.Ball)
        Me.pnlScore.Controls.Add(Me.pnlNames2)
        Me.pnlScore.Controls.Add(Me.pnlNames1)
        Me.pnlScore.Controls.Add(Me.lblPtsO)
        Me.pnlScore.Controls.Add(Me.lblPtsT)
        Me.pnlScore.Font = Nothing
        Me.pnlScore.Name = "pnlScore"
        '
        'lblPointNumber
        '
        Me.lblPointNumber.AccessibleDescription = Nothing
        Me.lblPointNumber.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPointNumber, "lblPointNumber")
        Me.lblPointNumber.Name = "lblPointNumber"
        '
        'txtSetO5
        '
        Me.txtSetO5.AccessibleDescription = Nothing
        Me.txtSetO5.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetO5, "txtSetO5")
        Me.txtSetO5.BackColor = System.Drawing.Color.White
        Me.txtSetO5.BackgroundImage = Nothing
        Me.txtSetO5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO5.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO5.Name = "txtSetO5"
        '
        'txtSetO4
        '
        Me.txtSetO4.AccessibleDescription = Nothing
        Me.txtSetO4.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetO4, "txtSetO4")
        Me.txtSetO4.BackColor = System.Drawing.Color.White
        Me.txtSetO4.BackgroundImage = Nothing
        Me.txtSetO4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO4.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO4.Name = "txtSetO4"
        '
        'txtSetO3
        '
        Me.txtSetO3.AccessibleDescription = Nothing
        Me.txtSetO3.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetO3, "txtSetO3")
        Me.txtSetO3.BackColor = System.Drawing.Color.White
        Me.txtSetO3.BackgroundImage = Nothing
        Me.txtSetO3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO3.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO3.Name = "txtSetO3"
        '
        'txtSetO2
        '
        Me.txtSetO2.AccessibleDescription = Nothing
        Me.txtSetO2.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetO2, "txtSetO2")
        Me.txtSetO2.BackColor = System.Drawing.Color.White
        Me.txtSetO2.BackgroundImage = Nothing
        Me.txtSetO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO2.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO2.Name = "txtSetO2"
        '
        'txtSetO1
        '
        Me.txtSetO1.AccessibleDescription = Nothing
        Me.txtSetO1.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetO1, "txtSetO1")
        Me.txtSetO1.BackColor = System.Drawing.Color.White
        Me.txtSetO1.BackgroundImage = Nothing
        Me.txtSetO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO1.ForeColor = System.Drawing.Color.Black
        Me.txtSetO1.Name = "txtSetO1"
        '
        'txtSetT5
        '
        Me.txtSetT5.AccessibleDescription = Nothing
        Me.txtSetT5.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetT5, "txtSetT5")
        Me.txtSetT5.BackColor = System.Drawing.Color.White
        Me.txtSetT5.BackgroundImage = Nothing
        Me.txtSetT5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT5.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT5.Name = "txtSetT5"
        '
        'txtSetT4
        '
        Me.txtSetT4.AccessibleDescription = Nothing
        Me.txtSetT4.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetT4, "txtSetT4")
        Me.txtSetT4.BackColor = System.Drawing.Color.White
        Me.txtSetT4.BackgroundImage = Nothing
        Me.txtSetT4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT4.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT4.Name = "txtSetT4"
        '
        'txtSetT3
        '
        Me.txtSetT3.AccessibleDescription = Nothing
        Me.txtSetT3.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetT3, "txtSetT3")
        Me.txtSetT3.BackColor = System.Drawing.Color.White
        Me.txtSetT3.BackgroundImage = Nothing
        Me.txtSetT3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT3.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT3.Name = "txtSetT3"
        '
        'txtSetT2
        '
        Me.txtSetT2.AccessibleDescription = Nothing
        Me.txtSetT2.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetT2, "txtSetT2")
        Me.txtSetT2.BackColor = System.Drawing.Color.White
        Me.txtSetT2.BackgroundImage = Nothing
        Me.txtSetT2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT2.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT2.Name = "txtSetT2"
        '
        'txtSetT1
        '
        Me.txtSetT1.AccessibleDescription = Nothing
        Me.txtSetT1.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetT1, "txtSetT1")
        Me.txtSetT1.BackColor = System.Drawing.Color.White
        Me.txtSetT1.BackgroundImage = Nothing
        Me.txtSetT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT1.ForeColor = System.Drawing.Color.Black
        Me.txtSetT1.Name = "txtSetT1"
        '
        'lblTimeNow
        '
        Me.lblTimeNow.AccessibleDescription = Nothing
        Me.lblTimeNow.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTimeNow, "lblTimeNow")
        Me.lblTimeNow.Name = "lblTimeNow"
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
        'pnlNames2
        '
        Me.pnlNames2.AccessibleDescription = Nothing
        Me.pnlNames2.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlNames2, "pnlNames2")
        Me.pnlNames2.BackColor = System.Drawing.Color.White
        Me.pnlNames2.BackgroundImage = Nothing
        Me.pnlNames2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNames2.Controls.Add(Me.lblPlayerO2)
        Me.pnlNames2.Controls.Add(Me.lblPlayerO1)
        Me.pnlNames2.Font = Nothing
        Me.pnlNames2.Name = "pnlNames2"
        '
        'lblPlayerO2
        '
        Me.lblPlayerO2.AccessibleDescription = Nothing
        Me.lblPlayerO2.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPlayerO2, "lblPlayerO2")
        Me.lblPlayerO2.Font = Nothing
        Me.lblPlayerO2.ForeColor = System.Drawing.Color.Gray
        Me.lblPlayerO2.Name = "lblPlayerO2"
        '
        'lblPlayerO1
        '
        Me.lblPlayerO1.AccessibleDescription = Nothing
        Me.lblPlayerO1.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPlayerO1, "lblPlayerO1")
        Me.lblPlayerO1.Font = Nothing
        Me.lblPlayerO1.ForeColor = System.Drawing.Color.Gray
        Me.lblPlayerO1.Name = "lblPlayerO1"
        '
        'pnlNames1
        '
        Me.pnlNames1.AccessibleDescription = Nothing
        Me.pnlNames1.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlNames1, "pnlNames1")
        Me.pnlNames1.BackColor = System.Drawing.Color.White
        Me.pnlNames1.BackgroundImage = Nothing
        Me.pnlNames1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNames1.Controls.Add(Me.lblPlayerT2)
        Me.pnlNames1.Controls.Add(Me.lblPlayerT1)
        Me.pnlNames1.Font = Nothing
        Me.pnlNames1.Name = "pnlNames1"
        '
        'lblPlayerT2
        '
        Me.lblPlayerT2.AccessibleDescription = Nothing
        Me.lblPlayerT2.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPlayerT2, "lblPlayerT2")
        Me.lblPlayerT2.Font = Nothing
        Me.lblPlayerT2.ForeColor = System.Drawing.Color.Gray
        Me.lblPlayerT2.Name = "lblPlayerT2"
        '
        'lblPlayerT1
        '
        Me.lblPlayerT1.AccessibleDescription = Nothing
        Me.lblPlayerT1.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPlayerT1, "lblPlayerT1")
        Me.lblPlayerT1.Font = Nothing
        Me.lblPlayerT1.Name = "lblPlayerT1"
        '
        'lblPtsO
        '
        Me.lblPtsO.AccessibleDescription = Nothing
        Me.lblPtsO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPtsO, "lblPtsO")
        Me.lblPtsO.Name = "lblPtsO"
        '
        'lblPtsT
        '
        Me.lblPtsT.AccessibleDescription = Nothing
        Me.lblPtsT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPtsT, "lblPtsT")
        Me.lblPtsT.Name = "lblPtsT"
        '
        'lblReturnNarrative
        '
        Me.lblReturnNarrative.AccessibleDescription = Nothing
        Me.lblReturnNarrative.AccessibleName = Nothing
        resources.ApplyResources(Me.lblReturnNarrative, "lblReturnNarrative")
        Me.lblReturnNarrative.Font = Nothing
        Me.lblReturnNarrative.Name = "lblReturnNarrative"
        '
        'lblShotNarrative
        '
        Me.lblShotNarrative.AccessibleDescription = Nothing
        Me.lblShotNarrative.AccessibleName = Nothing
        resources.ApplyResources(Me.lblShotNarrative, "lblShotNarrative")
        Me.lblShotNarrative.Font = Nothing
        Me.lblShotNarrative.Name = "lblShotNarrative"
        '
        'PrintForm1
        '
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'pnlButtons
        '
        Me.pnlButtons.AccessibleDescription = Nothing
        Me.pnlButtons.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlButtons, "pnlButtons")
        Me.pnlButtons.BackgroundImage = Nothing
        Me.pnlButtons.Controls.Add(Me.mnuPreviousPoint)
        Me.pnlButtons.Controls.Add(Me.mnuNextPoint)
        Me.pnlButtons.Controls.Add(Me.mnuAutoReplayForward)
        Me.pnlButtons.Controls.Add(Me.mnuLastPoint)
        Me.pnlButtons.Controls.Add(Me.mnuAutoReplayBack)
        Me.pnlButtons.Controls.Add(Me.mnuFirstPoint)
        Me.pnlButtons.Controls.Add(Me.btnStop)
        Me.pnlButtons.Font = Nothing
        Me.pnlButtons.Name = "pnlButtons"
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
        'frmReplay
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Khaki
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.pnlKey)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.pnlShotSelection)
        Me.Controls.Add(Me.lblShotNarrative)
        Me.Controls.Add(Me.lblReturnNarrative)
        Me.Controls.Add(Me.pnlScore)
        Me.Controls.Add(Me.txtFocusHold)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.lblServeNarrative)
        Me.Controls.Add(Me.imgServer)
        Me.Controls.Add(Me.lblComment)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmReplay"
        CType(Me.imgServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlShotSelection.ResumeLayout(False)
        Me.pnlScore.ResumeLayout(False)
        Me.pnlScore.PerformLayout()
        CType(Me.Ball, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNames2.ResumeLayout(False)
        Me.pnlNames2.PerformLayout()
        Me.pnlNames1.ResumeLayout(False)
        Me.pnlNames1.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlKey.ResumeLayout(False)
        CType(Me.p6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
