Partial Class frmTT
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuCancelPlayerO As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRenamePlayerT As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRenamePlayerO As System.Windows.Forms.MenuItem
    Friend WithEvents cxmMissedT As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuMissedGameTx As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents txtPlayerT As System.Windows.Forms.TextBox
    Friend WithEvents txtSetO5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetO4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetO3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetO2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetO1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetT5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetT4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetT3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetT2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSetT1 As System.Windows.Forms.TextBox
    Friend WithEvents lblPtsT As System.Windows.Forms.Label
    Friend WithEvents lblPtsO As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents radServingO As System.Windows.Forms.RadioButton
    Friend WithEvents radServingT As System.Windows.Forms.RadioButton
    Public WithEvents lblTimeNow As System.Windows.Forms.Label
    Friend WithEvents tmrAutoRun As System.Windows.Forms.Timer
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents tmrMatchTime As System.Windows.Forms.Timer
    Friend WithEvents mnuStats As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShotsT As System.Windows.Forms.MenuItem
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents tmrFlash As System.Windows.Forms.Timer
    Friend WithEvents pic As System.Windows.Forms.PictureBox
    Friend WithEvents cxmAutoPlay As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuAutoFast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAutoMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAutoSlow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAutoStop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnd5 As System.Windows.Forms.MenuItem
End Class
