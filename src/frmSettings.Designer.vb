<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuAddDefaults = New System.Windows.Forms.MenuItem()
        Me.mnuRestoreDefaultSettings = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuBackupSettings = New System.Windows.Forms.MenuItem()
        Me.mnuRestoreSettings = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuExitSettings = New System.Windows.Forms.MenuItem()
        Me.mnuOptions = New System.Windows.Forms.MenuItem()
        Me.mnuUseTrackingProfile = New System.Windows.Forms.MenuItem()
        Me.mnuTrackingProfileUmpire = New System.Windows.Forms.MenuItem()
        Me.mnuTrackingProfileParent = New System.Windows.Forms.MenuItem()
        Me.mnuTrackingProfilePlayer = New System.Windows.Forms.MenuItem()
        Me.mnuTrackingProfileCoach = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuTextColor = New System.Windows.Forms.MenuItem()
        Me.mnuTextWhite = New System.Windows.Forms.MenuItem()
        Me.mnuTextBlack = New System.Windows.Forms.MenuItem()
        Me.mnuLanguage = New System.Windows.Forms.MenuItem()
        Me.mnuLanguageDefault = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuLanguageEnglish = New System.Windows.Forms.MenuItem()
        Me.mnuLanguageSpanish = New System.Windows.Forms.MenuItem()
        Me.mnuLanguageFrench = New System.Windows.Forms.MenuItem()
        Me.mnuLanguageItalian = New System.Windows.Forms.MenuItem()
        Me.tabSettings = New System.Windows.Forms.TabControl()
        Me.tabTracking = New System.Windows.Forms.TabPage()
        Me.btnOK2 = New System.Windows.Forms.Button()
        Me.imgLogo2 = New System.Windows.Forms.PictureBox()
        Me.pnlProfileShotMenuDetails = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkTrackStandard = New System.Windows.Forms.CheckBox()
        Me.chkTrackServeLets = New System.Windows.Forms.CheckBox()
        Me.chkTrackReturnsInOffNet = New System.Windows.Forms.CheckBox()
        Me.chkTrackPutAway = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkTrackShotType = New System.Windows.Forms.CheckBox()
        Me.chkTrackPassingShots = New System.Windows.Forms.CheckBox()
        Me.chkTrackErrorsPressing = New System.Windows.Forms.CheckBox()
        Me.chkTrackWinnersForcingError = New System.Windows.Forms.CheckBox()
        Me.chkTrackShotsOutOffNet = New System.Windows.Forms.CheckBox()
        Me.chkTrackServeWinners = New System.Windows.Forms.CheckBox()
        Me.chkTrackVolleyedReturns = New System.Windows.Forms.CheckBox()
        Me.btnShowMenuOptions = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pnlCommentary = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkCommentaryGames = New System.Windows.Forms.CheckBox()
        Me.txtCommentaryDelay = New System.Windows.Forms.DomainUpDown()
        Me.chkCommentaryShotsPoints = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlAutoTap = New System.Windows.Forms.Panel()
        Me.txtAutoTapDelay = New System.Windows.Forms.DomainUpDown()
        Me.chkAutoTapOffServesAndReturns = New System.Windows.Forms.CheckBox()
        Me.chkAutoTapOffHold = New System.Windows.Forms.CheckBox()
        Me.chkAutoTapOffKeyShotOutcome = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlTrackServeReturns = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkTrackReturnsT = New System.Windows.Forms.CheckBox()
        Me.chkTrackReturnsO = New System.Windows.Forms.CheckBox()
        Me.tabTexts = New System.Windows.Forms.TabPage()
        Me.imgLogo1 = New System.Windows.Forms.PictureBox()
        Me.btnOK1 = New System.Windows.Forms.Button()
        Me.btnChangeColor = New System.Windows.Forms.Button()
        Me.txtOtherInfo = New System.Windows.Forms.TextBox()
        Me.txtTournament = New System.Windows.Forms.TextBox()
        Me.txtCourtSurface = New System.Windows.Forms.TextBox()
        Me.txtPlayerO = New System.Windows.Forms.TextBox()
        Me.txtPlayerT = New System.Windows.Forms.TextBox()
        Me.btnOtherInfoSave = New System.Windows.Forms.Button()
        Me.btntOtherInfoDelete = New System.Windows.Forms.Button()
        Me.comOtherInfo = New System.Windows.Forms.ComboBox()
        Me.btnTournamentSave = New System.Windows.Forms.Button()
        Me.btnTournamentDelete = New System.Windows.Forms.Button()
        Me.comTournament = New System.Windows.Forms.ComboBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btnCourtSurfaceSave = New System.Windows.Forms.Button()
        Me.btnCourtSurfaceDelete = New System.Windows.Forms.Button()
        Me.cmbCourtSurface = New System.Windows.Forms.ComboBox()
        Me.btnSaveO = New System.Windows.Forms.Button()
        Me.btnDeleteO = New System.Windows.Forms.Button()
        Me.comPlayerO = New System.Windows.Forms.ComboBox()
        Me.btnSaveT = New System.Windows.Forms.Button()
        Me.btnDeleteT = New System.Windows.Forms.Button()
        Me.comPlayerT = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tabTemplates = New System.Windows.Forms.TabPage()
        Me.btnEditPlayerProfileTemplate = New System.Windows.Forms.Button()
        Me.btnEditMatchSummaryTemplate = New System.Windows.Forms.Button()
        Me.btnOK5 = New System.Windows.Forms.Button()
        Me.imgLogo5 = New System.Windows.Forms.PictureBox()
        Me.btnCustomStatSave = New System.Windows.Forms.Button()
        Me.txtCustomStat = New System.Windows.Forms.TextBox()
        Me.btnCustomStatDelete = New System.Windows.Forms.Button()
        Me.comCustomStat = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.btnCommentDelete = New System.Windows.Forms.Button()
        Me.btnCommentSave = New System.Windows.Forms.Button()
        Me.comComment = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tabAdvanced = New System.Windows.Forms.TabPage()
        Me.txtVideoServeRollTime = New System.Windows.Forms.DomainUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCourtScreenSize = New System.Windows.Forms.Label()
        Me.chkShowSettings = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.radShowScoreBreaks = New System.Windows.Forms.RadioButton()
        Me.radShowScoreGames = New System.Windows.Forms.RadioButton()
        Me.chkSounds = New System.Windows.Forms.CheckBox()
        Me.btnGetSyncFolder = New System.Windows.Forms.Button()
        Me.comCourtWindowSize = New System.Windows.Forms.ComboBox()
        Me.imgLogo3 = New System.Windows.Forms.PictureBox()
        Me.chkDisplayShotKey = New System.Windows.Forms.CheckBox()
        Me.chkSmallBallSize = New System.Windows.Forms.CheckBox()
        Me.chkGraphicsSmoothing = New System.Windows.Forms.CheckBox()
        Me.chkShowPrompt = New System.Windows.Forms.CheckBox()
        Me.btnBrowseMatchFileFolder = New System.Windows.Forms.Button()
        Me.btnOK3 = New System.Windows.Forms.Button()
        Me.txtDirectory = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFocusHold = New System.Windows.Forms.TextBox()
        Me.tabSettings.SuspendLayout()
        Me.tabTracking.SuspendLayout()
        CType(Me.imgLogo2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProfileShotMenuDetails.SuspendLayout()
        Me.pnlCommentary.SuspendLayout()
        Me.pnlAutoTap.SuspendLayout()
        Me.pnlTrackServeReturns.SuspendLayout()
        Me.tabTexts.SuspendLayout()
        CType(Me.imgLogo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTemplates.SuspendLayout()
        CType(Me.imgLogo5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAdvanced.SuspendLayout()
        CType(Me.imgLogo3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuOptions, Me.mnuLanguage})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddDefaults, Me.mnuRestoreDefaultSettings, Me.MenuItem1, Me.mnuBackupSettings, Me.mnuRestoreSettings, Me.MenuItem3, Me.mnuExitSettings})
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        '
        'mnuAddDefaults
        '
        Me.mnuAddDefaults.Index = 0
        resources.ApplyResources(Me.mnuAddDefaults, "mnuAddDefaults")
        '
        'mnuRestoreDefaultSettings
        '
        Me.mnuRestoreDefaultSettings.Index = 1
        resources.ApplyResources(Me.mnuRestoreDefaultSettings, "mnuRestoreDefaultSettings")
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'mnuBackupSettings
        '
        Me.mnuBackupSettings.Index = 3
        resources.ApplyResources(Me.mnuBackupSettings, "mnuBackupSettings")
        '
        'mnuRestoreSettings
        '
        Me.mnuRestoreSettings.Index = 4
        resources.ApplyResources(Me.mnuRestoreSettings, "mnuRestoreSettings")
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 5
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        '
        'mnuExitSettings
        '
        Me.mnuExitSettings.Index = 6
        resources.ApplyResources(Me.mnuExitSettings, "mnuExitSettings")
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 1
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUseTrackingProfile, Me.MenuItem2, Me.mnuTextColor})
        resources.ApplyResources(Me.mnuOptions, "mnuOptions")
        '
        'mnuUseTrackingProfile
        '
        Me.mnuUseTrackingProfile.Index = 0
        Me.mnuUseTrackingProfile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTrackingProfileUmpire, Me.mnuTrackingProfileParent, Me.mnuTrackingProfilePlayer, Me.mnuTrackingProfileCoach})
        resources.ApplyResources(Me.mnuUseTrackingProfile, "mnuUseTrackingProfile")
        '
        'mnuTrackingProfileUmpire
        '
        Me.mnuTrackingProfileUmpire.Index = 0
        Me.mnuTrackingProfileUmpire.Tag = "Umpire"
        resources.ApplyResources(Me.mnuTrackingProfileUmpire, "mnuTrackingProfileUmpire")
        '
        'mnuTrackingProfileParent
        '
        Me.mnuTrackingProfileParent.Index = 1
        Me.mnuTrackingProfileParent.Tag = "Parent"
        resources.ApplyResources(Me.mnuTrackingProfileParent, "mnuTrackingProfileParent")
        '
        'mnuTrackingProfilePlayer
        '
        Me.mnuTrackingProfilePlayer.Index = 2
        Me.mnuTrackingProfilePlayer.Tag = "Player"
        resources.ApplyResources(Me.mnuTrackingProfilePlayer, "mnuTrackingProfilePlayer")
        '
        'mnuTrackingProfileCoach
        '
        Me.mnuTrackingProfileCoach.Index = 3
        Me.mnuTrackingProfileCoach.Tag = "Coach"
        resources.ApplyResources(Me.mnuTrackingProfileCoach, "mnuTrackingProfileCoach")
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'mnuTextColor
        '
        Me.mnuTextColor.Index = 2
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
        'mnuLanguage
        '
        Me.mnuLanguage.Index = 2
        Me.mnuLanguage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLanguageDefault, Me.MenuItem5, Me.mnuLanguageEnglish, Me.mnuLanguageSpanish, Me.mnuLanguageFrench, Me.mnuLanguageItalian})
        resources.ApplyResources(Me.mnuLanguage, "mnuLanguage")
        '
        'mnuLanguageDefault
        '
        Me.mnuLanguageDefault.Checked = True
        Me.mnuLanguageDefault.Index = 0
        resources.ApplyResources(Me.mnuLanguageDefault, "mnuLanguageDefault")
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        resources.ApplyResources(Me.MenuItem5, "MenuItem5")
        '
        'mnuLanguageEnglish
        '
        Me.mnuLanguageEnglish.Index = 2
        resources.ApplyResources(Me.mnuLanguageEnglish, "mnuLanguageEnglish")
        '
        'mnuLanguageSpanish
        '
        Me.mnuLanguageSpanish.Index = 3
        resources.ApplyResources(Me.mnuLanguageSpanish, "mnuLanguageSpanish")
        '
        'mnuLanguageFrench
        '
        Me.mnuLanguageFrench.Index = 4
        resources.ApplyResources(Me.mnuLanguageFrench, "mnuLanguageFrench")
        '
        'mnuLanguageItalian
        '
        Me.mnuLanguageItalian.Index = 5
        resources.ApplyResources(Me.mnuLanguageItalian, "mnuLanguageItalian")
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.tabTracking)
        Me.tabSettings.Controls.Add(Me.tabTexts)
        Me.tabSettings.Controls.Add(Me.tabTemplates)
        Me.tabSettings.Controls.Add(Me.tabAdvanced)
        resources.ApplyResources(Me.tabSettings, "tabSettings")
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.SelectedIndex = 0
        '
        'tabTracking
        '
        Me.tabTracking.Controls.Add(Me.btnOK2)
        Me.tabTracking.Controls.Add(Me.imgLogo2)
        Me.tabTracking.Controls.Add(Me.pnlProfileShotMenuDetails)
        Me.tabTracking.Controls.Add(Me.btnShowMenuOptions)
        Me.tabTracking.Controls.Add(Me.Label19)
        Me.tabTracking.Controls.Add(Me.pnlCommentary)
        Me.tabTracking.Controls.Add(Me.pnlAutoTap)
        Me.tabTracking.Controls.Add(Me.pnlTrackServeReturns)
        resources.ApplyResources(Me.tabTracking, "tabTracking")
        Me.tabTracking.Name = "tabTracking"
        Me.tabTracking.UseVisualStyleBackColor = True
        '
        'btnOK2
        '
        Me.btnOK2.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnOK2, "btnOK2")
        Me.btnOK2.Name = "btnOK2"
        Me.btnOK2.UseVisualStyleBackColor = False
        '
        'imgLogo2
        '
        resources.ApplyResources(Me.imgLogo2, "imgLogo2")
        Me.imgLogo2.Name = "imgLogo2"
        Me.imgLogo2.TabStop = False
        '
        'pnlProfileShotMenuDetails
        '
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.Label15)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.Label16)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackStandard)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackServeLets)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackReturnsInOffNet)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackPutAway)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.Label17)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.Label14)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackShotType)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackPassingShots)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackErrorsPressing)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackWinnersForcingError)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackShotsOutOffNet)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackServeWinners)
        Me.pnlProfileShotMenuDetails.Controls.Add(Me.chkTrackVolleyedReturns)
        resources.ApplyResources(Me.pnlProfileShotMenuDetails, "pnlProfileShotMenuDetails")
        Me.pnlProfileShotMenuDetails.Name = "pnlProfileShotMenuDetails"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'chkTrackStandard
        '
        resources.ApplyResources(Me.chkTrackStandard, "chkTrackStandard")
        Me.chkTrackStandard.Checked = True
        Me.chkTrackStandard.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackStandard.Name = "chkTrackStandard"
        Me.chkTrackStandard.UseVisualStyleBackColor = True
        '
        'chkTrackServeLets
        '
        resources.ApplyResources(Me.chkTrackServeLets, "chkTrackServeLets")
        Me.chkTrackServeLets.Checked = True
        Me.chkTrackServeLets.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackServeLets.Name = "chkTrackServeLets"
        Me.chkTrackServeLets.UseVisualStyleBackColor = True
        '
        'chkTrackReturnsInOffNet
        '
        resources.ApplyResources(Me.chkTrackReturnsInOffNet, "chkTrackReturnsInOffNet")
        Me.chkTrackReturnsInOffNet.Checked = True
        Me.chkTrackReturnsInOffNet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackReturnsInOffNet.Name = "chkTrackReturnsInOffNet"
        Me.chkTrackReturnsInOffNet.UseVisualStyleBackColor = True
        '
        'chkTrackPutAway
        '
        resources.ApplyResources(Me.chkTrackPutAway, "chkTrackPutAway")
        Me.chkTrackPutAway.Checked = True
        Me.chkTrackPutAway.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackPutAway.Name = "chkTrackPutAway"
        Me.chkTrackPutAway.UseVisualStyleBackColor = True
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'chkTrackShotType
        '
        resources.ApplyResources(Me.chkTrackShotType, "chkTrackShotType")
        Me.chkTrackShotType.Checked = True
        Me.chkTrackShotType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackShotType.Name = "chkTrackShotType"
        Me.chkTrackShotType.UseVisualStyleBackColor = True
        '
        'chkTrackPassingShots
        '
        resources.ApplyResources(Me.chkTrackPassingShots, "chkTrackPassingShots")
        Me.chkTrackPassingShots.Checked = True
        Me.chkTrackPassingShots.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackPassingShots.Name = "chkTrackPassingShots"
        Me.chkTrackPassingShots.UseVisualStyleBackColor = True
        '
        'chkTrackErrorsPressing
        '
        resources.ApplyResources(Me.chkTrackErrorsPressing, "chkTrackErrorsPressing")
        Me.chkTrackErrorsPressing.Checked = True
        Me.chkTrackErrorsPressing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackErrorsPressing.Name = "chkTrackErrorsPressing"
        Me.chkTrackErrorsPressing.UseVisualStyleBackColor = True
        '
        'chkTrackWinnersForcingError
        '
        resources.ApplyResources(Me.chkTrackWinnersForcingError, "chkTrackWinnersForcingError")
        Me.chkTrackWinnersForcingError.Checked = True
        Me.chkTrackWinnersForcingError.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackWinnersForcingError.Name = "chkTrackWinnersForcingError"
        Me.chkTrackWinnersForcingError.UseVisualStyleBackColor = True
        '
        'chkTrackShotsOutOffNet
        '
        resources.ApplyResources(Me.chkTrackShotsOutOffNet, "chkTrackShotsOutOffNet")
        Me.chkTrackShotsOutOffNet.Checked = True
        Me.chkTrackShotsOutOffNet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackShotsOutOffNet.Name = "chkTrackShotsOutOffNet"
        Me.chkTrackShotsOutOffNet.UseVisualStyleBackColor = True
        '
        'chkTrackServeWinners
        '
        resources.ApplyResources(Me.chkTrackServeWinners, "chkTrackServeWinners")
        Me.chkTrackServeWinners.Checked = True
        Me.chkTrackServeWinners.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackServeWinners.Name = "chkTrackServeWinners"
        Me.chkTrackServeWinners.UseVisualStyleBackColor = True
        '
        'chkTrackVolleyedReturns
        '
        resources.ApplyResources(Me.chkTrackVolleyedReturns, "chkTrackVolleyedReturns")
        Me.chkTrackVolleyedReturns.Checked = True
        Me.chkTrackVolleyedReturns.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrackVolleyedReturns.Name = "chkTrackVolleyedReturns"
        Me.chkTrackVolleyedReturns.UseVisualStyleBackColor = True
        '
        'btnShowMenuOptions
        '
        Me.btnShowMenuOptions.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnShowMenuOptions, "btnShowMenuOptions")
        Me.btnShowMenuOptions.Name = "btnShowMenuOptions"
        Me.btnShowMenuOptions.Tag = "Select Shot Options"
        Me.btnShowMenuOptions.UseVisualStyleBackColor = False
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'pnlCommentary
        '
        Me.pnlCommentary.Controls.Add(Me.Label20)
        Me.pnlCommentary.Controls.Add(Me.chkCommentaryGames)
        Me.pnlCommentary.Controls.Add(Me.txtCommentaryDelay)
        Me.pnlCommentary.Controls.Add(Me.chkCommentaryShotsPoints)
        Me.pnlCommentary.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.pnlCommentary, "pnlCommentary")
        Me.pnlCommentary.Name = "pnlCommentary"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'chkCommentaryGames
        '
        resources.ApplyResources(Me.chkCommentaryGames, "chkCommentaryGames")
        Me.chkCommentaryGames.Name = "chkCommentaryGames"
        Me.chkCommentaryGames.UseVisualStyleBackColor = True
        '
        'txtCommentaryDelay
        '
        resources.ApplyResources(Me.txtCommentaryDelay, "txtCommentaryDelay")
        Me.txtCommentaryDelay.Name = "txtCommentaryDelay"
        '
        'chkCommentaryShotsPoints
        '
        resources.ApplyResources(Me.chkCommentaryShotsPoints, "chkCommentaryShotsPoints")
        Me.chkCommentaryShotsPoints.Name = "chkCommentaryShotsPoints"
        Me.chkCommentaryShotsPoints.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'pnlAutoTap
        '
        Me.pnlAutoTap.Controls.Add(Me.txtAutoTapDelay)
        Me.pnlAutoTap.Controls.Add(Me.chkAutoTapOffServesAndReturns)
        Me.pnlAutoTap.Controls.Add(Me.chkAutoTapOffHold)
        Me.pnlAutoTap.Controls.Add(Me.chkAutoTapOffKeyShotOutcome)
        Me.pnlAutoTap.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.pnlAutoTap, "pnlAutoTap")
        Me.pnlAutoTap.Name = "pnlAutoTap"
        '
        'txtAutoTapDelay
        '
        resources.ApplyResources(Me.txtAutoTapDelay, "txtAutoTapDelay")
        Me.txtAutoTapDelay.Name = "txtAutoTapDelay"
        '
        'chkAutoTapOffServesAndReturns
        '
        resources.ApplyResources(Me.chkAutoTapOffServesAndReturns, "chkAutoTapOffServesAndReturns")
        Me.chkAutoTapOffServesAndReturns.Name = "chkAutoTapOffServesAndReturns"
        '
        'chkAutoTapOffHold
        '
        resources.ApplyResources(Me.chkAutoTapOffHold, "chkAutoTapOffHold")
        Me.chkAutoTapOffHold.Name = "chkAutoTapOffHold"
        '
        'chkAutoTapOffKeyShotOutcome
        '
        resources.ApplyResources(Me.chkAutoTapOffKeyShotOutcome, "chkAutoTapOffKeyShotOutcome")
        Me.chkAutoTapOffKeyShotOutcome.Name = "chkAutoTapOffKeyShotOutcome"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'pnlTrackServeReturns
        '
        Me.pnlTrackServeReturns.Controls.Add(Me.Label13)
        Me.pnlTrackServeReturns.Controls.Add(Me.chkTrackReturnsT)
        Me.pnlTrackServeReturns.Controls.Add(Me.chkTrackReturnsO)
        resources.ApplyResources(Me.pnlTrackServeReturns, "pnlTrackServeReturns")
        Me.pnlTrackServeReturns.Name = "pnlTrackServeReturns"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'chkTrackReturnsT
        '
        resources.ApplyResources(Me.chkTrackReturnsT, "chkTrackReturnsT")
        Me.chkTrackReturnsT.Name = "chkTrackReturnsT"
        Me.chkTrackReturnsT.UseVisualStyleBackColor = True
        '
        'chkTrackReturnsO
        '
        resources.ApplyResources(Me.chkTrackReturnsO, "chkTrackReturnsO")
        Me.chkTrackReturnsO.Name = "chkTrackReturnsO"
        Me.chkTrackReturnsO.UseVisualStyleBackColor = True
        '
        'tabTexts
        '
        Me.tabTexts.Controls.Add(Me.imgLogo1)
        Me.tabTexts.Controls.Add(Me.btnOK1)
        Me.tabTexts.Controls.Add(Me.btnChangeColor)
        Me.tabTexts.Controls.Add(Me.txtOtherInfo)
        Me.tabTexts.Controls.Add(Me.txtTournament)
        Me.tabTexts.Controls.Add(Me.txtCourtSurface)
        Me.tabTexts.Controls.Add(Me.txtPlayerO)
        Me.tabTexts.Controls.Add(Me.txtPlayerT)
        Me.tabTexts.Controls.Add(Me.btnOtherInfoSave)
        Me.tabTexts.Controls.Add(Me.btntOtherInfoDelete)
        Me.tabTexts.Controls.Add(Me.comOtherInfo)
        Me.tabTexts.Controls.Add(Me.btnTournamentSave)
        Me.tabTexts.Controls.Add(Me.btnTournamentDelete)
        Me.tabTexts.Controls.Add(Me.comTournament)
        Me.tabTexts.Controls.Add(Me.Button8)
        Me.tabTexts.Controls.Add(Me.Button9)
        Me.tabTexts.Controls.Add(Me.btnCourtSurfaceSave)
        Me.tabTexts.Controls.Add(Me.btnCourtSurfaceDelete)
        Me.tabTexts.Controls.Add(Me.cmbCourtSurface)
        Me.tabTexts.Controls.Add(Me.btnSaveO)
        Me.tabTexts.Controls.Add(Me.btnDeleteO)
        Me.tabTexts.Controls.Add(Me.comPlayerO)
        Me.tabTexts.Controls.Add(Me.btnSaveT)
        Me.tabTexts.Controls.Add(Me.btnDeleteT)
        Me.tabTexts.Controls.Add(Me.comPlayerT)
        Me.tabTexts.Controls.Add(Me.Label5)
        Me.tabTexts.Controls.Add(Me.Label4)
        Me.tabTexts.Controls.Add(Me.Label9)
        Me.tabTexts.Controls.Add(Me.Label8)
        Me.tabTexts.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.tabTexts, "tabTexts")
        Me.tabTexts.Name = "tabTexts"
        Me.tabTexts.UseVisualStyleBackColor = True
        '
        'imgLogo1
        '
        resources.ApplyResources(Me.imgLogo1, "imgLogo1")
        Me.imgLogo1.Name = "imgLogo1"
        Me.imgLogo1.TabStop = False
        '
        'btnOK1
        '
        Me.btnOK1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnOK1, "btnOK1")
        Me.btnOK1.Name = "btnOK1"
        Me.btnOK1.UseVisualStyleBackColor = False
        '
        'btnChangeColor
        '
        Me.btnChangeColor.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnChangeColor, "btnChangeColor")
        Me.btnChangeColor.Name = "btnChangeColor"
        Me.btnChangeColor.UseVisualStyleBackColor = False
        '
        'txtOtherInfo
        '
        resources.ApplyResources(Me.txtOtherInfo, "txtOtherInfo")
        Me.txtOtherInfo.Name = "txtOtherInfo"
        Me.txtOtherInfo.Tag = "cmb"
        '
        'txtTournament
        '
        resources.ApplyResources(Me.txtTournament, "txtTournament")
        Me.txtTournament.Name = "txtTournament"
        Me.txtTournament.Tag = "cmb"
        '
        'txtCourtSurface
        '
        resources.ApplyResources(Me.txtCourtSurface, "txtCourtSurface")
        Me.txtCourtSurface.Name = "txtCourtSurface"
        Me.txtCourtSurface.Tag = "cmb"
        '
        'txtPlayerO
        '
        resources.ApplyResources(Me.txtPlayerO, "txtPlayerO")
        Me.txtPlayerO.Name = "txtPlayerO"
        Me.txtPlayerO.Tag = "cmb"
        '
        'txtPlayerT
        '
        resources.ApplyResources(Me.txtPlayerT, "txtPlayerT")
        Me.txtPlayerT.Name = "txtPlayerT"
        Me.txtPlayerT.Tag = "cmb"
        '
        'btnOtherInfoSave
        '
        Me.btnOtherInfoSave.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnOtherInfoSave, "btnOtherInfoSave")
        Me.btnOtherInfoSave.Name = "btnOtherInfoSave"
        Me.btnOtherInfoSave.UseVisualStyleBackColor = False
        '
        'btntOtherInfoDelete
        '
        Me.btntOtherInfoDelete.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btntOtherInfoDelete, "btntOtherInfoDelete")
        Me.btntOtherInfoDelete.Name = "btntOtherInfoDelete"
        Me.btntOtherInfoDelete.UseVisualStyleBackColor = False
        '
        'comOtherInfo
        '
        resources.ApplyResources(Me.comOtherInfo, "comOtherInfo")
        Me.comOtherInfo.Name = "comOtherInfo"
        '
        'btnTournamentSave
        '
        Me.btnTournamentSave.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnTournamentSave, "btnTournamentSave")
        Me.btnTournamentSave.Name = "btnTournamentSave"
        Me.btnTournamentSave.UseVisualStyleBackColor = False
        '
        'btnTournamentDelete
        '
        Me.btnTournamentDelete.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnTournamentDelete, "btnTournamentDelete")
        Me.btnTournamentDelete.Name = "btnTournamentDelete"
        Me.btnTournamentDelete.UseVisualStyleBackColor = False
        '
        'comTournament
        '
        resources.ApplyResources(Me.comTournament, "comTournament")
        Me.comTournament.Name = "comTournament"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'btnCourtSurfaceSave
        '
        Me.btnCourtSurfaceSave.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnCourtSurfaceSave, "btnCourtSurfaceSave")
        Me.btnCourtSurfaceSave.Name = "btnCourtSurfaceSave"
        Me.btnCourtSurfaceSave.UseVisualStyleBackColor = False
        '
        'btnCourtSurfaceDelete
        '
        Me.btnCourtSurfaceDelete.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnCourtSurfaceDelete, "btnCourtSurfaceDelete")
        Me.btnCourtSurfaceDelete.Name = "btnCourtSurfaceDelete"
        Me.btnCourtSurfaceDelete.UseVisualStyleBackColor = False
        '
        'cmbCourtSurface
        '
        resources.ApplyResources(Me.cmbCourtSurface, "cmbCourtSurface")
        Me.cmbCourtSurface.Name = "cmbCourtSurface"
        '
        'btnSaveO
        '
        Me.btnSaveO.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnSaveO, "btnSaveO")
        Me.btnSaveO.Name = "btnSaveO"
        Me.btnSaveO.UseVisualStyleBackColor = False
        '
        'btnDeleteO
        '
        Me.btnDeleteO.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnDeleteO, "btnDeleteO")
        Me.btnDeleteO.Name = "btnDeleteO"
        Me.btnDeleteO.UseVisualStyleBackColor = False
        '
        'comPlayerO
        '
        resources.ApplyResources(Me.comPlayerO, "comPlayerO")
        Me.comPlayerO.Name = "comPlayerO"
        '
        'btnSaveT
        '
        Me.btnSaveT.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnSaveT, "btnSaveT")
        Me.btnSaveT.Name = "btnSaveT"
        Me.btnSaveT.UseVisualStyleBackColor = False
        '
        'btnDeleteT
        '
        Me.btnDeleteT.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnDeleteT, "btnDeleteT")
        Me.btnDeleteT.Name = "btnDeleteT"
        Me.btnDeleteT.UseVisualStyleBackColor = False
        '
        'comPlayerT
        '
        resources.ApplyResources(Me.comPlayerT, "comPlayerT")
        Me.comPlayerT.Name = "comPlayerT"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'tabTemplates
        '
        Me.tabTemplates.Controls.Add(Me.btnEditPlayerProfileTemplate)
        Me.tabTemplates.Controls.Add(Me.btnEditMatchSummaryTemplate)
        Me.tabTemplates.Controls.Add(Me.btnOK5)
        Me.tabTemplates.Controls.Add(Me.imgLogo5)
        Me.tabTemplates.Controls.Add(Me.btnCustomStatSave)
        Me.tabTemplates.Controls.Add(Me.txtCustomStat)
        Me.tabTemplates.Controls.Add(Me.btnCustomStatDelete)
        Me.tabTemplates.Controls.Add(Me.comCustomStat)
        Me.tabTemplates.Controls.Add(Me.Label11)
        Me.tabTemplates.Controls.Add(Me.txtComment)
        Me.tabTemplates.Controls.Add(Me.btnCommentDelete)
        Me.tabTemplates.Controls.Add(Me.btnCommentSave)
        Me.tabTemplates.Controls.Add(Me.comComment)
        Me.tabTemplates.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.tabTemplates, "tabTemplates")
        Me.tabTemplates.Name = "tabTemplates"
        Me.tabTemplates.UseVisualStyleBackColor = True
        '
        'btnEditPlayerProfileTemplate
        '
        Me.btnEditPlayerProfileTemplate.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnEditPlayerProfileTemplate, "btnEditPlayerProfileTemplate")
        Me.btnEditPlayerProfileTemplate.Name = "btnEditPlayerProfileTemplate"
        Me.btnEditPlayerProfileTemplate.UseVisualStyleBackColor = False
        '
        'btnEditMatchSummaryTemplate
        '
        Me.btnEditMatchSummaryTemplate.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnEditMatchSummaryTemplate, "btnEditMatchSummaryTemplate")
        Me.btnEditMatchSummaryTemplate.Name = "btnEditMatchSummaryTemplate"
        Me.btnEditMatchSummaryTemplate.UseVisualStyleBackColor = False
        '
        'btnOK5
        '
        Me.btnOK5.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnOK5, "btnOK5")
        Me.btnOK5.Name = "btnOK5"
        Me.btnOK5.UseVisualStyleBackColor = False
        '
        'imgLogo5
        '
        resources.ApplyResources(Me.imgLogo5, "imgLogo5")
        Me.imgLogo5.Name = "imgLogo5"
        Me.imgLogo5.TabStop = False
        '
        'btnCustomStatSave
        '
        Me.btnCustomStatSave.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnCustomStatSave, "btnCustomStatSave")
        Me.btnCustomStatSave.Name = "btnCustomStatSave"
        Me.btnCustomStatSave.UseVisualStyleBackColor = False
        '
        'txtCustomStat
        '
        Me.txtCustomStat.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtCustomStat, "txtCustomStat")
        Me.txtCustomStat.Name = "txtCustomStat"
        Me.txtCustomStat.Tag = "cmb"
        '
        'btnCustomStatDelete
        '
        Me.btnCustomStatDelete.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnCustomStatDelete, "btnCustomStatDelete")
        Me.btnCustomStatDelete.Name = "btnCustomStatDelete"
        Me.btnCustomStatDelete.UseVisualStyleBackColor = False
        '
        'comCustomStat
        '
        resources.ApplyResources(Me.comCustomStat, "comCustomStat")
        Me.comCustomStat.Name = "comCustomStat"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtComment
        '
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtComment, "txtComment")
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Tag = "cmb"
        '
        'btnCommentDelete
        '
        Me.btnCommentDelete.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnCommentDelete, "btnCommentDelete")
        Me.btnCommentDelete.Name = "btnCommentDelete"
        Me.btnCommentDelete.UseVisualStyleBackColor = False
        '
        'btnCommentSave
        '
        Me.btnCommentSave.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnCommentSave, "btnCommentSave")
        Me.btnCommentSave.Name = "btnCommentSave"
        Me.btnCommentSave.UseVisualStyleBackColor = False
        '
        'comComment
        '
        resources.ApplyResources(Me.comComment, "comComment")
        Me.comComment.Name = "comComment"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'tabAdvanced
        '
        Me.tabAdvanced.Controls.Add(Me.txtVideoServeRollTime)
        Me.tabAdvanced.Controls.Add(Me.Label10)
        Me.tabAdvanced.Controls.Add(Me.lblCourtScreenSize)
        Me.tabAdvanced.Controls.Add(Me.chkShowSettings)
        Me.tabAdvanced.Controls.Add(Me.Label18)
        Me.tabAdvanced.Controls.Add(Me.radShowScoreBreaks)
        Me.tabAdvanced.Controls.Add(Me.radShowScoreGames)
        Me.tabAdvanced.Controls.Add(Me.chkSounds)
        Me.tabAdvanced.Controls.Add(Me.btnGetSyncFolder)
        Me.tabAdvanced.Controls.Add(Me.comCourtWindowSize)
        Me.tabAdvanced.Controls.Add(Me.imgLogo3)
        Me.tabAdvanced.Controls.Add(Me.chkDisplayShotKey)
        Me.tabAdvanced.Controls.Add(Me.chkSmallBallSize)
        Me.tabAdvanced.Controls.Add(Me.chkGraphicsSmoothing)
        Me.tabAdvanced.Controls.Add(Me.chkShowPrompt)
        Me.tabAdvanced.Controls.Add(Me.btnBrowseMatchFileFolder)
        Me.tabAdvanced.Controls.Add(Me.btnOK3)
        Me.tabAdvanced.Controls.Add(Me.txtDirectory)
        Me.tabAdvanced.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.tabAdvanced, "tabAdvanced")
        Me.tabAdvanced.Name = "tabAdvanced"
        Me.tabAdvanced.UseVisualStyleBackColor = True
        '
        'txtVideoServeRollTime
        '
        resources.ApplyResources(Me.txtVideoServeRollTime, "txtVideoServeRollTime")
        Me.txtVideoServeRollTime.Name = "txtVideoServeRollTime"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'lblCourtScreenSize
        '
        resources.ApplyResources(Me.lblCourtScreenSize, "lblCourtScreenSize")
        Me.lblCourtScreenSize.Name = "lblCourtScreenSize"
        '
        'chkShowSettings
        '
        resources.ApplyResources(Me.chkShowSettings, "chkShowSettings")
        Me.chkShowSettings.Name = "chkShowSettings"
        Me.chkShowSettings.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'radShowScoreBreaks
        '
        resources.ApplyResources(Me.radShowScoreBreaks, "radShowScoreBreaks")
        Me.radShowScoreBreaks.Name = "radShowScoreBreaks"
        Me.radShowScoreBreaks.UseVisualStyleBackColor = True
        '
        'radShowScoreGames
        '
        resources.ApplyResources(Me.radShowScoreGames, "radShowScoreGames")
        Me.radShowScoreGames.Checked = True
        Me.radShowScoreGames.Name = "radShowScoreGames"
        Me.radShowScoreGames.TabStop = True
        Me.radShowScoreGames.UseVisualStyleBackColor = True
        '
        'chkSounds
        '
        resources.ApplyResources(Me.chkSounds, "chkSounds")
        Me.chkSounds.Checked = True
        Me.chkSounds.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSounds.Name = "chkSounds"
        Me.chkSounds.UseVisualStyleBackColor = True
        '
        'btnGetSyncFolder
        '
        Me.btnGetSyncFolder.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnGetSyncFolder, "btnGetSyncFolder")
        Me.btnGetSyncFolder.Name = "btnGetSyncFolder"
        Me.btnGetSyncFolder.UseVisualStyleBackColor = False
        '
        'comCourtWindowSize
        '
        Me.comCourtWindowSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comCourtWindowSize.FormattingEnabled = True
        resources.ApplyResources(Me.comCourtWindowSize, "comCourtWindowSize")
        Me.comCourtWindowSize.Name = "comCourtWindowSize"
        '
        'imgLogo3
        '
        resources.ApplyResources(Me.imgLogo3, "imgLogo3")
        Me.imgLogo3.Name = "imgLogo3"
        Me.imgLogo3.TabStop = False
        '
        'chkDisplayShotKey
        '
        resources.ApplyResources(Me.chkDisplayShotKey, "chkDisplayShotKey")
        Me.chkDisplayShotKey.Name = "chkDisplayShotKey"
        Me.chkDisplayShotKey.UseVisualStyleBackColor = True
        '
        'chkSmallBallSize
        '
        resources.ApplyResources(Me.chkSmallBallSize, "chkSmallBallSize")
        Me.chkSmallBallSize.Name = "chkSmallBallSize"
        Me.chkSmallBallSize.UseVisualStyleBackColor = True
        '
        'chkGraphicsSmoothing
        '
        resources.ApplyResources(Me.chkGraphicsSmoothing, "chkGraphicsSmoothing")
        Me.chkGraphicsSmoothing.Name = "chkGraphicsSmoothing"
        Me.chkGraphicsSmoothing.UseVisualStyleBackColor = True
        '
        'chkShowPrompt
        '
        resources.ApplyResources(Me.chkShowPrompt, "chkShowPrompt")
        Me.chkShowPrompt.Name = "chkShowPrompt"
        Me.chkShowPrompt.UseVisualStyleBackColor = True
        '
        'btnBrowseMatchFileFolder
        '
        Me.btnBrowseMatchFileFolder.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnBrowseMatchFileFolder, "btnBrowseMatchFileFolder")
        Me.btnBrowseMatchFileFolder.Name = "btnBrowseMatchFileFolder"
        Me.btnBrowseMatchFileFolder.UseVisualStyleBackColor = False
        '
        'btnOK3
        '
        Me.btnOK3.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnOK3, "btnOK3")
        Me.btnOK3.Name = "btnOK3"
        Me.btnOK3.UseVisualStyleBackColor = False
        '
        'txtDirectory
        '
        resources.ApplyResources(Me.txtDirectory, "txtDirectory")
        Me.txtDirectory.Name = "txtDirectory"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtFocusHold
        '
        resources.ApplyResources(Me.txtFocusHold, "txtFocusHold")
        Me.txtFocusHold.Name = "txtFocusHold"
        '
        'frmSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Controls.Add(Me.txtFocusHold)
        Me.Controls.Add(Me.tabSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Menu = Me.MainMenu1
        Me.Name = "frmSettings"
        Me.tabSettings.ResumeLayout(False)
        Me.tabTracking.ResumeLayout(False)
        CType(Me.imgLogo2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProfileShotMenuDetails.ResumeLayout(False)
        Me.pnlProfileShotMenuDetails.PerformLayout()
        Me.pnlCommentary.ResumeLayout(False)
        Me.pnlCommentary.PerformLayout()
        Me.pnlAutoTap.ResumeLayout(False)
        Me.pnlTrackServeReturns.ResumeLayout(False)
        Me.pnlTrackServeReturns.PerformLayout()
        Me.tabTexts.ResumeLayout(False)
        Me.tabTexts.PerformLayout()
        CType(Me.imgLogo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTemplates.ResumeLayout(False)
        Me.tabTemplates.PerformLayout()
        CType(Me.imgLogo5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAdvanced.ResumeLayout(False)
        Me.tabAdvanced.PerformLayout()
        CType(Me.imgLogo3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExitSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddDefaults As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRestoreDefaultSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBackupSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRestoreSettings As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents tabSettings As System.Windows.Forms.TabControl
    Friend WithEvents tabTexts As System.Windows.Forms.TabPage
    Friend WithEvents tabTracking As System.Windows.Forms.TabPage
    Friend WithEvents tabAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents btnChangeColor As System.Windows.Forms.Button
    Friend WithEvents txtOtherInfo As System.Windows.Forms.TextBox
    Friend WithEvents txtTournament As System.Windows.Forms.TextBox
    Friend WithEvents txtCourtSurface As System.Windows.Forms.TextBox
    Friend WithEvents txtPlayerO As System.Windows.Forms.TextBox
    Friend WithEvents txtPlayerT As System.Windows.Forms.TextBox
    Friend WithEvents btnOtherInfoSave As System.Windows.Forms.Button
    Friend WithEvents btntOtherInfoDelete As System.Windows.Forms.Button
    Friend WithEvents comOtherInfo As System.Windows.Forms.ComboBox
    Friend WithEvents btnTournamentSave As System.Windows.Forms.Button
    Friend WithEvents btnTournamentDelete As System.Windows.Forms.Button
    Friend WithEvents comTournament As System.Windows.Forms.ComboBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents btnCourtSurfaceSave As System.Windows.Forms.Button
    Friend WithEvents btnCourtSurfaceDelete As System.Windows.Forms.Button
    Friend WithEvents cmbCourtSurface As System.Windows.Forms.ComboBox
    Friend WithEvents btnSaveO As System.Windows.Forms.Button
    Friend WithEvents btnDeleteO As System.Windows.Forms.Button
    Friend WithEvents comPlayerO As System.Windows.Forms.ComboBox
    Friend WithEvents btnSaveT As System.Windows.Forms.Button
    Friend WithEvents btnDeleteT As System.Windows.Forms.Button
    Friend WithEvents comPlayerT As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents imgLogo1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK1 As System.Windows.Forms.Button
    Friend WithEvents imgLogo2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK2 As System.Windows.Forms.Button
    Friend WithEvents btnBrowseMatchFileFolder As System.Windows.Forms.Button
    Friend WithEvents txtDirectory As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents imgLogo3 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK3 As System.Windows.Forms.Button
    Friend WithEvents radShowScoreBreaks As System.Windows.Forms.RadioButton
    Friend WithEvents radShowScoreGames As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayShotKey As System.Windows.Forms.CheckBox
    Friend WithEvents chkSmallBallSize As System.Windows.Forms.CheckBox
    Friend WithEvents chkGraphicsSmoothing As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackReturnsO As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackReturnsT As System.Windows.Forms.CheckBox
    Friend WithEvents btnCustomStatSave As System.Windows.Forms.Button
    Friend WithEvents txtCustomStat As System.Windows.Forms.TextBox
    Friend WithEvents btnCustomStatDelete As System.Windows.Forms.Button
    Friend WithEvents comCustomStat As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents btnCommentDelete As System.Windows.Forms.Button
    Friend WithEvents btnCommentSave As System.Windows.Forms.Button
    Friend WithEvents comComment As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkCommentaryShotsPoints As System.Windows.Forms.CheckBox
    Friend WithEvents txtAutoTapDelay As System.Windows.Forms.DomainUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkAutoTapOffHold As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoTapOffKeyShotOutcome As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoTapOffServesAndReturns As System.Windows.Forms.CheckBox
    Friend WithEvents txtCommentaryDelay As System.Windows.Forms.DomainUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkCommentaryGames As System.Windows.Forms.CheckBox
    Friend WithEvents txtFocusHold As System.Windows.Forms.TextBox
    Friend WithEvents btnOK5 As System.Windows.Forms.Button
    Friend WithEvents imgLogo5 As System.Windows.Forms.PictureBox
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents btnEditMatchSummaryTemplate As System.Windows.Forms.Button
    Friend WithEvents btnEditPlayerProfileTemplate As System.Windows.Forms.Button
    Friend WithEvents comCourtWindowSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents pnlCommentary As System.Windows.Forms.Panel
    Friend WithEvents pnlAutoTap As System.Windows.Forms.Panel
    Friend WithEvents pnlTrackServeReturns As System.Windows.Forms.Panel
    Friend WithEvents pnlProfileShotMenuDetails As System.Windows.Forms.Panel
    Friend WithEvents chkTrackServeWinners As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackVolleyedReturns As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackShotsOutOffNet As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackShotType As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackPassingShots As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackErrorsPressing As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackWinnersForcingError As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkTrackPutAway As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackReturnsInOffNet As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackServeLets As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrackStandard As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnGetSyncFolder As System.Windows.Forms.Button
    Friend WithEvents chkSounds As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnShowMenuOptions As System.Windows.Forms.Button
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents mnuUseTrackingProfile As MenuItem
    Friend WithEvents mnuTrackingProfileUmpire As MenuItem
    Friend WithEvents mnuTrackingProfileParent As MenuItem
    Friend WithEvents mnuTrackingProfilePlayer As MenuItem
    Friend WithEvents mnuTrackingProfileCoach As MenuItem
    Friend WithEvents MenuItem2 As MenuItem
    Friend WithEvents chkShowSettings As CheckBox
    Friend WithEvents mnuTextColor As MenuItem
    Friend WithEvents mnuTextWhite As MenuItem
    Friend WithEvents mnuTextBlack As MenuItem
    Friend WithEvents lblCourtScreenSize As Label
    Friend WithEvents mnuLanguage As MenuItem
    Friend WithEvents mnuLanguageEnglish As MenuItem
    Friend WithEvents mnuLanguageFrench As MenuItem
    Friend WithEvents mnuLanguageSpanish As MenuItem
    Friend WithEvents mnuLanguageDefault As MenuItem
    Friend WithEvents MenuItem5 As MenuItem
    Friend WithEvents mnuLanguageItalian As MenuItem
    Friend WithEvents txtVideoServeRollTime As DomainUpDown
    Friend WithEvents Label10 As Label
    Friend WithEvents tabTemplates As TabPage
End Class
