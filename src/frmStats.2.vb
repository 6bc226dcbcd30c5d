' Recomputes the match statistics shown on this form by replaying the match file named by
' MatchFileName, one comma-separated record at a time. LoadStats first blanks or zeroes the result
' labels and every per-player counter. It then walks the file with a small state machine (Serve,
' Approach, AnswerPending, FirstServeLine, ReturnLine) that links each serve and rally shot to the
' Point record that follows it. Counters are kept separately for the T/T1, T2, O/O1 and O2 player
' codes, and only records from sets ticked in chkSet1 to chkSet5 are counted. DisplayStats is
' called once at the end to turn the counters into label text, so it relies on every counter
' having been reset here first.
Imports System.Math

Partial Public Class frmStats
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the whole file in one pass. A record that throws while being parsed is reported with
    ''' its raw text and skipped, and reading goes on with the next line. Reading stops early after
    ''' PointLimit points unless DemoMatch is set.
    ''' </summary>
    Private Sub LoadStats()

        ' True while the point is still on the first serve; a first-serve fault clears it. The
        ' Point record uses it to choose between the first-serve and second-serve point counters.
        Dim Serve As Boolean
        ' Set when play moves to a second serve. Together with Serve it keeps a later "Point"-type
        ' Missed record from counting the same second serve again.
        Dim Approach As Boolean
        ' Set when a serve or a missed second serve is recorded, and cleared after each Point. A
        ' point reached without it is counted only as a receiving point.
        Dim AnswerPending As Boolean
        ' Player code of the current server (T, T1, T2, O, O1 or O2); its first letter decides
        ' which side is serving.
        Dim FirstServeLine As String
        ' Player code of the receiver in doubles, taken from the tenth field. O2 or T2 routes
        ' receiving counts to the second player's counters.
        Dim ReturnLine As String
        ' Starts at 1 and is recomputed from each Set record, so records before the first Set
        ' record count as set 1.
        Dim SetNumber As Short
        ' Counts the Point records read in the selected sets and is compared against PointLimit.
        Dim PointNumber As Short
        ' Hglass here is paired with Arrow(Me) at the end of the method. The options button is
        ' disabled and shows "." until loading has finished.
        Hglass()
        btnOptions.Text = "."
        btnOptions.Enabled = False
        Dim lab As New Control

        'SHOW ALL LABELS
        For Each lab In Controls
            ' Only Label controls are shown; other control types keep their current visibility.
            If TypeOf lab Is Label Then lab.Show()
        Next
        ' Count labels start at "0" so a side with no events still shows a number. Ratio and
        ' aggressive-margin labels start blank for DisplayStats to fill.
        lblFirstServePctT.Text = ""
        lblFirstServePctO.Text = ""
        lblAcesO.Text = "0"
        lblAcesT.Text = "0"
        lblDoubleFaultsO.Text = "0"
        lblDoubleFaultsT.Text = "0"
        lblUnforcedErrorsO.Text = "0"
        lblUnforcedErrorsT.Text = "0"
        lblWinnersO.Text = "0"
        lblWinnersT.Text = "0"
        lblTotPointsWonO.Text = "0"
        lblTotPointsWonT.Text = "0"
        lblPointOnFirstServeO.Text = ""
        lblPointOnFirstServeT.Text = ""
        lblPointOnSecondServeO.Text = ""
        lblPointOnSecondServeT.Text = ""
        lblPointWonReceivingT.Text = ""
        lblPointWonReceivingO.Text = ""
        lblBreakPointConO.Text = ""
        lblBreakPointConT.Text = ""
        lblWinningNetApproachO.Text = ""
        lblWinningNetApproachT.Text = ""
        lblTotPointsWonAMT.Text = ""
        lblWinnersAMT.Text = ""
        lblForcingErrorAMT.Text = ""
        lblUnforcedErrorsAMT.Text = ""
        lblErrorsPressingAMT.Text = ""
        lblWinningPlaysAMT.Text = ""
        lblAggressiveMarginAMT.Text = ""
        lblAggressivePointsPlayedAMT.Text = ""
        lblSuccessForcingAMT.Text = ""
        lblTotPointsWonAMO.Text = ""
        lblWinnersAMO.Text = ""
        lblForcingErrorAMO.Text = ""
        lblUnforcedErrorsAMO.Text = ""
        lblErrorsPressingAMO.Text = ""
        lblWinningPlaysAMO.Text = ""
        lblAggressiveMarginAMO.Text = ""
        lblAggressivePointsPlayedAMO.Text = ""
        lblSuccessForcingAMO.Text = ""
        lblMatchQualityAMOT.Text = ""

        lblFirstServePctT.Show()
        lblFirstServePctO.Show()
        lblAcesT.Show()
        lblAcesO.Show()
        lblDoubleFaultsT.Show()
        lblDoubleFaultsO.Show()
        lblUnforcedErrorsT.Show()
        lblUnforcedErrorsO.Show()
        lblWinnersT.Show()
        lblWinnersO.Show()
        lblTotPointsWonT.Show()
        lblTotPointsWonO.Show()
        lblPointOnFirstServeT.Show()
        lblPointOnFirstServeO.Show()
        lblPointOnSecondServeT.Show()
        lblPointOnSecondServeO.Show()
        lblPointWonReceivingT.Show()
        lblPointWonReceivingO.Show()
        lblBreakPointConT.Show()
        lblBreakPointConO.Show()
        lblWinningNetApproachT.Show()
        lblWinningNetApproachO.Show()
        lblTotPointsWonAMT.Show()
        lblWinnersAMT.Show()
        lblForcingErrorAMT.Show()
        lblUnforcedErrorsAMT.Show()
        lblErrorsPressingAMT.Show()
        lblWinningPlaysAMT.Show()
        lblAggressiveMarginAMT.Show()
        lblAggressivePointsPlayedAMT.Show()
        lblSuccessForcingAMT.Show()
        lblTotPointsWonAMO.Show()
        lblWinnersAMO.Show()
        lblForcingErrorAMO.Show()
        lblUnforcedErrorsAMO.Show()
        lblErrorsPressingAMO.Show()
        lblWinningPlaysAMO.Show()
        lblAggressiveMarginAMO.Show()
        lblAggressivePointsPlayedAMO.Show()
        lblSuccessForcingAMO.Show()
        lblMatchQualityAMOT.Show()
        lblMatchQualityAM.Show()
        ' Per-point state starts as if a first serve is about to be played in set 1.
        Serve = True : AnswerPending = False : Approach = False : FirstServeLine = "" : ReturnLine = "" : SetNumber = 1 : PointNumber = 0
        ' Each counter comes as a T/O pair, and most also have a T2/O2 pair for doubles partners.
        ' They are not locals, so each one must be zeroed or values from an earlier run would
        ' carry over.
        DoubleFaultsT = 0 : DoubleFaultsT2 = 0
        DoubleFaultsO = 0 : DoubleFaultsO2 = 0
        AcesT = 0 : AcesT2 = 0
        AcesO = 0 : AcesO2 = 0
        ServeWinnersT = 0 : ServeWinnersT2 = 0
        ServeWinnersO = 0 : ServeWinnersO2 = 0
        WinnersT = 0 : WinnersT2 = 0
        WinnersO = 0 : WinnersO2 = 0
        ForcingErrorsT = 0 : ForcingErrorsT2 = 0
        ForcingErrorsO = 0 : ForcingErrorsO2 = 0
        UnforcedErrorsT = 0 : UnforcedErrorsT2 = 0
        UnforcedErrorsO = 0 : UnforcedErrorsO2 = 0
        PressingErrorsT = 0 : PressingErrorsT2 = 0
        PressingErrorsO = 0 : PressingErrorsO2 = 0
        FirstServesT = 0 : FirstServesO = 0
        SecondServesT = 0 : SecondServesO = 0
        FirstServesT2 = 0 : FirstServesO2 = 0
        SecondServesT2 = 0 : SecondServesO2 = 0
        PointsWonOnFirstServeT = 0 : PointsWonOnSecondServeT = 0
        PointsWonOnFirstServeO = 0 : PointsWonOnSecondServeO = 0
        PointsWonOnFirstServeT2 = 0 : PointsWonOnSecondServeT2 = 0
        PointsWonOnFirstServeO2 = 0 : PointsWonOnSecondServeO2 = 0
        PointsWonReceivingT = 0 : PointsWonReceivingO = 0
        PointsWonReceivingT2 = 0 : PointsWonReceivingO2 = 0
        PointsReceivingT = 0 : PointsReceivingO = 0
        PointsReceivingT2 = 0 : PointsReceivingO2 = 0
        ' Total points and break points have no T2/O2 variants and are kept per side only.
        TotPointsWonT = 0 : TotPointsWonO = 0

        BreakPointsWonT = 0 : BreakPointsLostT = 0
        BreakPointsWonO = 0 : BreakPointsLostO = 0

        ApproachesWonT = 0 : ApproachesLostT = 0
        ApproachesWonO = 0 : ApproachesLostO = 0
        ApproachesWonT2 = 0 : ApproachesLostT2 = 0
        ApproachesWonO2 = 0 : ApproachesLostO2 = 0

        'CUSTOM STATS
        CustomStatValues.Clear()
        ' csv is a working value that is filled from the list, updated and written back. This
        ' first instance is the one appended when the list is still empty.
        Dim csv As New CustomStatValue()

        'OPEN MATCH FILE
        fr = IO.File.OpenText(MatchFileName)

        ' Peek returns -1 at end of file, so the loop reads until then unless a Point record
        ' reaches PointLimit.
        Do While fr.Peek <> -1

            ' The Try covers the whole record, so an index past the end of sa or a failed number
            ' conversion in any branch lands in the Catch below.
            Try
                s = fr.ReadLine
                ' sa(0) is the record type and sa(1) is usually a player code; the positions of
                ' the remaining fields depend on the record type.
                sa = Split(s, ",")

                If sa(0) = "Set" Then
                    ' The two fields are summed plus one: a Set record whose third and fourth
                    ' fields are 1 and 0 gives set 2, and 2 and 1 gives set 4. Val returns 0 for
                    ' non-numeric text.
                    SetNumber = Val(sa(2)) + Val(sa(3)) + 1
                End If

                ' A record is counted only when the box for its set is ticked. Set numbers above 5
                ' match no box, so their records are skipped.
                Dim Show As Boolean = False
                If chkSet1.Checked And SetNumber = 1 Then Show = True
                If chkSet2.Checked And SetNumber = 2 Then Show = True
                If chkSet3.Checked And SetNumber = 3 Then Show = True
                If chkSet4.Checked And SetNumber = 4 Then Show = True
                If chkSet5.Checked And SetNumber = 5 Then Show = True
                If Show Then
                    Select Case sa(0)

                        'SHOT
                        Case "Shot"
                            ' sa(2) is the stroke, sa(3) the serve type or shot kind, sa(5) a
                            ' position value and sa(6) the outcome.
                            Select Case sa(2)

                                Case "Serve"
                                    ' Recording the server here lets the next Point record credit
                                    ' first-serve or second-serve points to the right player.
                                    AnswerPending = True
                                    FirstServeLine = sa(1)
                                    ' Singles records may have no tenth field; the empty Catch
                                    ' then leaves ReturnLine as it was.
                                    Try
                                        If Doubles Then
                                            ReturnLine = sa(9)
                                        End If
                                    Catch ex As Exception
                                    End Try

                                    Select Case sa(3)

                                        'MAKE MY FIRST SERVE
                                        Case "First Serve"
                                            Select Case sa(6)
                                                ' Only a first serve that lands in play or wins
                                                ' outright counts as a first serve made. A Let
                                                ' changes nothing, and any other outcome is a fault
                                                ' that moves the point to the second serve.
                                                Case "Ace", "Serve Winner", "Let Winner", "In"
                                                    Serve = True
                                                    Select Case FirstServeLine
                                                        Case "T", "T1" : FirstServesT += 1
                                                        Case "T2" : FirstServesT2 += 1
                                                        Case "O", "O1" : FirstServesO += 1
                                                        Case "O2" : FirstServesO2 += 1
                                                    End Select
                                                Case "Let"
                                                Case Else : Serve = False
                                            End Select

                                            'MAKE MY SECOND SERVE
                                        Case Else
                                            ' Any serve that is not "First Serve" is treated as a
                                            ' second serve. Approach then blocks a later
                                            ' "Point"-type Missed record from counting it again.
                                            Serve = False
                                            Approach = True
                                            ' Lets are not counted, so a let followed by the
                                            ' replayed second serve adds one second serve, not
                                            ' two.
                                            If sa(6) <> "Let" Then
                                                Select Case FirstServeLine
                                                    Case "T", "T1" : SecondServesT += 1
                                                    Case "T2" : SecondServesT2 += 1
                                                    Case "O", "O1" : SecondServesO += 1
                                                    Case "O2" : SecondServesO2 += 1
                                                End Select
                                            End If

                                            ' IT CAME TO A SECOND FAULT
                                            Select Case sa(6)
                                                ' Only these four outcomes on a second serve count
                                                ' as a double fault.
                                                Case "Out", "Out Off-Net", "Netted", "Foot Fault"
                                                    Select Case FirstServeLine
                                                        Case "T", "T1" : DoubleFaultsT += 1
                                                        Case "T2" : DoubleFaultsT2 += 1
                                                        Case "O", "O1" : DoubleFaultsO += 1
                                                        Case "O2" : DoubleFaultsO2 += 1
                                                    End Select
                                            End Select

                                    End Select

                                    ' ACES
                                    Select Case sa(6)
                                        ' Aces and serve winners are counted on either serve,
                                        ' independently of the first-serve and second-serve
                                        ' counting above.
                                        Case "Ace"
                                            Select Case FirstServeLine
                                                Case "T", "T1" : AcesT += 1
                                                Case "T2" : AcesT2 += 1
                                                Case "O", "O1" : AcesO += 1
                                                Case "O2" : AcesO2 += 1
                                            End Select

                                        Case "Serve Winner" ' SERVE WINNERS
                                            Select Case FirstServeLine
                                                Case "T", "T1" : ServeWinnersT += 1
                                                Case "T2" : ServeWinnersT2 += 1
                                                Case "O", "O1" : ServeWinnersO += 1
                                                Case "O2" : ServeWinnersO2 += 1
                                            End Select
                                    End Select


                                ' Rally strokes are credited to the hitter in sa(1). Passing
                                ' shots, lobs and shots from the approach zone also feed the
                                ' approach counters below.
                                Case "Forehand", "Backhand", "Return"

                                    ' Each outcome falls into at most one of winners, unforced
                                    ' errors, pressing errors or forcing errors; any other outcome
                                    ' adds nothing here.
                                    Select Case sa(6)
                                        Case "Winner", "Net-Cord", "Net Cord", "Passing Shot"
                                            Select Case sa(1)
                                                Case "T", "T1" : WinnersT += 1
                                                Case "T2" : WinnersT2 += 1
                                                Case "O", "O1" : WinnersO += 1
                                                Case "O2" : WinnersO2 += 1
                                            End Select
                                        Case "Out", "Netted", "Out Passing Shot", "Netted Passing Shot", "Out Off-Net"
                                            Select Case sa(1)
                                                Case "T", "T1" : UnforcedErrorsT += 1
                                                Case "T2" : UnforcedErrorsT2 += 1
                                                Case "O", "O1" : UnforcedErrorsO += 1
                                                Case "O2" : UnforcedErrorsO2 += 1
                                            End Select
                                        Case "Out Pressing", "Netted Pressing", "Put-Away"
                                            Select Case sa(1)
                                                Case "T", "T1" : PressingErrorsT += 1
                                                Case "T2" : PressingErrorsT2 += 1
                                                Case "O", "O1" : PressingErrorsO += 1
                                                Case "O2" : PressingErrorsO2 += 1
                                            End Select
                                        Case "Forcing Error"
                                            Select Case sa(1)
                                                Case "T", "T1" : ForcingErrorsT += 1
                                                Case "T2" : ForcingErrorsT2 += 1
                                                Case "O", "O1" : ForcingErrorsO += 1
                                                Case "O2" : ForcingErrorsO2 += 1
                                            End Select
                                    End Select

                                    If sa(5) <> "" Then
                                        ' The stored value uses "." as its decimal point, which is
                                        ' swapped for the local DecimalSeparator before CDbl and
                                        ' then scaled by cs and ch. sa(5) is overwritten with the
                                        ' scaled value for the range test below; for example,
                                        ' "2.5" with cs*ch equal to 2 becomes 5.
                                        sa(5) = CStr(CDbl(sa(5).Replace(".", DecimalSeparator)) * cs * ch)
                                    End If
                                    ' A shot whose scaled position lies strictly between
                                    ' servelinefar and servelinenear counts as an approach by the
                                    ' hitter. It is won if the outcome is one of the listed
                                    ' attacking results and lost otherwise.
                                    If sa(5) <> "" AndAlso CDbl(sa(5)) > servelinefar AndAlso CDbl(sa(5)) < servelinenear Then
                                        If sa(6) = "Winner" Or sa(6) = "Forcing Error" Or sa(6) = "Passing Shot" Or sa(6) = "Forcing Volley Error" Or sa(6) = "Net-Cord" Or sa(6) = "Net Cord" Then
                                            Select Case sa(1)
                                                Case "T", "T1" : ApproachesWonT += 1
                                                Case "T2" : ApproachesWonT2 += 1
                                                Case "O", "O1" : ApproachesWonO += 1
                                                Case "O2" : ApproachesWonO2 += 1
                                            End Select
                                        Else
                                            Select Case sa(1)
                                                Case "T", "T1" : ApproachesLostT += 1
                                                Case "T2" : ApproachesLostT2 += 1
                                                Case "O", "O1" : ApproachesLostO += 1
                                                Case "O2" : ApproachesLostO2 += 1
                                            End Select
                                        End If
                                    End If

                                    ' And binds tighter than Or, so this is true for any Passing
                                    ' Shot, or for a Lob whose outcome is Winner, Forcing Error,
                                    ' Passing Shot or Forcing Volley Error. The approach is then
                                    ' charged as lost to the hitter's opponent, with doubles
                                    ' partners folded into the T and O totals.
                                    If sa(6) = "Passing Shot" Or sa(3) = "Lob" And (sa(6) = "Winner" Or sa(6) = "Forcing Error" Or sa(6) = "Passing Shot" Or sa(6) = "Forcing Volley Error") Then
                                        Select Case sa(1)
                                            Case "T", "T1", "T2" : ApproachesLostO += 1
                                            Case "O", "O1", "O2" : ApproachesLostT += 1
                                        End Select
                                    End If

                                    ' A missed passing shot counts as an approach won by the other
                                    ' side, again with T2 and O2 folded into the T and O totals.
                                    If sa(6) = "Out Passing Shot" Or sa(6) = "Netted Passing Shot" Then
                                        Select Case sa(1)
                                            Case "T", "T1", "T2" : ApproachesWonO += 1
                                            Case "O", "O1", "O2" : ApproachesWonT += 1
                                        End Select
                                    End If

                                Case "Missed"
                                    ' A Missed record on a return keeps the current server; any
                                    ' other Missed record names the server in sa(1).
                                    If InStr(sa(3), "Return") = 0 Then FirstServeLine = sa(1)
                                    Try
                                        If Doubles Then
                                            ReturnLine = sa(9)
                                        End If
                                    Catch ex As Exception
                                    End Try

                                    ' By precedence this reads sa(3)="Second Serve" Or
                                    ' (sa(3)="Point" And Not Serve And Not Approach). A
                                    ' "Point"-type record therefore counts a second serve only
                                    ' when the first serve has faulted and no second serve has
                                    ' been counted yet.
                                    If sa(3) = "Second Serve" Or sa(3) = "Point" And Not Serve And Not Approach Then
                                        AnswerPending = True
                                        Serve = False
                                        Approach = True
                                        Select Case sa(1)
                                            Case "T", "T1" : SecondServesT += 1
                                            Case "T2" : SecondServesT2 += 1
                                            Case "O", "O1" : SecondServesO += 1
                                            Case "O2" : SecondServesO2 += 1
                                        End Select
                                    End If
                            End Select


                        Case "Point"
                            ' The check runs before PointNumber is incremented. With PointLimit
                            ' 10, ten points are counted and the eleventh Point record ends the
                            ' loop; Exit Do still reaches fr.Close below.
                            If PointLimit <> 0 And PointNumber >= PointLimit And Not DemoMatch Then Exit Do
                            PointNumber += 1
                            ' A winner of "?" counts toward PointNumber but adds to no statistics;
                            ' the flags are still reset at the end.
                            If sa(1) <> "?" Then
                                ' The first letter of FirstServeLine gives the serving side, and
                                ' the other side is receiving. ReturnLine picks which receiver
                                ' counter gets the point.
                                If Mid(FirstServeLine, 1, 1) = "T" And AnswerPending = True Then
                                    If ReturnLine <> "O2" Then
                                        PointsReceivingO += 1
                                    Else
                                        PointsReceivingO2 += 1
                                    End If

                                    ' Only the exact code "T" counts as a T win. Such a point goes
                                    ' to the first-serve or second-serve counter chosen by Serve,
                                    ' split between T and T2 by the server's code. Any other
                                    ' winner is a receiving point won by O or O2.
                                    If sa(1) = "T" Then
                                        If FirstServeLine <> "T2" Then
                                            If Serve Then
                                                PointsWonOnFirstServeT += 1
                                            Else
                                                PointsWonOnSecondServeT += 1
                                            End If
                                        Else
                                            If Serve Then
                                                PointsWonOnFirstServeT2 += 1
                                            Else
                                                PointsWonOnSecondServeT2 += 1
                                            End If
                                        End If
                                    ElseIf ReturnLine <> "O2" Then
                                        PointsWonReceivingO += 1
                                    Else
                                        PointsWonReceivingO2 += 1
                                    End If

                                ElseIf Mid(FirstServeLine, 1, 1) <> "T" And AnswerPending = True Then
                                    ' This mirrors the branch above, with O serving and T
                                    ' receiving.
                                    If ReturnLine <> "T2" Then
                                        PointsReceivingT += 1
                                    Else
                                        PointsReceivingT2 += 1
                                    End If

                                    If sa(1) = "O" Then
                                        If FirstServeLine <> "O2" Then
                                            If Serve Then
                                                PointsWonOnFirstServeO += 1
                                            Else
                                                PointsWonOnSecondServeO += 1
                                            End If
                                        Else
                                            If Serve Then
                                                PointsWonOnFirstServeO2 += 1
                                            Else
                                                PointsWonOnSecondServeO2 += 1
                                            End If
                                        End If
                                    ElseIf ReturnLine <> "T2" Then
                                        PointsWonReceivingT += 1
                                    Else
                                        PointsWonReceivingT2 += 1
                                    End If

                                ElseIf AnswerPending = False Then
                                    ' With no serve recorded for this point, only the receiving
                                    ' side's counters change and the serve-point counters are left
                                    ' alone.
                                    If Mid(FirstServeLine, 1, 1) = "T" Then
                                        If ReturnLine <> "O2" Then
                                            PointsReceivingO += 1
                                        Else
                                            PointsReceivingO2 += 1
                                        End If
                                        If sa(1) = "O" Then
                                            If ReturnLine <> "O2" Then
                                                PointsWonReceivingO += 1
                                            Else
                                                PointsWonReceivingO2 += 1
                                            End If
                                        End If
                                    Else
                                        If ReturnLine <> "T2" Then
                                            PointsReceivingT += 1
                                        Else
                                            PointsReceivingT2 += 1
                                        End If

                                        If sa(1) = "T" Then
                                            If ReturnLine <> "T2" Then
                                                PointsWonReceivingT += 1
                                            Else
                                                PointsWonReceivingT2 += 1
                                            End If
                                        End If
                                    End If
                                End If

                                ' Totals and break points are counted per side. sa(2) and sa(3)
                                ' are compared with "G", "40" and "D" as the T and O scores.
                                If sa(1) = "T" Then
                                    TotPointsWonT += 1
                                    ' T winning with sa(2) = "G" while O serves adds a break point
                                    ' won for T. T winning on T's serve when O's score is 40 and
                                    ' T's is not D, or when both are D, adds a break point lost
                                    ' for O; for example, "Point,T,30,40" on T's serve adds one to
                                    ' BreakPointsLostO.
                                    If sa(2) = "G" And Mid(FirstServeLine, 1, 1) <> "T" Then
                                        BreakPointsWonT += 1
                                    ElseIf sa(3) = "40" And sa(2) <> "D" And Mid(FirstServeLine, 1, 1) = "T" Then
                                        BreakPointsLostO += 1
                                    ElseIf sa(2) = "D" And sa(3) = "D" And Mid(FirstServeLine, 1, 1) = "T" Then
                                        BreakPointsLostO += 1
                                    End If
                                ElseIf sa(1) = "O" Then
                                    TotPointsWonO += 1
                                    ' These are the same rules as for T, with the sides and score
                                    ' fields swapped.
                                    If sa(3) = "G" And Mid(FirstServeLine, 1, 1) = "T" Then
                                        BreakPointsWonO += 1
                                    ElseIf sa(2) = "40" And sa(3) <> "D" And Mid(FirstServeLine, 1, 1) <> "T" Then
                                        BreakPointsLostT += 1
                                    ElseIf sa(3) = "D" And sa(2) = "D" And Mid(FirstServeLine, 1, 1) <> "T" Then
                                        BreakPointsLostT += 1
                                    End If
                                End If
                            End If

                            ' The flags are reset after every Point record, including "?" winners,
                            ' so the next point starts on a first serve with no serve pending.
                            Serve = True : AnswerPending = False : Approach = False


                        Case "Server", "Switch Server", "Change Server"
                            ' Server changes set only the server; the other per-point flags are
                            ' left as they are.
                            FirstServeLine = sa(1)

                        Case "Custom Stat"
                            ' The search by name is linear. When nothing matches, the For loop
                            ' leaves n equal to Count, which the next line tests.
                            For n = 0 To CustomStatValues.Count - 1
                                csv = CustomStatValues(n)
                                If csv.Name = sa(2) Then Exit For
                            Next
                            If n = CustomStatValues.Count Then
                                ' A new entry is appended at index n, then fetched again and set
                                ' to the new name with zero counts before the increment below.
                                CustomStatValues.Add(csv)
                                csv = CustomStatValues(n)
                                csv.Name = sa(2)
                                csv.T = 0 : csv.T2 = 0 : csv.O = 0 : csv.O2 = 0
                            End If

                            Select Case sa(1)
                                Case "T", "T1" : csv.T += 1
                                Case "T2" : csv.T2 += 1
                                Case "O", "O1" : csv.O += 1
                                Case "O2" : csv.O2 += 1
                            End Select
                            ' The updated value is written back into the list at index n.
                            CustomStatValues(n) = csv

                    End Select
                End If

            Catch
                ' Shows the raw line s. After the message is closed, reading resumes with the next
                ' record, so one bad line does not stop the count.
                MsgBox("Invalid match file record encountered:" & vbCrLf & vbCrLf & s, MsgBoxStyle.Exclamation)
            End Try

        Loop
        fr.Close()

        ' Every counter is complete at this point, so DisplayStats can derive the label texts from
        ' them.
        DisplayStats()
        btnOptions.Enabled = True
        btnOptions.Text = "?"
        Arrow(Me)
    End Sub


End Class
