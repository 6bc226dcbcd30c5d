<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmNewMatch
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblPlayerT As System.Windows.Forms.Label
    Friend WithEvents txtPlayerT As System.Windows.Forms.TextBox
    Friend WithEvents comPlayerT As System.Windows.Forms.ComboBox
    Friend WithEvents lblPlayerO As System.Windows.Forms.Label
    Friend WithEvents txtPlayerO As System.Windows.Forms.TextBox
    Friend WithEvents comPlayerO As System.Windows.Forms.ComboBox
    Friend WithEvents lblTournament As System.Windows.Forms.Label
    Friend WithEvents txtTournament As System.Windows.Forms.TextBox
    Friend WithEvents comTournament As System.Windows.Forms.ComboBox
    Friend WithEvents lblOtherInfo As System.Windows.Forms.Label
    Friend WithEvents txtOtherInfo As System.Windows.Forms.TextBox
    Friend WithEvents comOtherInfo As System.Windows.Forms.ComboBox
    Friend WithEvents lblCourtSurface As System.Windows.Forms.Label
    Friend WithEvents txtCourtSurface As System.Windows.Forms.TextBox
    Friend WithEvents cmbCourtSurface As System.Windows.Forms.ComboBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents DTPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkIndoor As System.Windows.Forms.CheckBox
    Friend WithEvents lblSetsPerMatch As System.Windows.Forms.Label
    Friend WithEvents cmbSetsPerMatch As System.Windows.Forms.ComboBox
    Friend WithEvents lblGamesPerSet As System.Windows.Forms.Label
    Friend WithEvents cmbGamesPerSet As System.Windows.Forms.ComboBox
    Friend WithEvents lblTieBreakAtGames As System.Windows.Forms.Label
    Friend WithEvents cmbTieBreakAtGames As System.Windows.Forms.ComboBox
    Friend WithEvents chkSuddenDeathDeuce As System.Windows.Forms.CheckBox
    Friend WithEvents lblLastSetFormat As System.Windows.Forms.Label
    Friend WithEvents cmbLastSetFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblSetScore As System.Windows.Forms.Label
    Friend WithEvents lblSetT As System.Windows.Forms.Label
    Friend WithEvents lblSetO As System.Windows.Forms.Label
    Friend WithEvents txtSetT1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetT2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetT3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetT4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetT5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetO1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetO2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetO3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetO4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetO5 As System.Windows.Forms.TextBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBW As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomLarge As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomFullScreen As System.Windows.Forms.MenuItem
    Friend WithEvents tmrDelay As System.Windows.Forms.Timer
    Friend WithEvents tmrCheckForFile As System.Windows.Forms.Timer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewMatch))
        Me.lblPlayerT = New System.Windows.Forms.Label
        Me.txtPlayerT = New System.Windows.Forms.TextBox
        Me.comPlayerT = New System.Windows.Forms.ComboBox
        Me.lblPlayerO = New System.Windows.Forms.Label
        Me.txtPlayerO = New System.Windows.Forms.TextBox
        Me.comPlayerO = New System.Windows.Forms.ComboBox
        Me.lblTournament = New System.Windows.Forms.Label
        Me.txtTournament = New System.Windows.Forms.TextBox
        Me.comTournament = New System.Windows.Forms.ComboBox
        Me.lblOtherInfo = New System.Windows.Forms.Label
        Me.txtOtherInfo = New System.Windows.Forms.TextBox
        Me.comOtherInfo = New System.Windows.Forms.ComboBox
        Me.lblCourtSurface = New System.Windows.Forms.Label
        Me.txtCourtSurface = New System.Windows.Forms.TextBox
        Me.cmbCourtSurface = New System.Windows.Forms.ComboBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.DTPicker = New System.Windows.Forms.DateTimePicker
        Me.chkIndoor = New System.Windows.Forms.CheckBox
        Me.lblSetsPerMatch = New System.Windows.Forms.Label
        Me.cmbSetsPerMatch = New System.Windows.Forms.ComboBox
        Me.lblGamesPerSet = New System.Windows.Forms.Label
        Me.cmbGamesPerSet = New System.Windows.Forms.ComboBox
        Me.lblTieBreakAtGames = New System.Windows.Forms.Label
        Me.cmbTieBreakAtGames = New System.Windows.Forms.ComboBox
        Me.chkSuddenDeathDeuce = New System.Windows.Forms.CheckBox
        Me.lblLastSetFormat = New System.Windows.Forms.Label
        Me.cmbLastSetFormat = New System.Windows.Forms.ComboBox
        Me.lblSetScore = New System.Windows.Forms.Label
        Me.lblSetT = New System.Windows.Forms.Label
        Me.lblSetO = New System.Windows.Forms.Label
        Me.txtSetT1 = New System.Windows.Forms.TextBox
        Me.txtSetT2 = New System.Windows.Forms.TextBox
        Me.txtSetT3 = New System.Windows.Forms.TextBox
        Me.txtSetT4 = New System.Windows.Forms.TextBox
        Me.txtSetT5 = New System.Windows.Forms.TextBox
        Me.txtSetO1 = New System.Windows.Forms.TextBox
        Me.txtSetO2 = New System.Windows.Forms.TextBox
        Me.txtSetO3 = New System.Windows.Forms.TextBox
        Me.txtSetO4 = New System.Windows.Forms.TextBox
        Me.txtSetO5 = New System.Windows.Forms.TextBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuZoom = New System.Windows.Forms.MenuItem
        Me.mnuBW = New System.Windows.Forms.MenuItem
        Me.mnuSettings = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuZoomSmall = New System.Windows.Forms.MenuItem
        Me.mnuZoomMedium = New System.Windows.Forms.MenuItem
        Me.mnuZoomLarge = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuZoomFullScreen = New System.Windows.Forms.MenuItem
        Me.tmrDelay = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCheckForFile = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblPlayerT
        '
        resources.ApplyResources(Me.lblPlayerT, "lblPlayerT")
        Me.lblPlayerT.Name = "lblPlayerT"
        '
        'txtPlayerT
        '
        resources.ApplyResources(Me.txtPlayerT, "txtPlayerT")
        Me.txtPlayerT.Name = "txtPlayerT"
        '
        'comPlayerT
        '
        resources.ApplyResources(Me.comPlayerT, "comPlayerT")
        Me.comPlayerT.Name = "comPlayerT"
        '
        'lblPlayerO
        '
        resources.ApplyResources(Me.lblPlayerO, "lblPlayerO")
        Me.lblPlayerO.Name = "lblPlayerO"
        '
        'txtPlayerO
        '
        resources.ApplyResources(Me.txtPlayerO, "txtPlayerO")
        Me.txtPlayerO.Name = "txtPlayerO"
        '
        'comPlayerO
        '
        resources.ApplyResources(Me.comPlayerO, "comPlayerO")
        Me.comPlayerO.Name = "comPlayerO"
        '
        'lblTournament
        '
        resources.ApplyResources(Me.lblTournament, "lblTournament")
        Me.lblTournament.Name = "lblTournament"
        '
        'txtTournament
        '
        resources.ApplyResources(Me.txtTournament, "txtTournament")
        Me.txtTournament.Name = "txtTournament"
        '
        'comTournament
        '
        resources.ApplyResources(Me.comTournament, "comTournament")
        Me.comTournament.Name = "comTournament"
        '
        'lblOtherInfo
        '
        resources.ApplyResources(Me.lblOtherInfo, "lblOtherInfo")
        Me.lblOtherInfo.Name = "lblOtherInfo"
        '
        'txtOtherInfo
        '
        resources.ApplyResources(Me.txtOtherInfo, "txtOtherInfo")
        Me.txtOtherInfo.Name = "txtOtherInfo"
        '
        'comOtherInfo
        '
        resources.ApplyResources(Me.comOtherInfo, "comOtherInfo")
        Me.comOtherInfo.Name = "comOtherInfo"
        '
        'lblCourtSurface
        '
        resources.ApplyResources(Me.lblCourtSurface, "lblCourtSurface")
        Me.lblCourtSurface.Name = "lblCourtSurface"
        '
        'txtCourtSurface
        '
        resources.ApplyResources(Me.txtCourtSurface, "txtCourtSurface")
        Me.txtCourtSurface.Name = "txtCourtSurface"
        '
        'cmbCourtSurface
        '
        resources.ApplyResources(Me.cmbCourtSurface, "cmbCourtSurface")
        Me.cmbCourtSurface.Name = "cmbCourtSurface"
        '
        'lblDate
        '
        resources.ApplyResources(Me.lblDate, "lblDate")
        Me.lblDate.Name = "lblDate"
        '
        'DTPicker
        '
        Me.DTPicker.CustomFormat = "dd-MMM-yyyy"
        Me.DTPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        resources.ApplyResources(Me.DTPicker, "DTPicker")
        Me.DTPicker.Name = "DTPicker"
        '
        'chkIndoor
        '
        resources.ApplyResources(Me.chkIndoor, "chkIndoor")
        Me.chkIndoor.Name = "chkIndoor"
        '
        'lblSetsPerMatch
        '
        resources.ApplyResources(Me.lblSetsPerMatch, "lblSetsPerMatch")
        Me.lblSetsPerMatch.Name = "lblSetsPerMatch"
        '
        'cmbSetsPerMatch
        '
        Me.cmbSetsPerMatch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSetsPerMatch.Items.AddRange(New Object() {"1", "3", "5"})
        resources.ApplyResources(Me.cmbSetsPerMatch, "cmbSetsPerMatch")
        Me.cmbSetsPerMatch.Name = "cmbSetsPerMatch"
        '
        'lblGamesPerSet
        '
        resources.ApplyResources(Me.lblGamesPerSet, "lblGamesPerSet")
        Me.lblGamesPerSet.Name = "lblGamesPerSet"
        '
        'cmbGamesPerSet
        '
        Me.cmbGamesPerSet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGamesPerSet.Items.AddRange(New Object() {"4", "6", "8", "10"})
        resources.ApplyResources(Me.cmbGamesPerSet, "cmbGamesPerSet")
        Me.cmbGamesPerSet.Name = "cmbGamesPerSet"
        '
        'lblTieBreakAtGames
        '
        resources.ApplyResources(Me.lblTieBreakAtGames, "lblTieBreakAtGames")
        Me.lblTieBreakAtGames.Name = "lblTieBreakAtGames"
        '
        'cmbTieBreakAtGames
        '
        Me.cmbTieBreakAtGames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTieBreakAtGames.Items.AddRange(New Object() {"3", "4", "5", "6", "8", "10", "12"})
        resources.ApplyResources(Me.cmbTieBreakAtGames, "cmbTieBreakAtGames")
        Me.cmbTieBreakAtGames.Name = "cmbTieBreakAtGames"
        '
        'chkSuddenDeathDeuce
        '
        resources.ApplyResources(Me.chkSuddenDeathDeuce, "chkSuddenDeathDeuce")
        Me.chkSuddenDeathDeuce.Name = "chkSuddenDeathDeuce"
        '
        'lblLastSetFormat
        '
        resources.ApplyResources(Me.lblLastSetFormat, "lblLastSetFormat")
        Me.lblLastSetFormat.Name = "lblLastSetFormat"
        '
        'cmbLastSetFormat
        '
        Me.cmbLastSetFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLastSetFormat.Items.AddRange(New Object() {"Tie-Break", "Long Set", "7-Only", "10-Only", "10-Champions"})
        resources.ApplyResources(Me.cmbLastSetFormat, "cmbLastSetFormat")
        Me.cmbLastSetFormat.Name = "cmbLastSetFormat"
        '
        'lblSetScore
        '
        resources.ApplyResources(Me.lblSetScore, "lblSetScore")
        Me.lblSetScore.Name = "lblSetScore"
        '
        'lblSetT
        '
        resources.ApplyResources(Me.lblSetT, "lblSetT")
        Me.lblSetT.Name = "lblSetT"
        '
        'lblSetO
        '
        resources.ApplyResources(Me.lblSetO, "lblSetO")
        Me.lblSetO.Name = "lblSetO"
        '
        'txtSetT1
        '
        resources.ApplyResources(Me.txtSetT1, "txtSetT1")
        Me.txtSetT1.Name = "txtSetT1"
        '
        'txtSetT2
        '
        resources.ApplyResources(Me.txtSetT2, "txtSetT2")
        Me.txtSetT2.Name = "txtSetT2"
        '
        'txtSetT3
        '
        resources.ApplyResources(Me.txtSetT3, "txtSetT3")
        Me.txtSetT3.Name = "txtSetT3"
        '
        'txtSetT4
        '
        resources.ApplyResources(Me.txtSetT4, "txtSetT4")
        Me.txtSetT4.Name = "txtSetT4"
        '
        'txtSetT5
        '
        resources.ApplyResources(Me.txtSetT5, "txtSetT5")
        Me.txtSetT5.Name = "txtSetT5"
        '
        'txtSetO1
        '
        resources.ApplyResources(Me.txtSetO1, "txtSetO1")
        Me.txtSetO1.Name = "txtSetO1"
        '
        'txtSetO2
        '
        resources.ApplyResources(Me.txtSetO2, "txtSetO2")
        Me.txtSetO2.Name = "txtSetO2"
        '
        'txtSetO3
        '
        resources.ApplyResources(Me.txtSetO3, "txtSetO3")
        Me.txtSetO3.Name = "txtSetO3"
        '
        'txtSetO4
        '
        resources.ApplyResources(Me.txtSetO4, "txtSetO4")
        Me.txtSetO4.Name = "txtSetO4"
        '
        'txtSetO5
        '
        resources.ApplyResources(Me.txtSetO5, "txtSetO5")
        Me.txtSetO5.Name = "txtSetO5"
        '
        'btnStart
        '
        resources.ApplyResources(Me.btnStart, "btnStart")
        Me.btnStart.Name = "btnStart"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuZoom})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSettings, Me.MenuItem1, Me.mnuExit})
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        '
        'mnuSettings
        '
        Me.mnuSettings.Index = 0
        resources.ApplyResources(Me.mnuSettings, "mnuSettings")
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        '
        'mnuExit
        '
        Me.mnuExit.Index = 2
        resources.ApplyResources(Me.mnuExit, "mnuExit")
        '
        'mnuZoom
        '
        Me.mnuZoom.Index = 1
        Me.mnuZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuZoomSmall, Me.mnuZoomMedium, Me.mnuZoomLarge, Me.MenuItem2, Me.mnuZoomFullScreen, Me.mnuBW})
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
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        '
        'mnuZoomFullScreen
        '
        Me.mnuZoomFullScreen.Index = 4
        resources.ApplyResources(Me.mnuZoomFullScreen, "mnuZoomFullScreen")
        '
        'mnuBW
        '
        Me.mnuBW.Index = 5
        resources.ApplyResources(Me.mnuBW, "mnuBW")
        '
        'tmrDelay
        '
        Me.tmrDelay.Interval = 350
        '
        'tmrCheckForFile
        '
        Me.tmrCheckForFile.Interval = 500
        '
        'frmNewMatch
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.lblPlayerT)
        Me.Controls.Add(Me.txtPlayerT)
        Me.Controls.Add(Me.comPlayerT)
        Me.Controls.Add(Me.lblPlayerO)
        Me.Controls.Add(Me.txtPlayerO)
        Me.Controls.Add(Me.comPlayerO)
        Me.Controls.Add(Me.lblTournament)
        Me.Controls.Add(Me.txtTournament)
        Me.Controls.Add(Me.comTournament)
        Me.Controls.Add(Me.lblOtherInfo)
        Me.Controls.Add(Me.txtOtherInfo)
        Me.Controls.Add(Me.comOtherInfo)
        Me.Controls.Add(Me.lblCourtSurface)
        Me.Controls.Add(Me.txtCourtSurface)
        Me.Controls.Add(Me.cmbCourtSurface)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.DTPicker)
        Me.Controls.Add(Me.chkIndoor)
        Me.Controls.Add(Me.lblSetsPerMatch)
        Me.Controls.Add(Me.cmbSetsPerMatch)
        Me.Controls.Add(Me.lblGamesPerSet)
        Me.Controls.Add(Me.cmbGamesPerSet)
        Me.Controls.Add(Me.lblTieBreakAtGames)
        Me.Controls.Add(Me.cmbTieBreakAtGames)
        Me.Controls.Add(Me.chkSuddenDeathDeuce)
        Me.Controls.Add(Me.lblLastSetFormat)
        Me.Controls.Add(Me.cmbLastSetFormat)
        Me.Controls.Add(Me.lblSetScore)
        Me.Controls.Add(Me.lblSetT)
        Me.Controls.Add(Me.lblSetO)
        Me.Controls.Add(Me.txtSetT1)
        Me.Controls.Add(Me.txtSetT2)
        Me.Controls.Add(Me.txtSetT3)
        Me.Controls.Add(Me.txtSetT4)
        Me.Controls.Add(Me.txtSetT5)
        Me.Controls.Add(Me.txtSetO1)
        Me.Controls.Add(Me.txtSetO2)
        Me.Controls.Add(Me.txtSetO3)
        Me.Controls.Add(Me.txtSetO4)
        Me.Controls.Add(Me.txtSetO5)
        Me.Controls.Add(Me.btnStart)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmNewMatch"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
