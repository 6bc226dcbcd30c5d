Partial Class frmStats
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuShowServeWinners As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowForcingErrorWinners As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportStats As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowCaption As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowNames As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents chkSet1 As System.Windows.Forms.CheckBox
    Friend WithEvents mnuShowStats As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowStandardStats As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowAggressiveMarginStats As System.Windows.Forms.MenuItem
    Friend WithEvents pnlAggressiveMarginStats As System.Windows.Forms.Panel
    Friend WithEvents lblWinnersAMT As System.Windows.Forms.Label
    Friend WithEvents lblWinnersAMO As System.Windows.Forms.Label
    Friend WithEvents lblWinnersAM As System.Windows.Forms.Label
    Friend WithEvents lblTotPointsWonAMT As System.Windows.Forms.Label
    Friend WithEvents lblTotPointsWonAMO As System.Windows.Forms.Label
    Friend WithEvents lblPointWonAM As System.Windows.Forms.Label
    Friend WithEvents lblUnforcedErrorsAMT As System.Windows.Forms.Label
    Friend WithEvents lblUnforcedErrorsAMO As System.Windows.Forms.Label
    Friend WithEvents lblUnforcedErrorsAM As System.Windows.Forms.Label
    Friend WithEvents lblForcingErrorAMT As System.Windows.Forms.Label
    Friend WithEvents lblForcingErrorAMO As System.Windows.Forms.Label
    Friend WithEvents lblForcingErrorAM As System.Windows.Forms.Label
    Friend WithEvents lblWinningPlaysAMT As System.Windows.Forms.Label
    Friend WithEvents lblWinningPlaysAMO As System.Windows.Forms.Label
    Friend WithEvents lblWinningPlaysAM As System.Windows.Forms.Label
    Friend WithEvents lblErrorsPressingAMT As System.Windows.Forms.Label
    Friend WithEvents lblErrorsPressingAMO As System.Windows.Forms.Label
    Friend WithEvents lblErrorsPressingAM As System.Windows.Forms.Label
    Friend WithEvents lblAggressiveMarginAMT As System.Windows.Forms.Label
    Friend WithEvents lblAggressiveMarginAMO As System.Windows.Forms.Label
    Friend WithEvents lblAggressiveMarginAM As System.Windows.Forms.Label
    Friend WithEvents lblAggressivePointsPlayedAMT As System.Windows.Forms.Label
    Friend WithEvents lblAggressivePointsPlayedAMO As System.Windows.Forms.Label
    Friend WithEvents lblAggressivePointsPlayedAM As System.Windows.Forms.Label
    Friend WithEvents lblSuccessForcingAMT As System.Windows.Forms.Label
    Friend WithEvents lblSuccessForcingAMO As System.Windows.Forms.Label
    Friend WithEvents lblSuccessForcingAM As System.Windows.Forms.Label
    Friend WithEvents lblMatchQualityAMOT As System.Windows.Forms.Label
    Friend WithEvents lblMatchQualityAM As System.Windows.Forms.Label
    Friend WithEvents mnuBW As System.Windows.Forms.MenuItem
End Class
