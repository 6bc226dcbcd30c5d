<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChart
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Friend WithEvents cxmOptions As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
	Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents HScrollBar As System.Windows.Forms.HScrollBar
	Friend WithEvents mnuShowScore As System.Windows.Forms.MenuItem
    Friend WithEvents VScrollBar As System.Windows.Forms.VScrollBar
	Friend WithEvents mnuShowComments As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
	Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents picStretchBtn As System.Windows.Forms.PictureBox
	Friend WithEvents mnuDifferentiateServer As System.Windows.Forms.MenuItem
    Friend WithEvents lblPlayerT1 As System.Windows.Forms.Label
	Friend WithEvents lblPlayerO1 As System.Windows.Forms.Label
	Friend WithEvents lblPlayerO2 As System.Windows.Forms.Label
	Friend WithEvents lblPlayerT2 As System.Windows.Forms.Label
    Friend WithEvents pnlChart As System.Windows.Forms.PictureBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents btnApplyOverlay As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents chkDoubleFaults As System.Windows.Forms.CheckBox
	Friend WithEvents chkWinners As System.Windows.Forms.CheckBox
	Friend WithEvents chkSecondServes As System.Windows.Forms.CheckBox
	Friend WithEvents chkAces As System.Windows.Forms.CheckBox
	Friend WithEvents chkFirstServes As System.Windows.Forms.CheckBox
	Friend WithEvents chkErrors As System.Windows.Forms.CheckBox
	Friend WithEvents mnuDisplayShotKey As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOverlayShots As System.Windows.Forms.MenuItem
	Friend WithEvents pnlShotOverlay As System.Windows.Forms.Panel
	Friend WithEvents mnuSmallBallSize As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
	Friend WithEvents mnuShowNames As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFrameServes As System.Windows.Forms.MenuItem
	Friend WithEvents mnuGraphSize As System.Windows.Forms.MenuItem
	Friend WithEvents mnuEnableClicktoPoint As System.Windows.Forms.MenuItem
	Friend WithEvents lblPointNumber As System.Windows.Forms.Label
	Friend WithEvents mnuBW As System.Windows.Forms.MenuItem
	Friend WithEvents mnu1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu3 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu4 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu5 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu6 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu7 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu8 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu9 As System.Windows.Forms.MenuItem
	Friend WithEvents mnu10 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFit As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuShowTime As System.Windows.Forms.MenuItem
	Friend WithEvents chkSecondReturns As System.Windows.Forms.CheckBox
	Friend WithEvents chkFirstReturns As System.Windows.Forms.CheckBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents PrintForm1 As Global.Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChart))
		Me.btnOptions = New System.Windows.Forms.Button
		Me.cxmOptions = New System.Windows.Forms.ContextMenu
		Me.mnuOverlayShots = New System.Windows.Forms.MenuItem
		Me.mnuGraphSize = New System.Windows.Forms.MenuItem
		Me.mnuDefault = New System.Windows.Forms.MenuItem
		Me.mnuFit = New System.Windows.Forms.MenuItem
		Me.MenuItem5 = New System.Windows.Forms.MenuItem
		Me.mnu1 = New System.Windows.Forms.MenuItem
		Me.mnu2 = New System.Windows.Forms.MenuItem
		Me.mnu3 = New System.Windows.Forms.MenuItem
		Me.mnu4 = New System.Windows.Forms.MenuItem
		Me.mnu5 = New System.Windows.Forms.MenuItem
		Me.mnu6 = New System.Windows.Forms.MenuItem
		Me.mnu7 = New System.Windows.Forms.MenuItem
		Me.mnu8 = New System.Windows.Forms.MenuItem
		Me.mnu9 = New System.Windows.Forms.MenuItem
		Me.mnu10 = New System.Windows.Forms.MenuItem
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
		Me.mnuEnableClicktoPoint = New System.Windows.Forms.MenuItem
		Me.mnuDifferentiateServer = New System.Windows.Forms.MenuItem
		Me.mnuFrameServes = New System.Windows.Forms.MenuItem
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.mnuOptions = New System.Windows.Forms.MenuItem
		Me.mnuShowNames = New System.Windows.Forms.MenuItem
		Me.mnuShowScore = New System.Windows.Forms.MenuItem
		Me.mnuShowTime = New System.Windows.Forms.MenuItem
		Me.mnuShowComments = New System.Windows.Forms.MenuItem
		Me.mnuShowCommentLines = New System.Windows.Forms.MenuItem
		Me.MenuItem4 = New System.Windows.Forms.MenuItem
		Me.mnuSmallBallSize = New System.Windows.Forms.MenuItem
		Me.mnuDisplayShotKey = New System.Windows.Forms.MenuItem
		Me.MenuItem3 = New System.Windows.Forms.MenuItem
		Me.mnuBW = New System.Windows.Forms.MenuItem
		Me.mnuPrint = New System.Windows.Forms.MenuItem
		Me.mnuExit = New System.Windows.Forms.MenuItem
		Me.mnuCancel = New System.Windows.Forms.MenuItem
		Me.lblPlayerT1 = New System.Windows.Forms.Label
		Me.lblPlayerO1 = New System.Windows.Forms.Label
		Me.HScrollBar = New System.Windows.Forms.HScrollBar
		Me.VScrollBar = New System.Windows.Forms.VScrollBar
		Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
		Me.picStretchBtn = New System.Windows.Forms.PictureBox
		Me.lblPlayerO2 = New System.Windows.Forms.Label
		Me.lblPlayerT2 = New System.Windows.Forms.Label
		Me.pnlChart = New System.Windows.Forms.PictureBox
		Me.pnlShotOverlay = New System.Windows.Forms.Panel
		Me.chkSecondReturns = New System.Windows.Forms.CheckBox
		Me.chkFirstReturns = New System.Windows.Forms.CheckBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.chkErrors = New System.Windows.Forms.CheckBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.chkDoubleFaults = New System.Windows.Forms.CheckBox
		Me.chkWinners = New System.Windows.Forms.CheckBox
		Me.chkSecondServes = New System.Windows.Forms.CheckBox
		Me.chkAces = New System.Windows.Forms.CheckBox
		Me.chkFirstServes = New System.Windows.Forms.CheckBox
		Me.btnApplyOverlay = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.lblPointNumber = New System.Windows.Forms.Label
		Me.PrintForm1 = New Global.Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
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
		CType(Me.picStretchBtn, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnlChart, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlShotOverlay.SuspendLayout()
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
		Me.btnOptions.TabStop = False
		Me.btnOptions.UseVisualStyleBackColor = False
		'
		'cxmOptions
		'
		Me.cxmOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOverlayShots, Me.mnuGraphSize, Me.MenuItem2, Me.mnuEnableClicktoPoint, Me.mnuDifferentiateServer, Me.mnuFrameServes, Me.MenuItem1, Me.mnuOptions, Me.mnuPrint, Me.mnuExit, Me.mnuCancel})
        resources.ApplyResources(Me.cxmOptions, "cxmOptions")
		'
		'mnuOverlayShots
		'
        resources.ApplyResources(Me.mnuOverlayShots, "mnuOverlayShots")
		Me.mnuOverlayShots.Index = 0
		'
		'mnuGraphSize
		'
        resources.ApplyResources(Me.mnuGraphSize, "mnuGraphSize")
		Me.mnuGraphSize.Index = 1
		Me.mnuGraphSize.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuDefault, Me.mnuFit, Me.MenuItem5, Me.mnu1, Me.mnu2, Me.mnu3, Me.mnu4, Me.mnu5, Me.mnu6, Me.mnu7, Me.mnu8, Me.mnu9, Me.mnu10})
		'
		'mnuDefault
		'
		Me.mnuDefault.Checked = True
        resources.ApplyResources(Me.mnuDefault, "mnuDefault")
		Me.mnuDefault.Index = 0
		Me.mnuDefault.Tag = "Default"
		'
		'mnuFit
		'
        resources.ApplyResources(Me.mnuFit, "mnuFit")
		Me.mnuFit.Index = 1
		Me.mnuFit.Tag = "Fit"
		'
		'MenuItem5
		'
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
		Me.MenuItem5.Index = 2
		'
		'mnu1
		'
        resources.ApplyResources(Me.mnu1, "mnu1")
		Me.mnu1.Index = 3
		Me.mnu1.Tag = "1"
		'
		'mnu2
		'
        resources.ApplyResources(Me.mnu2, "mnu2")
		Me.mnu2.Index = 4
		Me.mnu2.Tag = "2"
		'
		'mnu3
		'
        resources.ApplyResources(Me.mnu3, "mnu3")
		Me.mnu3.Index = 5
		Me.mnu3.Tag = "3"
		'
		'mnu4
		'
        resources.ApplyResources(Me.mnu4, "mnu4")
		Me.mnu4.Index = 6
		Me.mnu4.Tag = "4"
		'
		'mnu5
		'
        resources.ApplyResources(Me.mnu5, "mnu5")
		Me.mnu5.Index = 7
		Me.mnu5.Tag = "5"
		'
		'mnu6
		'
        resources.ApplyResources(Me.mnu6, "mnu6")
		Me.mnu6.Index = 8
		Me.mnu6.Tag = "6"
		'
		'mnu7
		'
        resources.ApplyResources(Me.mnu7, "mnu7")
		Me.mnu7.Index = 9
		Me.mnu7.Tag = "7"
		'
		'mnu8
		'
        resources.ApplyResources(Me.mnu8, "mnu8")
		Me.mnu8.Index = 10
		Me.mnu8.Tag = "8"
		'
		'mnu9
		'
        resources.ApplyResources(Me.mnu9, "mnu9")
		Me.mnu9.Index = 11
		Me.mnu9.Tag = "9"
		'
		'mnu10
		'
        resources.ApplyResources(Me.mnu10, "mnu10")
		Me.mnu10.Index = 12
		Me.mnu10.Tag = "10"
		'
		'MenuItem2
		'
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
		Me.MenuItem2.Index = 2
		'
		'mnuEnableClicktoPoint
		'
		Me.mnuEnableClicktoPoint.Checked = True
        resources.ApplyResources(Me.mnuEnableClicktoPoint, "mnuEnableClicktoPoint")
		Me.mnuEnableClicktoPoint.Index = 3
		Me.mnuEnableClicktoPoint.Tag = "Enable Click-to-Point"
		'
		'mnuDifferentiateServer
		'
		Me.mnuDifferentiateServer.Checked = True
        resources.ApplyResources(Me.mnuDifferentiateServer, "mnuDifferentiateServer")
		Me.mnuDifferentiateServer.Index = 4
		Me.mnuDifferentiateServer.Tag = "Differentiate Server"
		'
		'mnuFrameServes
		'
		Me.mnuFrameServes.Checked = True
        resources.ApplyResources(Me.mnuFrameServes, "mnuFrameServes")
		Me.mnuFrameServes.Index = 5
		Me.mnuFrameServes.Tag = "Frame Serves"
		'
		'MenuItem1
		'
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
		Me.MenuItem1.Index = 6
		'
		'mnuOptions
		'
        resources.ApplyResources(Me.mnuOptions, "mnuOptions")
		Me.mnuOptions.Index = 7
		Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowNames, Me.mnuShowScore, Me.mnuShowTime, Me.mnuShowComments, Me.mnuShowCommentLines, Me.MenuItem4, Me.mnuSmallBallSize, Me.mnuDisplayShotKey, Me.MenuItem3, Me.mnuBW})
		'
		'mnuShowNames
		'
		Me.mnuShowNames.Checked = True
        resources.ApplyResources(Me.mnuShowNames, "mnuShowNames")
		Me.mnuShowNames.Index = 0
		Me.mnuShowNames.Tag = "Show Names"
		'
		'mnuShowScore
		'
		Me.mnuShowScore.Checked = True
        resources.ApplyResources(Me.mnuShowScore, "mnuShowScore")
		Me.mnuShowScore.Index = 1
		Me.mnuShowScore.Tag = "Show Score"
		'
		'mnuShowTime
		'
		Me.mnuShowTime.Checked = True
        resources.ApplyResources(Me.mnuShowTime, "mnuShowTime")
		Me.mnuShowTime.Index = 2
		Me.mnuShowTime.Tag = "Show Time"
		'
		'mnuShowComments
		'
		Me.mnuShowComments.Checked = True
        resources.ApplyResources(Me.mnuShowComments, "mnuShowComments")
		Me.mnuShowComments.Index = 3
		Me.mnuShowComments.Tag = "Show Comments"
		'
		'mnuShowCommentLines
		'
		Me.mnuShowCommentLines.Checked = True
        resources.ApplyResources(Me.mnuShowCommentLines, "mnuShowCommentLines")
		Me.mnuShowCommentLines.Index = 4
		'
		'MenuItem4
		'
        resources.ApplyResources(Me.MenuItem4, "MenuItem4")
		Me.MenuItem4.Index = 5
		'
		'mnuSmallBallSize
		'
        resources.ApplyResources(Me.mnuSmallBallSize, "mnuSmallBallSize")
		Me.mnuSmallBallSize.Index = 6
		Me.mnuSmallBallSize.Tag = "Small Ball Size"
		'
		'mnuDisplayShotKey
		'
        resources.ApplyResources(Me.mnuDisplayShotKey, "mnuDisplayShotKey")
		Me.mnuDisplayShotKey.Index = 7
		Me.mnuDisplayShotKey.Tag = "Display Shot Key"
		'
		'MenuItem3
		'
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
		Me.MenuItem3.Index = 8
		'
		'mnuBW
		'
        resources.ApplyResources(Me.mnuBW, "mnuBW")
		Me.mnuBW.Index = 9
		Me.mnuBW.Tag = "View Black && White"
		'
		'mnuPrint
		'
        resources.ApplyResources(Me.mnuPrint, "mnuPrint")
		Me.mnuPrint.Index = 8
		'
		'mnuExit
		'
        resources.ApplyResources(Me.mnuExit, "mnuExit")
		Me.mnuExit.Index = 9
		'
		'mnuCancel
		'
        resources.ApplyResources(Me.mnuCancel, "mnuCancel")
		Me.mnuCancel.Index = 10
		'
		'lblPlayerT1
		'
		Me.lblPlayerT1.AccessibleDescription = Nothing
		Me.lblPlayerT1.AccessibleName = Nothing
		resources.ApplyResources(Me.lblPlayerT1, "lblPlayerT1")
		Me.lblPlayerT1.BackColor = System.Drawing.Color.Transparent
		Me.lblPlayerT1.ForeColor = System.Drawing.Color.Black
		Me.lblPlayerT1.Name = "lblPlayerT1"
		'
		'lblPlayerO1
		'
		Me.lblPlayerO1.AccessibleDescription = Nothing
		Me.lblPlayerO1.AccessibleName = Nothing
		resources.ApplyResources(Me.lblPlayerO1, "lblPlayerO1")
		Me.lblPlayerO1.ForeColor = System.Drawing.Color.Blue
		Me.lblPlayerO1.Name = "lblPlayerO1"
		'
		'HScrollBar
		'
		Me.HScrollBar.AccessibleDescription = Nothing
		Me.HScrollBar.AccessibleName = Nothing
		resources.ApplyResources(Me.HScrollBar, "HScrollBar")
		Me.HScrollBar.BackgroundImage = Nothing
		Me.HScrollBar.Font = Nothing
		Me.HScrollBar.LargeChange = 100
		Me.HScrollBar.Maximum = 300
		Me.HScrollBar.Name = "HScrollBar"
		Me.HScrollBar.SmallChange = 80
		'
		'VScrollBar
		'
		Me.VScrollBar.AccessibleDescription = Nothing
		Me.VScrollBar.AccessibleName = Nothing
		resources.ApplyResources(Me.VScrollBar, "VScrollBar")
		Me.VScrollBar.BackgroundImage = Nothing
		Me.VScrollBar.Font = Nothing
		Me.VScrollBar.Maximum = 1000
		Me.VScrollBar.Minimum = -1000
		Me.VScrollBar.Name = "VScrollBar"
		'
		'picStretchBtn
		'
		Me.picStretchBtn.AccessibleDescription = Nothing
		Me.picStretchBtn.AccessibleName = Nothing
		resources.ApplyResources(Me.picStretchBtn, "picStretchBtn")
		Me.picStretchBtn.BackgroundImage = Nothing
		Me.picStretchBtn.Cursor = System.Windows.Forms.Cursors.SizeNWSE
		Me.picStretchBtn.Font = Nothing
		Me.picStretchBtn.ImageLocation = Nothing
		Me.picStretchBtn.Name = "picStretchBtn"
		Me.picStretchBtn.TabStop = False
		'
		'lblPlayerO2
		'
		Me.lblPlayerO2.AccessibleDescription = Nothing
		Me.lblPlayerO2.AccessibleName = Nothing
		resources.ApplyResources(Me.lblPlayerO2, "lblPlayerO2")
		Me.lblPlayerO2.ForeColor = System.Drawing.Color.Blue
		Me.lblPlayerO2.Name = "lblPlayerO2"
		'
		'lblPlayerT2
		'
		Me.lblPlayerT2.AccessibleDescription = Nothing
		Me.lblPlayerT2.AccessibleName = Nothing
		resources.ApplyResources(Me.lblPlayerT2, "lblPlayerT2")
		Me.lblPlayerT2.ForeColor = System.Drawing.Color.Black
		Me.lblPlayerT2.Name = "lblPlayerT2"
		'
		'pnlChart
		'
		Me.pnlChart.AccessibleDescription = Nothing
		Me.pnlChart.AccessibleName = Nothing
		resources.ApplyResources(Me.pnlChart, "pnlChart")
		Me.pnlChart.BackgroundImage = Nothing
		Me.pnlChart.Font = Nothing
		Me.pnlChart.ImageLocation = Nothing
		Me.pnlChart.Name = "pnlChart"
		Me.pnlChart.TabStop = False
		'
		'pnlShotOverlay
		'
		Me.pnlShotOverlay.AccessibleDescription = Nothing
		Me.pnlShotOverlay.AccessibleName = Nothing
		resources.ApplyResources(Me.pnlShotOverlay, "pnlShotOverlay")
		Me.pnlShotOverlay.BackColor = System.Drawing.Color.White
		Me.pnlShotOverlay.BackgroundImage = Nothing
		Me.pnlShotOverlay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlShotOverlay.Controls.Add(Me.chkSecondReturns)
		Me.pnlShotOverlay.Controls.Add(Me.chkFirstReturns)
		Me.pnlShotOverlay.Controls.Add(Me.Label2)
		Me.pnlShotOverlay.Controls.Add(Me.chkErrors)
		Me.pnlShotOverlay.Controls.Add(Me.Label1)
		Me.pnlShotOverlay.Controls.Add(Me.chkDoubleFaults)
		Me.pnlShotOverlay.Controls.Add(Me.chkWinners)
		Me.pnlShotOverlay.Controls.Add(Me.chkSecondServes)
		Me.pnlShotOverlay.Controls.Add(Me.chkAces)
		Me.pnlShotOverlay.Controls.Add(Me.chkFirstServes)
		Me.pnlShotOverlay.Controls.Add(Me.btnApplyOverlay)
		Me.pnlShotOverlay.Controls.Add(Me.Label3)
		Me.pnlShotOverlay.Font = Nothing
		Me.pnlShotOverlay.Name = "pnlShotOverlay"
		'
		'chkSecondReturns
		'
		Me.chkSecondReturns.AccessibleDescription = Nothing
		Me.chkSecondReturns.AccessibleName = Nothing
		resources.ApplyResources(Me.chkSecondReturns, "chkSecondReturns")
		Me.chkSecondReturns.BackgroundImage = Nothing
		Me.chkSecondReturns.Checked = True
		Me.chkSecondReturns.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSecondReturns.Font = Nothing
		Me.chkSecondReturns.Name = "chkSecondReturns"
		'
		'chkFirstReturns
		'
		Me.chkFirstReturns.AccessibleDescription = Nothing
		Me.chkFirstReturns.AccessibleName = Nothing
		resources.ApplyResources(Me.chkFirstReturns, "chkFirstReturns")
		Me.chkFirstReturns.BackgroundImage = Nothing
		Me.chkFirstReturns.Checked = True
		Me.chkFirstReturns.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkFirstReturns.Font = Nothing
		Me.chkFirstReturns.Name = "chkFirstReturns"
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
		'Label1
		'
		Me.Label1.AccessibleDescription = Nothing
		Me.Label1.AccessibleName = Nothing
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.Name = "Label1"
		'
		'chkDoubleFaults
		'
		Me.chkDoubleFaults.AccessibleDescription = Nothing
		Me.chkDoubleFaults.AccessibleName = Nothing
		resources.ApplyResources(Me.chkDoubleFaults, "chkDoubleFaults")
		Me.chkDoubleFaults.BackgroundImage = Nothing
		Me.chkDoubleFaults.Checked = True
		Me.chkDoubleFaults.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkDoubleFaults.Font = Nothing
		Me.chkDoubleFaults.Name = "chkDoubleFaults"
		'
		'chkWinners
		'
		Me.chkWinners.AccessibleDescription = Nothing
		Me.chkWinners.AccessibleName = Nothing
		resources.ApplyResources(Me.chkWinners, "chkWinners")
		Me.chkWinners.BackgroundImage = Nothing
		Me.chkWinners.Checked = True
		Me.chkWinners.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkWinners.Font = Nothing
		Me.chkWinners.Name = "chkWinners"
		'
		'chkSecondServes
		'
		Me.chkSecondServes.AccessibleDescription = Nothing
		Me.chkSecondServes.AccessibleName = Nothing
		resources.ApplyResources(Me.chkSecondServes, "chkSecondServes")
		Me.chkSecondServes.BackgroundImage = Nothing
		Me.chkSecondServes.Checked = True
		Me.chkSecondServes.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSecondServes.Font = Nothing
		Me.chkSecondServes.Name = "chkSecondServes"
		'
		'chkAces
		'
		Me.chkAces.AccessibleDescription = Nothing
		Me.chkAces.AccessibleName = Nothing
		resources.ApplyResources(Me.chkAces, "chkAces")
		Me.chkAces.BackgroundImage = Nothing
		Me.chkAces.Checked = True
		Me.chkAces.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkAces.Font = Nothing
		Me.chkAces.Name = "chkAces"
		'
		'chkFirstServes
		'
		Me.chkFirstServes.AccessibleDescription = Nothing
		Me.chkFirstServes.AccessibleName = Nothing
		resources.ApplyResources(Me.chkFirstServes, "chkFirstServes")
		Me.chkFirstServes.BackgroundImage = Nothing
		Me.chkFirstServes.Checked = True
		Me.chkFirstServes.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkFirstServes.Font = Nothing
		Me.chkFirstServes.Name = "chkFirstServes"
		'
		'btnApplyOverlay
		'
		Me.btnApplyOverlay.AccessibleDescription = Nothing
		Me.btnApplyOverlay.AccessibleName = Nothing
		resources.ApplyResources(Me.btnApplyOverlay, "btnApplyOverlay")
		Me.btnApplyOverlay.BackColor = System.Drawing.SystemColors.Control
		Me.btnApplyOverlay.BackgroundImage = Nothing
		Me.btnApplyOverlay.Font = Nothing
		Me.btnApplyOverlay.Name = "btnApplyOverlay"
		Me.btnApplyOverlay.TabStop = False
		Me.btnApplyOverlay.UseVisualStyleBackColor = False
		'
		'Label3
		'
		Me.Label3.AccessibleDescription = Nothing
		Me.Label3.AccessibleName = Nothing
		resources.ApplyResources(Me.Label3, "Label3")
		Me.Label3.Name = "Label3"
		'
		'lblPointNumber
		'
		Me.lblPointNumber.AccessibleDescription = Nothing
		Me.lblPointNumber.AccessibleName = Nothing
		resources.ApplyResources(Me.lblPointNumber, "lblPointNumber")
		Me.lblPointNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblPointNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPointNumber.Font = Nothing
		Me.lblPointNumber.Name = "lblPointNumber"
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
		'frmChart
		'
		Me.AccessibleDescription = Nothing
		Me.AccessibleName = Nothing
		resources.ApplyResources(Me, "$this")
		Me.BackColor = System.Drawing.Color.Silver
		Me.BackgroundImage = Nothing
		Me.Controls.Add(Me.pnlShotOverlay)
		Me.Controls.Add(Me.pnlKey)
		Me.Controls.Add(Me.lblPointNumber)
		Me.Controls.Add(Me.picStretchBtn)
		Me.Controls.Add(Me.VScrollBar)
		Me.Controls.Add(Me.HScrollBar)
		Me.Controls.Add(Me.lblPlayerO1)
		Me.Controls.Add(Me.lblPlayerO2)
		Me.Controls.Add(Me.btnOptions)
		Me.Controls.Add(Me.lblPlayerT1)
		Me.Controls.Add(Me.lblPlayerT2)
		Me.Controls.Add(Me.pnlChart)
		Me.Font = Nothing
		Me.Name = "frmChart"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		CType(Me.picStretchBtn, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pnlChart, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlShotOverlay.ResumeLayout(False)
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
	Friend WithEvents pnlKey As System.Windows.Forms.Panel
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
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents s6 As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowCommentLines As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDefault As System.Windows.Forms.MenuItem
#End Region
End Class
