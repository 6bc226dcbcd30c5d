' Gives the form a menu item field whose events can be handled.
Option Strict Off
Option Explicit On


Partial Public Class frmTT
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' WithEvents lets Handles clauses bind to this item's events.
	''' </summary>
	Public WithEvents mnuT1Serving As System.Windows.Forms.MenuItem
End Class
