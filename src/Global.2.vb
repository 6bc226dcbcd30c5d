' Resets the shared match state and rebuilds the scoring form (frmTTM) from a comma-separated set
' score, then records points, formats the elapsed match time and waits without freezing the UI.
' SetUpInitialScore must run before any point is played. It clears every counter, replays the
' given set scores through SetOver and CheckForTieBreak, and lays out the form for singles or
' doubles. It leaves NextAction at "Select Server" with the point buttons disabled. WritePoint
' then reads the points labels that this setup initialised and writes a timestamped record through
' CalculateMatchTime, which measures from MatchStartTime. Pause loops on DoEvents until the shared
' WaitOver flag turns True.
Partial Module [Global]

    Sub SetUpInitialScore(ByVal SetScore As String, Optional DoWrite As Boolean = True)
        'used by Player names and sets per match options to get players involved
        PointsT = 0    'points won by Player one during current point (in current game)
        PointsO = 0
        PointsPlayedOnServeT = 0
        PointsPlayedOnServeO = 0
        PointsWonOnFirstServeT = 0
        PointsWonOnSecondServeT = 0
        PointsWonOnFirstServeO = 0
        PointsWonOnSecondServeO = 0
        GamesT = 0 'Games won in current set by Player T
        GamesO = 0 'Games won in current set by Player O
        SetsT = 0
        SetsO = 0
        GamesWonThisSetT = 0
        GamesWonThisSetO = 0
        ReasonEnded = ""
        PlayerEndsFixed = False
        FirstServesT = 0
        FirstServesO = 0
        SecondServesT = 0
        SecondServesO = 0
        MatchPointsT = 0
        MatchPointsO = 0
        AcesT = 0
        AcesO = 0
        AcesT1 = 0
        AcesO1 = 0
        AcesT2 = 0
        AcesO2 = 0
        DoubleFaultsT = 0
        DoubleFaultsO = 0
        UnforcedErrorsT = 0
        UnforcedErrorsO = 0
        WinnersT = 0
        WinnersO = 0
        MissedUnknownPointsInGame = 0
        MissedUnknownGamesInSet = 0

        ' The per-set arrays are cleared at indices 0 to 4, one for each of up to five sets.
        For n = 0 To 4
            SetPointsInSetT(n) = 0
            SetPointsInSetO(n) = 0
        Next n

        ' The per-game arrays are cleared at indices 0 to 149, so a match can record at most 150
        ' games.
        For n = 0 To 149
            DeucesInGame(n) = 0
            GamePointsInGameT(n) = 0
            GamePointsInGameO(n) = 0
            FirstServesInGameT(n) = 0
            FirstServesInGameO(n) = 0
            SecondServesInGameT(n) = 0
            SecondServesInGameO(n) = 0
            AcesInGameT(n) = 0
            AcesInGameO(n) = 0
            DoubleFaultsInGameT(n) = 0
            DoubleFaultsInGameO(n) = 0
            UnforcedErrorsInGameT(n) = 0
            UnforcedErrorsInGameO(n) = 0
            WinnersInGameT(n) = 0
            WinnersInGameO(n) = 0
        Next n

        ' Doubles is decided only by whether any of the four partner names is non-blank, so a
        ' single name is enough to switch the whole layout to doubles.
        If Trim(PlayerT1) <> "" Or Trim(PlayerT2) <> "" Or _
            Trim(PlayerO1) <> "" Or Trim(PlayerO2) <> "" Then
            Doubles = True
        Else
            Doubles = False
        End If

        With frmTTM
            ' Set boxes 2 to 5 start grey and hidden, and the loop below reveals only as many as
            ' SetsPerMatch needs; set 1 is never greyed here.
            .txtSetT2.ForeColor = Color.DarkGray
            .txtSetO2.ForeColor = Color.DarkGray
            .txtSetT3.ForeColor = Color.DarkGray
            .txtSetO3.ForeColor = Color.DarkGray
            .txtSetT4.ForeColor = Color.DarkGray
            .txtSetO4.ForeColor = Color.DarkGray
            .txtSetT5.ForeColor = Color.DarkGray
            .txtSetO5.ForeColor = Color.DarkGray
            .txtSetT2.Visible = False
            .txtSetO2.Visible = False
            .txtSetT3.Visible = False
            .txtSetO3.Visible = False
            .txtSetT4.Visible = False
            .txtSetO4.Visible = False
            .txtSetT5.Visible = False
            .txtSetO5.Visible = False
            ' Element 0 of the split is skipped: set k's T and O games sit at indices 2k-1 and 2k.
            ' SetScore therefore needs at least SetsPerMatch*2+1 fields, and each one must be
            ' numeric, or CInt throws. For example, with three sets, "x,6,4,3,6,0,0" gives 6-4,
            ' 3-6, 0-0.
            sa = Split(SetScore, ",")
            For n = 1 To (SetsPerMatch * 2) Step 2
                ' A 0-0 set adds nothing, so for "x,6,4,3,6,0,0" the totals end at GamesT=9 and
                ' GamesO=10.
                If CInt(sa(n)) + CInt(sa(n + 1)) <> 0 Then
                    GamesWonThisSetT = CInt(sa(n))
                    GamesWonThisSetO = CInt(sa(n + 1))
                    GamesT = GamesT + GamesWonThisSetT
                    GamesO = GamesO + GamesWonThisSetO
                End If

                Select Case (n + 1) / 2
                    Case 1
                        .txtSetT1.Text = sa(n)
                        .txtSetO1.Text = sa(n + 1)
                        .txtSetT1.Visible = True
                        .txtSetO1.Visible = True
                    Case 2
                        .txtSetT2.Text = sa(n)
                        .txtSetO2.Text = sa(n + 1)
                        .txtSetT2.Visible = True
                        .txtSetO2.Visible = True
                        ' A shown set box turns black only when both of its scores are non-zero; a
                        ' set that either side has at 0 stays grey.
                        If sa(n) <> "0" And sa(n + 1) <> "0" Then
                            .txtSetT2.ForeColor = Color.Black
                            .txtSetO2.ForeColor = Color.Black
                        End If
                    Case 3
                        .txtSetT3.Text = sa(n)
                        .txtSetO3.Text = sa(n + 1)
                        .txtSetT3.Visible = True
                        .txtSetO3.Visible = True
                        If sa(n) <> "0" And sa(n + 1) <> "0" Then
                            .txtSetT3.ForeColor = Color.Black
                            .txtSetO3.ForeColor = Color.Black
                        End If
                    Case 4
                        .txtSetT4.Text = sa(n)
                        .txtSetO4.Text = sa(n + 1)
                        .txtSetT4.Visible = True
                        .txtSetO4.Visible = True
                        If sa(n) <> "0" And sa(n + 1) <> "0" Then
                            .txtSetT4.ForeColor = Color.Black
                            .txtSetO4.ForeColor = Color.Black
                        End If
                    Case 5
                        .txtSetT5.Text = sa(n)
                        .txtSetO5.Text = sa(n + 1)
                        .txtSetT5.Visible = True
                        .txtSetO5.Visible = True
                        If sa(n) <> "0" And sa(n + 1) <> "0" Then
                            .txtSetT5.ForeColor = Color.Black
                            .txtSetO5.ForeColor = Color.Black
                        End If
                End Select
                ' Every set box gets the bold font, including boxes that stay hidden.
                .txtSetT1.Font = StringFontBold
                .txtSetT2.Font = StringFontBold
                .txtSetT3.Font = StringFontBold
                .txtSetT4.Font = StringFontBold
                .txtSetT5.Font = StringFontBold
                .txtSetO1.Font = StringFontBold
                .txtSetO2.Font = StringFontBold
                .txtSetO3.Font = StringFontBold
                .txtSetO4.Font = StringFontBold
                .txtSetO5.Font = StringFontBold

                ' And binds tighter than Or here. A set is over when one side has reached
                ' GamesPerSet with a lead of two games, and the two-game lead is waived if
                ' GamesPerSet is below 2. A set is also over on a one-game lead where the loser
                ' has exactly TieBreakAtGames. With GamesPerSet=6 and TieBreakAtGames=6: 6-4 ends
                ' the set, 6-5 does not, and 7-6 does.
                If (GamesWonThisSetT >= GamesPerSet Or GamesWonThisSetO >= GamesPerSet) And (GamesPerSet < 2 Or Math.Abs(GamesWonThisSetT - GamesWonThisSetO) >= 2) _
                Or GamesWonThisSetT - GamesWonThisSetO = 1 And GamesWonThisSetO = TieBreakAtGames _
                Or GamesWonThisSetO - GamesWonThisSetT = 1 And GamesWonThisSetT = TieBreakAtGames Then
                    If GamesWonThisSetT > GamesWonThisSetO Then
                        SetOver("T", DoWrite)
                    Else
                        SetOver("O", DoWrite)
                    End If
                ElseIf n = 1 Or CInt(sa(n)) + CInt(sa(n + 1)) <> 0 Then
                    ' A later 0-0 set keeps the tie-break that the sets before it left, such as
                    ' the deciding set's.
                    CheckForTieBreak()
                End If
            Next n

            ' InStr returns a position, so any non-zero match counts as True. A one-set match
            ' whose last-set format contains "Only" then becomes a single game played as a
            ' tie-break.
            If (SetsPerMatch = 1) And InStr(LastSetFormat, "Only") Then
                'check to see if last set is above and set up
                'set up tiebreak
                GamesPerSet = 1
                TieBreak = True
            End If

            ' The set boxes are right-aligned against the width of lblEvent. Three box widths plus
            ' 10*cs are reserved, and when there are more than three sets everything moves left by
            ' two widths minus 8*cs.
            Dim WidthOfStringSets, SetsStartPt As Short

            WidthOfStringSets = CShort(.txtSetT1.Width - cs)
            SetsStartPt = CShort(.lblEvent.Width - WidthOfStringSets * 3 - 10 * cs)
            If SetsPerMatch > 3 Then
                SetsStartPt = CShort(SetsStartPt - (WidthOfStringSets * 2 - 8 * cs))
            End If
            ' The points labels end 3*cs to the right of the first set box, so they slightly
            ' overlap it.
            .lblPtsT.Left = CInt(SetsStartPt - .lblPtsT.Width + 3 * cs)
            .lblPtsO.Left = CInt(SetsStartPt - .lblPtsO.Width + 3 * cs)

            ' The player boxes stretch from their own left edge to 3*cs past the points labels,
            ' which makes their width depend on the layout computed just above.
            .txtPlayerT.Width = CInt(.lblPtsT.Left + 3 * cs - .txtPlayerT.Left)
            .txtPlayerO.Width = CInt(.lblPtsO.Left + 3 * cs - .txtPlayerT.Left)

            .txtSetT1.Left = CInt(SetsStartPt)
            .txtSetO1.Left = CInt(SetsStartPt)
            .txtSetT2.Left = CInt(SetsStartPt + WidthOfStringSets)
            .txtSetO2.Left = CInt(SetsStartPt + WidthOfStringSets)
            .txtSetT3.Left = CInt(SetsStartPt + WidthOfStringSets * 2)
            .txtSetO3.Left = CInt(SetsStartPt + WidthOfStringSets * 2)
            .txtSetT4.Left = CInt(SetsStartPt + WidthOfStringSets * 3)
            .txtSetO4.Left = CInt(SetsStartPt + WidthOfStringSets * 3)
            .txtSetT5.Left = CInt(SetsStartPt + WidthOfStringSets * 4)
            .txtSetO5.Left = CInt(SetsStartPt + WidthOfStringSets * 4)
            ' In doubles the second serving radio button is placed in the space this frees, just
            ' after the name box.
            If Doubles Then
                'shorten string box to make room for ball
                .txtPlayerT.Width -= BallSize + cs
                .txtPlayerO.Width -= BallSize + cs
            End If
            .Ball.Hide()
            'don't resize from AutoLayout
            .radServingT.Show()
            .radServingO.Show()

            .radServingT.Checked = False
            .radServingT2.Checked = False
            .radServingO.Checked = False
            .radServingO2.Checked = False

            ' Both server items are removed before one is added back. Repeated calls therefore
            ' leave exactly one of them in mnuSwitch. Mono throws on removing an item that isn't
            ' there, so only a present item is removed.
            If .mnuSwitch.MenuItems.Contains(.mnuSwitchServer) Then .mnuSwitch.MenuItems.Remove(.mnuSwitchServer)
            If .mnuSwitch.MenuItems.Contains(.mnuChangeServer) Then .mnuSwitch.MenuItems.Remove(.mnuChangeServer)

            ' Singles gets mnuSwitchServer and per-player comment items, while doubles gets
            ' mnuChangeServer and per-partner serving and comment items. Each item is labelled
            ' with the localised word "to" followed by the name.
            If Doubles = False Then
                .radServingT2.Hide()
                .radServingO2.Hide()
                .txtPlayerT.Font = TextBoxFontBold
                .txtPlayerO.Font = TextBoxFontBold
                .mnuSwitch.MenuItems.Add(.mnuSwitchServer)
                .mnuAddCommentT.Text = GetResString("to") & " " & PlayerT
                .mnuAddCommentO.Text = GetResString("to") & " " & PlayerO
            Else
                .radServingT2.Show()
                .radServingO2.Show()
                .radServingT2.Left = CInt(.txtPlayerT.Left + .txtPlayerT.Width + cf)
                .radServingO2.Left = CInt(.txtPlayerO.Left + .txtPlayerO.Width + cf)
                .txtPlayerT.Font = TextBoxFont
                .txtPlayerO.Font = TextBoxFont
                .mnuSwitch.MenuItems.Add(.mnuChangeServer)
                .mnuT1Serving.Text = PlayerT1
                .mnuT2Serving.Text = PlayerT2
                .mnuO1Serving.Text = PlayerO1
                .mnuO2Serving.Text = PlayerO2
                .mnuAddCommentTD.Text = GetResString("to") & " " & PlayerT
                .mnuAddCommentOD.Text = GetResString("to") & " " & PlayerO
                .mnuAddCommentT1.Text = GetResString("to") & " " & PlayerT1
                .mnuAddCommentT2.Text = GetResString("to") & " " & PlayerT2
                .mnuAddCommentO1.Text = GetResString("to") & " " & PlayerO1
                .mnuAddCommentO2.Text = GetResString("to") & " " & PlayerO2
            End If


            If Doubles = False Then
                'should be dependent on font size and also larger for parent mode
                PlayerTServeOffset = CShort(13 * cs)
                PlayerOServeOffset = CShort(13 * cs)

            Else
                PlayerTServeOffset = CShort(60 * cs)
                PlayerOServeOffset = CShort(60 * cs)
            End If

            ' A tie-break starts the points labels at "0" rather than blank, and WritePoint tags
            ' these values with "T".
            If TieBreak = False Then
                .lblPtsT.Text = ""
                .lblPtsO.Text = ""
            Else
                .lblPtsT.Text = "0"
                .lblPtsO.Text = "0"
            End If
            SetDeuceCourt()
            .lblStatus.Text = GetResString("Select Server")
            .tmrMatchTime.Enabled = False
            .lblTimeNow.Text = GetResString("Match Duration") & ":  00:00"
            .mnuScoreOnly.Checked = False
            .btnContinue.Text = GetResString("Continue >>>")
            .lblFirstServePctT.Text = ""
            .lblFirstServePctO.Text = ""
            .lblAcesT.Text = "0"
            .lblAcesO.Text = "0"
            .lblDoubleFaultsT.Text = "0"
            .lblDoubleFaultsO.Text = "0"
            .lblUnforcedErrorsT.Text = "0"
            .lblUnforcedErrorsO.Text = "0"
            .lblWinnersT.Text = "0"
            .lblWinnersO.Text = "0"
            .lblTotPointsWonT.Text = "0"
            .lblTotPointsWonO.Text = "0"
            'does not write when set up is being used for invert
            If DoWrite Then MatchDate = Format(frmNewMatchM.DTPicker.Value, frmNewMatchM.DTPicker.CustomFormat)
            .lblMatchDate.Text = MatchDate
            .lblEvent.Text = Tournament
            If Trim(Tournament) <> "" And Trim(OtherInfo) <> "" Then .lblEvent.Text += " - "
            .lblEvent.Text += OtherInfo
            .lblCourtSurface.Text = CourtSurface
            ' The indoor flag is read straight from frmNewMatchM, so that form must still exist
            ' when this runs.
            If frmNewMatchM.chkIndoor.Checked Then .lblCourtSurface.Text += "  (Indoor)"
            ' A doubled ampersand in a player name is shown as a single one in the name boxes,
            ' while the labels, buttons and menus below use PlayerT and PlayerO unchanged.
            .txtPlayerT.Text = Replace(PlayerT, "&&", "&")
            .txtPlayerO.Text = Replace(PlayerO, "&&", "&")
            .btnContinue.Visible = True
            .btnPlayerT.Visible = False
            .btnPlayerO.Visible = False
            .mnuEnd1.Text = Trim(PlayerT) & " " & GetResString("Retired")
            .mnuEnd2.Text = Trim(PlayerT) & " " & GetResString("Disqualified")
            .mnuEnd3.Text = Trim(PlayerO) & " " & GetResString("Retired")
            .mnuEnd4.Text = Trim(PlayerO) & " " & GetResString("Disqualified")
            .mnuEnd5.Text = GetResString("Match Abandoned")
            .mnuEnd6.Text = GetResString("Stopped Tracking")
            .lblPlayerT.Text = PlayerT
            .lblPlayerO.Text = PlayerO
            .btnPlayerT.Text = PlayerT
            .btnPlayerO.Text = PlayerO
            .mnuMissedT.Text = GetResString("to") & " " & PlayerT
            .mnuMissedO.Text = GetResString("to") & " " & PlayerO
            .mnuMissedNotKnown.Text = GetResString("to") & " ?"
            .mnuMissedGameT.Text = GetResString("to") & " " & PlayerT
            .mnuMissedGameO.Text = GetResString("to") & " " & PlayerO
            .mnuMissedGameNotKnown.Text = GetResString("to") & " ?"
            .mnuAutoMedium.Text = GetResString("Autoplay") & " " & PlayerT
            .mnuAutoSlow.Text = GetResString("Autoplay") & " " & PlayerO
            .mnuEditPlayerTProfile.Text = PlayerT
            .mnuEditPlayerOProfile.Text = PlayerO
            .mnuRenamePlayerT.Text = PlayerT
            .mnuRenamePlayerO.Text = PlayerO

            LoadSettingCombo(.comComment, "Comment")
            LoadSettingCombo(.comCustomStat, "Custom Stat")

            .txtComment.Text = ""
            .pnlAddComment.Hide()
            .txtFocusHold.Focus()


            ' Both point buttons and Continue stay disabled while NextAction is "Select Server",
            ' so play cannot start until a server has been chosen.
            .btnContinue.Enabled = False
            .btnPlayerT.Enabled = False
            .btnPlayerO.Enabled = False
            NextAction = "Select Server"
            .tmrFlash.Enabled = True
            .lblStatus.Left = 0
            .lblStatus.Show()
            .lblMatchDate.Hide()
            .lblTimeNow.Hide()
            .mnuBW.Checked = frmNewMatchM.mnuBW.Checked

            ' The Commentary setting's first comma field is split on ";" and its first part is
            ' read as seconds. For example, "2;..." gives 2*1000+1 = 2001 ms. The +1 keeps the
            ' interval at least 1 even when the value is 0 or not numeric, which a Windows Forms
            ' timer requires.
            sa = Split(ReadSetting("Commentary", ""), ",")
            sa = Split(sa(0), ";")
            .tmrCommentary.Interval = CInt(Val(sa(0)) * 1000 + 1)
            InitialiseCommentary()

            ' The Umpire profile starts in score-only mode and lets SetButtons adjust the buttons
            ' to match.
            If Profile = "Umpire" Then
                .mnuScoreOnly.Checked = True
                .SetButtons()
            End If

            ' For any other owner value, the two edit-file entries are dropped from the autoplay
            ' menu (once: Mono throws on removing an item that isn't there).
            If OwnerVal <> "Sam Carter" AndAlso .cxmAutoPlay.MenuItems.Contains(.mnuEditMatchFile) Then
                .cxmAutoPlay.MenuItems.Remove(.mnuEditMatchFile)
                .cxmAutoPlay.MenuItems.Remove(.mnuEditSettingsFile)
            End If
            .mnuOptions.Enabled = True
            .mnuExceptions.Enabled = True
            .mnuAnalyse.Enabled = True
            .ReNameModeT = False
            .ReNameModeO = False
        End With

    End Sub

    ''' <summary>
    ''' Winner is only read, despite being ByRef. The record has the form
    ''' "Point,&lt;winner&gt;,&lt;T pts&gt;,&lt;O pts&gt;,&lt;time&gt;", and any winner other than T
    ''' or O is written as "?".
    ''' </summary>
    Private Sub WritePoint(ByRef Winner As String)
        'writes when player wins a point
        With frmTTM
            Select Case Winner
                Case "T"
                    s = "Point,T,"
                Case "O"
                    s = "Point,O,"
                Case Else
                    s = "Point,?,"
            End Select

            ' In a tie-break each score gets a "T" suffix. For example, T winning at 3-2 writes
            ' "Point,T,3T,2T," followed by the time of day.
            If TieBreak Then
                s = s & .lblPtsT.Text & "T," & .lblPtsO.Text & "T,"
            Else
                s = s & .lblPtsT.Text & "," & .lblPtsO.Text & ","
            End If
            WriteLine(s & TimeOfDay, "")
            ' The first recorded point starts the match clock, which stays stopped after setup.
            .tmrMatchTime.Enabled = True
            .lblTimeNow.Text = CalculateMatchTime(TimeOfDay)
        End With
    End Sub

    ''' <summary>
    ''' The result is built in the function's own name, with the caption optional and seconds
    ''' appended only on request. Any exception while measuring gives zeros in the same format.
    ''' </summary>
    Friend Function CalculateMatchTime(ByVal InputTime As Date, Optional ByVal IncludeCaption As Boolean = True, Optional ByVal ToSecond As Boolean = False) As String
        If IncludeCaption Then
            CalculateMatchTime = GetResString("Match Duration") & ":  "
        Else
            CalculateMatchTime = ""
        End If
        Try
            ' MatchStartTime must already be set, since the duration is measured from it.
            MatchDuration = InputTime.Subtract(MatchStartTime)
            ' A negative hour count is taken as a start before midnight, and one day is added. For
            ' example, start 23:30 and now 00:15 give -23:15, which becomes 00:45.
            If MatchDuration.Hours < 0 Then
                MatchDuration = MatchDuration.Add(New TimeSpan(24, 0, 0))
            End If
            ' Right("00" & x, 2) pads each part to two digits.
            CalculateMatchTime += Right("00" & MatchDuration.Hours, 2) & ":" & Right("00" & MatchDuration.Minutes, 2)
            If ToSecond Then CalculateMatchTime += ":" & Right("00" & MatchDuration.Seconds, 2)
        Catch
            If ToSecond Then
                CalculateMatchTime += "00:00:00"
            Else
                CalculateMatchTime += "00:00"
            End If
        End Try
    End Function

    ''' <summary>
    ''' Pause keeps the UI responsive while it waits, because DoEvents lets other events, including
    ''' user input, run inside the loop. It returns only after something sets WaitOver to True; if
    ''' nothing does, the loop never ends.
    ''' </summary>
    Friend Sub Pause(Optional ByVal PauseTime As Long = 350)
        WaitOver = False
        ' A PauseTime outside the Integer range makes CInt throw before the timer starts.
        frmNewMatchM.tmrDelay.Interval = CInt(PauseTime)
        frmNewMatchM.tmrDelay.Enabled = True
        Do While WaitOver = False
            Application.DoEvents()
        Loop
    End Sub

End Module
