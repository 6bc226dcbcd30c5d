Partial Class frmReport
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents mnuAddShotDiag As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddStats As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddMatchChart As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddScore As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents mnuSaveLayout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLoadLayout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewLayout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveLayoutAs As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents mnuPrintPage As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeletLayout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSetAsDefault As System.Windows.Forms.MenuItem
    Friend WithEvents mnuColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFullColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuColorCourts As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMinimalColor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAlignToGrid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowGrid As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGridSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLarge As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddFreeText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPageSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowMargins As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnlock As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeperator2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeperator3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeperator1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeperator4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintPreviewPage As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddShotKey As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSmallBallSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLineGraphicsSmoothing As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddSummary As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddPlayerProfileText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddPlayerTProfileText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddPlayerOProfileText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPreviousPage As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNextPage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReport))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuNewLayout = New System.Windows.Forms.MenuItem()
        Me.mnuLoadLayout = New System.Windows.Forms.MenuItem()
        Me.mnuSaveLayout = New System.Windows.Forms.MenuItem()
        Me.mnuSaveLayoutAs = New System.Windows.Forms.MenuItem()
        Me.mnuDeletLayout = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuSetAsDefault = New System.Windows.Forms.MenuItem()
        Me.mnuSeperator2 = New System.Windows.Forms.MenuItem()
        Me.mnuPageSetup = New System.Windows.Forms.MenuItem()
        Me.mnuPrintPreviewPage = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuPrintPage = New System.Windows.Forms.MenuItem()
        Me.mnuPrintReport = New System.Windows.Forms.MenuItem()
        Me.mnuSeperator3 = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.mnuView = New System.Windows.Forms.MenuItem()
        Me.mnuEdit = New System.Windows.Forms.MenuItem()
        Me.mnuAddScore = New System.Windows.Forms.MenuItem()
        Me.mnuAddStats = New System.Windows.Forms.MenuItem()
        Me.mnuAddShotDiag = New System.Windows.Forms.MenuItem()
        Me.mnuAddMatchChart = New System.Windows.Forms.MenuItem()
        Me.mnuAddSummary = New System.Windows.Forms.MenuItem()
        Me.mnuAddPlayerProfileText = New System.Windows.Forms.MenuItem()
        Me.mnuAddPlayerTProfileText = New System.Windows.Forms.MenuItem()
        Me.mnuAddPlayerOProfileText = New System.Windows.Forms.MenuItem()
        Me.mnuAddShotKey = New System.Windows.Forms.MenuItem()
        Me.mnuAddFreeText = New System.Windows.Forms.MenuItem()
        Me.mnuSeperator1 = New System.Windows.Forms.MenuItem()
        Me.mnuUnlock = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuAlignToGrid = New System.Windows.Forms.MenuItem()
        Me.mnuShowGrid = New System.Windows.Forms.MenuItem()
        Me.mnuGridSize = New System.Windows.Forms.MenuItem()
        Me.mnuSmall = New System.Windows.Forms.MenuItem()
        Me.mnuLarge = New System.Windows.Forms.MenuItem()
        Me.mnuSeperator4 = New System.Windows.Forms.MenuItem()
        Me.mnuShowMargins = New System.Windows.Forms.MenuItem()
        Me.mnuColor = New System.Windows.Forms.MenuItem()
        Me.mnuFullColor = New System.Windows.Forms.MenuItem()
        Me.mnuColorCourts = New System.Windows.Forms.MenuItem()
        Me.mnuMinimalColor = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuSmallBallSize = New System.Windows.Forms.MenuItem()
        Me.mnuLineGraphicsSmoothing = New System.Windows.Forms.MenuItem()
        Me.mnuPreviousPage = New System.Windows.Forms.MenuItem()
        Me.mnuNextPage = New System.Windows.Forms.MenuItem()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuView, Me.mnuEdit, Me.mnuColor, Me.mnuPreviousPage, Me.mnuNextPage})
        resources.ApplyResources(Me.MainMenu1, "MainMenu1")
        '
        'mnuFile
        '
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewLayout, Me.mnuLoadLayout, Me.mnuSaveLayout, Me.mnuSaveLayoutAs, Me.mnuDeletLayout, Me.MenuItem3, Me.mnuSetAsDefault, Me.mnuSeperator2, Me.mnuPageSetup, Me.mnuPrintPreviewPage, Me.mnuPrint, Me.mnuSeperator3, Me.mnuExit})
        '
        'mnuNewLayout
        '
        resources.ApplyResources(Me.mnuNewLayout, "mnuNewLayout")
        Me.mnuNewLayout.Index = 0
        '
        'mnuLoadLayout
        '
        resources.ApplyResources(Me.mnuLoadLayout, "mnuLoadLayout")
        Me.mnuLoadLayout.Index = 1
        '
        'mnuSaveLayout
        '
        resources.ApplyResources(Me.mnuSaveLayout, "mnuSaveLayout")
        Me.mnuSaveLayout.Index = 2
        '
        'mnuSaveLayoutAs
        '
        resources.ApplyResources(Me.mnuSaveLayoutAs, "mnuSaveLayoutAs")
        Me.mnuSaveLayoutAs.Index = 3
        '
        'mnuDeletLayout
        '
        resources.ApplyResources(Me.mnuDeletLayout, "mnuDeletLayout")
        Me.mnuDeletLayout.Index = 4
        '
        'MenuItem3
        '
        resources.ApplyResources(Me.MenuItem3, "MenuItem3")
        Me.MenuItem3.Index = 5
        '
        'mnuSetAsDefault
        '
        resources.ApplyResources(Me.mnuSetAsDefault, "mnuSetAsDefault")
        Me.mnuSetAsDefault.Index = 6
        '
        'mnuSeperator2
        '
        resources.ApplyResources(Me.mnuSeperator2, "mnuSeperator2")
        Me.mnuSeperator2.Index = 7
        '
        'mnuPageSetup
        '
        resources.ApplyResources(Me.mnuPageSetup, "mnuPageSetup")
        Me.mnuPageSetup.Index = 8
        '
        'mnuPrintPreviewPage
        '
        resources.ApplyResources(Me.mnuPrintPreviewPage, "mnuPrintPreviewPage")
        Me.mnuPrintPreviewPage.Index = 9
        '
        'mnuPrint
        '
        resources.ApplyResources(Me.mnuPrint, "mnuPrint")
        Me.mnuPrint.Index = 10
        Me.mnuPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrintPage, Me.mnuPrintReport})
        '
        'mnuPrintPage
        '
        resources.ApplyResources(Me.mnuPrintPage, "mnuPrintPage")
        Me.mnuPrintPage.Index = 0
        '
        'mnuPrintReport
        '
        resources.ApplyResources(Me.mnuPrintReport, "mnuPrintReport")
        Me.mnuPrintReport.Index = 1
        '
        'mnuSeperator3
        '
        resources.ApplyResources(Me.mnuSeperator3, "mnuSeperator3")
        Me.mnuSeperator3.Index = 11
        '
        'mnuExit
        '
        resources.ApplyResources(Me.mnuExit, "mnuExit")
        Me.mnuExit.Index = 12
        '
        'mnuView
        '
        resources.ApplyResources(Me.mnuView, "mnuView")
        Me.mnuView.Index = 1
        '
        'mnuEdit
        '
        resources.ApplyResources(Me.mnuEdit, "mnuEdit")
        Me.mnuEdit.Index = 2
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddScore, Me.mnuAddStats, Me.mnuAddShotDiag, Me.mnuAddMatchChart, Me.mnuAddSummary, Me.mnuAddPlayerProfileText, Me.mnuAddShotKey, Me.mnuAddFreeText, Me.mnuSeperator1, Me.mnuUnlock, Me.MenuItem1, Me.mnuAlignToGrid, Me.mnuShowGrid, Me.mnuGridSize, Me.mnuSeperator4, Me.mnuShowMargins})
        '
        'mnuAddScore
        '
        resources.ApplyResources(Me.mnuAddScore, "mnuAddScore")
        Me.mnuAddScore.Index = 0
        '
        'mnuAddStats
        '
        resources.ApplyResources(Me.mnuAddStats, "mnuAddStats")
        Me.mnuAddStats.Index = 1
        '
        'mnuAddShotDiag
        '
        resources.ApplyResources(Me.mnuAddShotDiag, "mnuAddShotDiag")
        Me.mnuAddShotDiag.Index = 2
        '
        'mnuAddMatchChart
        '
        resources.ApplyResources(Me.mnuAddMatchChart, "mnuAddMatchChart")
        Me.mnuAddMatchChart.Index = 3
        '
        'mnuAddSummary
        '
        resources.ApplyResources(Me.mnuAddSummary, "mnuAddSummary")
        Me.mnuAddSummary.Index = 4
        '
        'mnuAddPlayerProfileText
        '
        resources.ApplyResources(Me.mnuAddPlayerProfileText, "mnuAddPlayerProfileText")
        Me.mnuAddPlayerProfileText.Index = 5
        Me.mnuAddPlayerProfileText.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAddPlayerTProfileText, Me.mnuAddPlayerOProfileText})
        '
        'mnuAddPlayerTProfileText
        '
        resources.ApplyResources(Me.mnuAddPlayerTProfileText, "mnuAddPlayerTProfileText")
        Me.mnuAddPlayerTProfileText.Index = 0
        '
        'mnuAddPlayerOProfileText
        '
        resources.ApplyResources(Me.mnuAddPlayerOProfileText, "mnuAddPlayerOProfileText")
        Me.mnuAddPlayerOProfileText.Index = 1
        '
        'mnuAddShotKey
        '
        resources.ApplyResources(Me.mnuAddShotKey, "mnuAddShotKey")
        Me.mnuAddShotKey.Index = 6
        '
        'mnuAddFreeText
        '
        resources.ApplyResources(Me.mnuAddFreeText, "mnuAddFreeText")
        Me.mnuAddFreeText.Index = 7
        '
        'mnuSeperator1
        '
        resources.ApplyResources(Me.mnuSeperator1, "mnuSeperator1")
        Me.mnuSeperator1.Index = 8
        '
        'mnuUnlock
        '
        resources.ApplyResources(Me.mnuUnlock, "mnuUnlock")
        Me.mnuUnlock.Index = 9
        '
        'MenuItem1
        '
        resources.ApplyResources(Me.MenuItem1, "MenuItem1")
        Me.MenuItem1.Index = 10
        '
        'mnuAlignToGrid
        '
        Me.mnuAlignToGrid.Checked = True
        resources.ApplyResources(Me.mnuAlignToGrid, "mnuAlignToGrid")
        Me.mnuAlignToGrid.Index = 11
        Me.mnuAlignToGrid.Tag = "Align To Grid"
        '
        'mnuShowGrid
        '
        resources.ApplyResources(Me.mnuShowGrid, "mnuShowGrid")
        Me.mnuShowGrid.Index = 12
        Me.mnuShowGrid.Tag = "Show Grid"
        '
        'mnuGridSize
        '
        resources.ApplyResources(Me.mnuGridSize, "mnuGridSize")
        Me.mnuGridSize.Index = 13
        Me.mnuGridSize.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuSmall, Me.mnuLarge})
        '
        'mnuSmall
        '
        resources.ApplyResources(Me.mnuSmall, "mnuSmall")
        Me.mnuSmall.Index = 0
        Me.mnuSmall.Tag = "Small"
        '
        'mnuLarge
        '
        Me.mnuLarge.Checked = True
        resources.ApplyResources(Me.mnuLarge, "mnuLarge")
        Me.mnuLarge.Index = 1
        Me.mnuLarge.Tag = "Large"
        '
        'mnuSeperator4
        '
        resources.ApplyResources(Me.mnuSeperator4, "mnuSeperator4")
        Me.mnuSeperator4.Index = 14
        '
        'mnuShowMargins
        '
        Me.mnuShowMargins.Checked = True
        resources.ApplyResources(Me.mnuShowMargins, "mnuShowMargins")
        Me.mnuShowMargins.Index = 15
        Me.mnuShowMargins.Tag = "Show Margins"
        '
        'mnuColor
        '
        resources.ApplyResources(Me.mnuColor, "mnuColor")
        Me.mnuColor.Index = 3
        Me.mnuColor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFullColor, Me.mnuColorCourts, Me.mnuMinimalColor, Me.MenuItem2, Me.mnuSmallBallSize, Me.mnuLineGraphicsSmoothing})
        '
        'mnuFullColor
        '
        resources.ApplyResources(Me.mnuFullColor, "mnuFullColor")
        Me.mnuFullColor.Index = 0
        Me.mnuFullColor.Tag = "Full Color"
        '
        'mnuColorCourts
        '
        Me.mnuColorCourts.Checked = True
        resources.ApplyResources(Me.mnuColorCourts, "mnuColorCourts")
        Me.mnuColorCourts.Index = 1
        Me.mnuColorCourts.Tag = "Color Courts"
        '
        'mnuMinimalColor
        '
        resources.ApplyResources(Me.mnuMinimalColor, "mnuMinimalColor")
        Me.mnuMinimalColor.Index = 2
        Me.mnuMinimalColor.Tag = "Minimal Color"
        '
        'MenuItem2
        '
        resources.ApplyResources(Me.MenuItem2, "MenuItem2")
        Me.MenuItem2.Index = 3
        '
        'mnuSmallBallSize
        '
        resources.ApplyResources(Me.mnuSmallBallSize, "mnuSmallBallSize")
        Me.mnuSmallBallSize.Index = 4
        Me.mnuSmallBallSize.Tag = "Small Ball Size"
        '
        'mnuLineGraphicsSmoothing
        '
        resources.ApplyResources(Me.mnuLineGraphicsSmoothing, "mnuLineGraphicsSmoothing")
        Me.mnuLineGraphicsSmoothing.Index = 5
        Me.mnuLineGraphicsSmoothing.Tag = "Line Graphics Smoothing"
        '
        'mnuPreviousPage
        '
        resources.ApplyResources(Me.mnuPreviousPage, "mnuPreviousPage")
        Me.mnuPreviousPage.Index = 4
        '
        'mnuNextPage
        '
        resources.ApplyResources(Me.mnuNextPage, "mnuNextPage")
        Me.mnuNextPage.Index = 5
        '
        'StatusBar1
        '
        Me.StatusBar1.AccessibleDescription = Nothing
        Me.StatusBar1.AccessibleName = Nothing
        resources.ApplyResources(Me.StatusBar1, "StatusBar1")
        Me.StatusBar1.BackgroundImage = Nothing
        Me.StatusBar1.Font = Nothing
        Me.StatusBar1.Name = "StatusBar1"
        '
        'frmReport
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.StatusBar1)
        Me.Font = Nothing
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frmReport"
        Me.ResumeLayout(False)

    End Sub

End Class
