Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Public Class frmGraphical
    Inherits System.Windows.Forms.Form

    Private Sub mnuoutPressing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOutPressing.Click
        'Pressing Out
        ClickOutcome = "Out Pressing"
        ' Stops the auto-tap countdown so the operator's own choice is kept instead of the
        ' default.
        Me.tmrDefaultMnu.Enabled = False
    End Sub
    Private Sub mnuNetPass_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNetPass.Click
        'Netted Passing Shot
        ClickOutcome = "Netted Passing Shot"
        Me.tmrDefaultMnu.Enabled = False
    End Sub
    Private Sub mnuNetPressing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNetPressing.Click
        'Netted Pressing
        ClickOutcome = "Netted Pressing"
        Me.tmrDefaultMnu.Enabled = False
    End Sub
    Private Sub mnuPutAway_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPutAway.Click
        'Put-Away
        ClickOutcome = "Put-Away"
        Me.tmrDefaultMnu.Enabled = False
    End Sub
    Private Sub mnuShowScore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowScore.Click
        Close()
    End Sub
    Private Sub btnOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        Dim pt As New Drawing.Point

        ' The options menu opens where the last click was made.
        pt = ClickLocation
        cxmOptions.Show(Me, pt)
    End Sub
    Private Sub btnOptions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOptions.MouseDown
        LastClickLocation = ClickLocation
        ' Mouse coordinates are relative to the button, so the button's offset is added to give
        ' form coordinates. For example, a press at X=5 on a button with Left=100 gives 105.
        ClickLocation = New System.Drawing.Point(e.X + btnOptions.Left, e.Y + btnOptions.Top)

        ' Opens the options menu on mouse-down at the point pressed.
        btnOptions_Click(sender, e)
    End Sub
    Private Sub imgServer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgServer.Click
        If ClickInProgress Then Exit Sub
        ' Any NextAction containing "Serve" takes this branch. All other states treat the tap as
        ' an ordinary court click.
        If InStr(NextAction, "Serve") Then
            ' While an auto-tap countdown is running, a tap on the server is ignored.
            If Me.tmrDefaultMnu.Enabled Then
                'do nothing
            Else
                Dim pt As New Drawing.Point
                pt = ClickLocation
                lblStatus.Hide()
                cxmServeFootFault.Show(Me, pt)
                ' Lets pending window messages be handled before the serve is processed. The timer
                ' is then stopped so no default outcome fires during ProcessServe.
                System.Windows.Forms.Application.DoEvents()
                Me.tmrDefaultMnu.Enabled = False
                Call ProcessServe()
            End If
        Else
            Call ProcessClick(sender, e)
        End If
        Exit Sub
    End Sub
    Private Sub mnuMissedT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMissedT.Click
        'Missed shot because of Technique by T
        If OkForMissedPoint() Then 'hides AdditionalStatistics,CustomStatistics panels if visible)
            WriteMissedShot()
            InitialiseCommentary()
            ' The third argument is True only while unknown missed points are pending in this
            ' game.
            PointOver("T", True, MissedUnknownPointsInGame > 0)
            If ShowScore() Then
                ' Closes the form when ShowScore returns True. Otherwise the next stage is
                ' prepared.
                Close()
            Else
                Call PrepareNextAction()
            End If
        End If
    End Sub
    Private Sub mnuMissedO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMissedO.Click
        'Missed shot because of Technique by O
        If OkForMissedPoint() Then 'hides AdditionalStatistics,CustomStatistics panels if visible)
            WriteMissedShot()
            InitialiseCommentary()
            PointOver("O", True, MissedUnknownPointsInGame > 0)
            If ShowScore() Then
                Close()
            Else
                Call PrepareNextAction()
            End If
        End If
    End Sub
    Private Sub mnuMissedNotKnown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMissedNotKnown.Click
        'Missed shot because unknown player error
        If OkForMissedPoint() Then 'hides AdditionalStatistics,CustomStatistics panels if visible)
            WriteMissedShot()
            InitialiseCommentary()
            ' An unknown-player point never passes pending points on, and the score display is not
            ' checked here.
            PointOver("?", True, False)
            Call PrepareNextAction()
        End If
        Exit Sub
    End Sub
    Private Sub mnuMissedGameT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMissedGameT.Click
        'This game already won. Unknown-player errors need to be accounted for
        If OkForMissedPoint() Then
            ' Decrements the count of missed unknown games in the set but never takes it below
            ' zero.
            If MissedUnknownGamesInSet > 0 Then MissedUnknownGamesInSet = MissedUnknownGamesInSet - 1
            ' Adds one for the point that actually won the game. For example, two unknown points
            ' pending gives a counter of 3 and three points to T.
            MissedUnknownPointsInGame = MissedUnknownPointsInGame + 1
            InitialiseCommentary()
            AddToCommentary("T", "Missed Game", 0)

            ' The loop runs while the counter is nonzero, so it ends only once the calls inside
            ' bring it to zero. Each pass awards one point to T and closes the form if ShowScore
            ' returns True.
            Do While MissedUnknownPointsInGame
                WriteMissedShot()
                PointOver("T", True, False)
                If ShowScore() Then
                    Close()
                Else
                    Call PrepareNextAction()
                End If
            Loop
        End If
    End Sub
    Private Sub mnuMissedGameO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMissedGameO.Click
        'This game already won. Unknown-player errors need to be accounted for
        If OkForMissedPoint() Then
            If MissedUnknownGamesInSet > 0 Then MissedUnknownGamesInSet = MissedUnknownGamesInSet - 1
            MissedUnknownPointsInGame = MissedUnknownPointsInGame + 1
            InitialiseCommentary()
            AddToCommentary("O", "Missed Game", 0)
            ' Same loop as for T, awarding each pending point to O.
            Do While MissedUnknownPointsInGame
                WriteMissedShot()
                PointOver("O", True, False)
                If ShowScore() Then
                    Close()
                Else
                    Call PrepareNextAction()
                End If
            Loop
        End If
    End Sub
    Private Sub mnuMissedGameNotKnown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMissedGameNotKnown.Click
        ' First records the missed point as an unknown-player error through that handler, then
        ' closes the game with "?" as the winner.
        Call mnuMissedNotKnown_Click(sender, e)
        If OkForMissedPoint() Then 'hides AdditionalStatistics,CustomStatistics panels if visible)
            InitialiseCommentary()
            AddToCommentary("?", "Missed Game", 0)
            GameOver("?", True)
            If ShowScore() Then
                Close()
            Else
                Call PrepareNextAction()
            End If
        End If
    End Sub
    Private Sub mnuOptionsCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptionsCancel.Click

    End Sub
    Private Sub mnuUndoShot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUndoShot.Click
        'remove whatever was last clicked - or remove last shot from database

        Select Case NextAction
            ' Only a position has been tapped so far, so the tap is discarded by going back one
            ' stage. Nothing is removed from the database.
            Case "Shot Outcome"
                NextAction = "Shot Position and Type"
                PrepareNextAction()
            ' Nothing is recorded yet at this stage, so undo closes the form.
            Case "Tap Server End"
                Close()
            Case Else
                'remove last entry from database
                Undo(1)
                'This is the return from the racket, but the close xy is the 2ndBounce
                If NextAction.Trim = "Return Outcome" Then
                    ' After undoing, the stage is back to the return outcome, so the stored click
                    ' coordinates are swapped to the racket position.
                    SwitchClickXY(90)
                End If
                PrepareNextAction()
        End Select
        Exit Sub
    End Sub
    Private Sub mnuT1Serving_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT1Serving.Click
        ' The log line records the new server first and the previous server second. The previous
        ' server is taken from TServing, T1Serving and O1Serving before ServerSelected runs.
        frmTTM.radServingT.Checked = True
        If TServing And T1Serving Then
            WriteLine("Change Server,T1,T1", "")
        ElseIf TServing And T1Serving = False Then
            WriteLine("Change Server,T1,T2", "")
        ElseIf TServing = False And O1Serving Then
            WriteLine("Change Server,T1,O1", "")
        ElseIf TServing = False And O1Serving = False Then
            WriteLine("Change Server,T1,O2", "")
        End If

        Call ServerSelected(False, False)
        Call PrepareNextAction()

    End Sub
    Private Sub mnuT2Serving_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuT2Serving.Click
        frmTTM.radServingT2.Checked = True
        If TServing And T1Serving Then
            WriteLine("Change Server,T2,T1", "")
        ElseIf TServing And T1Serving = False Then
            WriteLine("Change Server,T2,T2", "")
        ElseIf TServing = False And O1Serving Then
            WriteLine("Change Server,T2,O1", "")
        ElseIf TServing = False And O1Serving = False Then
            WriteLine("Change Server,T2,O2", "")
        End If

        Call ServerSelected(False, False)
        Call PrepareNextAction()

    End Sub
    Private Sub mnuO1Serving_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuO1Serving.Click
        frmTTM.radServingO.Checked = True
        If TServing And T1Serving Then
            WriteLine("Change Server,O1,T1", "")
        ElseIf TServing And T1Serving = False Then
            WriteLine("Change Server,O1,T2", "")
        ElseIf TServing = False And O1Serving Then
            WriteLine("Change Server,O1,O1", "")
        ElseIf TServing = False And O1Serving = False Then
            WriteLine("Change Server,O1,O2", "")
        End If

        Call ServerSelected(False, False)
        Call PrepareNextAction()

    End Sub
    Private Sub mnuO2Serving_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuO2Serving.Click
        frmTTM.radServingO2.Checked = True
        If TServing And T1Serving Then
            WriteLine("Change Server,O2,T1", "")
        ElseIf TServing And T1Serving = False Then
            WriteLine("Change Server,O2,T2", "")
        ElseIf TServing = False And O1Serving Then
            WriteLine("Change Server,O2,O1", "")
        ElseIf TServing = False And O1Serving = False Then
            WriteLine("Change Server,O2,O2", "")
        End If

        Call ServerSelected(False, False)
        Call PrepareNextAction()

    End Sub
    Private Sub mnuSwitchServer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSwitchServer.Click
        'Switch the server
        If TServing Then
            'O serving
            frmTTM.radServingO.Checked = True
            ' The log records the player who serves from now on.
            WriteLine("Switch Server,O", "")
        Else
            'T serving
            frmTTM.radServingT.Checked = True
            WriteLine("Switch Server,T", "")
        End If

        Call ServerSelected(False, False)
        Call PrepareNextAction()

    End Sub
    Private Sub mnuChangeEnds_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuChangeEnds.Click
        'Move the Players to the other side of the net
        TNearEnd = Not TNearEnd

        ' TNearEnd has already been toggled, so the logged letter is the player now at the near
        ' end.
        If TNearEnd Then
            WriteLine("Switch Player Ends,T", "")
        Else
            WriteLine("Switch Player Ends,O", "")
        End If

        Call PrepareNextAction()

    End Sub
    ''' <summary>
    ''' Fires once after a pop-up menu has been open for AutoTapDelay and picks that menu's default
    ''' item as if the operator had tapped it. AutoClick names the item and is set by the matching
    ''' Popup handler. Any other value shows a message box and picks nothing.
    ''' </summary>
    Private Sub tmrDefaultMnu_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDefaultMnu.Tick

        ' Only the first comma-separated field of the Sounds setting is checked.
        If Split(ReadSetting("Sounds", ""), ",")(0) = "Yes" Then PlaySoundW(AppFolder & "/click.wav", 0, 0)

        Me.Focus()
        ' The timer is stopped before the menu is dismissed so it cannot fire a second time while
        ' the chosen handler runs.
        tmrDefaultMnu.Enabled = False
        ' Escape closes the pop-up menu that is still open. The form is focused first so the key
        ' goes to this window.
        SendKeys.Send("{ESC}")

        Select Case AutoClick
            Case "mnuServeIn"
                ' The handler is called directly, so the sender is the menu's first item rather
                ' than the item the operator would have tapped.
                mnuServeIn_Click(cxmServeIn.MenuItems(0), New System.EventArgs) 'trigger the Serving In click
            Case "mnuReturnIn"
                ' A return landing in is recorded through the same handler as a serve landing in.
                mnuServeIn_Click(cxmServeIn.MenuItems(0), New System.EventArgs) 'trigger the Serving In click
            Case "mnuServeOut"
                mnuServeOut_Click(cxmServeOut.MenuItems(0), New System.EventArgs)
            Case "mnuServeNetted"
                mnuServeNetted_Click(cxmServeNet.MenuItems(0), New System.EventArgs)
            Case "mnuServeFootFault"
                mnuServeFootFault_Click(cxmServeFootFault.MenuItems(0), New System.EventArgs)
            Case "mnuDrive"
                mnuDrive_Click(cxmShotType.MenuItems(0), New System.EventArgs)
            Case "mnuWonWinner"
                mnuWonWinner_Click(cxmPointWon.MenuItems(0), New System.EventArgs)
            Case "mnuOut"
                mnuServeOut_Click(cxmPointOut.MenuItems(0), New System.EventArgs)
            Case "mnuNet"
                mnuNet_Click(cxmPointNet.MenuItems(0), New System.EventArgs)
            Case Else
                MsgBox("System Fault - AutoClick: " & AutoClick)
        End Select
    End Sub
    Private Sub cxmServeIn_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cxmServeIn.Popup
        'initiate the default action, if set to auto
        If AutoTapServesAndReturns = False Or (AutoTapHold = False And TapAndHold) Then Exit Sub
        tmrDefaultMnu.Interval = AutoTapDelay
        tmrDefaultMnu.Enabled = True
        AutoClick = "mnuServeIn"
    End Sub
    Private Sub cxmServeOut_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cxmServeOut.Popup
        'initiate the default action, if set to auto
        If AutoTapServesAndReturns = False Or (AutoTapHold = False And TapAndHold) Then Exit Sub
        tmrDefaultMnu.Interval = AutoTapDelay
        tmrDefaultMnu.Enabled = True
        AutoClick = "mnuServeOut"
    End Sub
    Private Sub cxmServeNet_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cxmServeNet.Popup
        'initiate the default action, if set to auto
        If AutoTapServesAndReturns = False Or (AutoTapHold = False And TapAndHold) Then Exit Sub
        tmrDefaultMnu.Interval = AutoTapDelay
        tmrDefaultMnu.Enabled = True
        AutoClick = "mnuServeNetted"
    End Sub
    Private Sub cxmServeFootFault_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cxmServeFootFault.Popup
        ' The foot-fault menu is shown at ClickLocation, so it is moved to the strike point before
        ' it opens.
        ClickLocation = StrikeLocation
    End Sub
    Private Sub cxmReturnIn_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cxmReturnIn.Popup
        'initiate the default action, if set to auto
        If AutoTapServesAndReturns = False Or (AutoTapHold = False And TapAndHold) Then Exit Sub
        tmrDefaultMnu.Interval = AutoTapDelay
        tmrDefaultMnu.Enabled = True
        AutoClick = "mnuReturnIn"
    End Sub
    Private Sub cxmShotType_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cxmShotType.Popup
        'Return Type context menu is initialised with either 4 or 6
        'the types of shot options depending on whether volleys are selected
    End Sub
    Private Sub cxmPointWon_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cxmPointWon.Popup
        'initiate the default action, if set to auto - This is for normal Won/Lost; normal points, i.e. from Return Outcome, not Shot Outcome
        If AutoTapKeyShotOutcome = False Or (AutoTapHold = False And TapAndHold) Then Exit Sub
        tmrDefaultMnu.Interval = AutoTapDelay
        tmrDefaultMnu.Enabled = True
        AutoClick = "mnuWonWinner"
    End Sub
    Private Sub cxmPointOut_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cxmPointOut.Popup
        'initiate the default action, if set to auto - This is for normal Won/Lost; normal points, i.e. from Return Outcome, not Shot Outcome
        If NextAction = "Shot Outcome" Then
            If AutoTapKeyShotOutcome = False Or (AutoTapHold = False And TapAndHold) Then Exit Sub
        Else
            If AutoTapServesAndReturns = False Or (AutoTapHold = False And TapAndHold) Then Exit Sub
        End If
        tmrDefaultMnu.Interval = AutoTapDelay
        tmrDefaultMnu.Enabled = True
        AutoClick = "mnuOut"
    End Sub
    Private Sub cxmPointNet_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cxmPointNet.Popup
        'initiate the default action, if set to auto
        'set the default
        If NextAction = "Shot Outcome" Then
            If AutoTapKeyShotOutcome = False Or (AutoTapHold = False And TapAndHold) Then Exit Sub
        Else
            If AutoTapServesAndReturns = False Or (AutoTapHold = False And TapAndHold) Then Exit Sub
        End If
        tmrDefaultMnu.Interval = AutoTapDelay
        tmrDefaultMnu.Enabled = True
        AutoClick = "mnuNet"
    End Sub
    'comment and custom stat event handlers
    Private Sub mnuAddComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddComment.Click
        'turn the panel visible and give focus
        With pnlAddComment
            ' A white panel would not stand out on a black-and-white or WhiteSmoke form, so a grey
            ' background is used there.
            If mnuBW.Checked Or FormColour.Equals(System.Drawing.Color.WhiteSmoke) Then
                .BackColor = System.Drawing.Color.Gainsboro
            Else
                .BackColor = System.Drawing.Color.White
            End If

            ' Centres the panel on the court. In landscape the court is drawn rotated, so width
            ' and height swap. For example, CourtWidth 400 and panel width 200 gives Left 100 + co
            ' in portrait.
            If Portrait Then
                ' Integer / integer gives a Double here, which is rounded on assignment to Left.
                .Left = (CourtWidth - .Width) / 2 + co
                .Top = (CourtHeight - .Height) / 2
            Else
                .Left = (CourtHeight - .Width) / 2
                .Top = (CourtWidth - .Height) / 2
            End If
            .Show()
        End With
        txtComment.Focus()
    End Sub
    Private Sub mnuAddCustomStat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddCustomStat.Click
        'turn the panel visible and give focus
        With pnlAddCustomStat
            If mnuBW.Checked Or FormColour.Equals(System.Drawing.Color.WhiteSmoke) Then
                .BackColor = System.Drawing.Color.Gainsboro
            Else
                .BackColor = System.Drawing.Color.White
            End If

            If Portrait Then
                .Left = (CourtWidth - .Width) / 2 + co
                .Top = (CourtHeight - .Height) / 2
            Else
                .Left = (CourtHeight - .Width) / 2
                .Top = (CourtWidth - .Height) / 2
            End If
            .Show()
        End With

        txtCustomStat.Focus()
    End Sub
    Private Sub cmdAddComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddComment.Click
        If ValidText(txtComment.Text, "Setting") Then
            'Guard against empty text
            If Trim(txtComment.Text) = "" Then
            ElseIf Doubles = False Then
                'open the menu
                'with the pointer slightly above the left-hand end...
                cxmAddComment.Show(Me, New Point(pnlAddComment.Left + cmdAddComment.Left, (pnlAddComment.Top + cmdAddComment.Top - (cmdAddComment.Height / 2))))
            Else
                cxmAddCommentDoubles.Show(Me, New Point(pnlAddComment.Left + cmdAddComment.Left, (pnlAddComment.Top + cmdAddComment.Top - (cmdAddComment.Height / 2))))
            End If
        End If
    End Sub

    Private Sub cmdAddCustomStat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddCustomStat.Click
        If ValidText(txtCustomStat.Text, "Setting") Then
            ' Blank text opens no menu, so nothing is written.
            If Trim(txtCustomStat.Text) <> "" Then
                If Doubles = False Then
                    'point to the menu
                    cxmAddComment.Show(Me, New Point(pnlAddCustomStat.Left + cmdAddCustomStat.Left, (pnlAddCustomStat.Top + cmdAddCustomStat.Top - (cmdAddCustomStat.Height / 2))))
                Else
                    cxmAddCommentDoubles.Show(Me, New Point(pnlAddCustomStat.Left + cmdAddCustomStat.Left, (pnlAddCustomStat.Top + cmdAddCustomStat.Top - (cmdAddCustomStat.Height / 2))))
                End If
            End If
        End If
    End Sub
    Private Sub btnCancelComment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelComment.Click
        txtComment.Text = ""
        pnlAddComment.Hide()
    End Sub
    Private Sub btnCancelCustomStat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelCustomStat.Click
        txtCustomStat.Text = ""
        pnlAddCustomStat.Hide()
    End Sub
    Private Sub comComment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comComment.SelectedIndexChanged

        txtComment.Text = comComment.SelectedItem
        txtComment.Focus()
    End Sub
    Private Sub comCustomStat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comCustomStat.SelectedIndexChanged

        txtCustomStat.Text = comCustomStat.SelectedItem
        txtCustomStat.Focus()
    End Sub
    Private Sub mnuAddCommentOrCustomStat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddCommentT.Click, mnuAddCommentO.Click, mnuAddCommentT1.Click, mnuAddCommentT2.Click, mnuAddCommentO1.Click, mnuAddCommentO2.Click, mnuAddCommentTD.Click, mnuAddCommentOD.Click
        'get the player
        Dim sPlayer As String

        ' Comment and custom stat share these menus. A non-empty comment box takes precedence, and
        ' the custom stat is used only when the comment box is blank.
        If Trim(txtComment.Text) <> "" Then
            ' Menu item text is the "to" resource string, one separator character, then the player
            ' name. Mid therefore starts two characters past the word. With "to" (length 2), "to
            ' X" yields "X". Names that match no player are logged as "?".
            sPlayer = Mid(CType(sender, MenuItem).Text, GetResString("to").Length + 2)
            Select Case sPlayer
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

            WriteLine("Comment," & s & "," & txtComment.Text, "")

            'Add the comment to the settings file if not already there. Uses&Updates the comComment combo too
            AddSetting("Comment", txtComment.Text, "")
            txtComment.Text = ""
            LoadSettingCombo(comComment, "Comment")
            pnlAddComment.Hide()
        ElseIf Trim(txtCustomStat.Text) <> "" Then
            sPlayer = Mid(CType(sender, MenuItem).Text, GetResString("to").Length + 2)
            Select Case sPlayer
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

            WriteLine("Custom Stat," & s & "," & txtCustomStat.Text, "")

            'Add the custom stat to the settings file if not already there. Uses&Updates the comCustomStat combo too
            AddSetting("Custom Stat", txtCustomStat.Text, "")
            txtCustomStat.Text = ""
            LoadSettingCombo(comCustomStat, "Custom Stat")
            pnlAddCustomStat.Hide()
        End If
    End Sub
    Private Sub mnuChangeServeCourt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuChangeServeCourt.Click
        'To address the case where they realise the server start in the wrong court - will ask if the actual reason was miss-serve (or player error). 
        'BUT: Do NOT change the server - that can change sides later.....
        'Change the court portion of the player. i.e. eiher T or T1 to T2, or O1 -> O2 etc
        SwitchCourt()
    End Sub
    Private Sub mnuMissedServe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMissedServe.Click
        'ask if server missed the serve, then pass through to get the outcome (Fault, or point lost)
        If MissedShot() Then   'will ask if it was Missed Serve
            InitialiseCommentary()
            NextAction = "Shot Position and Type"
            PrepareNextAction()
        End If
    End Sub
    Private Sub mnuChangeColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuChangeColor.Click
        'get all globally defined colours from frmDefault in the frmColours form
        'Then reset the screen colours - on the fly
        If mnuBW.Checked Then
            ' Leaving black-and-white mode restores the colours saved before it was switched on,
            ' and clears the mode's tick on the scoreboard and the new-match screen too.
            FormColour = SavedFormColour
            LabelColour = SavedLabelColour
            LineColour = SavedLineColour
            mnuBW.Checked = False
            frmTTM.mnuBW.Checked = False
            frmNewMatchM.mnuBW.Checked = False
        End If

        'if Portrait is not on and full screen is on, reset to landscape so the court is not rotated in the colour form
        If Portrait = False And Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            Portrait = True
            SetZoom("Full Screen", Me)
            Portrait = False
            ' The commentary panel is re-laid out only while its timer is running.
            If frmTTM.tmrCommentary.Enabled Then ShowPanel(frmTTM, frmTTM.pnlCommentary, frmTTM.mnuBW.Checked, False)
        End If

        CallShowForm(Me, "frmColours")
    End Sub
    Private Sub mnuTextWhite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTextWhite.Click
        'set the Label Colour to White and re-write all labels
        LabelColour = System.Drawing.Color.White
        ' The saved colour is updated too, so leaving black-and-white mode later restores this
        ' choice.
        SavedLabelColour = LabelColour
        UpdateLine("Text Color", "White", "", False, "")
        ColourForm(Me)
        Exit Sub
    End Sub
    Private Sub mnuTextBlack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTextBlack.Click
        'set the Label Colour to Black and re-write all labels
        LabelColour = System.Drawing.Color.Black
        SavedLabelColour = LabelColour
        UpdateLine("Text Color", "Black", "", False, "")
        ColourForm(Me)
        Exit Sub
    End Sub
    Private Sub mnuPlayerCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPlayerCancel.Click
        'allow this menu item to be the default by clearing the click outcome
        ClickOutcome = ""

    End Sub
    Private Sub mnuPlayer1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPlayer1.Click
        'allow this menu item to be the default by setting the click outcome to Player1 or Player2 depending on
        'Player1 variable
        Player1 = True
        ClickOutcome = "Player1"
    End Sub
    Private Sub mnuPlayer2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPlayer2.Click
        'allow this menu item to be the default by setting the click outcome to Player1 or Player2 depending on
        'Player1 variable
        Player1 = False
        ClickOutcome = "Player2"
    End Sub
    Private Sub mnuLineWhite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLineWhite.Click
        'set the landmark Line Colour to White and redraw
        LineColour = System.Drawing.Color.White
        ' The saved line colour is kept in step for the same reason. Invalidate repaints the court
        ' lines.
        SavedLineColour = LineColour
        UpdateLine("Line Color", "White", "", False, "")
        Me.Invalidate()
    End Sub
    Private Sub mnuLineBlack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLineBlack.Click
        'set the landmark Line Colour to Black and redraw
        LineColour = System.Drawing.Color.Black
        SavedLineColour = LineColour
        UpdateLine("Line Color", "Black", "", False, "")
        Me.Invalidate()
    End Sub
    Private Sub mnuForehand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuForehand.Click
        'allow this menu item to be the default by setting the click outcome to Forehand or Backhand depending on value
        ClickOutcome = "Forehand"
    End Sub
    Private Sub mnuBackhand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBackhand.Click
        'allow this menu item to be the default by setting the click outcome to Forehand or Backhand depending on value
        ClickOutcome = "Backhand"
    End Sub
    Private Sub mnuShot2Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShot2Cancel.Click
        'allow this menu item to be the default by clearing the click outcome
        ClickOutcome = ""
    End Sub
    Private Sub mnuCourtEndOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCourtEndOn.Click
        'switch the court orientation to End-On. (the length runs from North to South)
        If mnuCourtEndOn.Checked Then Exit Sub

        'clear the screen for legibility
        Hglass()
        ' Refresh repaints at once, before the slower re-layout below.
        Me.Refresh()
        'remove any operator click - it will not be relevent. 
        If InStr(NextAction, "Return") Then
            Undo(1)
        ElseIf NextAction = "Shot Outcome" Then
            NextAction = "Shot Position and Type"
        End If
        SetPortrait()
        If mnuZoomFullScreen.Checked Then
            'reset the display size if full size display
            SetZoom("Full Screen", Me)
            Ball.Width = BallSize
            Ball.Height = BallSize
            SetPortrait()
        End If
        PrepareNextAction()
        Arrow(Nothing)
    End Sub
    Private Sub mnuCourtSideOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCourtSideOn.Click
        'switch the court orientation to Side-On. (the width runs from North to South)
        If mnuCourtSideOn.Checked Then Exit Sub

        'clear the screen for legibility
        Hglass()
        Me.Refresh()
        'remove any operator click - it will not be relevent. 
        If SetLandscape() Then
            If InStr(NextAction, "Return") Then
                Undo(1)
            ElseIf NextAction = "Shot Outcome" Then
                NextAction = "Shot Position and Type"
            End If

            If mnuZoomFullScreen.Checked Then
                'reset the display size if full size display
                SetZoom("Full Screen", Me)
                Ball.Width = BallSize
                Ball.Height = BallSize
                ' Applies the landscape layout again after full-screen zoom. The return value is
                ' not used here.
                SetLandscape()
            End If
            PrepareNextAction()
        End If
        Arrow(Nothing)
    End Sub
    Private Sub mnuTrackServeReturns_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

End Class
