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

End Class
