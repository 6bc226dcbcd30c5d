<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportBackground
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtFocusHold As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtFocusHold = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtFocusHold
        '
        Me.txtFocusHold.Location = New System.Drawing.Point(128, 88)
        Me.txtFocusHold.Name = "txtFocusHold"
        Me.txtFocusHold.Size = New System.Drawing.Size(24, 20)
        Me.txtFocusHold.TabIndex = 0
        Me.txtFocusHold.Text = "txtFocusHold"
        '
        'frmReportBackground
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(8, 8)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtFocusHold)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmReportBackground"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
End Class
