' Handles the tracking form's menu, button and text-box events. These handlers start and stop the
' autorun timer, end a match early, record missed points and games, attach comments and custom
' stats, rename players, change the server, print, and open the analysis forms. Most recording
' handlers first write a comma-separated event line through WriteLine and then hand off to a
' scoring routine such as MatchOver, PointOver, GameOver or ServerSelected. State is shared
' through form-level fields such as ReNameModeT/ReNameModeO, MissedUnknownPointsInGame, Doubles,
' ReasonEnded and tmrAutoRun. Handlers that open another form usually disable tmrAutoRun first,
' and many park focus on txtFocusHold afterwards.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmTT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Medium and slow autorun differ only in the timer interval: 201 ms here and 202 ms for slow.
    ''' Both reset the commentary before enabling tmrAutoRun.
    ''' </summary>
    Private Sub mnuAutoMedium_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAutoMedium.Click
        InitialiseCommentary()
        tmrAutoRun.Enabled = True
        tmrAutoRun.Interval = 201
    End Sub

    Private Sub mnuAutoSlow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAutoSlow.Click
        InitialiseCommentary()
        tmrAutoRun.Enabled = True
        tmrAutoRun.Interval = 202
    End Sub

    ''' <summary>
    ''' Stopping also resets the commentary but leaves the interval alone, because each start item
    ''' sets its own interval again.
    ''' </summary>
    Private Sub mnuAutoStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAutoStop.Click
        InitialiseCommentary()
        tmrAutoRun.Enabled = False
    End Sub

    Private Sub pic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pic.Click
        ' Opens the autoplay menu at the horizontal centre and one third of the way down the
        ' picture, in form coordinates. The '/' gives a Double that is rounded when converted to
        ' Integer. For example, Left 10 and Width 25 give 22.5, which banker's rounding turns into
        ' 22. Showing that menu also stops autorun through cxmAutoPlay_Popup.
        cxmAutoPlay.Show(Me, New Point(pic.Left + (pic.Width / 2), pic.Top + (pic.Height / 3)))
    End Sub

    Private Sub mnuEnd1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd1.Click
        ' MatchOver receives "O" while the comment line is tagged "T". The other retire and
        ' disqualify items mirror this pairing.
        ' Menu captions write a literal '&' as "&&", so the caption is unescaped before it goes
        ' into the match file.
        WriteLine("Comment,T," & mnuEnd1.Text.Trim.Replace("&&", "&"), "")
        MatchOver("O", "Retired", True)
    End Sub
    Private Sub mnuEnd2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd2.Click
        WriteLine("Comment,T," & mnuEnd2.Text.Trim.Replace("&&", "&"), "")
        MatchOver("O", "Disqualified", True)
    End Sub

    Private Sub mnuEnd3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd3.Click
        WriteLine("Comment,O," & mnuEnd3.Text.Trim.Replace("&&", "&"), "")
        MatchOver("T", "Retired", True)
    End Sub
    Private Sub mnuEnd4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd4.Click
        WriteLine("Comment,O," & mnuEnd4.Text.Trim.Replace("&&", "&"), "")
        MatchOver("T", "Disqualified", True)
    End Sub

    ''' <summary>
    ''' Unlike the four items above, these two captions are written trimmed but without the
    ''' '&amp;&amp;' unescape. Both pass outcome "A", so abandon and stop tracking differ only in
    ''' the reason text.
    ''' </summary>
    Private Sub mnuEnd5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd5.Click
        WriteLine("Comment,T," & mnuEnd5.Text.Trim, "")
        MatchOver("A", "Match Abandoned", True)
    End Sub
    Private Sub mnuEnd6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEnd6.Click
        WriteLine("Comment,T," & mnuEnd6.Text.Trim, "")
        MatchOver("A", "Stopped Tracking", True)
    End Sub


    ''' <summary>
    ''' The same handler serves the on-form player T button and the menu item.
    ''' </summary>
    Private Sub mnuMissedT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPlayerT.Click, mnuMissedT.Click

        ' Skips only when T is being renamed and O is not. Any other combination of the two rename
        ' flags lets the missed point through.
        If ReNameModeT = False Or ReNameModeO = True Then

            ' WriteMissedShot runs before the commentary is reset and the point is scored. The
            ' third PointOver argument is True only while unknown missed points are still pending
            ' in this game.
            If OkForMissedPoint() Then

                WriteMissedShot()
                InitialiseCommentary()
                AddToCommentary("T", "Missed Game", 0)
                PointOver("T", True, (MissedUnknownPointsInGame > 0))

            End If

            ' Focus is parked even when OkForMissedPoint refuses, so the player buttons never keep
            ' focus after a click.
            txtFocusHold.Focus()

        End If

    End Sub

    Private Sub mnuMissedO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPlayerO.Click, mnuMissedO.Click

        If ReNameModeT = False Or ReNameModeO = True Then

            If OkForMissedPoint() Then

                WriteMissedShot()
                InitialiseCommentary()
                AddToCommentary("O", "Missed Game", 0)
                PointOver("O", True, (MissedUnknownPointsInGame > 0))

            End If

            txtFocusHold.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Records a missed point with an unknown winner "?". No commentary line is added, and the
    ''' third PointOver argument is always False.
    ''' </summary>
    Private Sub mnuMissedNotKnown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMissedNotKnown.Click

        If OkForMissedPoint() Then

            WriteMissedShot()
            InitialiseCommentary()
            PointOver("?", True, False)

        End If

        txtFocusHold.Focus()

    End Sub

    ''' <summary>
    ''' Awards a whole missed game to T. One unknown game is taken off the set count, floored at
    ''' zero, and one is added to the pending unknown points.
    ''' </summary>
    Private Sub mnuMissedGameT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMissedGameT.Click

        If OkForMissedPoint() Then

            If MissedUnknownGamesInSet > 0 Then MissedUnknownGamesInSet = MissedUnknownGamesInSet - 1
            ' Starting from 0 this makes the counter 1, so the loop below runs at least once.
            MissedUnknownPointsInGame = MissedUnknownPointsInGame + 1

            InitialiseCommentary()
            AddToCommentary("T", "Missed Game", 0)

            ' The loop itself never changes the counter. It ends only when WriteMissedShot or
            ' PointOver brings MissedUnknownPointsInGame back to zero.
            Do While MissedUnknownPointsInGame <> 0

                WriteMissedShot()
                PointOver("T", True, False)

            Loop

        End If

    End Sub

    Private Sub mnuMissedGameO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMissedGameO.Click

        If OkForMissedPoint() Then

            If MissedUnknownGamesInSet > 0 Then MissedUnknownGamesInSet = MissedUnknownGamesInSet - 1
            MissedUnknownPointsInGame = MissedUnknownPointsInGame + 1

            InitialiseCommentary()
            AddToCommentary("O", "Missed Game", 0)

            Do While MissedUnknownPointsInGame <> 0

                WriteMissedShot()
                PointOver("O", True, False)

            Loop

        End If

    End Sub

    ''' <summary>
    ''' First records one unknown point through the missed-point handler, which makes its own
    ''' OkForMissedPoint check. The check is then made again, because the state may have changed
    ''' after that point. Only if it still passes is the game closed with winner "?".
    ''' </summary>
    Private Sub mnuMissedGameNotKnown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMissedGameNotKnown.Click

        mnuMissedNotKnown_Click(eventSender, eventArgs)

        If OkForMissedPoint() Then

            InitialiseCommentary()
            AddToCommentary("?", "Missed Game", 0)
            GameOver("?", True)

        End If

    End Sub

    ''' <summary>
    ''' Undo is asked to step back by 1.
    ''' </summary>
    Private Sub mnuUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUndo.Click
        Undo(1)
    End Sub

    Private Sub mnuUndoGame_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub mnuOptions_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptions.Popup
        ' Score-only mode can be toggled only while the match has no end reason.
        If Trim(ReasonEnded) <> "" Then mnuScoreOnly.Enabled = False Else mnuScoreOnly.Enabled = True
    End Sub

    ''' <summary>
    ''' Every item is first enabled, and the checks below then disable the ones that do not apply. A
    ''' check added later cannot be undone by an earlier one.
    ''' </summary>
    Private Sub mnuExceptions_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExceptions.Popup

        mnuUndo.Enabled = True
        mnuChangeServer.Enabled = True
        mnuSwitch.Enabled = True
        mnuEarlyEnd.Enabled = True
        mnuChangeServer.Enabled = True
        mnuMissedPoint.Enabled = True
        mnuMissedGame.Enabled = True
        mnuMissedT.Enabled = True
        mnuMissedO.Enabled = True
        mnuMissedNotKnown.Enabled = True
        mnuMissedGameNotKnown.Enabled = True
        mnuStartTieBreak.Enabled = True
        mnuReShowCommentary.Enabled = True

        ' Server changes, side switches and missed points or games are blocked while Continue is
        ' disabled or once the match has ended.
        If btnContinue.Enabled = False Or Trim(ReasonEnded) <> "" Then

            mnuChangeServer.Enabled = False
            mnuSwitch.Enabled = False
            mnuMissedPoint.Enabled = False
            mnuMissedGame.Enabled = False

        End If

        If Trim(ReasonEnded) <> "" Then mnuEarlyEnd.Enabled = False

        ' A tie-break can start only when games are level, the total including unknown missed
        ' games is even, both point labels are blank, the match is running, and NextAction does
        ' not mention "Outcome". Level games always give an even sum, so parity rests on
        ' MissedUnknownGamesInSet: 6-6 with 0 missed allows it, while 5-5 with 1 missed gives 11
        ' and blocks it.
        If GamesWonThisSetT <> GamesWonThisSetO Or (GamesWonThisSetT + GamesWonThisSetO + MissedUnknownGamesInSet) Mod 2 <> 0 _
        Or Trim(lblPtsT.Text) <> "" Or Trim(lblPtsO.Text) <> "" _
        Or Trim(ReasonEnded) <> "" Or InStr(NextAction, "Outcome") <> 0 _
        Then

            mnuStartTieBreak.Enabled = False

        End If

        ' Undo is blocked when both serving radios are visible and no points have been scored,
        ' that is when PointsT + PointsO = 0.
        If radServingT.Visible = True And radServingO.Visible = True And (PointsT + PointsO) = 0 Then

            mnuUndo.Enabled = False

        End If

        If Commentary = "" Then

            mnuReShowCommentary.Enabled = False

        End If

        ' During a tie-break an unknown missed game cannot be recorded.
        If TieBreak = True Then

            mnuMissedGameNotKnown.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Autorun is stopped before the chart form opens, so the timer does not keep firing behind it.
    ''' </summary>
    Private Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click, mnuGraph2.Click
        Hglass()
        tmrAutoRun.Enabled = False
        CallShowForm(Me, "frmChart")
    End Sub

    Private Sub cmdAddComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddComment.Click

        ' Text must pass ValidText as a "Setting" and be non-blank. The player-choice menu then
        ' opens 12 px above the button, in form coordinates: the panel top plus the button's top
        ' within the panel. The item chosen there runs mnuAddCommentT_Click.
        If ValidText(txtComment.Text, "Setting") Then

            If Trim(txtComment.Text) <> "" Then

                If Doubles = False Then

                    cxmAddComment.Show(Me, New Point(cmdAddComment.Left, pnlAddComment.Top + cmdAddComment.Top - 12))

                Else

                    cxmAddCommentDoubles.Show(Me, New Point(cmdAddComment.Left, pnlAddComment.Top + cmdAddComment.Top - 12))

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Custom stats reuse the comment menus. The shared item handler tells the two apart by which
    ''' text box holds text.
    ''' </summary>
    Private Sub cmdAddCustomStat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddCustomStat.Click

        If ValidText(txtCustomStat.Text, "Setting") Then

            If Trim(txtCustomStat.Text) <> "" Then

                If Doubles = False Then

                    cxmAddComment.Show(Me, New Point(cmdAddCustomStat.Left, pnlAddCustomStat.Top + cmdAddCustomStat.Top - 12))

                Else

                    cxmAddCommentDoubles.Show(Me, New Point(cmdAddCustomStat.Left, pnlAddCustomStat.Top + cmdAddCustomStat.Top - 12))

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Clearing the text matters because the shared item handler picks comment or custom stat by
    ''' which box is non-blank.
    ''' </summary>
    Private Sub btnCancelComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancelComment.Click

        txtComment.Text = ""
        pnlAddComment.Hide()

    End Sub

    Private Sub btnCancelCustomStat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancelCustomStat.Click

        txtCustomStat.Text = ""
        pnlAddCustomStat.Hide()

    End Sub

    ''' <summary>
    ''' All eight target items share this handler. A comment takes precedence: when both boxes hold
    ''' text, only the comment is recorded and the custom stat text stays.
    ''' </summary>
    Private Sub mnuAddCommentT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
    Handles mnuAddCommentTD.Click, mnuAddCommentOD.Click, mnuAddCommentT.Click, mnuAddCommentO.Click, mnuAddCommentT1.Click, mnuAddCommentT2.Click, mnuAddCommentO1.Click, mnuAddCommentO2.Click

        If Trim(txtComment.Text) <> "" Then

            ' Item captions are the localised "to" string, one separator character, then the
            ' player name. For example, a 2-character "to" gives start 4, so "to Smith" yields
            ' "Smith". A name matching no player falls to "?".
            Select Case Mid(CType(eventSender, System.Windows.Forms.MenuItem).Text, GetResString("to").Length + 2)
                Case PlayerT
                    s = "T"
                Case PlayerO
                    s = "O"
                Case PlayerT1
                    s = "T1"
                Case PlayerT2
                    s = "T2"
                Case PlayerO1
                    s = "O1"
                Case PlayerO2
                    s = "O2"
                Case Else
                    s = "?"
            End Select

            ' The line is written to the match file, the text is saved as a reusable setting, and
            ' the combo is reloaded after AddSetting so the new text appears in the list.
            WriteLine("Comment," & s & "," & txtComment.Text, "")
            AddSetting("Comment", txtComment.Text, "")
            txtComment.Text = ""
            LoadSettingCombo(comComment, "Comment")

            pnlAddComment.Hide()

        Else

            If Trim(txtCustomStat.Text) <> "" Then

                Select Case Mid(CType(eventSender, System.Windows.Forms.MenuItem).Text, GetResString("to").Length + 2)
                    Case PlayerT
                        s = "T"
                    Case PlayerO
                        s = "O"
                    Case PlayerT1
                        s = "T1"
                    Case PlayerT2
                        s = "T2"
                    Case PlayerO1
                        s = "O1"
                    Case PlayerO2
                        s = "O2"
                    Case Else
                        s = "?"
                End Select

                ' Same sequence as for comments, but tagged "Custom Stat" and saved under its own
                ' setting name.
                WriteLine("Custom Stat," & s & "," & txtCustomStat.Text, "")
                AddSetting("Custom Stat", txtCustomStat.Text, "")
                txtCustomStat.Text = ""
                LoadSettingCombo(comCustomStat, "Custom Stat")

                pnlAddCustomStat.Hide()

            End If

        End If

        ' Focus is parked even when both boxes were blank and nothing was recorded.
        txtFocusHold.Focus()

    End Sub

    Private Sub comComment_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comComment.SelectedIndexChanged

        ' SelectedItem is an Object and is converted to String implicitly. Moving focus to the box
        ' lets the user edit the choice before adding it.
        txtComment.Text = comComment.SelectedItem
        txtComment.Focus()

    End Sub

    Private Sub comCustomStat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comCustomStat.SelectedIndexChanged

        txtCustomStat.Text = comCustomStat.SelectedItem
        txtCustomStat.Focus()

    End Sub


    Private Sub mnuSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSettings.Click

        CallShowForm(Me, "frmSettings")

    End Sub

    Private Sub txtPlayerT_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtPlayerT.MouseDown

        ' The menu opens at the click point: the mouse coordinates are relative to the text box,
        ' so the box's Left and Top are added. It does not open for a blank name or during
        ' renaming.
        If Trim(txtPlayerT.Text) <> "" And ReNameModeT = False Then cxmPlayerT.Show(Me, New Point(eventArgs.X + txtPlayerT.Left, eventArgs.Y + txtPlayerT.Top))

    End Sub

    Private Sub txtPlayerO_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtPlayerO.MouseDown

        If Trim(txtPlayerO.Text) <> "" And ReNameModeO = False Then cxmPlayerO.Show(Me, New Point(eventArgs.X + txtPlayerO.Left, eventArgs.Y + txtPlayerO.Top))

    End Sub

    Private Sub txtPlayerT_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPlayerT.GotFocus

        ' Outside rename mode focus is sent straight away, so the name box cannot be typed into.
        If ReNameModeT = False Then txtFocusHold.Focus()

    End Sub

    Private Sub txtPlayerO_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPlayerO.GotFocus

        If ReNameModeO = False Then txtFocusHold.Focus()

    End Sub

    ''' <summary>
    ''' A rename is committed when the name box loses focus. If any check fails, focus goes back to
    ''' the box and rename mode and the disabled menus stay as they are.
    ''' </summary>
    Private Sub txtPlayerT_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPlayerT.LostFocus

        If ReNameModeT = True Then

            ' PlayerT holds '&' escaped as "&&", so it is unescaped before the comparison. An
            ' unchanged name skips the checks but still leaves rename mode below.
            If txtPlayerT.Text.Trim() <> Replace(PlayerT, "&&", "&") Then

                If Doubles = False Then

                    ' A singles name must not contain '&' or '+', and a doubles name must contain
                    ' at least one, so a rename cannot change the match type.
                    If InStr(txtPlayerT.Text, "&") <> 0 Or InStr(txtPlayerT.Text, "+") <> 0 Then

                        MessageBox.Show("Match cannot be changed from Singles to Doubles, avoid '&' or '+' characters.", AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        txtPlayerT.Focus()
                        Return

                    End If

                Else

                    If InStr(txtPlayerT.Text, "&") = 0 And InStr(txtPlayerT.Text, "+") = 0 Then

                        MessageBox.Show("Match cannot be changed from Doubles to Singles, include '&' or '+' character.", AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        txtPlayerT.Focus()
                        Return

                    End If

                End If

                If ValidText(txtPlayerT.Text.Trim(), "Name") = False Then

                    txtPlayerT.Focus()
                    Return

                End If

                ' The profile path is built from the old name, before ReNamePlayer("T") runs, so
                ' it points at the existing .ptp file in FolderName.
                PlayerProfileFileName = FolderName & "\" & Replace(PlayerT, "&&", "&") & ".ptp"

                ReNamePlayer("T")

            End If

            ' The menus are re-enabled and rename mode is cleared only when the new name was
            ' accepted or left unchanged.
            mnuFile.Enabled = True
            mnuOptions.Enabled = True
            mnuExceptions.Enabled = True
            mnuAnalyse.Enabled = True

            ReNameModeT = False
            txtFocusHold.Focus()

        End If

    End Sub

    Private Sub txtPlayerO_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPlayerO.LostFocus

        If ReNameModeO = True Then

            If txtPlayerO.Text.Trim <> Replace(PlayerO, "&&", "&") Then

                If Doubles = False Then

                    If InStr(txtPlayerO.Text, "&") <> 0 Or InStr(txtPlayerO.Text, "+") <> 0 Then

                        MessageBox.Show("Match cannot be changed from Singles to Doubles, avoid '&' or '+' characters.", AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        txtPlayerO.Focus()
                        Return

                    End If

                Else

                    If InStr(txtPlayerO.Text, "&") = 0 And InStr(txtPlayerO.Text, "+") = 0 Then

                        MessageBox.Show("Match cannot be changed from Doubles to Singles, include '&' or '+' character.", AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        txtPlayerO.Focus()
                        Return

                    End If

                End If

                If ValidText(txtPlayerO.Text.Trim(), "Name") = False Then

                    txtPlayerO.Focus()
                    Return

                End If

                ' Same as for T: the old O name gives the profile path before ReNamePlayer("O").
                PlayerProfileFileName = FolderName & "\" & Replace(PlayerO, "&&", "&") & ".ptp"

                ReNamePlayer("O")

            End If

            mnuFile.Enabled = True
            mnuOptions.Enabled = True
            mnuExceptions.Enabled = True
            mnuAnalyse.Enabled = True

            ReNameModeO = False
            txtFocusHold.Focus()

        End If

    End Sub

    ''' <summary>
    ''' The ten set-score boxes are display only, so focus is always moved on at once.
    ''' </summary>
    Private Sub txtSetT1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSetO5.GotFocus, txtSetO4.GotFocus, txtSetO3.GotFocus, txtSetO2.GotFocus, txtSetO1.GotFocus, txtSetT5.GotFocus, txtSetT4.GotFocus, txtSetT3.GotFocus, txtSetT2.GotFocus, txtSetT1.GotFocus
        txtFocusHold.Focus()
    End Sub

    Private Sub mnuScoreOnly_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuScoreOnly.Click

        mnuScoreOnly.Checked = Not mnuScoreOnly.Checked

        ' Leaving score-only mode under the Umpire profile switches to the Player profile and
        ' applies its settings before the buttons are refreshed.
        If Profile = "Umpire" And mnuScoreOnly.Checked = False Then

            Profile = "Player"
            UpdateSettingsForProfile()

        End If

        SetButtons()

    End Sub

    ''' <summary>
    ''' Autorun pauses whenever its own menu opens.
    ''' </summary>
    Private Sub cxmAutoPlay_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cxmAutoPlay.Popup
        tmrAutoRun.Enabled = False
    End Sub

    Private Sub mnuStats_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStats.Click, mnuStats2.Click
        Hglass()
        tmrAutoRun.Enabled = False
        CallShowForm(Me, "frmStats")
    End Sub

    Private Sub mnuTextBlack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTextBlack.Click

        ' The chosen text colour is stored through UpdateLine and then applied to the whole form.
        LabelColour = System.Drawing.Color.Black
        UpdateLine("Text Color", "Black", "", False, "")
        ColourForm(Me)

    End Sub

    Private Sub mnuTextWhite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTextWhite.Click

        LabelColour = System.Drawing.Color.White
        UpdateLine("Text Color", "White", "", False, "")
        ColourForm(Me)

    End Sub

    Private Sub Ball_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Ball.Paint

        ' BallSize is shared, so it is saved, overridden with 5 × cs × cf only for this drawing,
        ' and restored. Other drawing that uses BallSize is not affected. CShort rounds the
        ' product, so 6.5 becomes 6.
        Dim tempBallsize As Short = BallSize

        BallSize = CShort(5.0F * cs * cf)
        DrawBall(eventArgs.Graphics, "In", 0, 0, 0)

        BallSize = tempBallsize

    End Sub

    Private Sub mnuDeleteMatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDeleteMatch.Click

        ' The dialog shows the quoted match file path. Nothing happens unless Yes is chosen.
        If MsgBox(GetResString("Are you sure you want to delete this match file?") & vbLf & vbCr & vbLf & vbCr & """" & MatchFileName & """", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, MsgBoxStyle)) = MsgBoxResult.Yes Then

            ' All three timers are stopped before the file is deleted and the form closes.
            tmrFlash.Enabled = False
            tmrMatchTime.Enabled = False
            tmrAutoRun.Enabled = False

            System.IO.File.Delete(MatchFileName)
            MatchFileName = ""
            Close()

        End If

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        e.Graphics.DrawImage(memoryImage, 0, 0)

    End Sub

    ''' <summary>
    ''' Buttons and the control box are hidden so the printed image of the form leaves them out, and
    ''' they are restored after the dialog whether printing worked or failed.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        btnContinue.Hide()
        btnPlayerT.Hide()
        btnPlayerO.Hide()
        ControlBox = False

        Try

            Dim PrintDialog1 As New PrintDialog
            PrintDialog1.UseEXDialog = True

            If PrintDialog1.ShowDialog() = DialogResult.OK Then

                PrintForm1.PrinterSettings = PrintDialog1.PrinterSettings

                Refresh()
                PrintForm1.Print()

            End If

            PrintDialog1.Dispose()

        Catch

            ' Any failure, including printer errors, ends here with Err.Description. Execution
            ' then carries on to restore the buttons.
            MsgBox(GetResString("Failed to Print") & ": " & Err.Description, MsgBoxStyle.Exclamation)

        End Try

        ' In this single-line If, both statements after Else belong to the Else branch. Score-only
        ' mode gets both player buttons, and normal mode gets Continue.
        If mnuScoreOnly.Checked = False Then btnContinue.Show() Else btnPlayerT.Show() : btnPlayerO.Show()
        ControlBox = True

    End Sub

    Private Sub mnuNewWindow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewWindow.Click

        ' Starts a second copy of the program from AppFolder with the arguments "None N".
        System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(System.IO.Path.Combine(AppFolder, AppName & " PC.exe")) With {.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal, .Arguments = "None N"})

    End Sub

    Private Sub mnuNewWindowSame_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewWindowSame.Click

        ' The match file path is wrapped in quotes so a path with spaces reaches the new process
        ' as one argument, followed by " N".
        System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(System.IO.Path.Combine(AppFolder, AppName & " PC.exe")) With {.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal, .Arguments = """" & MatchFileName & """ N"})

    End Sub

    ''' <summary>
    ''' Stops autorun, then copies the captions of the main-menu items to their context-menu twins
    ''' so both show the same text.
    ''' </summary>
    Private Sub cxmAnalyse_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cxmAnalyse.Popup

        tmrAutoRun.Enabled = False

        mnuStats2.Text = mnuStats.Text
        mnuShotsT2.Text = mnuShotsT.Text
        mnuGraph2.Text = mnuGraph.Text

        mnuReplay2.Text = mnuReplay.Text
        mnuReport2.Text = mnuReport.Text

    End Sub

    Private Sub mnuChangeColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChangeColor.Click


        ' Black-and-white mode is left first: the saved colours are restored and the check is
        ' cleared here and on frmNewMatchM, so the colour form starts from the real colours.
        If mnuBW.Checked = True Then
            FormColour = SavedFormColour
            LabelColour = SavedLabelColour
            LineColour = SavedLineColour
            mnuBW.Checked = False
            frmNewMatchM.mnuBW.Checked = False
        End If

        CallShowForm(Me, "frmColours")

    End Sub

    Private Sub mnuAddComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddComment.Click

        ' The Gainsboro background gives contrast in black-and-white mode or on a WhiteSmoke form,
        ' and White is used otherwise.
        If mnuBW.Checked = True Or FormColour.Equals(System.Drawing.Color.WhiteSmoke) Then

            pnlAddComment.BackColor = System.Drawing.Color.Gainsboro

        Else

            pnlAddComment.BackColor = System.Drawing.Color.White

        End If

        ' Centres the panel vertically. The Double result is rounded on assignment, so 301 − 100 =
        ' 201 / 2 = 100.5 becomes 100.
        pnlAddComment.Top = (Me.ClientSize.Height - pnlAddComment.Height) / 2
        pnlAddComment.Left = 0

        pnlAddComment.Show()
        txtComment.Focus()

    End Sub

    Private Sub mnuAddCustomStat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddCustomStat.Click

        If mnuBW.Checked = True Or FormColour.Equals(System.Drawing.Color.WhiteSmoke) Then

            pnlAddCustomStat.BackColor = System.Drawing.Color.Gainsboro

        Else

            pnlAddCustomStat.BackColor = System.Drawing.Color.White

        End If

        ' Same vertical centring as the comment panel.
        pnlAddCustomStat.Top = (Me.ClientSize.Height - pnlAddCustomStat.Height) / 2
        pnlAddCustomStat.Left = 0

        pnlAddCustomStat.Show()
        txtCustomStat.Focus()

    End Sub

    Private Sub mnuT1Serving_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuT1Serving.Click

        ' The line records the new server first, then the current one taken from TServing and
        ' T1Serving or O1Serving. For example, TServing True and T1Serving False gives "Change
        ' Server,T1,T2". The four branches cover every combination, so exactly one line is
        ' written.
        radServingT.Checked = True

        If TServing = True And T1Serving = True Then

            WriteLine("Change Server,T1,T1", "")

        ElseIf TServing = True And T1Serving = False Then

            WriteLine("Change Server,T1,T2", "")

        ElseIf TServing = False And O1Serving = True Then

            WriteLine("Change Server,T1,O1", "")

        ElseIf TServing = False And O1Serving = False Then

            WriteLine("Change Server,T1,O2", "")

        End If

        ServerSelected(False, False)

    End Sub

    Private Sub mnuT2Serving_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuT2Serving.Click

        ' Same pattern, with T2 as the new server.
        radServingT2.Checked = True

        If TServing = True And T1Serving = True Then

            WriteLine("Change Server,T2,T1", "")

        ElseIf TServing = True And T1Serving = False Then

            WriteLine("Change Server,T2,T2", "")

        ElseIf TServing = False And O1Serving = True Then

            WriteLine("Change Server,T2,O1", "")

        ElseIf TServing = False And O1Serving = False Then

            WriteLine("Change Server,T2,O2", "")

        End If

        ServerSelected(False, False)

    End Sub

    Private Sub mnuO1Serving_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuO1Serving.Click

        ' Same pattern, with O1 as the new server.
        radServingO.Checked = True

        If TServing = True And T1Serving = True Then

            WriteLine("Change Server,O1,T1", "")

        ElseIf TServing = True And T1Serving = False Then

            WriteLine("Change Server,O1,T2", "")

        ElseIf TServing = False And O1Serving = True Then

            WriteLine("Change Server,O1,O1", "")

        ElseIf TServing = False And O1Serving = False Then

            WriteLine("Change Server,O1,O2", "")

        End If

        ServerSelected(False, False)

    End Sub

    Private Sub mnuO2Serving_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuO2Serving.Click

        ' Same pattern, with O2 as the new server.
        radServingO2.Checked = True

        If TServing = True And T1Serving = True Then

            WriteLine("Change Server,O2,T1", "")

        ElseIf TServing = True And T1Serving = False Then

            WriteLine("Change Server,O2,T2", "")

        ElseIf TServing = False And O1Serving = True Then

            WriteLine("Change Server,O2,O1", "")

        ElseIf TServing = False And O1Serving = False Then

            WriteLine("Change Server,O2,O2", "")

        End If

        ServerSelected(False, False)

    End Sub

    Private Sub mnuSwitchServer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSwitchServer.Click

        ' Moves service to the other side, based only on TServing, and records the side that now
        ' serves.
        If TServing = True Then

            radServingO.Checked = True
            WriteLine("Switch Server,O", "")

        Else

            radServingT.Checked = True
            WriteLine("Switch Server,T", "")

        End If

        ServerSelected(False, False)

    End Sub

    Private Sub mnuReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReport2.Click, mnuReport.Click
        tmrAutoRun.Enabled = False
        CallShowForm(Me, "frmReport")
    End Sub

    Private Sub mnuReplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReplay.Click, mnuReplay2.Click
        tmrAutoRun.Enabled = False
        ' The replay always starts from the first point.
        PointNumber = 1
        CallShowForm(Me, "frmReplay")
    End Sub

    Private Sub mnuSummary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSummary.Click, mnuSummary2.Click
        tmrAutoRun.Enabled = False
        ' TextFormData tells the shared text form which report to show, so it must be set before
        ' the form opens.
        TextFormData = "Match Summary"
        CallShowForm(Me, "frmReportText")
    End Sub

End Class
