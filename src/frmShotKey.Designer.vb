<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShotKey
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlKey As System.Windows.Forms.Panel
    Friend WithEvents s6 As System.Windows.Forms.Label
    Friend WithEvents l5 As System.Windows.Forms.Label
    Friend WithEvents l6 As System.Windows.Forms.Label
    Friend WithEvents l4 As System.Windows.Forms.Label
    Friend WithEvents l3 As System.Windows.Forms.Label
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents s5 As System.Windows.Forms.Label
    Friend WithEvents s4 As System.Windows.Forms.Label
    Friend WithEvents s3 As System.Windows.Forms.Label
    Friend WithEvents s2 As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents s0 As System.Windows.Forms.Label
    Friend WithEvents p6 As System.Windows.Forms.PictureBox
    Friend WithEvents l0 As System.Windows.Forms.Label
    Friend WithEvents s1 As System.Windows.Forms.Label
    Friend WithEvents p5 As System.Windows.Forms.PictureBox
    Friend WithEvents p4 As System.Windows.Forms.PictureBox
    Friend WithEvents p3 As System.Windows.Forms.PictureBox
    Friend WithEvents p2 As System.Windows.Forms.PictureBox
    Friend WithEvents p1 As System.Windows.Forms.PictureBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShotKey))
        Me.pnlKey = New System.Windows.Forms.Panel()
        Me.s6 = New System.Windows.Forms.Label()
        Me.l5 = New System.Windows.Forms.Label()
        Me.l6 = New System.Windows.Forms.Label()
        Me.l4 = New System.Windows.Forms.Label()
        Me.l3 = New System.Windows.Forms.Label()
        Me.l2 = New System.Windows.Forms.Label()
        Me.l1 = New System.Windows.Forms.Label()
        Me.s5 = New System.Windows.Forms.Label()
        Me.s4 = New System.Windows.Forms.Label()
        Me.s3 = New System.Windows.Forms.Label()
        Me.s2 = New System.Windows.Forms.Label()
        Me.lblClose = New System.Windows.Forms.Label()
        Me.s0 = New System.Windows.Forms.Label()
        Me.p6 = New System.Windows.Forms.PictureBox()
        Me.l0 = New System.Windows.Forms.Label()
        Me.s1 = New System.Windows.Forms.Label()
        Me.p5 = New System.Windows.Forms.PictureBox()
        Me.p4 = New System.Windows.Forms.PictureBox()
        Me.p3 = New System.Windows.Forms.PictureBox()
        Me.p2 = New System.Windows.Forms.PictureBox()
        Me.p1 = New System.Windows.Forms.PictureBox()
        Me.pnlKey.SuspendLayout()
        CType(Me.p6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlKey
        '
        Me.pnlKey.AccessibleDescription = Nothing
        Me.pnlKey.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlKey, "pnlKey")
        Me.pnlKey.BackColor = System.Drawing.Color.White
        Me.pnlKey.BackgroundImage = Nothing
        Me.pnlKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlKey.Controls.Add(Me.s6)
        Me.pnlKey.Controls.Add(Me.l5)
        Me.pnlKey.Controls.Add(Me.l6)
        Me.pnlKey.Controls.Add(Me.l4)
        Me.pnlKey.Controls.Add(Me.l3)
        Me.pnlKey.Controls.Add(Me.l2)
        Me.pnlKey.Controls.Add(Me.l1)
        Me.pnlKey.Controls.Add(Me.s5)
        Me.pnlKey.Controls.Add(Me.s4)
        Me.pnlKey.Controls.Add(Me.s3)
        Me.pnlKey.Controls.Add(Me.s2)
        Me.pnlKey.Controls.Add(Me.lblClose)
        Me.pnlKey.Controls.Add(Me.s0)
        Me.pnlKey.Controls.Add(Me.p6)
        Me.pnlKey.Controls.Add(Me.l0)
        Me.pnlKey.Controls.Add(Me.s1)
        Me.pnlKey.Controls.Add(Me.p5)
        Me.pnlKey.Controls.Add(Me.p4)
        Me.pnlKey.Controls.Add(Me.p3)
        Me.pnlKey.Controls.Add(Me.p2)
        Me.pnlKey.Controls.Add(Me.p1)
        Me.pnlKey.Font = Nothing
        Me.pnlKey.Name = "pnlKey"
        '
        's6
        '
        Me.s6.AccessibleDescription = Nothing
        Me.s6.AccessibleName = Nothing
        resources.ApplyResources(Me.s6, "s6")
        Me.s6.BackColor = System.Drawing.Color.White
        Me.s6.Name = "s6"
        '
        'l5
        '
        Me.l5.AccessibleDescription = Nothing
        Me.l5.AccessibleName = Nothing
        resources.ApplyResources(Me.l5, "l5")
        Me.l5.BackColor = System.Drawing.Color.White
        Me.l5.Name = "l5"
        '
        'l6
        '
        Me.l6.AccessibleDescription = Nothing
        Me.l6.AccessibleName = Nothing
        resources.ApplyResources(Me.l6, "l6")
        Me.l6.BackColor = System.Drawing.Color.White
        Me.l6.Name = "l6"
        '
        'l4
        '
        Me.l4.AccessibleDescription = Nothing
        Me.l4.AccessibleName = Nothing
        resources.ApplyResources(Me.l4, "l4")
        Me.l4.BackColor = System.Drawing.Color.White
        Me.l4.Name = "l4"
        '
        'l3
        '
        Me.l3.AccessibleDescription = Nothing
        Me.l3.AccessibleName = Nothing
        resources.ApplyResources(Me.l3, "l3")
        Me.l3.BackColor = System.Drawing.Color.White
        Me.l3.Name = "l3"
        '
        'l2
        '
        Me.l2.AccessibleDescription = Nothing
        Me.l2.AccessibleName = Nothing
        resources.ApplyResources(Me.l2, "l2")
        Me.l2.BackColor = System.Drawing.Color.White
        Me.l2.Name = "l2"
        '
        'l1
        '
        Me.l1.AccessibleDescription = Nothing
        Me.l1.AccessibleName = Nothing
        resources.ApplyResources(Me.l1, "l1")
        Me.l1.BackColor = System.Drawing.Color.White
        Me.l1.Name = "l1"
        '
        's5
        '
        Me.s5.AccessibleDescription = Nothing
        Me.s5.AccessibleName = Nothing
        resources.ApplyResources(Me.s5, "s5")
        Me.s5.BackColor = System.Drawing.Color.White
        Me.s5.Name = "s5"
        '
        's4
        '
        Me.s4.AccessibleDescription = Nothing
        Me.s4.AccessibleName = Nothing
        resources.ApplyResources(Me.s4, "s4")
        Me.s4.BackColor = System.Drawing.Color.White
        Me.s4.Name = "s4"
        '
        's3
        '
        Me.s3.AccessibleDescription = Nothing
        Me.s3.AccessibleName = Nothing
        resources.ApplyResources(Me.s3, "s3")
        Me.s3.BackColor = System.Drawing.Color.White
        Me.s3.Name = "s3"
        '
        's2
        '
        Me.s2.AccessibleDescription = Nothing
        Me.s2.AccessibleName = Nothing
        resources.ApplyResources(Me.s2, "s2")
        Me.s2.BackColor = System.Drawing.Color.White
        Me.s2.Name = "s2"
        '
        'lblClose
        '
        Me.lblClose.AccessibleDescription = Nothing
        Me.lblClose.AccessibleName = Nothing
        resources.ApplyResources(Me.lblClose, "lblClose")
        Me.lblClose.ForeColor = System.Drawing.Color.DarkGray
        Me.lblClose.Name = "lblClose"
        '
        's0
        '
        Me.s0.AccessibleDescription = Nothing
        Me.s0.AccessibleName = Nothing
        resources.ApplyResources(Me.s0, "s0")
        Me.s0.BackColor = System.Drawing.Color.White
        Me.s0.Name = "s0"
        '
        'p6
        '
        Me.p6.AccessibleDescription = Nothing
        Me.p6.AccessibleName = Nothing
        resources.ApplyResources(Me.p6, "p6")
        Me.p6.BackColor = System.Drawing.Color.White
        Me.p6.BackgroundImage = Nothing
        Me.p6.Font = Nothing
        Me.p6.ImageLocation = Nothing
        Me.p6.Name = "p6"
        Me.p6.TabStop = False
        '
        'l0
        '
        Me.l0.AccessibleDescription = Nothing
        Me.l0.AccessibleName = Nothing
        resources.ApplyResources(Me.l0, "l0")
        Me.l0.BackColor = System.Drawing.Color.White
        Me.l0.Name = "l0"
        '
        's1
        '
        Me.s1.AccessibleDescription = Nothing
        Me.s1.AccessibleName = Nothing
        resources.ApplyResources(Me.s1, "s1")
        Me.s1.BackColor = System.Drawing.Color.White
        Me.s1.Name = "s1"
        '
        'p5
        '
        Me.p5.AccessibleDescription = Nothing
        Me.p5.AccessibleName = Nothing
        resources.ApplyResources(Me.p5, "p5")
        Me.p5.BackColor = System.Drawing.Color.White
        Me.p5.BackgroundImage = Nothing
        Me.p5.Font = Nothing
        Me.p5.ImageLocation = Nothing
        Me.p5.Name = "p5"
        Me.p5.TabStop = False
        '
        'p4
        '
        Me.p4.AccessibleDescription = Nothing
        Me.p4.AccessibleName = Nothing
        resources.ApplyResources(Me.p4, "p4")
        Me.p4.BackColor = System.Drawing.Color.White
        Me.p4.BackgroundImage = Nothing
        Me.p4.Font = Nothing
        Me.p4.ImageLocation = Nothing
        Me.p4.Name = "p4"
        Me.p4.TabStop = False
        '
        'p3
        '
        Me.p3.AccessibleDescription = Nothing
        Me.p3.AccessibleName = Nothing
        resources.ApplyResources(Me.p3, "p3")
        Me.p3.BackColor = System.Drawing.Color.White
        Me.p3.BackgroundImage = Nothing
        Me.p3.Font = Nothing
        Me.p3.ImageLocation = Nothing
        Me.p3.Name = "p3"
        Me.p3.TabStop = False
        '
        'p2
        '
        Me.p2.AccessibleDescription = Nothing
        Me.p2.AccessibleName = Nothing
        resources.ApplyResources(Me.p2, "p2")
        Me.p2.BackColor = System.Drawing.Color.White
        Me.p2.BackgroundImage = Nothing
        Me.p2.Font = Nothing
        Me.p2.ImageLocation = Nothing
        Me.p2.Name = "p2"
        Me.p2.TabStop = False
        '
        'p1
        '
        Me.p1.AccessibleDescription = Nothing
        Me.p1.AccessibleName = Nothing
        resources.ApplyResources(Me.p1, "p1")
        Me.p1.BackColor = System.Drawing.Color.White
        Me.p1.BackgroundImage = Nothing
        Me.p1.Font = Nothing
        Me.p1.ImageLocation = Nothing
        Me.p1.Name = "p1"
        Me.p1.TabStop = False
        '
        'frmShotKey
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.pnlKey)
        Me.Font = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShotKey"
        Me.pnlKey.ResumeLayout(False)
        CType(Me.p6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.p1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
