' Scores a tennis match as points are entered or replayed. PointOver advances the game score held
' in the form's point labels and calls GameOver when a game is won. GameOver updates the set count
' and calls SetOver when the set is decided, and SetOver calls MatchOver once a side holds a
' majority of sets. The DoWrite flag passes down every level so the same chain can rebuild a
' recorded match without writing lines or prompting the user. Points and games whose winner is
' unknown are counted separately so that server and end changes stay in step.
Option Strict Off
Option Explicit On

Partial Module [Global]

    ' Call after a player wins a point
    Friend Sub PointOver(ByRef Winner As String, Optional ByVal DoWrite As Boolean = True, Optional ByVal ProcessingMissedUnknownPoint As Boolean = False)

        ' Check if the point limit has been reached
        If PointLimit <> 0 And (PointsT + PointsO) >= PointLimit And DemoMatch = False Then
            ' The check runs before this point is added. With PointLimit 50 and 30 + 20 points
            ' already counted, the next call ends the match instead of scoring the point; a limit
            ' of zero or a demo match skips the check.
            With frmTTM
                .tmrAutoRun.Enabled = False  ' Turn off the auto run timer
            End With
            If DoWrite = True Then Undo(1)  ' Undo the last 'Complete Point' action
            ' The winner code "A" and a reason without "Winner" mean MatchOver leaves the point
            ' labels showing the final score.
            MatchOver("A", "Evaluation point limit reached.", DoWrite)
            Exit Sub
        End If

        ' see if this point is being delayed for resolution
        If ProcessingMissedUnknownPoint = True And MissedUnknownPointsInGame > 0 Then
            ' A delayed unknown point is being resolved now, so one fewer remains pending. The
            ' guard keeps the count from going below zero.
            MissedUnknownPointsInGame -= 1
        End If

        NextAction = "First Serve"
        With frmTTM
            .mnuStartTieBreak.Enabled = False
            ' Winner is "T", "O" or "?". Any other value matches no case and only the shared tail
            ' below runs.
            Select Case Winner
                Case "T"
                    PointsT = PointsT + 1
                    With frmTTM.lblTotPointsWonT
                        ' The label text is added to a number through the implicit conversion that
                        ' Option Strict Off allows.
                        .Text = .Text + 1
                    End With
                    If Not TieBreak Then
                        ' Regular game labels step through "", "15", "30", "40". Then "A" marks
                        ' advantage, "D" marks a player at deuce or disadvantage, and "G" marks
                        ' the game won.
                        Select Case .lblPtsT.Text
                            Case ""
                                .lblPtsT.Text = "15"
                                If DoWrite Then WritePoint(Winner)
                            Case "15"
                                .lblPtsT.Text = "30"
                                If DoWrite Then WritePoint(Winner)
                            Case "30"
                                .lblPtsT.Text = "40"
                                If DoWrite Then WritePoint(Winner)
                            Case "40"
                                ' T at 40 wins the game if O is below 40 or sudden-death deuce is
                                ' on. If O is also at 40, T gets advantage and O is shown as "D".
                                ' Otherwise O held advantage, so both return to deuce.
                                If .lblPtsO.Text = "" Or .lblPtsO.Text = "15" Or .lblPtsO.Text = "30" Or SuddenDeathDeuce = True Then
                                    .lblPtsT.Text = "G"
                                    If DoWrite Then WritePoint(Winner)
                                    GameOver("T", DoWrite)
                                ElseIf .lblPtsO.Text = "40" Then
                                    .lblPtsT.Text = "A"
                                    .lblPtsO.Text = "D"
                                    If DoWrite Then WritePoint(Winner)
                                Else
                                    .lblPtsO.Text = "D"
                                    .lblPtsT.Text = "D"
                                    If DoWrite Then WritePoint(Winner)
                                End If
                            Case "A"
                                ' From advantage the next point wins the game. GameOver then
                                ' resets both labels.
                                .lblPtsT.Text = "G"
                                .lblPtsO.Text = "D"
                                If DoWrite Then WritePoint(Winner)
                                GameOver("T", DoWrite)
                            Case Else
                                .lblPtsT.Text = "err"
                        End Select
                    Else
                        ' Tie-break labels hold plain numbers, and Val of an empty label gives 0.
                        .lblPtsT.Text = Trim(Str(Val(.lblPtsT.Text) + 1))
                        If DoWrite Then WritePoint(Winner)
                        ' The tie-break needs PointsPerTieBreak points and a two-point lead. With
                        ' 7, a score of 7-5 ends it, but 7-6 goes on to 8-6 or beyond.
                        If Val(.lblPtsT.Text) >= PointsPerTieBreak And Val(.lblPtsT.Text) - Val(.lblPtsO.Text) >= 2 Then
                            GameOver("T", DoWrite)
                        Else
                            ' Pending unknown points count toward the total, so the server changes
                            ' after points 1, 3, 5 and so on, and ends switch at 6, 12 and so on.
                            ' Both steps are skipped when resolving a delayed point, because the
                            ' "?" case already applied them for that point and the total does not
                            ' change when it is resolved.
                            If ((Val(.lblPtsT.Text) + Val(.lblPtsO.Text) + MissedUnknownPointsInGame) Mod 2 = 1) And ProcessingMissedUnknownPoint = False Then
                                ChangeServer(0)
                            End If
                            If ((Val(.lblPtsT.Text) + Val(.lblPtsO.Text) + MissedUnknownPointsInGame) Mod 6 = 0) And ProcessingMissedUnknownPoint = False Then
                                TNearEnd = Not TNearEnd
                            End If
                        End If
                    End If
                Case "O"
                    PointsO = PointsO + 1
                    With frmTTM.lblTotPointsWonO
                        .Text = .Text + 1
                    End With
                    If Not TieBreak Then
                        Select Case .lblPtsO.Text
                            Case ""
                                .lblPtsO.Text = "15"
                                If DoWrite Then WritePoint(Winner)
                            Case "15"
                                .lblPtsO.Text = "30"
                                If DoWrite Then WritePoint(Winner)
                            Case "30"
                                .lblPtsO.Text = "40"
                                If DoWrite Then WritePoint(Winner)
                            Case "40"
                                If .lblPtsT.Text = "" Or .lblPtsT.Text = "15" Or .lblPtsT.Text = "30" Or SuddenDeathDeuce = True Then
                                    .lblPtsO.Text = "G"
                                    If DoWrite Then WritePoint(Winner)
                                    GameOver("O", DoWrite)
                                ElseIf .lblPtsT.Text = "40" Then
                                    .lblPtsO.Text = "A"
                                    .lblPtsT.Text = "D"
                                    If DoWrite Then WritePoint(Winner)
                                Else
                                    .lblPtsT.Text = "D"
                                    .lblPtsO.Text = "D"
                                    If DoWrite Then WritePoint(Winner)
                                End If
                            Case "A"
                                .lblPtsO.Text = "G"
                                .lblPtsT.Text = "D"
                                If DoWrite = True Then WritePoint(Winner)
                                GameOver("O", DoWrite)
                            Case Else
                                .lblPtsO.Text = "err"
                        End Select
                    Else
                        ' O's tie-break branch mirrors T's, with the same margin, serve and end
                        ' rules.
                        .lblPtsO.Text = Trim(Str(Val(.lblPtsO.Text) + 1))
                        If DoWrite Then WritePoint(Winner)
                        If Val(.lblPtsO.Text) >= PointsPerTieBreak And Val(.lblPtsO.Text) - Val(.lblPtsT.Text) >= 2 Then
                            GameOver("O", DoWrite)
                        Else
                            If ((Val(.lblPtsT.Text) + Val(.lblPtsO.Text) + MissedUnknownPointsInGame) Mod 2 = 1) And ProcessingMissedUnknownPoint = False Then
                                ChangeServer(0)
                            End If
                            If ((Val(.lblPtsT.Text) + Val(.lblPtsO.Text) + MissedUnknownPointsInGame) Mod 6 = 0) And ProcessingMissedUnknownPoint = False Then
                                TNearEnd = Not TNearEnd
                            End If
                        End If
                    End If
                Case "?"
                    ' An unknown point changes neither label and never ends the game. In a
                    ' tie-break it still drives the serve and end rotation, so later points rotate
                    ' correctly.
                    MissedUnknownPointsInGame += 1
                    If DoWrite = True Then WritePoint(Winner)
                    ' if TieBreak then change ends as necessary
                    If TieBreak = True Then
                        If ((Val(.lblPtsT.Text) + Val(.lblPtsO.Text) + MissedUnknownPointsInGame) Mod 2 = 1) Then
                            ChangeServer(0)
                        End If
                        If ((Val(.lblPtsT.Text) + Val(.lblPtsO.Text) + MissedUnknownPointsInGame) Mod 6 = 0) Then
                            TNearEnd = Not TNearEnd
                        End If
                    End If
                    ' NOTE THAT Game Over isn't checked for if a missed point is not yet determined is delayed.
            End Select
            If Winner <> "?" Then  ' If not a pending unknown point
                ' "D" markers left by a deuce point become "40" again, so the next point starts
                ' from a case the Select handles.
                If .lblPtsT.Text = "D" Then .lblPtsT.Text = "40"
                If .lblPtsO.Text = "D" Then .lblPtsO.Text = "40"
                If .lblPtsT.Text = "G" Then .lblPtsT.Text = ""
                If .lblPtsO.Text = "G" Then .lblPtsO.Text = ""
                CountKeyPoint(False)
            End If
            SetDeuceCourt()
        End With
    End Sub

    ' Call after a player wins a game
    Friend Sub GameOver(ByRef Winner As String, Optional ByVal DoWrite As Boolean = True)
        ' A finished game clears its pending unknown points, because they only affect rotation
        ' within a game.
        NextAction = "First Serve"
        MissedUnknownPointsInGame = 0

        ' Any winner other than "T" or "O" is counted as an unknown game for this set.
        If Winner = "T" Then
            GamesT = GamesT + 1
            GamesWonThisSetT = GamesWonThisSetT + 1
            ' The line holds the winner, T's and O's games in the current set, and the time of
            ' day.
            If DoWrite = True Then WriteLine("Game,T," & GamesWonThisSetT & "," & GamesWonThisSetO & "," & TimeOfDay, "")
        ElseIf Winner = "O" Then
            GamesO = GamesO + 1
            GamesWonThisSetO = GamesWonThisSetO + 1
            If DoWrite = True Then WriteLine("Game,O," & GamesWonThisSetT & "," & GamesWonThisSetO & "," & TimeOfDay, "")
        Else  'if a score is missed -- can't ever be sure who won the game
            MissedUnknownGamesInSet = MissedUnknownGamesInSet + 1
            If DoWrite = True Then WriteLine("Game,?," & GamesWonThisSetT & "," & GamesWonThisSetO & "," & TimeOfDay, "")
        End If
        With frmTTM
            If TServing Then
                ' The game index is the count of games finished, including this set's unknown
                ' games, minus one for the game just ended.
                AddToCommentary(PlayerT, "Game Summary", GamesT + GamesO + MissedUnknownGamesInSet - 1)
            Else
                AddToCommentary(PlayerO, "Game Summary", GamesT + GamesO + MissedUnknownGamesInSet - 1)
            End If
            ' The current set number (sets finished plus one) picks which pair of boxes shows the
            ' set score. After a fifth set nothing is updated.
            Select Case SetsT + SetsO + 1
                Case 1
                    .txtSetT1.Text = CStr(GamesWonThisSetT)
                    .txtSetO1.Text = CStr(GamesWonThisSetO)
                Case 2
                    .txtSetT2.Text = CStr(GamesWonThisSetT)
                    .txtSetO2.Text = CStr(GamesWonThisSetO)
                Case 3
                    .txtSetT3.Text = CStr(GamesWonThisSetT)
                    .txtSetO3.Text = CStr(GamesWonThisSetO)
                Case 4
                    .txtSetT4.Text = CStr(GamesWonThisSetT)
                    .txtSetO4.Text = CStr(GamesWonThisSetO)
                Case 5
                    .txtSetT5.Text = CStr(GamesWonThisSetT)
                    .txtSetO5.Text = CStr(GamesWonThisSetO)
            End Select

            ' Change ends if necessary
            If ((GamesWonThisSetT + GamesWonThisSetO + MissedUnknownGamesInSet) Mod 2 <> 0) Then
                TNearEnd = Not TNearEnd
            End If

            If TieBreak Then  ' If in a tie break
                ' In a tie-break, when TNextServer matches TServing, the serving side is flipped
                ' first, along with both doubles partner flags, before ChangeServer runs. A
                ' tie-break game always ends the set.
                If ((TNextServer And TServing) Or (Not (TNextServer) And Not (TServing))) Then
                    TServing = Not TServing
                    If Doubles Then
                        T1Serving = Not T1Serving
                        O1Serving = Not O1Serving
                    End If
                End If
                ChangeServer(0)
                TNextServer = Not TServing
                SetOver(Winner, DoWrite)
            ElseIf ((GamesWonThisSetT >= GamesPerSet) Or (GamesWonThisSetO >= GamesPerSet)) And ((GamesPerSet < 2) Or (Math.Abs(GamesWonThisSetT - GamesWonThisSetO)) >= 2) Then
                ChangeServer(0)
                TNextServer = Not TServing
                SetOver(Winner, DoWrite)
            Else
                ChangeServer(0)
                TNextServer = Not TServing
                CheckForTieBreak()
                ' In doubles, after the set's first game of a live session with auto run off, the
                ' user is asked to choose the server.
                If Doubles = True And (GamesWonThisSetT + GamesWonThisSetO + MissedUnknownGamesInSet) = 1 And .tmrAutoRun.Enabled = False And DoWrite = True Then
                    PromptForServer()
                End If
            End If

            ' A normal next game, or an ended match, starts with blank labels. A tie-break that
            ' has begun starts at "0" so the numeric branch of PointOver applies. The
            ' start-tie-break menu is enabled only when games are level.
            If TieBreak = False Or Trim(ReasonEnded) <> "" Then
                .lblPtsT.Text = ""
                .lblPtsO.Text = ""
                If GamesWonThisSetT = GamesWonThisSetO Then
                    .mnuStartTieBreak.Enabled = True
                End If
            Else
                .lblPtsT.Text = "0"
                .lblPtsO.Text = "0"
            End If
        End With

        SetDeuceCourt()

        If DoWrite = True Then ShowCommentary()
    End Sub

    ' Call after a player wins a set
    Friend Sub SetOver(ByRef Winner As String, Optional ByVal DoWrite As Boolean = True)
        ' Unknown games apply only to the set in which they occurred.
        MissedUnknownGamesInSet = 0
        If Winner = "T" Then
            SetsT = SetsT + 1
            ' The Set line records both sides' set totals after this set and the time of day.
            If DoWrite = True Then WriteLine("Set,T," & SetsT & "," & SetsO & "," & TimeOfDay, "")
        Else
            SetsO = SetsO + 1
            If DoWrite = True Then WriteLine("Set,O," & SetsT & "," & SetsO & "," & TimeOfDay, "")
        End If
        ' A side wins the match on reaching (SetsPerMatch + 1) / 2 sets, so 3 of 5 or 2 of 3. The
        ' match winner is then taken from the set counts, not from the Winner argument.
        If SetsT = ((SetsPerMatch + 1) / 2) Or SetsO = ((SetsPerMatch + 1) / 2) Then
            If SetsT > SetsO Then
                If Doubles = False Then
                    ' Reasons containing "Winner" make MatchOver clear the point labels and hide
                    ' the ball.
                    MatchOver("T", "Winner", DoWrite)
                Else
                    MatchOver("T", "Winners", DoWrite)
                End If
            Else
                If Doubles = False Then
                    MatchOver("O", "Winner", DoWrite)
                Else
                    MatchOver("O", "Winners", DoWrite)
                End If
            End If
        Else
            ' Game counts restart for the next set, whose score boxes are set to black text.
            GamesWonThisSetT = 0
            GamesWonThisSetO = 0
            With frmTTM
                Select Case SetsT + SetsO + 1
                    Case 1
                        .txtSetT1.ForeColor = Color.Black
                        .txtSetO1.ForeColor = Color.Black
                    Case 2
                        .txtSetT2.ForeColor = Color.Black
                        .txtSetO2.ForeColor = Color.Black
                    Case 3
                        .txtSetT3.ForeColor = Color.Black
                        .txtSetO3.ForeColor = Color.Black
                    Case 4
                        .txtSetT4.ForeColor = Color.Black
                        .txtSetO4.ForeColor = Color.Black
                    Case 5
                        .txtSetT5.ForeColor = Color.Black
                        .txtSetO5.ForeColor = Color.Black
                End Select
                ' Each new set starts as a normal set with a 7-point tie-break unless the
                ' deciding-set rules below apply.
                TieBreak = False
                PointsPerTieBreak = 7
                ' In the deciding set, when sets are level with one left (2-2 of 5), a
                ' LastSetFormat containing "Only" makes the whole set a tie-break. A format
                ' containing "Champions" or "10-" raises the tie-break target to 10.
                If SetsT = SetsO And SetsT + SetsO = SetsPerMatch - 1 Then
                    If InStr(LastSetFormat, "Only") Then TieBreak = True
                    If InStr(LastSetFormat, "Champions") Or InStr(LastSetFormat, "10-") Then PointsPerTieBreak = 10
                End If
                If Doubles And .tmrAutoRun.Enabled = False Then
                    PromptForServer()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns False, stops auto run and shows a message while a server or receiver still has to be
    ''' chosen, or once the match has ended. Otherwise it returns True so the caller may record the
    ''' missed point.
    ''' </summary>
    Friend Function OkForMissedPoint() As Boolean
        OkForMissedPoint = True
        With frmTTM
            If NextAction = "Select Server" Then
                .tmrAutoRun.Enabled = False
                MsgBox("Please indicate which player is to serve", MsgBoxStyle.Exclamation)
                OkForMissedPoint = False
            ElseIf NextAction = "Select Receiver" Then
                .tmrAutoRun.Enabled = False
                MsgBox("Please indicate which player is to receive", MsgBoxStyle.Exclamation)
                OkForMissedPoint = False
            ElseIf Trim(ReasonEnded) <> "" Then
                .tmrAutoRun.Enabled = False
                MsgBox(GetResString("End Of Match") & " - " & Trim(ReasonEnded) & " (" & GetResString("Press Undo to Continue") & ")", MsgBoxStyle.Information)
                OkForMissedPoint = False
            End If
        End With
    End Function

    Friend Sub WriteMissedShot()
        ' Builds a Shot line that names the server: T or O in singles, or T1, T2, O1 or O2 in
        ' doubles. The line is marked Missed Point with empty fields, and the receiver is appended
        ' in doubles.
        s = "Shot,"
        If Doubles = False Then
            If TServing Then
                s = s & "T"
            Else
                s = s & "O"
            End If
        Else
            If TServing And T1Serving Then
                s = s & "T1"
            ElseIf TServing And Not T1Serving Then
                s = s & "T2"
            ElseIf Not TServing And O1Serving Then
                s = s & "O1"
            Else
                s = s & "O2"
            End If
        End If
        s = s & ",Missed,Point,,,,,"

        If Doubles = True Then s = s & "," & DetermineReceiver()

        WriteLine(s, "")

        'Count Serve
        If NextAction = "Second Serve" Then
            If TServing = True Then
                CountServe("T", "In", False)
            Else
                CountServe("O", "In", False)
            End If
        End If
    End Sub

    Friend Sub MatchOver(ByVal Winner As String, ByVal Reason As String, Optional ByVal DoWrite As Boolean = True)
        ' Doubled ampersands in the reason collapse to one before it is stored and shown.
        ReasonEnded = Replace(Reason, "&&", "&")
        ' Clearing pending points and leaving NextAction blank keeps later point entry from
        ' matching any serve state. OkForMissedPoint refuses new points while ReasonEnded is set.
        MissedUnknownPointsInGame = 0
        NextAction = " "
        With frmTTM
            .tmrAutoRun.Enabled = False
            .tmrFlash.Enabled = False
            .tmrMatchTime.Enabled = False
            ' Only a win reason clears the point labels and hides the ball. Other endings, such as
            ' the point limit, keep the last score visible, and both paths write the same Match
            ' line.
            If InStr(ReasonEnded, "Winner") Then
                .lblPtsT.Text = ""
                .lblPtsO.Text = ""
                .Ball.Hide()
                If DoWrite Then WriteLine("Match," & Winner & "," & TimeOfDay & "," & Reason, "")
            Else
                If DoWrite Then WriteLine("Match," & Winner & "," & TimeOfDay & "," & Reason, "")
            End If
            If DoWrite = True Then 'If this is a writing session (as Opposed to a reading session)
                ' The "Winner" or "Winners" word in the reason is swapped for its resource text
                ' before the message is shown.
                If Doubles = False Then s = "Winner" Else s = "Winners"
                If MessageBox.Show(GetResString("End Of Match") & " - " & Trim(Replace(ReasonEnded, s, GetResString(s))) & vbCrLf & vbCrLf & GetResString("Add Summary Text?"), AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                    TextFormData = "Match Summary"
                    ' The summary text form opens over the graphical form when one exists,
                    ' otherwise over the main form.
                    If Not frmGraphicalM Is Nothing Then
                        CallShowForm(frmGraphicalM, "frmReportText")
                    Else
                        CallShowForm(frmTTM, "frmReportText")
                    End If
                End If
            End If
            ' Scoring controls are hidden and the continue button is turned into the entry point
            ' for analysis.
            .btnPlayerT.Hide()
            .btnPlayerO.Hide()
            .btnContinue.Text = GetResString("Analyze >>>")
            .radServingT.Hide()
            .radServingT2.Hide()
            .radServingO.Hide()
            .radServingO2.Hide()
            .lblStatus.Hide()
            .lblMatchDate.Show()
            .lblTimeNow.Show()
            .btnContinue.Enabled = True
            .btnContinue.Show()
        End With
    End Sub

    ' Start the splash screen
    Friend Sub StartSplash()
        frmSplashM = New frmSplash
        SetFormSize(frmSplashM, False)
        ScaleForm(frmSplashM, cs, 0)
        ' Application.Run starts a message loop for the splash form and blocks the calling thread
        ' until the form closes. For this reason CloseSplash uses Invoke to reach that form's
        ' thread.
        Application.Run(frmSplashM)
    End Sub

    ' Close the splash screen
    Friend Sub CloseSplash()
        ' Any exception raised while closing the splash is swallowed so that startup continues.
        ' The field is set to Nothing only when the close and dispose succeed.
        Try
            If Not frmSplashM Is Nothing Then
                frmSplashM.Invoke(New EventHandler(AddressOf frmSplashM.KillMe))
                frmSplashM.Dispose()
                frmSplashM = Nothing
            End If
        Catch
        End Try
    End Sub

End Module
