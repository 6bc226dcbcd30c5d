' Adds a WithEvents menu item field to this form, so Handles clauses can bind its events.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmShotAnalyse
    Inherits System.Windows.Forms.Form
#Region "Friend Variables"
    Public WithEvents mnuDisplayShotKey As System.Windows.Forms.MenuItem
#End Region

End Class
