Partial Class frmStats
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStats))
        Me.lblPlayer1 = New System.Windows.Forms.Label()
        Me.lblPlayer2 = New System.Windows.Forms.Label()
        Me.lblTotPointsWonT = New System.Windows.Forms.Label()
        Me.lblWinnersT = New System.Windows.Forms.Label()
        Me.lblUnforcedErrorsT = New System.Windows.Forms.Label()
        Me.lblDoubleFaultsT = New System.Windows.Forms.Label()
        Me.lblTotPointsWonO = New System.Windows.Forms.Label()
        Me.lblWinnersO = New System.Windows.Forms.Label()
        Me.lblUnforcedErrorsO = New System.Windows.Forms.Label()
        Me.lblDoubleFaultsO = New System.Windows.Forms.Label()
        Me.lblAcesT = New System.Windows.Forms.Label()
        Me.lblAcesO = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblWinners = New System.Windows.Forms.Label()
        Me.lblErrors = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblAces = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblFirstServePctT = New System.Windows.Forms.Label()
        Me.lblFirstServePctO = New System.Windows.Forms.Label()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.cxmOptions = New System.Windows.Forms.ContextMenu()
        Me.mnuFilter = New System.Windows.Forms.MenuItem()
        Me.mnuPlayerFilter = New System.Windows.Forms.MenuItem()
        Me.mnuShowStats = New System.Windows.Forms.MenuItem()
        Me.mnuShowStandardStats = New System.Windows.Forms.MenuItem()
        Me.mnuShowCustomStats = New System.Windows.Forms.MenuItem()
        Me.mnuShowAggressiveMarginStats = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuShowServeWinners = New System.Windows.Forms.MenuItem()
        Me.mnuShowForcingErrorWinners = New System.Windows.Forms.MenuItem()
        Me.mnuShowPressingErrors = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuOptions = New System.Windows.Forms.MenuItem()
        Me.mnuShowCaption = New System.Windows.Forms.MenuItem()
        Me.mnuShowNames = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuBW = New System.Windows.Forms.MenuItem()
        Me.mnuExportStats = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.mnuShotCancel = New System.Windows.Forms.MenuItem()
        Me.lblWinningNetApproachT = New System.Windows.Forms.Label()
        Me.lblWinningNetApproachO = New System.Windows.Forms.Label()
        Me.lblPointOnSecondServeT = New System.Windows.Forms.Label()
        Me.lblPointOnSecondServeO = New System.Windows.Forms.Label()
        Me.lblBreakPointConT = New System.Windows.Forms.Label()
        Me.lblBreakPointConO = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pnlSetFilter = New System.Windows.Forms.Panel()
        Me.chkSet4 = New System.Windows.Forms.CheckBox()
        Me.chkSet5 = New System.Windows.Forms.CheckBox()
        Me.chkSet2 = New System.Windows.Forms.CheckBox()
        Me.chkSet3 = New System.Windows.Forms.CheckBox()
        Me.chkSet1 = New System.Windows.Forms.CheckBox()
        Me.btnApplyFilter = New System.Windows.Forms.Button()
        Me.lblForehands = New System.Windows.Forms.Label()
        Me.lblPointOnFirstServeO = New System.Windows.Forms.Label()
        Me.lblPointOnFirstServeT = New System.Windows.Forms.Label()
        Me.lblPointWonReceivingO = New System.Windows.Forms.Label()
        Me.lblPointWonReceivingT = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.pnlPlayerFilterDoubles = New System.Windows.Forms.Panel()
        Me.chkPlayerO2 = New System.Windows.Forms.CheckBox()
        Me.chkPlayerO1 = New System.Windows.Forms.CheckBox()
        Me.btnApplyPlayerFilterDbls = New System.Windows.Forms.Button()
        Me.chkPlayerT2 = New System.Windows.Forms.CheckBox()
        Me.chkPlayerT1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlPlayerFilter = New System.Windows.Forms.Panel()
        Me.btnApplyPlayerFilter = New System.Windows.Forms.Button()
        Me.chkPlayerO = New System.Windows.Forms.CheckBox()
        Me.chkPlayerT = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PrintForm1 = New Global.Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.pnlCustomStats = New System.Windows.Forms.Panel()
        Me.VScrollBar = New System.Windows.Forms.VScrollBar()
        Me.lblSpacer = New System.Windows.Forms.Label()
        Me.pnlAggressiveMarginStats = New System.Windows.Forms.Panel()
        Me.lblMatchQualityAMOT = New System.Windows.Forms.Label()
        Me.lblSuccessForcingAMT = New System.Windows.Forms.Label()
        Me.lblAggressivePointsPlayedAMT = New System.Windows.Forms.Label()
        Me.lblAggressiveMarginAMT = New System.Windows.Forms.Label()
        Me.lblWinningPlaysAMT = New System.Windows.Forms.Label()
        Me.lblErrorsPressingAMT = New System.Windows.Forms.Label()
        Me.lblUnforcedErrorsAMT = New System.Windows.Forms.Label()
        Me.lblForcingErrorAMT = New System.Windows.Forms.Label()
        Me.lblWinnersAMT = New System.Windows.Forms.Label()
        Me.lblTotPointsWonAMT = New System.Windows.Forms.Label()
        Me.lblMatchQualityAM = New System.Windows.Forms.Label()
        Me.lblSuccessForcingAMO = New System.Windows.Forms.Label()
        Me.lblSuccessForcingAM = New System.Windows.Forms.Label()
        Me.lblAggressivePointsPlayedAMO = New System.Windows.Forms.Label()
        Me.lblAggressivePointsPlayedAM = New System.Windows.Forms.Label()
        Me.lblAggressiveMarginAMO = New System.Windows.Forms.Label()
        Me.lblAggressiveMarginAM = New System.Windows.Forms.Label()
        Me.lblWinningPlaysAMO = New System.Windows.Forms.Label()
        Me.lblWinningPlaysAM = New System.Windows.Forms.Label()
        Me.lblErrorsPressingAMO = New System.Windows.Forms.Label()
        Me.lblErrorsPressingAM = New System.Windows.Forms.Label()
        Me.lblUnforcedErrorsAMO = New System.Windows.Forms.Label()
        Me.lblUnforcedErrorsAM = New System.Windows.Forms.Label()
        Me.lblForcingErrorAMO = New System.Windows.Forms.Label()
        Me.lblForcingErrorAM = New System.Windows.Forms.Label()
        Me.lblWinnersAMO = New System.Windows.Forms.Label()
        Me.lblWinnersAM = New System.Windows.Forms.Label()
        Me.lblTotPointsWonAMO = New System.Windows.Forms.Label()
        Me.lblPointWonAM = New System.Windows.Forms.Label()
        Me.pnlSetFilter.SuspendLayout()
        Me.pnlPlayerFilterDoubles.SuspendLayout()
        Me.pnlPlayerFilter.SuspendLayout()
        Me.pnlAggressiveMarginStats.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPlayer1
        '
        Me.lblPlayer1.AccessibleDescription = Nothing
        Me.lblPlayer1.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPlayer1, "lblPlayer1")
        Me.lblPlayer1.Name = "lblPlayer1"
        '
        'lblPlayer2
        '
        Me.lblPlayer2.AccessibleDescription = Nothing
        Me.lblPlayer2.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPlayer2, "lblPlayer2")
        Me.lblPlayer2.Name = "lblPlayer2"
        '
        'lblTotPointsWonT
        '
        Me.lblTotPointsWonT.AccessibleDescription = Nothing
        Me.lblTotPointsWonT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTotPointsWonT, "lblTotPointsWonT")
        Me.lblTotPointsWonT.Name = "lblTotPointsWonT"
        '
        'lblWinnersT
        '
        Me.lblWinnersT.AccessibleDescription = Nothing
        Me.lblWinnersT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinnersT, "lblWinnersT")
        Me.lblWinnersT.BackColor = System.Drawing.Color.Transparent
        Me.lblWinnersT.Name = "lblWinnersT"
        '
        'lblUnforcedErrorsT
        '
        Me.lblUnforcedErrorsT.AccessibleDescription = Nothing
        Me.lblUnforcedErrorsT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblUnforcedErrorsT, "lblUnforcedErrorsT")
        Me.lblUnforcedErrorsT.Name = "lblUnforcedErrorsT"
        '
        'lblDoubleFaultsT
        '
        Me.lblDoubleFaultsT.AccessibleDescription = Nothing
        Me.lblDoubleFaultsT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblDoubleFaultsT, "lblDoubleFaultsT")
        Me.lblDoubleFaultsT.Name = "lblDoubleFaultsT"
        '
        'lblTotPointsWonO
        '
        Me.lblTotPointsWonO.AccessibleDescription = Nothing
        Me.lblTotPointsWonO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTotPointsWonO, "lblTotPointsWonO")
        Me.lblTotPointsWonO.Name = "lblTotPointsWonO"
        '
        'lblWinnersO
        '
        Me.lblWinnersO.AccessibleDescription = Nothing
        Me.lblWinnersO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinnersO, "lblWinnersO")
        Me.lblWinnersO.Name = "lblWinnersO"
        '
        'lblUnforcedErrorsO
        '
        Me.lblUnforcedErrorsO.AccessibleDescription = Nothing
        Me.lblUnforcedErrorsO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblUnforcedErrorsO, "lblUnforcedErrorsO")
        Me.lblUnforcedErrorsO.Name = "lblUnforcedErrorsO"
        '
        'lblDoubleFaultsO
        '
        Me.lblDoubleFaultsO.AccessibleDescription = Nothing
        Me.lblDoubleFaultsO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblDoubleFaultsO, "lblDoubleFaultsO")
        Me.lblDoubleFaultsO.Name = "lblDoubleFaultsO"
        '
        'lblAcesT
        '
        Me.lblAcesT.AccessibleDescription = Nothing
        Me.lblAcesT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAcesT, "lblAcesT")
        Me.lblAcesT.Name = "lblAcesT"
        '
        'lblAcesO
        '
        Me.lblAcesO.AccessibleDescription = Nothing
        Me.lblAcesO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAcesO, "lblAcesO")
        Me.lblAcesO.Name = "lblAcesO"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = Nothing
        Me.Label6.AccessibleName = Nothing
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Font = Nothing
        Me.Label6.Name = "Label6"
        '
        'lblWinners
        '
        Me.lblWinners.AccessibleDescription = Nothing
        Me.lblWinners.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinners, "lblWinners")
        Me.lblWinners.Font = Nothing
        Me.lblWinners.Name = "lblWinners"
        '
        'lblErrors
        '
        Me.lblErrors.AccessibleDescription = Nothing
        Me.lblErrors.AccessibleName = Nothing
        resources.ApplyResources(Me.lblErrors, "lblErrors")
        Me.lblErrors.Font = Nothing
        Me.lblErrors.Name = "lblErrors"
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = Nothing
        Me.Label9.AccessibleName = Nothing
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Font = Nothing
        Me.Label9.Name = "Label9"
        '
        'lblAces
        '
        Me.lblAces.AccessibleDescription = Nothing
        Me.lblAces.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAces, "lblAces")
        Me.lblAces.Font = Nothing
        Me.lblAces.Name = "lblAces"
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = Nothing
        Me.Label11.AccessibleName = Nothing
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Font = Nothing
        Me.Label11.Name = "Label11"
        '
        'lblFirstServePctT
        '
        Me.lblFirstServePctT.AccessibleDescription = Nothing
        Me.lblFirstServePctT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFirstServePctT, "lblFirstServePctT")
        Me.lblFirstServePctT.Name = "lblFirstServePctT"
        '
        'lblFirstServePctO
        '
        Me.lblFirstServePctO.AccessibleDescription = Nothing
        Me.lblFirstServePctO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblFirstServePctO, "lblFirstServePctO")
        Me.lblFirstServePctO.Name = "lblFirstServePctO"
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
        Me.cxmOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFilter, Me.mnuPlayerFilter, Me.mnuShowStats, Me.MenuItem2, Me.mnuShowServeWinners, Me.mnuShowForcingErrorWinners, Me.mnuShowPressingErrors, Me.MenuItem1, Me.mnuOptions, Me.mnuExportStats, Me.mnuPrint, Me.mnuExit, Me.mnuShotCancel})
        resources.ApplyResources(Me.cxmOptions, "cxmOptions")
        '
        'mnuFilter
        '
        resources.ApplyResources(Me.mnuFilter, "mnuFilter")
        Me.mnuFilter.Index = 0
        '
        'mnuPlayerFilter
        '
        resources.ApplyResources(Me.mnuPlayerFilter, "mnuPlayerFilter")
        Me.mnuPlayerFilter.Index = 1
        '
        'mnuShowStats
        '
        resources.ApplyResources(Me.mnuShowStats, "mnuShowStats")
        Me.mnuShowStats.Index = 2
        Me.mnuShowStats.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowStandardStats, Me.mnuShowCustomStats, Me.mnuShowAggressiveMarginStats})
        '
        'mnuShowStandardStats
        '
        Me.mnuShowStandardStats.Checked = True
        resources.ApplyResources(Me.mnuShowStandardStats, "mnuShowStandardStats")
        Me.mnuShowStandardStats.Index = 0
        '
        'mnuShowCustomStats
        '
        resources.ApplyResources(Me.mnuShowCustomStats, "mnuShowCustomStats")
        Me.mnuShowCustomStats.Index = 1
        Me.mnuShowCustomStats.Tag = "Show Custom Stats"
        '
        'mnuShowAggressiveMarginStats
        '
        resources.ApplyResources(Me.mnuShowAggressiveMarginStats, "mnuShowAggressiveMarginStats")
        Me.mnuShowAggressiveMarginStats.Index = 2
        Me.mnuShowAggressiveMarginStats.Tag = "Show Agressive Margin Stats"
        '
        'MenuItem2
        '
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        Me.MenuItem2.Index = 3
        '
        'mnuShowServeWinners
        '
        Me.mnuShowServeWinners.Checked = True
        resources.ApplyResources(Me.mnuShowServeWinners, "mnuShowServeWinners")
        Me.mnuShowServeWinners.Index = 4
        Me.mnuShowServeWinners.Tag = "Show Serve Winners"
        '
        'mnuShowForcingErrorWinners
        '
        Me.mnuShowForcingErrorWinners.Checked = True
        resources.ApplyResources(Me.mnuShowForcingErrorWinners, "mnuShowForcingErrorWinners")
        Me.mnuShowForcingErrorWinners.Index = 5
        Me.mnuShowForcingErrorWinners.Tag = "Show Forcing Error Winners"
        '
        'mnuShowPressingErrors
        '
        resources.ApplyResources(Me.mnuShowPressingErrors, "mnuShowPressingErrors")
        Me.mnuShowPressingErrors.Index = 6
        Me.mnuShowPressingErrors.Tag = "Separate Pressing Errors"
        '
        'MenuItem1
        '
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = 7
        '
        'mnuOptions
        '
        resources.ApplyResources(Me.mnuOptions, "mnuOptions")
        Me.mnuOptions.Index = 8
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowCaption, Me.mnuShowNames, Me.MenuItem3, Me.mnuBW})
        '
        'mnuShowCaption
        '
        Me.mnuShowCaption.Checked = True
        resources.ApplyResources(Me.mnuShowCaption, "mnuShowCaption")
        Me.mnuShowCaption.Index = 0
        Me.mnuShowCaption.Tag = "Show Caption"
        '
        'mnuShowNames
        '
        Me.mnuShowNames.Checked = True
        resources.ApplyResources(Me.mnuShowNames, "mnuShowNames")
        Me.mnuShowNames.Index = 1
        Me.mnuShowNames.Tag = "Show Names"
        '
        'MenuItem3
        '
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        Me.MenuItem3.Index = 2
        '
        'mnuBW
        '
        resources.ApplyResources(Me.mnuBW, "mnuBW")
        Me.mnuBW.Index = 3
        Me.mnuBW.Tag = "View Black && White"
        '
        'mnuExportStats
        '
        resources.ApplyResources(Me.mnuExportStats, "mnuExportStats")
        Me.mnuExportStats.Index = 9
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
        'lblWinningNetApproachT
        '
        Me.lblWinningNetApproachT.AccessibleDescription = Nothing
        Me.lblWinningNetApproachT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinningNetApproachT, "lblWinningNetApproachT")
        Me.lblWinningNetApproachT.Name = "lblWinningNetApproachT"
        '
        'lblWinningNetApproachO
        '
        Me.lblWinningNetApproachO.AccessibleDescription = Nothing
        Me.lblWinningNetApproachO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinningNetApproachO, "lblWinningNetApproachO")
        Me.lblWinningNetApproachO.Name = "lblWinningNetApproachO"
        '
        'lblPointOnSecondServeT
        '
        Me.lblPointOnSecondServeT.AccessibleDescription = Nothing
        Me.lblPointOnSecondServeT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPointOnSecondServeT, "lblPointOnSecondServeT")
        Me.lblPointOnSecondServeT.Name = "lblPointOnSecondServeT"
        '
        'lblPointOnSecondServeO
        '
        Me.lblPointOnSecondServeO.AccessibleDescription = Nothing
        Me.lblPointOnSecondServeO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPointOnSecondServeO, "lblPointOnSecondServeO")
        Me.lblPointOnSecondServeO.Name = "lblPointOnSecondServeO"
        '
        'lblBreakPointConT
        '
        Me.lblBreakPointConT.AccessibleDescription = Nothing
        Me.lblBreakPointConT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBreakPointConT, "lblBreakPointConT")
        Me.lblBreakPointConT.Name = "lblBreakPointConT"
        '
        'lblBreakPointConO
        '
        Me.lblBreakPointConO.AccessibleDescription = Nothing
        Me.lblBreakPointConO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblBreakPointConO, "lblBreakPointConO")
        Me.lblBreakPointConO.Name = "lblBreakPointConO"
        '
        'lblStatus
        '
        Me.lblStatus.AccessibleDescription = Nothing
        Me.lblStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.Name = "lblStatus"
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
        Me.pnlSetFilter.Controls.Add(Me.btnApplyFilter)
        Me.pnlSetFilter.Controls.Add(Me.lblForehands)
        Me.pnlSetFilter.Font = Nothing
        Me.pnlSetFilter.Name = "pnlSetFilter"
        '
        'chkSet4
        '
        Me.chkSet4.AccessibleDescription = Nothing
        Me.chkSet4.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSet4, "chkSet4")
        Me.chkSet4.BackgroundImage = Nothing
        Me.chkSet4.Font = Nothing
        Me.chkSet4.Name = "chkSet4"
        '
        'chkSet5
        '
        Me.chkSet5.AccessibleDescription = Nothing
        Me.chkSet5.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSet5, "chkSet5")
        Me.chkSet5.BackgroundImage = Nothing
        Me.chkSet5.Font = Nothing
        Me.chkSet5.Name = "chkSet5"
        '
        'chkSet2
        '
        Me.chkSet2.AccessibleDescription = Nothing
        Me.chkSet2.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSet2, "chkSet2")
        Me.chkSet2.BackgroundImage = Nothing
        Me.chkSet2.Font = Nothing
        Me.chkSet2.Name = "chkSet2"
        '
        'chkSet3
        '
        Me.chkSet3.AccessibleDescription = Nothing
        Me.chkSet3.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSet3, "chkSet3")
        Me.chkSet3.BackgroundImage = Nothing
        Me.chkSet3.Font = Nothing
        Me.chkSet3.Name = "chkSet3"
        '
        'chkSet1
        '
        Me.chkSet1.AccessibleDescription = Nothing
        Me.chkSet1.AccessibleName = Nothing
        resources.ApplyResources(Me.chkSet1, "chkSet1")
        Me.chkSet1.BackgroundImage = Nothing
        Me.chkSet1.Font = Nothing
        Me.chkSet1.Name = "chkSet1"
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
        'lblForehands
        '
        Me.lblForehands.AccessibleDescription = Nothing
        Me.lblForehands.AccessibleName = Nothing
        resources.ApplyResources(Me.lblForehands, "lblForehands")
        Me.lblForehands.Name = "lblForehands"
        '
        'lblPointOnFirstServeO
        '
        Me.lblPointOnFirstServeO.AccessibleDescription = Nothing
        Me.lblPointOnFirstServeO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPointOnFirstServeO, "lblPointOnFirstServeO")
        Me.lblPointOnFirstServeO.Name = "lblPointOnFirstServeO"
        '
        'lblPointOnFirstServeT
        '
        Me.lblPointOnFirstServeT.AccessibleDescription = Nothing
        Me.lblPointOnFirstServeT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPointOnFirstServeT, "lblPointOnFirstServeT")
        Me.lblPointOnFirstServeT.Name = "lblPointOnFirstServeT"
        '
        'lblPointWonReceivingO
        '
        Me.lblPointWonReceivingO.AccessibleDescription = Nothing
        Me.lblPointWonReceivingO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPointWonReceivingO, "lblPointWonReceivingO")
        Me.lblPointWonReceivingO.Name = "lblPointWonReceivingO"
        '
        'lblPointWonReceivingT
        '
        Me.lblPointWonReceivingT.AccessibleDescription = Nothing
        Me.lblPointWonReceivingT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPointWonReceivingT, "lblPointWonReceivingT")
        Me.lblPointWonReceivingT.Name = "lblPointWonReceivingT"
        '
        'Label13
        '
        Me.Label13.AccessibleDescription = Nothing
        Me.Label13.AccessibleName = Nothing
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Font = Nothing
        Me.Label13.Name = "Label13"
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
        Me.chkPlayerO2.Checked = True
        Me.chkPlayerO2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayerO2.Font = Nothing
        Me.chkPlayerO2.Name = "chkPlayerO2"
        '
        'chkPlayerO1
        '
        Me.chkPlayerO1.AccessibleDescription = Nothing
        Me.chkPlayerO1.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPlayerO1, "chkPlayerO1")
        Me.chkPlayerO1.BackgroundImage = Nothing
        Me.chkPlayerO1.Checked = True
        Me.chkPlayerO1.CheckState = System.Windows.Forms.CheckState.Checked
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
        Me.chkPlayerT2.Checked = True
        Me.chkPlayerT2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayerT2.Font = Nothing
        Me.chkPlayerT2.Name = "chkPlayerT2"
        '
        'chkPlayerT1
        '
        Me.chkPlayerT1.AccessibleDescription = Nothing
        Me.chkPlayerT1.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPlayerT1, "chkPlayerT1")
        Me.chkPlayerT1.BackgroundImage = Nothing
        Me.chkPlayerT1.Checked = True
        Me.chkPlayerT1.CheckState = System.Windows.Forms.CheckState.Checked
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
        Me.pnlPlayerFilter.Controls.Add(Me.Label12)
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
        Me.chkPlayerO.Checked = True
        Me.chkPlayerO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayerO.Font = Nothing
        Me.chkPlayerO.Name = "chkPlayerO"
        '
        'chkPlayerT
        '
        Me.chkPlayerT.AccessibleDescription = Nothing
        Me.chkPlayerT.AccessibleName = Nothing
        resources.ApplyResources(Me.chkPlayerT, "chkPlayerT")
        Me.chkPlayerT.BackgroundImage = Nothing
        Me.chkPlayerT.Checked = True
        Me.chkPlayerT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayerT.Font = Nothing
        Me.chkPlayerT.Name = "chkPlayerT"
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = Nothing
        Me.Label12.AccessibleName = Nothing
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'PrintForm1
        '
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'pnlCustomStats
        '
        Me.pnlCustomStats.AccessibleDescription = Nothing
        Me.pnlCustomStats.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlCustomStats, "pnlCustomStats")
        Me.pnlCustomStats.BackgroundImage = Nothing
        Me.pnlCustomStats.Font = Nothing
        Me.pnlCustomStats.Name = "pnlCustomStats"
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
        'lblSpacer
        '
        Me.lblSpacer.AccessibleDescription = Nothing
        Me.lblSpacer.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSpacer, "lblSpacer")
        Me.lblSpacer.Name = "lblSpacer"
        '
        'pnlAggressiveMarginStats
        '
        Me.pnlAggressiveMarginStats.AccessibleDescription = Nothing
        Me.pnlAggressiveMarginStats.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlAggressiveMarginStats, "pnlAggressiveMarginStats")
        Me.pnlAggressiveMarginStats.BackgroundImage = Nothing
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblMatchQualityAMOT)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblSuccessForcingAMT)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblAggressivePointsPlayedAMT)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblAggressiveMarginAMT)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblWinningPlaysAMT)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblErrorsPressingAMT)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblUnforcedErrorsAMT)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblForcingErrorAMT)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblWinnersAMT)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblTotPointsWonAMT)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblMatchQualityAM)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblSuccessForcingAMO)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblSuccessForcingAM)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblAggressivePointsPlayedAMO)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblAggressivePointsPlayedAM)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblAggressiveMarginAMO)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblAggressiveMarginAM)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblWinningPlaysAMO)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblWinningPlaysAM)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblErrorsPressingAMO)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblErrorsPressingAM)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblUnforcedErrorsAMO)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblUnforcedErrorsAM)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblForcingErrorAMO)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblForcingErrorAM)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblWinnersAMO)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblWinnersAM)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblTotPointsWonAMO)
        Me.pnlAggressiveMarginStats.Controls.Add(Me.lblPointWonAM)
        Me.pnlAggressiveMarginStats.Font = Nothing
        Me.pnlAggressiveMarginStats.Name = "pnlAggressiveMarginStats"
        '
        'lblMatchQualityAMOT
        '
        Me.lblMatchQualityAMOT.AccessibleDescription = Nothing
        Me.lblMatchQualityAMOT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMatchQualityAMOT, "lblMatchQualityAMOT")
        Me.lblMatchQualityAMOT.Name = "lblMatchQualityAMOT"
        '
        'lblSuccessForcingAMT
        '
        Me.lblSuccessForcingAMT.AccessibleDescription = Nothing
        Me.lblSuccessForcingAMT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSuccessForcingAMT, "lblSuccessForcingAMT")
        Me.lblSuccessForcingAMT.Name = "lblSuccessForcingAMT"
        '
        'lblAggressivePointsPlayedAMT
        '
        Me.lblAggressivePointsPlayedAMT.AccessibleDescription = Nothing
        Me.lblAggressivePointsPlayedAMT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAggressivePointsPlayedAMT, "lblAggressivePointsPlayedAMT")
        Me.lblAggressivePointsPlayedAMT.Name = "lblAggressivePointsPlayedAMT"
        '
        'lblAggressiveMarginAMT
        '
        Me.lblAggressiveMarginAMT.AccessibleDescription = Nothing
        Me.lblAggressiveMarginAMT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAggressiveMarginAMT, "lblAggressiveMarginAMT")
        Me.lblAggressiveMarginAMT.Name = "lblAggressiveMarginAMT"
        '
        'lblWinningPlaysAMT
        '
        Me.lblWinningPlaysAMT.AccessibleDescription = Nothing
        Me.lblWinningPlaysAMT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinningPlaysAMT, "lblWinningPlaysAMT")
        Me.lblWinningPlaysAMT.Name = "lblWinningPlaysAMT"
        '
        'lblErrorsPressingAMT
        '
        Me.lblErrorsPressingAMT.AccessibleDescription = Nothing
        Me.lblErrorsPressingAMT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblErrorsPressingAMT, "lblErrorsPressingAMT")
        Me.lblErrorsPressingAMT.Name = "lblErrorsPressingAMT"
        '
        'lblUnforcedErrorsAMT
        '
        Me.lblUnforcedErrorsAMT.AccessibleDescription = Nothing
        Me.lblUnforcedErrorsAMT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblUnforcedErrorsAMT, "lblUnforcedErrorsAMT")
        Me.lblUnforcedErrorsAMT.Name = "lblUnforcedErrorsAMT"
        '
        'lblForcingErrorAMT
        '
        Me.lblForcingErrorAMT.AccessibleDescription = Nothing
        Me.lblForcingErrorAMT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblForcingErrorAMT, "lblForcingErrorAMT")
        Me.lblForcingErrorAMT.Name = "lblForcingErrorAMT"
        '
        'lblWinnersAMT
        '
        Me.lblWinnersAMT.AccessibleDescription = Nothing
        Me.lblWinnersAMT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinnersAMT, "lblWinnersAMT")
        Me.lblWinnersAMT.Name = "lblWinnersAMT"
        '
        'lblTotPointsWonAMT
        '
        Me.lblTotPointsWonAMT.AccessibleDescription = Nothing
        Me.lblTotPointsWonAMT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTotPointsWonAMT, "lblTotPointsWonAMT")
        Me.lblTotPointsWonAMT.Name = "lblTotPointsWonAMT"
        '
        'lblMatchQualityAM
        '
        Me.lblMatchQualityAM.AccessibleDescription = Nothing
        Me.lblMatchQualityAM.AccessibleName = Nothing
        resources.ApplyResources(Me.lblMatchQualityAM, "lblMatchQualityAM")
        Me.lblMatchQualityAM.Font = Nothing
        Me.lblMatchQualityAM.Name = "lblMatchQualityAM"
        '
        'lblSuccessForcingAMO
        '
        Me.lblSuccessForcingAMO.AccessibleDescription = Nothing
        Me.lblSuccessForcingAMO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSuccessForcingAMO, "lblSuccessForcingAMO")
        Me.lblSuccessForcingAMO.Name = "lblSuccessForcingAMO"
        '
        'lblSuccessForcingAM
        '
        Me.lblSuccessForcingAM.AccessibleDescription = Nothing
        Me.lblSuccessForcingAM.AccessibleName = Nothing
        resources.ApplyResources(Me.lblSuccessForcingAM, "lblSuccessForcingAM")
        Me.lblSuccessForcingAM.Font = Nothing
        Me.lblSuccessForcingAM.Name = "lblSuccessForcingAM"
        '
        'lblAggressivePointsPlayedAMO
        '
        Me.lblAggressivePointsPlayedAMO.AccessibleDescription = Nothing
        Me.lblAggressivePointsPlayedAMO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAggressivePointsPlayedAMO, "lblAggressivePointsPlayedAMO")
        Me.lblAggressivePointsPlayedAMO.Name = "lblAggressivePointsPlayedAMO"
        '
        'lblAggressivePointsPlayedAM
        '
        Me.lblAggressivePointsPlayedAM.AccessibleDescription = Nothing
        Me.lblAggressivePointsPlayedAM.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAggressivePointsPlayedAM, "lblAggressivePointsPlayedAM")
        Me.lblAggressivePointsPlayedAM.Font = Nothing
        Me.lblAggressivePointsPlayedAM.Name = "lblAggressivePointsPlayedAM"
        '
        'lblAggressiveMarginAMO
        '
        Me.lblAggressiveMarginAMO.AccessibleDescription = Nothing
        Me.lblAggressiveMarginAMO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAggressiveMarginAMO, "lblAggressiveMarginAMO")
        Me.lblAggressiveMarginAMO.Name = "lblAggressiveMarginAMO"
        '
        'lblAggressiveMarginAM
        '
        Me.lblAggressiveMarginAM.AccessibleDescription = Nothing
        Me.lblAggressiveMarginAM.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAggressiveMarginAM, "lblAggressiveMarginAM")
        Me.lblAggressiveMarginAM.Font = Nothing
        Me.lblAggressiveMarginAM.Name = "lblAggressiveMarginAM"
        '
        'lblWinningPlaysAMO
        '
        Me.lblWinningPlaysAMO.AccessibleDescription = Nothing
        Me.lblWinningPlaysAMO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinningPlaysAMO, "lblWinningPlaysAMO")
        Me.lblWinningPlaysAMO.Name = "lblWinningPlaysAMO"
        '
        'lblWinningPlaysAM
        '
        Me.lblWinningPlaysAM.AccessibleDescription = Nothing
        Me.lblWinningPlaysAM.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinningPlaysAM, "lblWinningPlaysAM")
        Me.lblWinningPlaysAM.Font = Nothing
        Me.lblWinningPlaysAM.Name = "lblWinningPlaysAM"
        '
        'lblErrorsPressingAMO
        '
        Me.lblErrorsPressingAMO.AccessibleDescription = Nothing
        Me.lblErrorsPressingAMO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblErrorsPressingAMO, "lblErrorsPressingAMO")
        Me.lblErrorsPressingAMO.Name = "lblErrorsPressingAMO"
        '
        'lblErrorsPressingAM
        '
        Me.lblErrorsPressingAM.AccessibleDescription = Nothing
        Me.lblErrorsPressingAM.AccessibleName = Nothing
        resources.ApplyResources(Me.lblErrorsPressingAM, "lblErrorsPressingAM")
        Me.lblErrorsPressingAM.Font = Nothing
        Me.lblErrorsPressingAM.Name = "lblErrorsPressingAM"
        '
        'lblUnforcedErrorsAMO
        '
        Me.lblUnforcedErrorsAMO.AccessibleDescription = Nothing
        Me.lblUnforcedErrorsAMO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblUnforcedErrorsAMO, "lblUnforcedErrorsAMO")
        Me.lblUnforcedErrorsAMO.Name = "lblUnforcedErrorsAMO"
        '
        'lblUnforcedErrorsAM
        '
        Me.lblUnforcedErrorsAM.AccessibleDescription = Nothing
        Me.lblUnforcedErrorsAM.AccessibleName = Nothing
        resources.ApplyResources(Me.lblUnforcedErrorsAM, "lblUnforcedErrorsAM")
        Me.lblUnforcedErrorsAM.Font = Nothing
        Me.lblUnforcedErrorsAM.Name = "lblUnforcedErrorsAM"
        '
        'lblForcingErrorAMO
        '
        Me.lblForcingErrorAMO.AccessibleDescription = Nothing
        Me.lblForcingErrorAMO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblForcingErrorAMO, "lblForcingErrorAMO")
        Me.lblForcingErrorAMO.Name = "lblForcingErrorAMO"
        '
        'lblForcingErrorAM
        '
        Me.lblForcingErrorAM.AccessibleDescription = Nothing
        Me.lblForcingErrorAM.AccessibleName = Nothing
        resources.ApplyResources(Me.lblForcingErrorAM, "lblForcingErrorAM")
        Me.lblForcingErrorAM.Font = Nothing
        Me.lblForcingErrorAM.Name = "lblForcingErrorAM"
        '
        'lblWinnersAMO
        '
        Me.lblWinnersAMO.AccessibleDescription = Nothing
        Me.lblWinnersAMO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinnersAMO, "lblWinnersAMO")
        Me.lblWinnersAMO.Name = "lblWinnersAMO"
        '
        'lblWinnersAM
        '
        Me.lblWinnersAM.AccessibleDescription = Nothing
        Me.lblWinnersAM.AccessibleName = Nothing
        resources.ApplyResources(Me.lblWinnersAM, "lblWinnersAM")
        Me.lblWinnersAM.Font = Nothing
        Me.lblWinnersAM.Name = "lblWinnersAM"
        '
        'lblTotPointsWonAMO
        '
        Me.lblTotPointsWonAMO.AccessibleDescription = Nothing
        Me.lblTotPointsWonAMO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTotPointsWonAMO, "lblTotPointsWonAMO")
        Me.lblTotPointsWonAMO.Name = "lblTotPointsWonAMO"
        '
        'lblPointWonAM
        '
        Me.lblPointWonAM.AccessibleDescription = Nothing
        Me.lblPointWonAM.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPointWonAM, "lblPointWonAM")
        Me.lblPointWonAM.Font = Nothing
        Me.lblPointWonAM.Name = "lblPointWonAM"
        '
        'frmStats
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Violet
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.pnlSetFilter)
        Me.Controls.Add(Me.pnlPlayerFilterDoubles)
        Me.Controls.Add(Me.pnlPlayerFilter)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.pnlAggressiveMarginStats)
        Me.Controls.Add(Me.lblSpacer)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.VScrollBar)
        Me.Controls.Add(Me.pnlCustomStats)
        Me.Controls.Add(Me.lblFirstServePctT)
        Me.Controls.Add(Me.lblFirstServePctO)
        Me.Controls.Add(Me.lblWinnersT)
        Me.Controls.Add(Me.lblUnforcedErrorsT)
        Me.Controls.Add(Me.lblDoubleFaultsT)
        Me.Controls.Add(Me.lblWinnersO)
        Me.Controls.Add(Me.lblUnforcedErrorsO)
        Me.Controls.Add(Me.lblDoubleFaultsO)
        Me.Controls.Add(Me.lblAcesT)
        Me.Controls.Add(Me.lblAcesO)
        Me.Controls.Add(Me.lblPointWonReceivingO)
        Me.Controls.Add(Me.lblPointWonReceivingT)
        Me.Controls.Add(Me.lblPointOnFirstServeT)
        Me.Controls.Add(Me.lblPointOnFirstServeO)
        Me.Controls.Add(Me.lblBreakPointConO)
        Me.Controls.Add(Me.lblBreakPointConT)
        Me.Controls.Add(Me.lblPointOnSecondServeO)
        Me.Controls.Add(Me.lblPointOnSecondServeT)
        Me.Controls.Add(Me.lblTotPointsWonT)
        Me.Controls.Add(Me.lblTotPointsWonO)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblWinners)
        Me.Controls.Add(Me.lblErrors)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblAces)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPlayer1)
        Me.Controls.Add(Me.lblPlayer2)
        Me.Controls.Add(Me.lblWinningNetApproachO)
        Me.Controls.Add(Me.lblWinningNetApproachT)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmStats"
        Me.pnlSetFilter.ResumeLayout(False)
        Me.pnlPlayerFilterDoubles.ResumeLayout(False)
        Me.pnlPlayerFilter.ResumeLayout(False)
        Me.pnlAggressiveMarginStats.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
