Partial Class frmHelp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFormat As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWordWrap As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelp))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuSave = New System.Windows.Forms.MenuItem()
        Me.mnuFormat = New System.Windows.Forms.MenuItem()
        Me.mnuWordWrap = New System.Windows.Forms.MenuItem()
        Me.txtHelp = New System.Windows.Forms.TextBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuFormat})
        resources.ApplyResources(Me.MainMenu1, "MainMenu1")
        '
        'mnuFile
        '
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrint, Me.mnuSave})
        '
        'mnuPrint
        '
        resources.ApplyResources(Me.mnuPrint, "mnuPrint")
        Me.mnuPrint.Index = 0
        '
        'mnuSave
        '
        resources.ApplyResources(Me.mnuSave, "mnuSave")
        Me.mnuSave.Index = 1
        '
        'mnuFormat
        '
        resources.ApplyResources(Me.mnuFormat, "mnuFormat")
        Me.mnuFormat.Index = 1
        Me.mnuFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWordWrap})
        '
        'mnuWordWrap
        '
        Me.mnuWordWrap.Checked = True
        resources.ApplyResources(Me.mnuWordWrap, "mnuWordWrap")
        Me.mnuWordWrap.Index = 0
        '
        'txtHelp
        '
        Me.txtHelp.AccessibleDescription = Nothing
        Me.txtHelp.AccessibleName = Nothing
        resources.ApplyResources(Me.txtHelp, "txtHelp")
        Me.txtHelp.BackColor = System.Drawing.Color.White
        Me.txtHelp.BackgroundImage = Nothing
        Me.txtHelp.Font = Nothing
        Me.txtHelp.Name = "txtHelp"
        '
        'frmHelp
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.Red
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.txtHelp)
        Me.Font = Nothing
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmHelp"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
