Partial Class frmTT
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuEnd6 As System.Windows.Forms.MenuItem
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents lblFirstServePctO As System.Windows.Forms.Label
    Friend WithEvents lblFirstServePctT As System.Windows.Forms.Label
    Friend WithEvents lblAcesO As System.Windows.Forms.Label
    Friend WithEvents lblAcesT As System.Windows.Forms.Label
    Friend WithEvents lblPointWonT As System.Windows.Forms.Label
	Friend WithEvents lblDoubleFaultsO As System.Windows.Forms.Label
    Friend WithEvents lblUnforcedErrorsO As System.Windows.Forms.Label
    Friend WithEvents lblWinnersO As System.Windows.Forms.Label
    Friend WithEvents lblTotPointsWonO As System.Windows.Forms.Label
    Friend WithEvents lblDoubleFaultsT As System.Windows.Forms.Label
    Friend WithEvents lblUnforcedErrorsT As System.Windows.Forms.Label
    Friend WithEvents lblWinnersT As System.Windows.Forms.Label
    Friend WithEvents lblTotPointsWonT As System.Windows.Forms.Label
    Friend WithEvents mnuChangeServer As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUndo As System.Windows.Forms.MenuItem
	Friend WithEvents mnuEarlyEnd As System.Windows.Forms.MenuItem
	Friend WithEvents mnuGraph As System.Windows.Forms.MenuItem
	Friend WithEvents cxmAddComment As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuAddCommentT As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAddCommentO As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSettings As System.Windows.Forms.MenuItem
	Friend WithEvents mnuStartTieBreak As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScoreOnly As MenuItem
    Friend WithEvents mnuCancel As MenuItem
    Friend WithEvents Ball As PictureBox
    Friend WithEvents cxmAnalyse As ContextMenu
    Friend WithEvents mnuShotsT2 As MenuItem
    Friend WithEvents mnuGraph2 As MenuItem
    Friend WithEvents mnuStats2 As MenuItem
    Friend WithEvents mnuDeleteMatch As MenuItem
    Friend WithEvents mnuPrint As MenuItem
    Friend WithEvents lblMatchDate As Label
    Friend WithEvents mnuNewWindow As MenuItem
    Friend WithEvents mnuNewWindowSame As MenuItem
    Friend WithEvents mnuChangeColor As MenuItem
    Friend WithEvents mnuTextColor As MenuItem
    Friend WithEvents lblEvent As Label
    Friend WithEvents lblCourtSurface As Label
    Friend WithEvents pnlAddComment As Panel
    Friend WithEvents btnCancelComment As Button
    Friend WithEvents cmdAddComment As Button
    Friend WithEvents txtComment As TextBox
    Friend WithEvents comComment As ComboBox
    Friend WithEvents mnuAddComment As MenuItem
    Friend WithEvents Label6 As Label
    Friend WithEvents radServingT2 As RadioButton

End Class
