Partial Class frmTT
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtPlayerO As System.Windows.Forms.TextBox
    Friend WithEvents mnu7Point As System.Windows.Forms.MenuItem
    Friend WithEvents mnu10Point As System.Windows.Forms.MenuItem
    Friend WithEvents pnlCommentary As System.Windows.Forms.Panel
    Friend WithEvents lblCommentary As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents tmrCommentary As System.Windows.Forms.Timer
    Friend WithEvents mnuReShowCommentary As System.Windows.Forms.MenuItem
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents pnlAddCustomStat As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCancelCustomStat As System.Windows.Forms.Button
    Friend WithEvents cmdAddCustomStat As System.Windows.Forms.Button
    Friend WithEvents txtCustomStat As System.Windows.Forms.TextBox
    Friend WithEvents comCustomStat As System.Windows.Forms.ComboBox
    Friend WithEvents mnuAddCustomStat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddCommentTD As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddCommentOD As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedNotKnown As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedGame As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedGameT As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedGameO As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedGameNotKnown As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSwitch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTracking As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSwitchServer As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSummary As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSummary2 As System.Windows.Forms.MenuItem
    Friend WithEvents cxmPlayerT As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuEditProfileT As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRenameT As System.Windows.Forms.MenuItem
    Friend WithEvents cxmPlayerO As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuEditProfileO As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRenameO As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditMatchFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSettingsFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditPlayerProfile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditPlayerTProfile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditPlayerOProfile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCancelPlayerT As System.Windows.Forms.MenuItem
    Private VideoExtractFileName As String = ""
    Private GSMExtractFileName As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Me.Hide()
    End Sub
End Class
