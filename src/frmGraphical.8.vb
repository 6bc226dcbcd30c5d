' Runs the graphical scoring form's context menu, black-and-white mode, tie-break starts,
' commentary panel, zoom choices and resizing. Before the menu opens, the popup handler enables or
' relabels items from the shared NextAction string, the Tracking setting and the current set's
' game counts. Black-and-white mode saves three colours so they can be restored later, and mirrors
' its check mark on frmTTM and frmNewMatchM. Each zoom or resize path resets the ball size,
' rebuilds the portrait or landscape layout, then calls PrepareNextAction so the screen matches
' the pending step.
Imports System.Drawing.Printing

Partial Public Class frmGraphical
    Inherits System.Windows.Forms.Form

    Private Sub cxmOptions_Popup(sender As Object, e As System.EventArgs) Handles cxmOptions.Popup
        ' Only the first comma-separated entry of the Tracking setting is kept, and it is then
        ' split on semicolons.
        sa = Split(ReadSetting("Tracking", ""), ",")
        sa = Split(sa(0), ";")
        ' Item 2 is checked when TServing is False and item 3 when it is True; any value other
        ' than "Off" adds the return to the menu text.
        If (sa(2) <> "Off" And Not TServing) Or (sa(3) <> "Off" And TServing) Then mnuMissedServe.Text = GetResString("Missed Serve and Return") Else mnuMissedServe.Text = GetResString("Missed Serve")
        ' InStr returns 0 when the text is absent, and VB treats any non-zero position as True, so
        ' a NextAction containing "Return" overrides the text set above.
        If InStr(NextAction, "Return") Then mnuMissedServe.Text = GetResString("Missed Return")
        If InStr(NextAction, "Outcome") Then mnuOptions.Enabled = False Else mnuOptions.Enabled = True
        If InStr(NextAction, "Shot") Then mnuMissedServe.Enabled = False Else mnuMissedServe.Enabled = True
        If InStr(NextAction, "Serve") Then mnuSwitch.Enabled = True Else mnuSwitch.Enabled = False
        ' A tie-break can start only at level games with an even total that counts unknown missed
        ' games, blank point labels on frmTTM, no end reason and no pending outcome; for example
        ' 6-6 with none missed totals 12, which is even, so the item is enabled, while 5-5 with
        ' one missed totals 11 and the item stays disabled.
        If GamesWonThisSetT <> GamesWonThisSetO Or (GamesWonThisSetT + GamesWonThisSetO + MissedUnknownGamesInSet) Mod 2 <> 0 Or Trim(frmTTM.lblPtsT.Text) <> "" Or Trim(frmTTM.lblPtsO.Text) <> "" Or Trim(ReasonEnded) <> "" Or InStr(NextAction, "Outcome") <> 0 Then mnuStartTieBreak.Enabled = False Else mnuStartTieBreak.Enabled = True
        If Commentary = "" Then mnuReShowCommentary.Enabled = False Else mnuReShowCommentary.Enabled = True
        If TieBreak Then mnuMissedGameNotKnown.Enabled = False Else mnuMissedGameNotKnown.Enabled = True
    End Sub

    Private Sub mnuBW_Click(sender As Object, e As System.EventArgs) Handles mnuBW.Click
        mnuBW.Checked = Not mnuBW.Checked
        If mnuBW.Checked Then
            ' The colours are stored here so that both the Else branch and mnuSettings_Click can
            ' restore them.
            SavedFormColour = FormColour
            SavedLabelColour = LabelColour
            SavedLineColour = LineColour
            ' Only FormColour is assigned in this branch, while the Else branch restores all three
            ' saved colours.
            FormColour = Color.WhiteSmoke
            SetFormColourName(False)
            frmTTM.mnuBW.Checked = True
            frmNewMatchM.mnuBW.Checked = True
        Else
            FormColour = SavedFormColour
            SetFormColourName(False)
            LabelColour = SavedLabelColour
            LineColour = SavedLineColour
            frmTTM.mnuBW.Checked = False
            frmNewMatchM.mnuBW.Checked = False
        End If
        ' Recolours the form with whichever colours are now current.
        ColourForm(Me)
    End Sub

    Private Sub mnuTracking_Click(sender As System.Object, e As System.EventArgs)
        CallShowForm(Me, "frmTracking")
    End Sub

    Private Sub mnu7Point_Click(sender As System.Object, e As System.EventArgs) Handles mnu7Point.Click
        ' Starts a seven-point tie-break, then PrepareNextAction refreshes the screen for the next
        ' step.
        SetGameToTieBreak(7, True)
        PrepareNextAction()
    End Sub

    Private Sub mnu10Point_Click(sender As System.Object, e As System.EventArgs) Handles mnu10Point.Click
        SetGameToTieBreak(10, True)
        PrepareNextAction()
    End Sub

    Private Sub lblClose_Click(sender As System.Object, e As System.EventArgs) Handles lblClose.Click
        ' Hides the panel on both this form and frmTTM and stops both timers, so a later tick does
        ' not close it again.
        pnlCommentary.Hide()
        lblCommentary.Text = ""
        Me.Invalidate()
        tmrCommentary.Enabled = False
        With frmTTM
            .pnlCommentary.Hide()
            .lblCommentary.Text = ""
            .tmrCommentary.Enabled = False
        End With
    End Sub

    Private Sub tmrCommentary_Tick(sender As System.Object, e As System.EventArgs) Handles tmrCommentary.Tick
        ' When the timer fires, the panel closes exactly as if the user had clicked close.
        lblClose_Click(sender, e)
    End Sub

    Private Sub mnuReShowCommentary_Click(sender As System.Object, e As System.EventArgs) Handles mnuReShowCommentary.Click
        ' The timer is enabled before ShowCommentary so the re-shown text hides itself once the
        ' interval elapses.
        tmrCommentary.Enabled = True
        ShowCommentary()
    End Sub

    Private Sub pnlCommentary_Click(sender As System.Object, e As System.EventArgs) Handles pnlCommentary.Click, lblCommentary.Click
        ' Clicking the panel or its label stops the timer, so the commentary stays until it is
        ' closed by hand.
        tmrCommentary.Enabled = False
    End Sub

    Private Sub txtCustomStat_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCustomStat.TextChanged
        ' Strips line breaks to keep the entry on one line; the assignment raises TextChanged
        ' again, but the second pass finds nothing to replace.
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
    End Sub

    Private Sub txtComment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtComment.TextChanged
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
    End Sub

    Private Sub mnuSettings_Click(sender As System.Object, e As System.EventArgs) Handles mnuSettings.Click
        ' Black-and-white mode is cancelled first, restoring the saved colours and unchecking all
        ' three menus.
        If mnuBW.Checked Then
            FormColour = SavedFormColour
            LabelColour = SavedLabelColour
            LineColour = SavedLineColour
            mnuBW.Checked = False
            frmTTM.mnuBW.Checked = False
            frmNewMatchM.mnuBW.Checked = False
        End If
        ' When the form is maximised in landscape, SetZoom runs with Portrait briefly set True
        ' before the flag returns to False; the frmTTM commentary panel is redrawn if its timer is
        ' still running.
        If Not Portrait And Me.WindowState = FormWindowState.Maximized Then
            Portrait = True
            SetZoom("Full Screen", Me)
            Portrait = False
            If frmTTM.tmrCommentary.Enabled Then ShowPanel(frmTTM, frmTTM.pnlCommentary, frmTTM.mnuBW.Checked, False)
        End If
        CallShowForm(Me, "frmSettings")
    End Sub

    Friend Sub mnuZoomSmall_Click(sender As System.Object, e As System.EventArgs) Handles mnuZoomSmall.Click
        SetZoom("240x320", Me)
        ' The ball is resized from BallSize after each zoom, before the layout is rebuilt.
        Ball.Width = BallSize
        Ball.Height = BallSize
        If Portrait Then Call SetPortrait() Else Call SetLandscape()
        PrepareNextAction()
    End Sub

    Friend Sub mnuZoomMedium_Click(sender As System.Object, e As System.EventArgs) Handles mnuZoomMedium.Click
        SetZoom("360x480", Me)
        Ball.Width = BallSize
        Ball.Height = BallSize
        If Portrait Then Call SetPortrait() Else Call SetLandscape()
        PrepareNextAction()
    End Sub

    Friend Sub mnuZoomLarge_Click(sender As System.Object, e As System.EventArgs) Handles mnuZoomLarge.Click
        SetZoom("480x640", Me)
        Ball.Width = BallSize
        Ball.Height = BallSize
        If Portrait Then Call SetPortrait() Else Call SetLandscape()
        PrepareNextAction()
    End Sub

    Friend Sub mnuZoomFullScreen_Click(sender As System.Object, e As System.EventArgs) Handles mnuZoomFullScreen.Click
        SetZoom("Full Screen", Me)
        Ball.Width = BallSize
        Ball.Height = BallSize
        If Portrait Then Call SetPortrait() Else Call SetLandscape()
        PrepareNextAction()
    End Sub

    Private Sub frmGraphical_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Acts only when HandleResize returns True; a pending return outcome is undone one step
        ' and a pending shot outcome goes back to choosing position and type, so that step is
        ' entered again on the new layout.
        If HandleResize(Me, True) Then
            If NextAction.Trim = "Return Outcome" Then
                Call Undo(1)
            ElseIf NextAction = "Shot Outcome" Then
                NextAction = "Shot Position and Type"
            End If
            Ball.Width = BallSize
            Ball.Height = BallSize
            If Portrait Then Call SetPortrait() Else Call SetLandscape()
            PrepareNextAction()
        End If
    End Sub

End Class
