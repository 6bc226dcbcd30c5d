' Reverses the latest entries of the match log. Undo cuts whole lines off the end of the file
' named by MatchFileName and writes the file back. It then restores the scores, serve and ends on
' frmTTM from the comma-separated fields of the last line cut. Point, Game, Set and Match records,
' some Missed shots, and Server records at zero points call Undo again, so one request unwinds a
' chain of records until a record that does not recurse. Each level rereads and rewrites the file,
' so the file is the state shared between levels, and Hglass and Arrow bracket the work with the
' wait and default cursors.
Imports System.Threading.Thread
Imports System.IO

Partial Module [Global]

    ''' <summary>
    ''' RecsToRemove lines are dropped per call, and OldLine ends as the earliest of them, the last
    ''' one cut. Only that line drives the rollback below.
    ''' </summary>
    Friend Sub Undo(Optional ByVal RecsToRemove As Short = 1)
        Dim a As Integer
        Dim s As String
        Dim OldLine As String = ""
        Hglass()
        fr = File.OpenText(MatchFileName)
        ' Replacing CrLf with Lf and then Lf with CrLf makes every line end in CrLf, so files with
        ' bare Lf endings go through the same search.
        s = fr.ReadToEnd.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
        For n = 1 To RecsToRemove
            ' The final two characters, the last line's own CrLf, are left out so the search finds
            ' the break before the last line. Example: "A\r\nB\r\nC\r\n" has length 9, and
            ' searching its first 7 characters finds CrLf at 5, so OldLine is "C" and s keeps
            ' "A\r\nB\r\n".
            a = InStrRev(Mid(s, 1, Len(s) - 2), vbCrLf)
            If a = 0 Then
                'Try with NewLine instead of CrLf (Macs)
                a = InStrRev(Mid(s, 1, Len(s) - 2), vbLf)
                ' With no earlier break only one line remains, so it is kept. OldLine becomes "No
                ' Undo", which matches no case below, and the loop stops.
                If a = 0 Then
                    MsgBox("Undo not available")
                    OldLine = "No Undo"
                    Exit For
                Else
                    OldLine = Mid(s, a + 1)
                    OldLine = OldLine.Replace(vbLf, "")
                    s = Mid(s, 1, a)
                End If
            Else
                OldLine = Mid(s, a + 2)
                OldLine = OldLine.Replace(vbCrLf, "")
                ' s keeps the trailing CrLf so the text still ends with a line break for the next
                ' pass or the next append.
                s = Mid(s, 1, a + 1)
            End If
        Next
        fr.Close()
        ' The reader is closed first so the same path can be reopened, and the file is rewritten
        ' even when nothing was cut.
        fw = File.CreateText(MatchFileName)
        fw.AutoFlush = True
        fw.Write(s)
        fw.Close()
        With frmTTM
            ' sa(0) is the record kind and sa(1) the side, T, O or ?. For Point and Game records,
            ' sa(2) and sa(3) hold T's and O's scores as they were logged.
            sa = Split(OldLine, ",")
            Select Case sa(0)
                Case "Shot"
                    Select Case sa(2)
                        Case "Serve"
                            NextAction = sa(3)
                            ' For a serve, the logged sa(3) becomes the next action again, and
                            ' CountServe gets the outcome in sa(6) along with True.
                            CountServe(sa(1), sa(6), True)
                        Case "Return", "ReturnForehand", "ReturnBackhand"
                            NextAction = "Return Outcome"
                            CountShot(sa(1), sa(6), True)
                            ' The stored position uses '.' as its decimal point. Swapping in
                            ' DecimalSeparator lets the implicit string-to-number conversion parse
                            ' it under any culture before scaling by cs, cw and co. Example: "0.5"
                            ' with cs 1, cw 400 and co 20 gives X 220.
                            ClickLocation.X = sa(4).Replace(".", DecimalSeparator) * cs * cw + co
                            ClickLocation.Y = sa(5).Replace(".", DecimalSeparator) * cs * ch
                        Case "Forehand", "Backhand"
                            NextAction = "Shot Position and Type"
                            CountShot(sa(1), sa(6), True)
                        Case "Missed"
                            If sa(3) = "Point" Then 'Missed Serve out - now want First Serve recorded
                                NextAction = "First Serve"
                            Else
                                NextAction = sa(3)
                            End If
                            If sa(3) = "Second Serve" Then
                                CountServe(sa(1), "In", True)
                            End If
                            If sa(3) = "First Return" Or sa(3) = "Second Return" Then
                                ' A missed return is undone together with the record logged before
                                ' it.
                                Undo()
                            End If
                    End Select
                Case "Point"
                    ' If the server or receiver is still being chosen, that choice is first
                    ' completed with True, False.
                    If NextAction = "Select Server" Then
                        ServerSelected(True, False)
                    End If
                    If NextAction = "Select Receiver" Then
                        ReceiverSelected(True, False)
                    End If
                    CountKeyPoint(True)
                    TieBreak = False
                    ' sa(2) is T's score after the point, so the label goes back one step. "A"
                    ' means T moved from deuce to advantage, and "D" means T levelled from O's
                    ' advantage. "G" puts T back to 40, or to advantage when sa(3) is "D", with O
                    ' taking sa(3).
                    If sa(1) = "T" Then
                        PointsT -= 1
                        .lblTotPointsWonT.Text -= 1
                        Select Case sa(2)
                            Case "15" : .lblPtsT.Text = ""
                            Case "30" : .lblPtsT.Text = "15"
                            Case "40" : .lblPtsT.Text = "30"
                            Case "A" : .lblPtsT.Text = "40" : .lblPtsO.Text = "40"
                            Case "D" : .lblPtsT.Text = "40" : .lblPtsO.Text = "A"
                            Case "G"
                                If sa(3) = "D" Then
                                    .lblPtsT.Text = "A"
                                    .lblPtsO.Text = "40"
                                Else
                                    .lblPtsT.Text = "40"
                                    .lblPtsO.Text = sa(3)
                                End If
                                If sa(3) = "" Then .lblPtsO.Text = ""
                            Case ""
                                MsgBox(GetResString("Error: No Point to Undo"))
                            Case Else 'This is a Tie Break situation now...
                                ' Tie-break scores carry one extra trailing character, which is
                                ' cut before Val reads them. T's label drops by one point and O's
                                ' is unchanged.
                                TieBreak = True
                                sa(2) = sa(2).Substring(0, sa(2).Length - 1)
                                sa(3) = sa(3).Substring(0, sa(3).Length - 1)
                                .lblPtsT.Text = Trim(Str(Val(sa(2)) - 1))
                                .lblPtsO.Text = Trim(Str(Val(sa(3))))
                                ' A score of at least PointsPerTieBreak with a two-point lead
                                ' means the point won the tie-break, so serve is reset from
                                ' TNextServer. When the total mod 4 is 2 or 3 the opposite side
                                ' serves; in doubles, O1Serving flips if T now serves and
                                ' T1Serving flips if O does.
                                If Val(sa(2)) >= PointsPerTieBreak And Val(sa(2)) - Val(sa(3)) >= 2 Then 'See which player won the Tie Break
                                    If (Val(sa(2)) + Val(sa(3))) Mod 4 = 2 Or (Val(sa(2)) + Val(sa(3))) Mod 4 = 3 Then
                                        'Right now server will be the Other player
                                        TServing = Not TNextServer
                                        If Doubles Then
                                            If TServing Then
                                                O1Serving = Not O1Serving
                                            Else
                                                T1Serving = Not T1Serving
                                            End If
                                        End If
                                    Else
                                        TServing = TNextServer
                                    End If
                                    ChangeServer(True)
                                Else
                                    ' Otherwise serve changes after odd totals (1, 3, 5...),
                                    ' counting missed unknown points. So undoing a point that made
                                    ' the total odd, such as 2-1, moves serve back.
                                    If (Val(sa(2)) + Val(sa(3)) + MissedUnknownPointsInGame) Mod 2 = 1 Then ChangeServer(True)
                                End If
                                ' Ends switch every six tie-break points, so undoing the point
                                ' that made 4-2 (total 6) flips TNearEnd back.
                                If (Val(sa(2)) + Val(sa(3)) + MissedUnknownPointsInGame) Mod 6 = 0 Then TNearEnd = Not TNearEnd
                        End Select
                    ElseIf sa(1) = "O" Then
                        PointsO -= 1
                        .lblTotPointsWonO.Text -= 1
                        ' Mirror of the T branch with the roles of sa(2) and sa(3) swapped.
                        Select Case sa(3)
                            Case "15" : .lblPtsO.Text = ""
                            Case "30" : .lblPtsO.Text = "15"
                            Case "40" : .lblPtsO.Text = "30"
                            Case "A" : .lblPtsO.Text = "40" : .lblPtsT.Text = "40"
                            Case "D" : .lblPtsO.Text = "40" : .lblPtsT.Text = "A"
                            Case "G"
                                If sa(2) = "D" Then
                                    .lblPtsO.Text = "A"
                                    .lblPtsT.Text = "40"
                                Else
                                    .lblPtsO.Text = "40"
                                    .lblPtsT.Text = sa(2)
                                End If
                                If sa(2) = "" Then .lblPtsT.Text = ""
                            Case ""
                                MsgBox("Error: No Point to Undo")
                            Case Else 'This is a Tie Break situation now...
                                TieBreak = True
                                sa(2) = sa(2).Substring(0, sa(2).Length - 1)
                                sa(3) = sa(3).Substring(0, sa(3).Length - 1)
                                .lblPtsO.Text = Trim(Str(Val(sa(3)) - 1))
                                .lblPtsT.Text = Trim(Str(Val(sa(2))))
                                If Val(sa(3)) >= PointsPerTieBreak And Val(sa(3)) - Val(sa(2)) >= 2 Then 'See which player won the Tie Break
                                    If (Val(sa(2)) + Val(sa(3))) Mod 4 = 2 Or (Val(sa(2)) + Val(sa(3))) Mod 4 = 3 Then
                                        'Right now server will be the Other player
                                        TServing = Not TNextServer
                                        If Doubles Then
                                            If TServing Then
                                                O1Serving = Not O1Serving
                                            Else
                                                T1Serving = Not T1Serving
                                            End If
                                        End If
                                    Else
                                        TServing = TNextServer
                                    End If
                                    ChangeServer(True)
                                Else
                                    If (Val(sa(2)) + Val(sa(3)) + MissedUnknownPointsInGame) Mod 2 = 1 Then ChangeServer(True)
                                End If
                                If (Val(sa(2)) + Val(sa(3)) + MissedUnknownPointsInGame) Mod 6 = 0 Then TNearEnd = Not TNearEnd
                        End Select
                    ElseIf sa(1) = "?" Then
                        ' The count is reset when a game ends, so the labels are restored even at 0.
                        If MissedUnknownPointsInGame > 0 Then MissedUnknownPointsInGame -= 1
                        ' For a point with an unknown winner, the logged scores are copied
                        ' straight back to the labels.
                        If Not (sa(2)).EndsWith("T") Then
                            .lblPtsT.Text = sa(2)
                            .lblPtsO.Text = sa(3)
                        Else
                            TieBreak = True
                            .lblPtsT.Text = sa(2).Substring(0, sa(2).Length - 1)
                            .lblPtsO.Text = sa(3).Substring(0, sa(3).Length - 1)
                            ' The tests add 1 because MissedUnknownPointsInGame was lowered above,
                            ' so the total matches the count when the point was logged.
                            ' ChangeServer gets False here, unlike in the T and O branches.
                            If (Val(.lblPtsT.Text) + Val(.lblPtsO.Text) + MissedUnknownPointsInGame + 1) Mod 2 = 1 Then ChangeServer(False)
                            If (Val(.lblPtsT.Text) + Val(.lblPtsO.Text) + MissedUnknownPointsInGame + 1) Mod 6 = 0 Then TNearEnd = Not TNearEnd
                        End If
                    End If
                    SetDeuceCourt()
                    ' The Start Tie-Break menu is enabled only when both point labels are blank
                    ' and the set's games are level.
                    If GamesWonThisSetT = GamesWonThisSetO And .lblPtsT.Text = "" And .lblPtsO.Text = "" Then
                        .mnuStartTieBreak.Enabled = True
                    Else
                        .mnuStartTieBreak.Enabled = False
                    End If
                    ' The record logged before the point is undone as well.
                    Undo()
                Case "Game"
                    ' sa(2) and sa(3) include the game being undone, so the winner's count then
                    ' drops by one. An unknown game lowers MissedUnknownGamesInSet instead.
                    GamesWonThisSetT = sa(2)
                    GamesWonThisSetO = sa(3)
                    If sa(1) = "T" Then
                        GamesT -= 1
                        GamesWonThisSetT -= 1
                    ElseIf sa(1) = "O" Then
                        GamesO -= 1
                        GamesWonThisSetO -= 1
                    ElseIf sa(1) = "?" Then
                        If MissedUnknownGamesInSet > 0 Then
                            MissedUnknownGamesInSet -= 1
                        End If
                    End If
                    ' The set in progress is number SetsT + SetsO + 1, and only boxes for sets 1
                    ' to 5 exist; a higher number updates no box.
                    Select Case SetsT + SetsO + 1
                        Case 1
                            .txtSetT1.Text = GamesWonThisSetT
                            .txtSetO1.Text = GamesWonThisSetO
                        Case 2
                            .txtSetT2.Text = GamesWonThisSetT
                            .txtSetO2.Text = GamesWonThisSetO
                        Case 3
                            .txtSetT3.Text = GamesWonThisSetT
                            .txtSetO3.Text = GamesWonThisSetO
                        Case 4
                            .txtSetT4.Text = GamesWonThisSetT
                            .txtSetO4.Text = GamesWonThisSetO
                        Case 5
                            .txtSetT5.Text = GamesWonThisSetT
                            .txtSetO5.Text = GamesWonThisSetO
                    End Select
                    ' Ends change after odd game totals. If the restored total, with missed
                    ' unknown games, is even, the undone game had made it odd, so TNearEnd flips
                    ' back. Example: undoing the game that made 1-0 restores 0-0, total 0.
                    If (GamesWonThisSetT + GamesWonThisSetO + MissedUnknownGamesInSet) Mod 2 = 0 Then TNearEnd = Not TNearEnd
                    ' TNextServer is taken from TServing before ChangeServer(True) is called.
                    TNextServer = TServing
                    ChangeServer(True)
                    Undo()
                Case "Set"
                    ' The set totals come back from the record and the boxes at that total plus
                    ' one are greyed. Only after that is the winner's count lowered.
                    SetsT = sa(2)
                    SetsO = sa(3)
                    Select Case SetsT + SetsO + 1
                        Case 1
                            .txtSetT1.ForeColor = Color.DarkGray
                            .txtSetO1.ForeColor = Color.DarkGray
                        Case 2
                            .txtSetT2.ForeColor = Color.DarkGray
                            .txtSetO2.ForeColor = Color.DarkGray
                        Case 3
                            .txtSetT3.ForeColor = Color.DarkGray
                            .txtSetO3.ForeColor = Color.DarkGray
                        Case 4
                            .txtSetT4.ForeColor = Color.DarkGray
                            .txtSetO4.ForeColor = Color.DarkGray
                        Case 5
                            .txtSetT5.ForeColor = Color.DarkGray
                            .txtSetO5.ForeColor = Color.DarkGray
                    End Select
                    ' Single-line If: a set with side "?" leaves both set counts as logged.
                    If sa(1) = "T" Then SetsT -= 1 Else If sa(1) = "O" Then SetsO -= 1
                    Undo()
                Case "Match"
                    .btnContinue.Text = GetResString("Continue >>>")
                    If .mnuScoreOnly.Checked Then
                        .btnPlayerT.Show()
                        .btnPlayerO.Show()
                        .btnContinue.Hide()
                    Else
                        .btnPlayerT.Hide()
                        .btnPlayerO.Hide()
                        .btnContinue.Show()
                    End If
                    .Ball.Show()
                    ' Both paths clear ReasonEnded and undo the record logged before the Match
                    ' entry. In the second path the next step depends on the point counts left by
                    ' that nested Undo, and any nonzero PointsT + PointsO counts as True.
                    If InStr(ReasonEnded, "Winner") <> 0 Then
                        ReasonEnded = ""
                        Undo()
                    Else
                        ReasonEnded = ""
                        Undo()
                        If PointsT + PointsO Then 'Still have Shot awaiting
                            NextAction = "First Serve"
                        Else
                            PromptForServer()
                        End If
                    End If
                    ' The match clock runs again once the match is reopened.
                    .tmrMatchTime.Enabled = True
                Case "Server"
                    PromptForServer()
                    ' With no points played, the server record is undone together with the one
                    ' before it.
                    If PointsT + PointsO = 0 Then
                        Undo()
                    End If
                Case "Receiver"
                    PromptForReceiver()
                Case "Start Time"
                    ' Undoing the start time stops the clock and shows a zero duration.
                    frmTTM.tmrMatchTime.Enabled = False
                    frmTTM.lblTimeNow.Text = GetResString("Match Duration") & ":  00:00"
                Case "Switch Server"
                    Select Case sa(1)
                        ' The radio button for the side opposite sa(1) is checked, and
                        ' ServerSelected(False, False) then applies it.
                        Case "T" : .radServingO.Checked = True
                        Case "O" : .radServingT.Checked = True
                    End Select
                    ServerSelected(False, False)
                Case "Change Server"
                    'T1/O1 serving options
                    Select Case sa(2)
                        Case "T", "T1" : .radServingT.Checked = True
                        Case "T2" : .radServingT2.Checked = True
                        Case "O", "O1" : .radServingO.Checked = True
                        Case "O2" : .radServingO2.Checked = True
                    End Select
                    ServerSelected(False, False)
                Case "Player Ends"
                    ' Undoing fixed player ends returns to asking for a tap on the server's end.
                    PlayerEndsFixed = False
                    NextAction = "Tap Server End"
                Case "Switch Player Ends"
                    ' TNearEnd becomes False for "T" and True for any other value.
                    If sa(1) = "T" Then TNearEnd = False Else TNearEnd = True
                Case "Format Change"
                    ' Only a change that set the game to a tie-break is reversed here.
                    If sa(1) = "Set Game to Tie-Break" Then
                        .lblPtsT.Text = ""
                        .lblPtsO.Text = ""
                        TieBreak = False
                    End If
            End Select
        End With
        ' This runs at every Undo level, nested ones included.
        InitialiseCommentary()
        Arrow()
    End Sub

    ''' <summary>
    ''' Sets the current cursor back to the default, ending what Hglass began.
    ''' </summary>
    Friend Sub Arrow(Optional ByVal frm As Form = Nothing)
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Shows the wait cursor until Arrow restores the default.
    ''' </summary>
    Friend Sub Hglass()
        Cursor.Current = Cursors.WaitCursor
    End Sub

End Module
