<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportScore
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportScore))
        Me.pnlScore = New System.Windows.Forms.Panel
        Me.txtPlayerO = New System.Windows.Forms.TextBox
        Me.txtPlayerT = New System.Windows.Forms.TextBox
        Me.txtSetO5 = New System.Windows.Forms.TextBox
        Me.txtSetO4 = New System.Windows.Forms.TextBox
        Me.txtSetO3 = New System.Windows.Forms.TextBox
        Me.txtSetO2 = New System.Windows.Forms.TextBox
        Me.txtSetO1 = New System.Windows.Forms.TextBox
        Me.txtSetT5 = New System.Windows.Forms.TextBox
        Me.txtSetT4 = New System.Windows.Forms.TextBox
        Me.txtSetT3 = New System.Windows.Forms.TextBox
        Me.txtSetT2 = New System.Windows.Forms.TextBox
        Me.txtSetT1 = New System.Windows.Forms.TextBox
        Me.lblTimeNow = New System.Windows.Forms.Label
        Me.Ball = New System.Windows.Forms.PictureBox
        Me.lblPtsO = New System.Windows.Forms.Label
        Me.lblPtsT = New System.Windows.Forms.Label
        Me.btnOptions = New System.Windows.Forms.Button
        Me.cxmOptions = New System.Windows.Forms.ContextMenu
        Me.mnuShowMatchDuration = New System.Windows.Forms.MenuItem
        Me.txtFocusHold = New System.Windows.Forms.TextBox
        Me.pnlScore.SuspendLayout()
        CType(Me.Ball, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlScore
        '
        Me.pnlScore.AccessibleDescription = Nothing
        Me.pnlScore.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlScore, "pnlScore")
        Me.pnlScore.BackgroundImage = Nothing
        Me.pnlScore.Controls.Add(Me.txtPlayerO)
        Me.pnlScore.Controls.Add(Me.txtPlayerT)
        Me.pnlScore.Controls.Add(Me.txtSetO5)
        Me.pnlScore.Controls.Add(Me.txtSetO4)
        Me.pnlScore.Controls.Add(Me.txtSetO3)
        Me.pnlScore.Controls.Add(Me.txtSetO2)
        Me.pnlScore.Controls.Add(Me.txtSetO1)
        Me.pnlScore.Controls.Add(Me.txtSetT5)
        Me.pnlScore.Controls.Add(Me.txtSetT4)
        Me.pnlScore.Controls.Add(Me.txtSetT3)
        Me.pnlScore.Controls.Add(Me.txtSetT2)
        Me.pnlScore.Controls.Add(Me.txtSetT1)
        Me.pnlScore.Controls.Add(Me.lblTimeNow)
        Me.pnlScore.Controls.Add(Me.Ball)
        Me.pnlScore.Controls.Add(Me.lblPtsO)
        Me.pnlScore.Controls.Add(Me.lblPtsT)
        Me.pnlScore.Font = Nothing
        Me.pnlScore.Name = "pnlScore"
        '
        'txtPlayerO
        '
        Me.txtPlayerO.AccessibleDescription = Nothing
        Me.txtPlayerO.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPlayerO, "txtPlayerO")
        Me.txtPlayerO.BackColor = System.Drawing.Color.White
        Me.txtPlayerO.BackgroundImage = Nothing
        Me.txtPlayerO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlayerO.Name = "txtPlayerO"
        '
        'txtPlayerT
        '
        Me.txtPlayerT.AccessibleDescription = Nothing
        Me.txtPlayerT.AccessibleName = Nothing
        resources.ApplyResources(Me.txtPlayerT, "txtPlayerT")
        Me.txtPlayerT.BackColor = System.Drawing.Color.White
        Me.txtPlayerT.BackgroundImage = Nothing
        Me.txtPlayerT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlayerT.Name = "txtPlayerT"
        '
        'txtSetO5
        '
        Me.txtSetO5.AccessibleDescription = Nothing
        Me.txtSetO5.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetO5, "txtSetO5")
        Me.txtSetO5.BackColor = System.Drawing.Color.White
        Me.txtSetO5.BackgroundImage = Nothing
        Me.txtSetO5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO5.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO5.Name = "txtSetO5"
        '
        'txtSetO4
        '
        Me.txtSetO4.AccessibleDescription = Nothing
        Me.txtSetO4.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetO4, "txtSetO4")
        Me.txtSetO4.BackColor = System.Drawing.Color.White
        Me.txtSetO4.BackgroundImage = Nothing
        Me.txtSetO4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO4.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO4.Name = "txtSetO4"
        '
        'txtSetO3
        '
        Me.txtSetO3.AccessibleDescription = Nothing
        Me.txtSetO3.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetO3, "txtSetO3")
        Me.txtSetO3.BackColor = System.Drawing.Color.White
        Me.txtSetO3.BackgroundImage = Nothing
        Me.txtSetO3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO3.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO3.Name = "txtSetO3"
        '
        'txtSetO2
        '
        Me.txtSetO2.AccessibleDescription = Nothing
        Me.txtSetO2.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetO2, "txtSetO2")
        Me.txtSetO2.BackColor = System.Drawing.Color.White
        Me.txtSetO2.BackgroundImage = Nothing
        Me.txtSetO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO2.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetO2.Name = "txtSetO2"
        '
        'txtSetO1
        '
        Me.txtSetO1.AccessibleDescription = Nothing
        Me.txtSetO1.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetO1, "txtSetO1")
        Me.txtSetO1.BackColor = System.Drawing.Color.White
        Me.txtSetO1.BackgroundImage = Nothing
        Me.txtSetO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetO1.ForeColor = System.Drawing.Color.Black
        Me.txtSetO1.Name = "txtSetO1"
        '
        'txtSetT5
        '
        Me.txtSetT5.AccessibleDescription = Nothing
        Me.txtSetT5.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetT5, "txtSetT5")
        Me.txtSetT5.BackColor = System.Drawing.Color.White
        Me.txtSetT5.BackgroundImage = Nothing
        Me.txtSetT5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT5.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT5.Name = "txtSetT5"
        '
        'txtSetT4
        '
        Me.txtSetT4.AccessibleDescription = Nothing
        Me.txtSetT4.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetT4, "txtSetT4")
        Me.txtSetT4.BackColor = System.Drawing.Color.White
        Me.txtSetT4.BackgroundImage = Nothing
        Me.txtSetT4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT4.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT4.Name = "txtSetT4"
        '
        'txtSetT3
        '
        Me.txtSetT3.AccessibleDescription = Nothing
        Me.txtSetT3.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetT3, "txtSetT3")
        Me.txtSetT3.BackColor = System.Drawing.Color.White
        Me.txtSetT3.BackgroundImage = Nothing
        Me.txtSetT3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT3.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT3.Name = "txtSetT3"
        '
        'txtSetT2
        '
        Me.txtSetT2.AccessibleDescription = Nothing
        Me.txtSetT2.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetT2, "txtSetT2")
        Me.txtSetT2.BackColor = System.Drawing.Color.White
        Me.txtSetT2.BackgroundImage = Nothing
        Me.txtSetT2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT2.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSetT2.Name = "txtSetT2"
        '
        'txtSetT1
        '
        Me.txtSetT1.AccessibleDescription = Nothing
        Me.txtSetT1.AccessibleName = Nothing
        resources.ApplyResources(Me.txtSetT1, "txtSetT1")
        Me.txtSetT1.BackColor = System.Drawing.Color.White
        Me.txtSetT1.BackgroundImage = Nothing
        Me.txtSetT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetT1.ForeColor = System.Drawing.Color.Black
        Me.txtSetT1.Name = "txtSetT1"
        '
        'lblTimeNow
        '
        Me.lblTimeNow.AccessibleDescription = Nothing
        Me.lblTimeNow.AccessibleName = Nothing
        resources.ApplyResources(Me.lblTimeNow, "lblTimeNow")
        Me.lblTimeNow.Name = "lblTimeNow"
        '
        'Ball
        '
        Me.Ball.AccessibleDescription = Nothing
        Me.Ball.AccessibleName = Nothing
        resources.ApplyResources(Me.Ball, "Ball")
        Me.Ball.BackgroundImage = Nothing
        Me.Ball.Font = Nothing
        Me.Ball.ImageLocation = Nothing
        Me.Ball.Name = "Ball"
        Me.Ball.TabStop = False
        '
        'lblPtsO
        '
        Me.lblPtsO.AccessibleDescription = Nothing
        Me.lblPtsO.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPtsO, "lblPtsO")
        Me.lblPtsO.Name = "lblPtsO"
        '
        'lblPtsT
        '
        Me.lblPtsT.AccessibleDescription = Nothing
        Me.lblPtsT.AccessibleName = Nothing
        resources.ApplyResources(Me.lblPtsT, "lblPtsT")
        Me.lblPtsT.Name = "lblPtsT"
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
        Me.btnOptions.UseVisualStyleBackColor = False
        '
        'cxmOptions
        '
        Me.cxmOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowMatchDuration})
        resources.ApplyResources(Me.cxmOptions, "cxmOptions")
        '
        'mnuShowMatchDuration
        '
        Me.mnuShowMatchDuration.Checked = True
        resources.ApplyResources(Me.mnuShowMatchDuration, "mnuShowMatchDuration")
        Me.mnuShowMatchDuration.Index = 0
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
        'frmReportScore
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.txtFocusHold)
        Me.Controls.Add(Me.btnOptions)
        Me.Controls.Add(Me.pnlScore)
        Me.Font = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportScore"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.pnlScore.ResumeLayout(False)
        Me.pnlScore.PerformLayout()
        CType(Me.Ball, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlScore As System.Windows.Forms.Panel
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
    Public WithEvents lblTimeNow As System.Windows.Forms.Label
    Friend WithEvents Ball As System.Windows.Forms.PictureBox
    Friend WithEvents lblPtsO As System.Windows.Forms.Label
    Friend WithEvents lblPtsT As System.Windows.Forms.Label
    Friend WithEvents txtPlayerO As System.Windows.Forms.TextBox
    Friend WithEvents txtPlayerT As System.Windows.Forms.TextBox
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents cxmOptions As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuShowMatchDuration As System.Windows.Forms.MenuItem
    Friend WithEvents txtFocusHold As System.Windows.Forms.TextBox
End Class
