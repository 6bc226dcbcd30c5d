<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportText
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportText))
		Me.txtText = New System.Windows.Forms.TextBox
		Me.btnOptions = New System.Windows.Forms.Button
		Me.cxmOptions = New System.Windows.Forms.ContextMenu
		Me.mnuEdit = New System.Windows.Forms.MenuItem
		Me.mnuCut = New System.Windows.Forms.MenuItem
		Me.mnuCopy = New System.Windows.Forms.MenuItem
		Me.mnuPaste = New System.Windows.Forms.MenuItem
		Me.mnuFormat = New System.Windows.Forms.MenuItem
		Me.mnuFont = New System.Windows.Forms.MenuItem
		Me.mnuTextAlign = New System.Windows.Forms.MenuItem
		Me.mnuRight = New System.Windows.Forms.MenuItem
		Me.mnuCenter = New System.Windows.Forms.MenuItem
		Me.mnuLeft = New System.Windows.Forms.MenuItem
		Me.mnuWordWrap = New System.Windows.Forms.MenuItem
		Me.mnuShowBorder = New System.Windows.Forms.MenuItem
		Me.mnuInsertAutoText = New System.Windows.Forms.MenuItem
		Me.mnuTextPlayer = New System.Windows.Forms.MenuItem
		Me.mnuTextPlayer1 = New System.Windows.Forms.MenuItem
		Me.mnuTextPlayer2 = New System.Windows.Forms.MenuItem
		Me.mnuTextEvent = New System.Windows.Forms.MenuItem
		Me.mnuTextCourtType = New System.Windows.Forms.MenuItem
		Me.mnuTextMatchDate = New System.Windows.Forms.MenuItem
		Me.mnuTextMatchDuration = New System.Windows.Forms.MenuItem
		Me.mnuTracker = New System.Windows.Forms.MenuItem
		Me.mnuPageLayoutTitle = New System.Windows.Forms.MenuItem
		Me.MenuItem1 = New System.Windows.Forms.MenuItem
		Me.mnuCancel = New System.Windows.Forms.MenuItem
		Me.mnuDelete = New System.Windows.Forms.MenuItem
		Me.MenuItem2 = New System.Windows.Forms.MenuItem
		Me.mnuPrint = New System.Windows.Forms.MenuItem
		Me.mnuSave = New System.Windows.Forms.MenuItem
		Me.txtFocusHold = New System.Windows.Forms.TextBox
		Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
		Me.SuspendLayout()
		'
		'txtText
		'
		Me.txtText.AccessibleDescription = Nothing
		Me.txtText.AccessibleName = Nothing
		resources.ApplyResources(Me.txtText, "txtText")
		Me.txtText.BackColor = System.Drawing.Color.White
		Me.txtText.BackgroundImage = Nothing
		Me.txtText.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtText.Name = "txtText"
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
		Me.cxmOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEdit, Me.mnuFormat, Me.mnuInsertAutoText, Me.MenuItem1, Me.mnuCancel, Me.mnuDelete, Me.MenuItem2, Me.mnuPrint, Me.mnuSave})
		resources.ApplyResources(Me.cxmOptions, "cxmOptions")
		'
		'mnuEdit
		'
		resources.ApplyResources(Me.mnuEdit, "mnuEdit")
		Me.mnuEdit.Index = 0
		Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste})
		'
		'mnuCut
		'
		resources.ApplyResources(Me.mnuCut, "mnuCut")
		Me.mnuCut.Index = 0
		'
		'mnuCopy
		'
		resources.ApplyResources(Me.mnuCopy, "mnuCopy")
		Me.mnuCopy.Index = 1
		'
		'mnuPaste
		'
		resources.ApplyResources(Me.mnuPaste, "mnuPaste")
		Me.mnuPaste.Index = 2
		'
		'mnuFormat
		'
		resources.ApplyResources(Me.mnuFormat, "mnuFormat")
		Me.mnuFormat.Index = 1
		Me.mnuFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFont, Me.mnuTextAlign, Me.mnuWordWrap, Me.mnuShowBorder})
		'
		'mnuFont
		'
		resources.ApplyResources(Me.mnuFont, "mnuFont")
		Me.mnuFont.Index = 0
		'
		'mnuTextAlign
		'
		resources.ApplyResources(Me.mnuTextAlign, "mnuTextAlign")
		Me.mnuTextAlign.Index = 1
		Me.mnuTextAlign.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRight, Me.mnuCenter, Me.mnuLeft})
		'
		'mnuRight
		'
		resources.ApplyResources(Me.mnuRight, "mnuRight")
		Me.mnuRight.Index = 0
		Me.mnuRight.Tag = "Right"
		'
		'mnuCenter
		'
		resources.ApplyResources(Me.mnuCenter, "mnuCenter")
		Me.mnuCenter.Index = 1
		Me.mnuCenter.Tag = "Center"
		'
		'mnuLeft
		'
		resources.ApplyResources(Me.mnuLeft, "mnuLeft")
		Me.mnuLeft.Index = 2
		Me.mnuLeft.Tag = "Left"
		'
		'mnuWordWrap
		'
		resources.ApplyResources(Me.mnuWordWrap, "mnuWordWrap")
		Me.mnuWordWrap.Index = 2
		Me.mnuWordWrap.Tag = "Word Wrap"
		'
		'mnuShowBorder
		'
		resources.ApplyResources(Me.mnuShowBorder, "mnuShowBorder")
		Me.mnuShowBorder.Index = 3
		Me.mnuShowBorder.Tag = "Show Border"
		'
		'mnuInsertAutoText
		'
		resources.ApplyResources(Me.mnuInsertAutoText, "mnuInsertAutoText")
		Me.mnuInsertAutoText.Index = 2
		Me.mnuInsertAutoText.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTextPlayer, Me.mnuTextPlayer1, Me.mnuTextPlayer2, Me.mnuTextEvent, Me.mnuTextCourtType, Me.mnuTextMatchDate, Me.mnuTextMatchDuration, Me.mnuTracker, Me.mnuPageLayoutTitle})
		'
		'mnuTextPlayer
		'
		resources.ApplyResources(Me.mnuTextPlayer, "mnuTextPlayer")
		Me.mnuTextPlayer.Index = 0
		'
		'mnuTextPlayer1
		'
		resources.ApplyResources(Me.mnuTextPlayer1, "mnuTextPlayer1")
		Me.mnuTextPlayer1.Index = 1
		'
		'mnuTextPlayer2
		'
		resources.ApplyResources(Me.mnuTextPlayer2, "mnuTextPlayer2")
		Me.mnuTextPlayer2.Index = 2
		'
		'mnuTextEvent
		'
		resources.ApplyResources(Me.mnuTextEvent, "mnuTextEvent")
		Me.mnuTextEvent.Index = 3
		'
		'mnuTextCourtType
		'
		resources.ApplyResources(Me.mnuTextCourtType, "mnuTextCourtType")
		Me.mnuTextCourtType.Index = 4
		'
		'mnuTextMatchDate
		'
		resources.ApplyResources(Me.mnuTextMatchDate, "mnuTextMatchDate")
		Me.mnuTextMatchDate.Index = 5
		'
		'mnuTextMatchDuration
		'
		resources.ApplyResources(Me.mnuTextMatchDuration, "mnuTextMatchDuration")
		Me.mnuTextMatchDuration.Index = 6
		'
		'mnuTracker
		'
		resources.ApplyResources(Me.mnuTracker, "mnuTracker")
		Me.mnuTracker.Index = 7
		'
		'mnuPageLayoutTitle
		'
		resources.ApplyResources(Me.mnuPageLayoutTitle, "mnuPageLayoutTitle")
		Me.mnuPageLayoutTitle.Index = 8
		'
		'MenuItem1
		'
		resources.ApplyResources(Me.MenuItem1, "MenuItem1")
		Me.MenuItem1.Index = 3
		'
		'mnuCancel
		'
		resources.ApplyResources(Me.mnuCancel, "mnuCancel")
		Me.mnuCancel.Index = 4
		'
		'mnuDelete
		'
		resources.ApplyResources(Me.mnuDelete, "mnuDelete")
		Me.mnuDelete.Index = 5
		'
		'MenuItem2
		'
		resources.ApplyResources(Me.MenuItem2, "MenuItem2")
		Me.MenuItem2.Index = 6
		'
		'mnuPrint
		'
		resources.ApplyResources(Me.mnuPrint, "mnuPrint")
		Me.mnuPrint.Index = 7
		'
		'mnuSave
		'
		resources.ApplyResources(Me.mnuSave, "mnuSave")
		Me.mnuSave.Index = 8
		'
		'txtFocusHold
		'
		Me.txtFocusHold.AccessibleDescription = Nothing
		Me.txtFocusHold.AccessibleName = Nothing
		resources.ApplyResources(Me.txtFocusHold, "txtFocusHold")
		Me.txtFocusHold.BackgroundImage = Nothing
		Me.txtFocusHold.Font = Nothing
		Me.txtFocusHold.Name = "txtFocusHold"
		'
		'PrintForm1
		'
		Me.PrintForm1.Form = Me
		Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
		Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
		Me.PrintForm1.PrintFileName = Nothing
		'
		'frmReportText
		'
		Me.AccessibleDescription = Nothing
		Me.AccessibleName = Nothing
		resources.ApplyResources(Me, "$this")
		Me.BackColor = System.Drawing.Color.Wheat
		Me.BackgroundImage = Nothing
		Me.Controls.Add(Me.txtFocusHold)
		Me.Controls.Add(Me.btnOptions)
		Me.Controls.Add(Me.txtText)
		Me.Font = Nothing
		Me.Name = "frmReportText"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents txtText As System.Windows.Forms.TextBox
	Friend WithEvents btnOptions As System.Windows.Forms.Button
	Friend WithEvents cxmOptions As System.Windows.Forms.ContextMenu
	Friend WithEvents mnuFont As System.Windows.Forms.MenuItem
	Friend WithEvents mnuShowBorder As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTextAlign As System.Windows.Forms.MenuItem
	Friend WithEvents mnuRight As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCenter As System.Windows.Forms.MenuItem
	Friend WithEvents mnuLeft As System.Windows.Forms.MenuItem
	Friend WithEvents mnuInsertAutoText As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTextPlayer1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTextPlayer2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTextEvent As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTextMatchDate As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTextMatchDuration As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTextCourtType As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPageLayoutTitle As System.Windows.Forms.MenuItem
	Friend WithEvents txtFocusHold As System.Windows.Forms.TextBox
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
	Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCut As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPaste As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFormat As System.Windows.Forms.MenuItem
	Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
	Friend WithEvents mnuTextPlayer As System.Windows.Forms.MenuItem
	Friend WithEvents mnuDelete As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWordWrap As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents mnuTracker As System.Windows.Forms.MenuItem
#End Region 
End Class
