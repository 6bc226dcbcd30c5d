Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a narrative on the court beside StartPoint, on the side away from EndPoint, so the
    ''' shot line does not run through it.
    ''' </summary>
    Private Sub DrawNarrative(ByVal g As Graphics, ByVal Narrative As String, ByVal NarrativeColour As Color)

        If mnuShowNarrative.Checked = False OrElse Narrative.Trim = "" Then Exit Sub
        Dim TextSize As SizeF = g.MeasureString(Narrative.Trim, StringFont)
        Dim x As Single = IIf(EndPoint.X >= StartPoint.X, StartPoint.X - TextSize.Width, StartPoint.X)
        Dim y As Single = IIf(EndPoint.Y > StartPoint.Y, StartPoint.Y - TextSize.Height, StartPoint.Y)
        ' Kept inside the court bitmap, so a narrative at a baseline is not cut off.
        x = Math.Max(0, Math.Min(x, CourtWidth + 2 * co - TextSize.Width))
        y = Math.Max(0, Math.Min(y, CourtHeight - TextSize.Height))
        g.DrawString(Narrative.Trim, StringFont, New SolidBrush(NarrativeColour), x, y)

    End Sub

    Private Sub SetPlayerCaption()

        PlayerT1Colour = ShotLineColour
        PlayerT2Colour = Color.Gray
        PlayerO1Colour = Color.Blue
        PlayerO2Colour = Color.DodgerBlue
        If Doubles Then
            lblPlayerT1.Text = PlayerT1 : lblPlayerT2.Text = PlayerT2
            lblPlayerO1.Text = PlayerO1 : lblPlayerO2.Text = PlayerO2
        Else
            lblPlayerT1.Text = PlayerT : lblPlayerO1.Text = PlayerO
        End If
        lblPlayerT2.Visible = Doubles : lblPlayerO2.Visible = Doubles
        lblPlayerT1.ForeColor = PlayerT1Colour : lblPlayerT2.ForeColor = PlayerT2Colour
        lblPlayerO1.ForeColor = PlayerO1Colour : lblPlayerO2.ForeColor = PlayerO2Colour
        ' The first name has the court's label colour, so its box takes the court colour; the
        ' other names' colours are read on white.
        pnlNames1.BackColor = FormColour : lblPlayerT2.BackColor = Color.White : pnlNames2.BackColor = Color.White

    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuNextPoint.Click

        NextShot()

    End Sub

    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPreviousPoint.Click

        PreviousShot()

    End Sub

    Private Sub btnPreviousSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFirstPoint.Click

        MoveSet(False)

    End Sub

    Private Sub btnNextSet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLastPoint.Click

        MoveSet(True)

    End Sub

    ''' <summary>
    ''' Points are counted as DrawPoint counts them. A Set record follows the last point of its
    ''' set, so the count there is the first point of the next set.
    ''' </summary>
    Private Sub MoveSet(ByVal Forward As Boolean)

        Dim PointIterator As Short = 1
        Dim Target As Short = IIf(Forward, PointsT + PointsO, 1)
        fr = IO.File.OpenText(MatchFileName)
        Do While fr.Peek <> -1
            sa = Split(fr.ReadLine(), ",")
            If sa(0) = "Point" Then PointIterator += 1
            If sa(0) = "Set" AndAlso Forward AndAlso PointIterator > PointNumber AndAlso PointIterator < Target Then Target = PointIterator
            If sa(0) = "Set" AndAlso Not Forward AndAlso PointIterator < PointNumber AndAlso PointIterator > Target Then Target = PointIterator
        Loop
        fr.Close()
        PointNumber = Target
        txtFocusHold.Focus()
        DoLoad = True
        Me.Invalidate()

    End Sub

    Private Sub btnFastForward_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAutoReplayForward.Click

        FastForward = True : tmrReplay.Enabled = True

    End Sub

    Private Sub btnFastBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAutoReplayBack.Click

        FastForward = False : tmrReplay.Enabled = True

    End Sub

    Private Sub frmReplay_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        mnuGraphicsSmoothing.Checked = (Split(ReadSetting("Graphics Smoothing", ""), ",")(0) = "On")
        mnuDisplayShotKey.Checked = (InStr(Split(ReadSetting("Display Shot Key", ""), ",")(0), "Yes") <> 0)
        pnlKey.Visible = mnuDisplayShotKey.Checked
        mnuSmallBallSize.Checked = GetBallSize
        destRect.Size = New Size(BallSize, BallSize)
        mnuBW.Checked = frmTTM.mnuBW.Checked
        ShotLineColour = LabelColour
        SetPlayerCaption()
        If IsMdiChild = False Then
            CourtColour = FormColour
            If frmNewMatchM.mnuZoomFullScreen.Checked Then
                SetZoom("Full Screen", Me)
                ScaleForm(Me, ScaleReduceFactor, ScaleReduceFactor * cs)
                SetFormSize(Me, LaidOutMaximised(Me))
            End If
        Else
            mnuLineColour.Enabled = False
            mnuBW.Enabled = False
        End If
        btnOptions.Top = CourtHeight / 2 - btnOptions.Height / 2 * ch
        btnOptions.Left = (5 * cs + co) * cw
        pnlShotSelection.Hide()
        Ball.Hide()
        ' PointNumber is set by the screen that opens this one.
        DoLoad = True

    End Sub

    Private Sub frmReplay_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        If DoLoad Then
            DoLoad = False
            ' DrawPoint appends to the narrative labels and shows the serve marker again.
            lblServeNarrative.Text = "" : lblReturnNarrative.Text = "" : lblShotNarrative.Text = ""
            Ball.Hide()
            If DrawBmap IsNot Nothing Then DrawBmap.Dispose()
            Using FormGraphics As Graphics = Me.CreateGraphics
                DrawBmap = New Bitmap(CInt(CourtWidth + 2 * co), CInt(CourtHeight), FormGraphics)
            End Using
            Dim g As Graphics = Graphics.FromImage(DrawBmap)
            DrawCourt(g, True)
            SetGraphicsQuality(g)
            DrawPoint(g)
            pnlScore.Visible = mnuShowName.Checked
            PositionButtons()
            ' A normal window grows to show the narratives, the score, the buttons and the key
            ' below the court.
            If Not LaidOutMaximised(Me) Then
                pnlKey.Top = pnlButtons.Top + pnlButtons.Height + 5 * cs
                ClientSize = New Size(ClientSize.Width, IIf(pnlKey.Visible, pnlKey.Top + pnlKey.Height, pnlButtons.Top + pnlButtons.Height) + 5 * cs)
            Else
                ' A maximised window keeps its size, so the key stands below the score, inside the
                ' court's height.
                pnlKey.Top = pnlScore.Top + pnlScore.Height + 5 * cs
            End If
        End If
        If Not DrawBmap Is Nothing Then eventArgs.Graphics.DrawImage(DrawBmap, 0, 0)

    End Sub

    Private Sub frmReplay_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        tmrReplay.Enabled = False
        DrawBmap = Nothing
        ShowReturnForm(Me, "frmReplay", Not (WindowState = FormWindowState.Maximized))

    End Sub

    Private Sub tmrReplay_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrReplay.Tick

        ' NextShot and PreviousShot stop the timer at either end of the match.
        If FastForward Then NextShot() Else PreviousShot()

    End Sub

    Private Sub btnStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStop.Click

        tmrReplay.Enabled = False

    End Sub

    Private Sub mnuAutoReplayFast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAutoReplayFast.Click, mnuAutoReplaySlow.Click

        mnuAutoReplayFast.Checked = eventSender Is mnuAutoReplayFast
        mnuAutoReplaySlow.Checked = Not mnuAutoReplayFast.Checked
        tmrReplay.Interval = IIf(mnuAutoReplayFast.Checked, 400, 1200)

    End Sub

    Private Sub mnuLinesShow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLinesShow.Click, mnuLinesServes.Click, mnuLinesHide.Click

        ' These three options behave like radio buttons, so exactly one is checked.
        mnuLinesShow.Checked = eventSender Is mnuLinesShow
        mnuLinesServes.Checked = eventSender Is mnuLinesServes
        mnuLinesHide.Checked = eventSender Is mnuLinesHide
        DoLoad = True
        Invalidate()

    End Sub

    Private Sub mnuOriginalEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOriginalEnd.Click, mnuShowNarrative.Click, mnuShowName.Click

        ' Paint shows or hides pnlScore by mnuShowName and places the buttons.
        CType(eventSender, MenuItem).Checked = Not CType(eventSender, MenuItem).Checked
        DoLoad = True
        Invalidate()

    End Sub

    Private Sub mnuDisplayShotKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDisplayShotKey.Click

        mnuDisplayShotKey.Checked = Not mnuDisplayShotKey.Checked
        UpdateSetting("Display Shot Key", IIf(mnuDisplayShotKey.Checked, "Yes", "No"), "", False)
        pnlKey.Visible = mnuDisplayShotKey.Checked
        DoLoad = True
        Invalidate()

    End Sub

    Private Sub lblClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblClose.Click

        mnuDisplayShotKey.Checked = False
        pnlKey.Hide()
        DoLoad = True
        Invalidate()

    End Sub

    Private Sub p1_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles p1.Paint, p2.Paint, p3.Paint, p4.Paint, p5.Paint, p6.Paint

        ' p1 to p6 show the balls for these outcomes, in this order.
        Dim Outcome As String = Choose(Val(CType(eventSender, Control).Name.Substring(1)), "In", "Serve Winner", "Ace", "Out", "Let", "Out Pressing")
        DrawBall(eventArgs.Graphics, Outcome, 0, 0, IIf(LaidOutMaximised(Me), BallSize * ScaleReduceFactor, BallSize))

    End Sub

    Private Sub mnuGraphicsSmoothing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphicsSmoothing.Click

        ' Paint reads the setting through SetGraphicsQuality.
        mnuGraphicsSmoothing.Checked = Not mnuGraphicsSmoothing.Checked
        UpdateSetting("Graphics Smoothing", IIf(mnuGraphicsSmoothing.Checked, "On", "Off"), "", False)
        DoLoad = True
        Invalidate()

    End Sub

    Private Sub mnuSmallBallSize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSmallBallSize.Click

        mnuSmallBallSize.Checked = Not mnuSmallBallSize.Checked
        SetBallSize(mnuSmallBallSize.Checked, True)
        destRect.Size = New Size(BallSize, BallSize)
        DoLoad = True
        Invalidate()

    End Sub

    Private Sub mnuShotSelection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShotSelection.Click

        ShowPanel(Me, pnlShotSelection, mnuBW.Checked)

    End Sub

    Private Sub btnApplySetFilter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnApplySetFilter.Click

        pnlShotSelection.Hide()
        DoLoad = True
        Invalidate()

    End Sub

    Private Sub btnOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOptions.Click

        ' The repaint under the menu reuses DrawBmap.
        DoLoad = False
        cxmOptions.Show(Me, New System.Drawing.Point(btnOptions.Left, btnOptions.Top))

    End Sub

    Private Sub cxmOptions_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cxmOptions.Popup

        ' Opening the options menu stops the auto replay.
        tmrReplay.Enabled = False

    End Sub

    Private Sub mnuShotCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShotCancel.Click

        DoLoad = False
        Invalidate()

    End Sub

    Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        Close()

    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        ' The options button and the replay buttons are left out of the printed image.
        btnOptions.Hide()
        pnlButtons.Hide()
        Try
            Dim pd As New PrintDialog
            pd.UseEXDialog = True
            If pd.ShowDialog() = DialogResult.OK Then
                PrintForm1.PrinterSettings = pd.PrinterSettings
                Me.Refresh()
                PrintForm1.Print()
            End If
            pd.Dispose()
        Catch
            MsgBox(GetResString("Failed to Print") & ": " & Err.Description, MsgBoxStyle.Exclamation)
        End Try
        btnOptions.Show()
        pnlButtons.Show()

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        eventArgs.Graphics.DrawImage(memoryImage, 0, 0)

    End Sub

    Private Sub Ball_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Ball.Paint

        ' The serve marker is drawn at a fixed small size.
        DrawBall(eventArgs.Graphics, "In", 0, 0, CShort(5.0F * cs * cf))

    End Sub

End Class
