''' <summary>
''' Shows a copy of the main scoreboard held by frmTTM, including player names, points, set scores
''' and their colours, and the serve marker. LoadFormData does the copying; it runs on Load and,
''' being Friend, can be called again to refresh an open form. The options button opens a menu whose
''' item shows or hides the match-time label, and that check state is what LoadFormData reads on
''' every refresh. Resizing widens the score panel and the name boxes.
''' </summary>
Public Class frmReportScore
    Public Sub New()

        ' This call is required by the window designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend Sub LoadFormData()
        lblTimeNow.Text = frmTTM.lblTimeNow.Text
        ' Visibility comes from the menu's check state, so a refresh keeps the user's earlier
        ' choice.
        If mnuShowMatchDuration.Checked Then
            lblTimeNow.Show()
        Else
            lblTimeNow.Hide()
        End If
        txtPlayerT.Font = TextBoxFontBold
        txtPlayerO.Font = TextBoxFontBold
    
        txtPlayerT.Text = frmTTM.txtPlayerT.Text
        txtPlayerO.Text = frmTTM.txtPlayerO.Text
        lblPtsT.Text = frmTTM.lblPtsT.Text
        lblPtsO.Text = frmTTM.lblPtsO.Text
        lblPtsO.Text = frmTTM.lblPtsO.Text
        txtSetT1.Text = frmTTM.txtSetT1.Text
        ' Copying ForeColor as well as Text keeps the scoreboard's colouring of each set score.
        txtSetT1.ForeColor = frmTTM.txtSetT1.ForeColor
        ' Set boxes show only up to SetsPerMatch: with 3, boxes 1 to 3 show for both players and
        ' boxes 4 and 5 hide.
        txtSetT1.Visible = SetsPerMatch >= 1
        txtSetT2.Text = frmTTM.txtSetT2.Text
        txtSetT2.ForeColor = frmTTM.txtSetT2.ForeColor
        txtSetT2.Visible = SetsPerMatch >= 2
        txtSetT3.Text = frmTTM.txtSetT3.Text
        txtSetT3.ForeColor = frmTTM.txtSetT3.ForeColor
        txtSetT3.Visible = SetsPerMatch >= 3
        txtSetT4.Text = frmTTM.txtSetT4.Text
        txtSetT4.ForeColor = frmTTM.txtSetT4.ForeColor
        txtSetT4.Visible = SetsPerMatch >= 4
        txtSetT5.Text = frmTTM.txtSetT5.Text
        txtSetT5.ForeColor = frmTTM.txtSetT5.ForeColor
        txtSetT5.Visible = SetsPerMatch >= 5
        txtSetO1.Text = frmTTM.txtSetO1.Text
        txtSetO1.ForeColor = frmTTM.txtSetO1.ForeColor
        txtSetO1.Visible = SetsPerMatch >= 1
        txtSetO2.Text = frmTTM.txtSetO2.Text
        txtSetO2.ForeColor = frmTTM.txtSetO2.ForeColor
        txtSetO2.Visible = SetsPerMatch >= 2
        txtSetO3.Text = frmTTM.txtSetO3.Text
        txtSetO3.ForeColor = frmTTM.txtSetO3.ForeColor
        txtSetO3.Visible = SetsPerMatch >= 3
        txtSetO4.Text = frmTTM.txtSetO4.Text
        txtSetO4.ForeColor = frmTTM.txtSetO4.ForeColor
        txtSetO4.Visible = SetsPerMatch >= 4
        txtSetO5.Text = frmTTM.txtSetO5.Text
        txtSetO5.ForeColor = frmTTM.txtSetO5.ForeColor
        txtSetO5.Visible = SetsPerMatch >= 5
        ' The serve marker shows beside the server's name, as on the scoreboard.
        If TServing Then Ball.Top = txtPlayerT.Top + (txtPlayerT.Height - Ball.Height) / 2 Else Ball.Top = txtPlayerO.Top + (txtPlayerO.Height - Ball.Height) / 2
        ' Putting focus on txtFocusHold keeps it off the name and score boxes.
        txtFocusHold.Focus()
        Me.ActiveControl = txtFocusHold

    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        ' The point is in form client coordinates, so the menu opens at the button's top-left
        ' corner.
        cxmOptions.Show(Me, New Point(btnOptions.Left, btnOptions.Top))
    End Sub

    Private Sub mnuShowMatchDuration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowMatchDuration.Click
        ' LoadFormData reads this check state to decide whether the time label shows.
        mnuShowMatchDuration.Checked = Not mnuShowMatchDuration.Checked
        If mnuShowMatchDuration.Checked Then
            lblTimeNow.Show()
        Else
            lblTimeNow.Hide()
        End If
    End Sub

    Private Sub frmReportScore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFormData()
    End Sub

    Private Sub Ball_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Ball.Paint
        ' Drawn as frmTT's serve marker, at its fixed small size.
        DrawBall(e.Graphics, "In", 0, 0, CShort(5.0F * cs * cf))
    End Sub

    Private Sub frmReportScore_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The panel leaves twice ScrollBarWidth of the client width unused.
        pnlScore.Width = Me.ClientSize.Width - ScrollBarWidth * 2
        ' Each name box reaches its points label: a label at 300 and a box at 20 give a width of
        ' 280.
        txtPlayerT.Width = lblPtsT.Left - txtPlayerT.Left
        txtPlayerO.Width = lblPtsO.Left - txtPlayerO.Left
    End Sub
End Class
