Imports System.Math

Partial Public Class frmStats
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills both statistic columns from the counters, using Col1, Col2 and the mnuShow options,
    ''' then lays out either the custom-stats panel or the aggressive-margin panel. Each call
    ''' rewrites every label it touches, so it can be called again after any option or counter
    ''' changes.
    ''' </summary>
    Private Sub DisplayStats()

        ' Col1 chooses what the left-hand labels (suffix T) show. "" hides them. "T" and "O" add
        ' the two sets of counters for that side, while "T1", "T2", "O1" and "O2" use one set
        ' each. Any other value leaves the labels as they were.
        Select Case Col1
            ' This case only hides the left column. None of the other cases call Show on these
            ' labels.
            Case ""
                ' Only visibility changes in this case. The Text of each left-hand label stays as
                ' it was. The "0 of 0" step near the end of this method compares Text, not
                ' visibility, so it can still find old text in these hidden labels and pair a
                ' right-hand label against it.
                lblFirstServePctT.Hide()
                lblAcesT.Hide()
                lblDoubleFaultsT.Hide()
                lblUnforcedErrorsT.Hide()
                lblWinnersT.Hide()
                lblTotPointsWonT.Hide()
                lblPointOnFirstServeT.Hide()
                lblPointOnSecondServeT.Hide()
                lblPointWonReceivingT.Hide()
                lblBreakPointConT.Hide()
                lblWinningNetApproachT.Hide()

                ' The left half of the aggressive-margin rows is hidden too. The aggressive-margin
                ' branch at the end of the method checks Col1 before it shows
                ' lblSuccessForcingAMT, so that label also stays hidden while Col1 is empty,
                ' whatever mnuShowPressingErrors says.
                lblTotPointsWonAMT.Hide()
                lblWinnersAMT.Hide()
                lblForcingErrorAMT.Hide()
                lblUnforcedErrorsAMT.Hide()
                lblErrorsPressingAMT.Hide()
                lblWinningPlaysAMT.Hide()
                lblAggressiveMarginAMT.Hide()
                lblAggressivePointsPlayedAMT.Hide()
                lblSuccessForcingAMT.Hide()
            ' This is the combined mode for the T side. Most figures add the plain counter to its
            ' set-2 counterpart. The break-point counters and TotPointsWonT have no set-2 form in
            ' this method and are used as they stand.
            Case "T"

                ' The integer sum is the condition. Any nonzero total is True and zero is False,
                ' so the division runs only with a nonzero divisor. On zero the label keeps the
                ' text it already had. With 40 first serves and 25 second serves, 40 / 65 = 0.615
                ' shows as "62%".
                If FirstServesT + FirstServesT2 + SecondServesT + SecondServesT2 Then lblFirstServePctT.Text = Format((FirstServesT + FirstServesT2) / (FirstServesT + FirstServesT2 + SecondServesT + SecondServesT2), "##0%")

                If mnuShowServeWinners.Checked Then
                    ' Because + binds tighter than &, each pair is added before the strings are
                    ' joined. Aces 3 and 2 with serve winners 1 and 4 give "5 / 5".
                    lblAcesT.Text = AcesT + AcesT2 & " / " & ServeWinnersT + ServeWinnersT2
                Else
                    ' Serve winners are left out of this label. The Integer sum becomes text by
                    ' implicit conversion on assignment, so aces 3 and 2 show as "5".
                    lblAcesT.Text = AcesT + AcesT2
                End If

                ' Double faults have their own row among the standard stats. The aggressive-margin
                ' group further down adds them into its unforced-error count instead.
                lblDoubleFaultsT.Text = DoubleFaultsT + DoubleFaultsT2

                ' Pressing errors appear either beside unforced errors or added into them, and
                ' double faults are never part of this label. With unforced errors 8 and pressing
                ' errors 3 the label shows "8 / 3" or "11".
                If mnuShowPressingErrors.Checked Then
                    ' Each side of the slash is a separate integer sum, so unforced errors 5 and 3
                    ' with pressing errors 2 and 1 show as "8 / 3".
                    lblUnforcedErrorsT.Text = UnforcedErrorsT + UnforcedErrorsT2 & " / " & PressingErrorsT + PressingErrorsT2
                Else
                    ' The four counters are added as integers before the assignment, so the label
                    ' holds one number that already includes pressing errors. Unforced 8 with
                    ' pressing 3 gives "11".
                    lblUnforcedErrorsT.Text = UnforcedErrorsT + UnforcedErrorsT2 + PressingErrorsT + PressingErrorsT2
                End If

                ' Serve winners are counted once across the aces and winners labels. When
                ' mnuShowServeWinners puts them beside the aces, they are left out of this figure.
                ' Otherwise they join the forcing-error part or the single sum. With winners 10,
                ' forcing errors 6 and serve winners 3, the four branches give "10 / 6", "10 / 9",
                ' "16" and "19" in order.
                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        ' With both options on, serve winners sit beside the aces. This label then
                        ' shows only winners and forcing errors, such as "10 / 6".
                        lblWinnersT.Text = WinnersT + WinnersT2 & " / " & ForcingErrorsT + ForcingErrorsT2
                    Else
                        ' Serve winners are not beside the aces here, so they are added to the
                        ' forcing-error figure after the slash. Because + binds tighter than &,
                        ' "10 / 9" comes from forcing errors 6 plus serve winners 3.
                        lblWinnersT.Text = WinnersT + WinnersT2 & " / " & ForcingErrorsT + ForcingErrorsT2 + ServeWinnersT + ServeWinnersT2
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        ' Forcing errors are folded into one winners figure. Serve winners are
                        ' left out because the aces label already shows them.
                        lblWinnersT.Text = WinnersT + WinnersT2 + ForcingErrorsT + ForcingErrorsT2
                    Else
                        ' With neither option set, every winning-play counter except aces goes
                        ' into a single number for this row.
                        lblWinnersT.Text = WinnersT + WinnersT2 + ForcingErrorsT + ForcingErrorsT2 + ServeWinnersT + ServeWinnersT2
                    End If
                End If

                ' TotPointsWonT is a single counter with no set-2 term, so its value is shown
                ' directly and converted to text on assignment.
                lblTotPointsWonT.Text = TotPointsWonT

                ' This uses the same zero guard. The label reads points won, the total and the
                ' rounded percentage, so 28 won of 40 gives "28 of 40 (70%)".
                If FirstServesT + FirstServesT2 Then lblPointOnFirstServeT.Text = PointsWonOnFirstServeT + PointsWonOnFirstServeT2 & " of " & FirstServesT + FirstServesT2 & " (" & Format((PointsWonOnFirstServeT + PointsWonOnFirstServeT2) / (FirstServesT + FirstServesT2), "##0%") & ")"
                ' The guard is the combined second-serve count. When it is zero the label keeps
                ' its previous text. If that text is empty and the right-hand label has text, the
                ' pairing step after both Select blocks writes "0 of 0" here.
                If SecondServesT + SecondServesT2 Then lblPointOnSecondServeT.Text = PointsWonOnSecondServeT + PointsWonOnSecondServeT2 & " of " & SecondServesT + SecondServesT2 & " (" & Format((PointsWonOnSecondServeT + PointsWonOnSecondServeT2) / (SecondServesT + SecondServesT2), "##0%") & ")"
                ' This divides points won while receiving by points played while receiving, across
                ' both sets. 18 of 45 is 0.4 and shows as "18 of 45 (40%)".
                If PointsReceivingT + PointsReceivingT2 Then lblPointWonReceivingT.Text = PointsWonReceivingT + PointsWonReceivingT2 & " of " & PointsReceivingT + PointsReceivingT2 & " (" & Format((PointsWonReceivingT + PointsWonReceivingT2) / (PointsReceivingT + PointsReceivingT2), "##0%") & ")"
                ' Break points offered are won plus lost, so 4 won and 5 lost shows as "4 of 9
                ' (44%)". The guard skips the row when both counters are zero.
                If BreakPointsWonT + BreakPointsLostT Then lblBreakPointConT.Text = BreakPointsWonT & " of " & BreakPointsWonT + BreakPointsLostT & " (" & Format(BreakPointsWonT / (BreakPointsWonT + BreakPointsLostT), "##0%") & ")"
                ' This is approaches won in both sets over all approaches. Won 6 and 2 with lost 3
                ' and 1 gives 8 of 12, shown as "8 of 12 (67%)".
                If ApproachesWonT + ApproachesLostT + ApproachesWonT2 + ApproachesLostT2 Then lblWinningNetApproachT.Text = ApproachesWonT + ApproachesWonT2 & " of " & ApproachesWonT + ApproachesLostT + ApproachesWonT2 + ApproachesLostT2 & " (" & Format((ApproachesWonT + ApproachesWonT2) / (ApproachesWonT + ApproachesLostT + ApproachesWonT2 + ApproachesLostT2), "##0%") & ")"

                ' ToString performs here the Integer-to-text step that the standard rows above
                ' leave to implicit conversion. The digits are the same either way.
                lblTotPointsWonAMT.Text = TotPointsWonT.ToString

                ' This group ignores the menu options. Aces count with winners, serve winners
                ' count with forcing errors, and double faults join unforced errors.
                lblWinnersAMT.Text = (AcesT + WinnersT + AcesT2 + WinnersT2).ToString
                ' Serve winners 3 and 1 with forcing errors 6 and 2 give "12". These are the two
                ' kinds of winning play not already counted in the winners row of this group.
                lblForcingErrorAMT.Text = (ServeWinnersT + ForcingErrorsT + ServeWinnersT2 + ForcingErrorsT2).ToString
                ' Double faults 2 and 1 with unforced errors 8 and 5 give "16". Pressing errors
                ' stay out of this count and get their own row next.
                lblUnforcedErrorsAMT.Text = (DoubleFaultsT + UnforcedErrorsT + DoubleFaultsT2 + UnforcedErrorsT2).ToString
                ' This group always keeps pressing errors apart from unforced errors. The standard
                ' unforced label merges them when mnuShowPressingErrors is unchecked.
                lblErrorsPressingAMT.Text = (PressingErrorsT + PressingErrorsT2).ToString
                ' Winning plays are aces, winners, serve winners and forcing errors across both
                ' sets. This sum is the numerator of the ratios that follow.
                lblWinningPlaysAMT.Text = (AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2).ToString

                ' In the combined mode the margin divides by every point both sides won
                ' (TotPointsWonT + TotPointsWonO), not by half of it as the single-set modes do.
                ' The errors are double faults, unforced errors and pressing errors. With 30
                ' winning plays, 20 errors and 60 + 50 points the result is 10 / 110, shown as
                ' "9.1%".
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMT.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 - (DoubleFaultsT + UnforcedErrorsT + PressingErrorsT + DoubleFaultsT2 + UnforcedErrorsT2 + PressingErrorsT2)) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                ' Aggressive points played are winning plays plus pressing errors over all points
                ' in the combined mode. With 30 + 5 over 110 the label shows "31.8%".
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMT.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                ' This is the success rate of forcing play: winning plays over winning plays plus
                ' pressing errors. With 12 winning plays and 4 pressing errors the result is 12 /
                ' 16, shown as "75.0%". The label is made visible only when mnuShowPressingErrors
                ' is checked.
                If AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2 Then lblSuccessForcingAMT.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2) / (AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2), "##0.0%")

                ' Match quality pools the winning plays of both sides and both sets and divides by
                ' all points won. It is filled and shown only in the combined "T" and "O" modes.
                If TotPointsWonT + TotPointsWonO Then lblMatchQualityAMOT.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                ' Show runs even when the guard above skipped the calculation. With no points won
                ' by either side, the value label appears with whatever text it already had.
                lblMatchQualityAMOT.Show()
                lblMatchQualityAM.Show()
            ' "T1" uses the T counters alone, and "T2" below uses the T2 counters alone.
            Case "T1"
                ' This uses set-one counters only. 22 first serves and 18 second serves give 22 /
                ' 40 = 0.55, shown as "55%".
                If FirstServesT + SecondServesT Then lblFirstServePctT.Text = Format(FirstServesT / (FirstServesT + SecondServesT), "##0%")

                If mnuShowServeWinners.Checked Then
                    ' With single counters nothing is added before &, so aces 3 and serve winners
                    ' 1 join directly as "3 / 1".
                    lblAcesT.Text = AcesT & " / " & ServeWinnersT
                Else
                    lblAcesT.Text = AcesT
                End If

                lblDoubleFaultsT.Text = DoubleFaultsT

                If mnuShowPressingErrors.Checked Then
                    ' Unforced errors 5 and pressing errors 2 show as "5 / 2".
                    lblUnforcedErrorsT.Text = UnforcedErrorsT & " / " & PressingErrorsT
                Else
                    ' Unforced 5 and pressing 2 are added as integers, giving "7".
                    lblUnforcedErrorsT.Text = UnforcedErrorsT + PressingErrorsT
                End If


                ' This is the same four-way choice as in "T", on set-one counters. Winners 6,
                ' forcing errors 4 and serve winners 2 give "6 / 4", "6 / 6", "10" and "12" for
                ' the four branches in order.
                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        lblWinnersT.Text = WinnersT & " / " & ForcingErrorsT
                    Else
                        lblWinnersT.Text = WinnersT & " / " & ForcingErrorsT + ServeWinnersT
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersT.Text = WinnersT + ForcingErrorsT
                    Else
                        lblWinnersT.Text = WinnersT + ForcingErrorsT + ServeWinnersT
                    End If
                End If


                lblTotPointsWonT.Text = TotPointsWonT

                ' The guard is FirstServesT alone, so a set with no first serves leaves the row
                ' untouched. 14 won of 20 shows as "14 of 20 (70%)".
                If FirstServesT Then lblPointOnFirstServeT.Text = PointsWonOnFirstServeT & " of " & FirstServesT & " (" & Format(PointsWonOnFirstServeT / FirstServesT, "##0%") & ")"
                If SecondServesT Then lblPointOnSecondServeT.Text = PointsWonOnSecondServeT & " of " & SecondServesT & " (" & Format(PointsWonOnSecondServeT / SecondServesT, "##0%") & ")"
                If PointsReceivingT Then lblPointWonReceivingT.Text = PointsWonReceivingT & " of " & PointsReceivingT & " (" & Format(PointsWonReceivingT / PointsReceivingT, "##0%") & ")"
                ' The break-point row is read from the same two counters in every T mode.
                If BreakPointsWonT + BreakPointsLostT Then lblBreakPointConT.Text = BreakPointsWonT & " of " & BreakPointsWonT + BreakPointsLostT & " (" & Format(BreakPointsWonT / (BreakPointsWonT + BreakPointsLostT), "##0%") & ")"
                If ApproachesWonT + ApproachesLostT Then lblWinningNetApproachT.Text = ApproachesWonT & " of " & ApproachesWonT + ApproachesLostT & " (" & Format(ApproachesWonT / (ApproachesWonT + ApproachesLostT), "##0%") & ")"

                lblTotPointsWonAMT.Text = TotPointsWonT.ToString
                ' These are set-one figures only: aces 2 and winners 7 give "9". The next rows
                ' pair serve winners with forcing errors and double faults with unforced errors,
                ' the same way as the combined case.
                lblWinnersAMT.Text = (AcesT + WinnersT).ToString
                lblForcingErrorAMT.Text = (ServeWinnersT + ForcingErrorsT).ToString
                lblUnforcedErrorsAMT.Text = (DoubleFaultsT + UnforcedErrorsT).ToString
                lblErrorsPressingAMT.Text = PressingErrorsT.ToString
                ' These are the four set-one winning-play counters. The margin and success lines
                ' below also start from them as their numerator.
                lblWinningPlaysAMT.Text = (AcesT + WinnersT + ServeWinnersT + ForcingErrorsT).ToString

                ' The single-set margin divides by half the match points. With 15 winning plays,
                ' 10 errors and 60 + 50 points the result is 5 / 55, shown as "9.1%". The "##0.0%"
                ' format multiplies by 100 and keeps one decimal.
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMT.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT - (DoubleFaultsT + UnforcedErrorsT + PressingErrorsT)) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                ' This is the same ratio over half the match points. With 15 + 5 over 55 the label
                ' shows "36.4%".
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMT.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                ' The guard is the full divisor, so the label is skipped only when all five
                ' counters are zero. 10 winning plays with no pressing errors give 10 / 10, shown
                ' as "100.0%".
                If AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT Then lblSuccessForcingAMT.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT) / (AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT), "##0.0%")

                ' Match quality is hidden in the single-set modes.
                lblMatchQualityAMOT.Hide()
                lblMatchQualityAM.Hide()
            ' This case uses set-two counters for the T side, in the same steps and order as "T1".
            Case "T2"
                ' 30 first serves and 20 second serves in set two give 30 / 50, shown as "60%".
                If FirstServesT2 + SecondServesT2 Then lblFirstServePctT.Text = Format(FirstServesT2 / (FirstServesT2 + SecondServesT2), "##0%")

                If mnuShowServeWinners.Checked Then
                    lblAcesT.Text = AcesT2 & " / " & ServeWinnersT2
                Else
                    lblAcesT.Text = AcesT2

                End If
                ' Set-two double faults alone, converted to text on assignment.
                lblDoubleFaultsT.Text = DoubleFaultsT2

                If mnuShowPressingErrors.Checked Then
                    lblUnforcedErrorsT.Text = UnforcedErrorsT2 & " / " & PressingErrorsT2
                Else
                    lblUnforcedErrorsT.Text = UnforcedErrorsT2 + PressingErrorsT2
                End If


                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        ' Set-two winners and forcing errors alone, such as "4 / 3", when serve
                        ' winners sit beside the aces.
                        lblWinnersT.Text = WinnersT2 & " / " & ForcingErrorsT2
                    Else
                        lblWinnersT.Text = WinnersT2 & " / " & ForcingErrorsT2 + ServeWinnersT2
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersT.Text = WinnersT2 + ForcingErrorsT2
                    Else
                        lblWinnersT.Text = WinnersT2 + ForcingErrorsT2 + ServeWinnersT2
                    End If
                End If

                lblTotPointsWonT.Text = TotPointsWonT

                ' Only set-two first serves count toward this row. 18 won of 24 shows as "18 of 24
                ' (75%)".
                If FirstServesT2 Then lblPointOnFirstServeT.Text = PointsWonOnFirstServeT2 & " of " & FirstServesT2 & " (" & Format(PointsWonOnFirstServeT2 / FirstServesT2, "##0%") & ")"
                If SecondServesT2 Then lblPointOnSecondServeT.Text = PointsWonOnSecondServeT2 & " of " & SecondServesT2 & " (" & Format(PointsWonOnSecondServeT2 / SecondServesT2, "##0%") & ")"
                If PointsReceivingT2 Then lblPointWonReceivingT.Text = PointsWonReceivingT2 & " of " & PointsReceivingT2 & " (" & Format(PointsWonReceivingT2 / PointsReceivingT2, "##0%") & ")"
                If BreakPointsWonT + BreakPointsLostT Then lblBreakPointConT.Text = BreakPointsWonT & " of " & BreakPointsWonT + BreakPointsLostT & " (" & Format(BreakPointsWonT / (BreakPointsWonT + BreakPointsLostT), "##0%") & ")"
                ' Approaches in set two only: 5 won and 5 lost give "5 of 10 (50%)".
                If ApproachesWonT2 + ApproachesLostT2 Then lblWinningNetApproachT.Text = ApproachesWonT2 & " of " & ApproachesWonT2 + ApproachesLostT2 & " (" & Format(ApproachesWonT2 / (ApproachesWonT2 + ApproachesLostT2), "##0%") & ")"

                lblTotPointsWonAMT.Text = TotPointsWonT.ToString
                lblWinnersAMT.Text = (AcesT2 + WinnersT2).ToString
                lblForcingErrorAMT.Text = (ServeWinnersT2 + ForcingErrorsT2).ToString
                lblUnforcedErrorsAMT.Text = (DoubleFaultsT2 + UnforcedErrorsT2).ToString
                lblErrorsPressingAMT.Text = PressingErrorsT2.ToString
                ' These are set-two winning plays, the numerator for the two half-match ratios
                ' that follow.
                lblWinningPlaysAMT.Text = (AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2).ToString

                ' In Visual Basic the / operator always yields a Double, so an odd total such as
                ' 111 points gives a divisor of 55.5, not 55. With 60 + 50 points, 8 winning plays
                ' and 11 errors, the result is -3 / 55, shown as "-5.5%".
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMT.Text = Format((AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 - (DoubleFaultsT2 + UnforcedErrorsT2 + PressingErrorsT2)) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                ' Winning plays 8 plus pressing errors 3 over 55 gives 0.2, shown as "20.0%".
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMT.Text = Format((AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                ' 8 winning plays and 2 pressing errors give 8 / 10, shown as "80.0%". The row is
                ' left as it was only when all five set-two counters are zero.
                If AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2 Then lblSuccessForcingAMT.Text = Format((AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2) / (AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2), "##0.0%")

                lblMatchQualityAMOT.Hide()
                lblMatchQualityAM.Hide()
            ' "O" mirrors "T" with the O and O2 counters and still writes into the left-hand
            ' labels.
            Case "O"
                ' This is the O side over both sets. First serves 25 and 20 with second serves 10
                ' and 5 give 45 / 60, shown as "75%".
                If FirstServesO + FirstServesO2 + SecondServesO + SecondServesO2 Then lblFirstServePctT.Text = Format((FirstServesO + FirstServesO2) / (FirstServesO + FirstServesO2 + SecondServesO + SecondServesO2), "##0%")

                If mnuShowServeWinners.Checked Then
                    ' The O counters are added in pairs before the strings are joined, the same as
                    ' in "T". Aces 2 and 1 with serve winners 0 and 3 give "3 / 3".
                    lblAcesT.Text = AcesO + AcesO2 & " / " & ServeWinnersO + ServeWinnersO2
                Else
                    lblAcesT.Text = AcesO + AcesO2
                End If
                ' O double faults across both sets, as one number.
                lblDoubleFaultsT.Text = DoubleFaultsO + DoubleFaultsO2

                If mnuShowPressingErrors.Checked Then
                    ' The O side's unforced and pressing errors, each summed over both sets, on
                    ' either side of the slash.
                    lblUnforcedErrorsT.Text = UnforcedErrorsO + UnforcedErrorsO2 & " / " & PressingErrorsO + PressingErrorsO2
                Else
                    lblUnforcedErrorsT.Text = UnforcedErrorsO + UnforcedErrorsO2 + PressingErrorsO + PressingErrorsO2
                End If


                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        lblWinnersT.Text = WinnersO + WinnersO2 & " / " & ForcingErrorsO + ForcingErrorsO2
                    Else
                        lblWinnersT.Text = WinnersO + WinnersO2 & " / " & ForcingErrorsO + ForcingErrorsO2 + ServeWinnersO + ServeWinnersO2
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersT.Text = WinnersO + WinnersO2 + ForcingErrorsO + ForcingErrorsO2
                    Else
                        lblWinnersT.Text = WinnersO + WinnersO2 + ForcingErrorsO + ForcingErrorsO2 + ServeWinnersO + ServeWinnersO2
                    End If
                End If

                ' TotPointsWonO is the O side's only points-won counter and is shown as it stands,
                ' even though the label has the T suffix.
                lblTotPointsWonT.Text = TotPointsWonO

                ' This divides first-serve points won by the O side in both sets by its first
                ' serves. 30 of 45 is 0.667 and shows as "30 of 45 (67%)".
                If FirstServesO + FirstServesO2 Then lblPointOnFirstServeT.Text = PointsWonOnFirstServeO + PointsWonOnFirstServeO2 & " of " & FirstServesO + FirstServesO2 & " (" & Format((PointsWonOnFirstServeO + PointsWonOnFirstServeO2) / (FirstServesO + FirstServesO2), "##0%") & ")"
                If SecondServesO + SecondServesO2 Then lblPointOnSecondServeT.Text = PointsWonOnSecondServeO + PointsWonOnSecondServeO2 & " of " & SecondServesO + SecondServesO2 & " (" & Format((PointsWonOnSecondServeO + PointsWonOnSecondServeO2) / (SecondServesO + SecondServesO2), "##0%") & ")"
                If PointsReceivingO + PointsReceivingO2 Then lblPointWonReceivingT.Text = PointsWonReceivingO + PointsWonReceivingO2 & " of " & PointsReceivingO + PointsReceivingO2 & " (" & Format((PointsWonReceivingO + PointsWonReceivingO2) / (PointsReceivingO + PointsReceivingO2), "##0%") & ")"
                ' O break points: 2 won and 6 lost shows as "2 of 8 (25%)".
                If BreakPointsWonO + BreakPointsLostO Then lblBreakPointConT.Text = BreakPointsWonO & " of " & BreakPointsWonO + BreakPointsLostO & " (" & Format(BreakPointsWonO / (BreakPointsWonO + BreakPointsLostO), "##0%") & ")"
                If ApproachesWonO + ApproachesLostO + ApproachesWonO2 + ApproachesLostO2 Then lblWinningNetApproachT.Text = ApproachesWonO + ApproachesWonO2 & " of " & ApproachesWonO + ApproachesLostO + ApproachesWonO2 + ApproachesLostO2 & " (" & Format((ApproachesWonO + ApproachesWonO2) / (ApproachesWonO + ApproachesLostO + ApproachesWonO2 + ApproachesLostO2), "##0%") & ")"

                ' From here the aggressive-margin group mirrors "T" with the O and O2 counters,
                ' and it writes into the T-suffixed labels.
                lblTotPointsWonAMT.Text = TotPointsWonO.ToString
                lblWinnersAMT.Text = (AcesO + WinnersO + AcesO2 + WinnersO2).ToString
                lblForcingErrorAMT.Text = (ServeWinnersO + ForcingErrorsO + ServeWinnersO2 + ForcingErrorsO2).ToString
                lblUnforcedErrorsAMT.Text = (DoubleFaultsO + UnforcedErrorsO + DoubleFaultsO2 + UnforcedErrorsO2).ToString
                lblErrorsPressingAMT.Text = (PressingErrorsO + PressingErrorsO2).ToString
                ' These are the O side's winning plays over both sets. The same sum opens the
                ' margin numerator two lines below.
                lblWinningPlaysAMT.Text = (AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2).ToString

                ' This uses the same combined divisor as the "T" margin, over every point both
                ' sides won.
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMT.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 - (DoubleFaultsO + UnforcedErrorsO + PressingErrorsO + DoubleFaultsO2 + UnforcedErrorsO2 + PressingErrorsO2)) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                ' Winning plays 25 plus pressing errors 5 over 100 points in all gives 0.3, shown
                ' as "30.0%".
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMT.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                ' As in the T form, this row is skipped only when the O side's winning plays and
                ' pressing errors are all zero.
                If AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2 Then lblSuccessForcingAMT.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2) / (AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2), "##0.0%")

                ' The numerator pools both sides, so this value is identical whichever side Col1
                ' shows.
                If TotPointsWonT + TotPointsWonO Then lblMatchQualityAMOT.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                lblMatchQualityAM.Show()
                lblMatchQualityAMOT.Show()

            ' Set-one counters for the O side, in the same steps as "T1".
            Case "O1"
                ' 33 first serves and 17 second serves give 33 / 50, shown as "66%".
                If FirstServesO + SecondServesO Then lblFirstServePctT.Text = Format(FirstServesO / (FirstServesO + SecondServesO), "##0%")

                If mnuShowServeWinners.Checked Then
                    lblAcesT.Text = AcesO & " / " & ServeWinnersO
                Else
                    lblAcesT.Text = AcesO
                End If
                lblDoubleFaultsT.Text = DoubleFaultsO

                If mnuShowPressingErrors.Checked Then
                    lblUnforcedErrorsT.Text = UnforcedErrorsO & " / " & PressingErrorsO
                Else
                    lblUnforcedErrorsT.Text = UnforcedErrorsO + PressingErrorsO
                End If


                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        lblWinnersT.Text = WinnersO & " / " & ForcingErrorsO
                    Else
                        lblWinnersT.Text = WinnersO & " / " & ForcingErrorsO + ServeWinnersO
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersT.Text = WinnersO + ForcingErrorsO
                    Else
                        lblWinnersT.Text = WinnersO + ForcingErrorsO + ServeWinnersO
                    End If
                End If

                lblTotPointsWonT.Text = TotPointsWonO

                ' 20 won of 33 first serves is 0.606 and shows as "20 of 33 (61%)".
                If FirstServesO Then lblPointOnFirstServeT.Text = PointsWonOnFirstServeO & " of " & FirstServesO & " (" & Format(PointsWonOnFirstServeO / FirstServesO, "##0%") & ")"
                If SecondServesO Then lblPointOnSecondServeT.Text = PointsWonOnSecondServeO & " of " & SecondServesO & " (" & Format(PointsWonOnSecondServeO / SecondServesO, "##0%") & ")"
                If PointsReceivingO Then lblPointWonReceivingT.Text = PointsWonReceivingO & " of " & PointsReceivingO & " (" & Format(PointsWonReceivingO / PointsReceivingO, "##0%") & ")"
                If BreakPointsWonO + BreakPointsLostO Then lblBreakPointConT.Text = BreakPointsWonO & " of " & BreakPointsWonO + BreakPointsLostO & " (" & Format(BreakPointsWonO / (BreakPointsWonO + BreakPointsLostO), "##0%") & ")"
                If ApproachesWonO + ApproachesLostO Then lblWinningNetApproachT.Text = ApproachesWonO & " of " & ApproachesWonO + ApproachesLostO & " (" & Format(ApproachesWonO / (ApproachesWonO + ApproachesLostO), "##0%") & ")"

                lblTotPointsWonAMT.Text = TotPointsWonO.ToString
                ' O set-one aces and winners together, such as 1 and 5 giving "6".
                lblWinnersAMT.Text = (AcesO + WinnersO).ToString
                lblForcingErrorAMT.Text = (ServeWinnersO + ForcingErrorsO).ToString
                lblUnforcedErrorsAMT.Text = (DoubleFaultsO + UnforcedErrorsO).ToString
                lblErrorsPressingAMT.Text = PressingErrorsO.ToString
                lblWinningPlaysAMT.Text = (AcesO + WinnersO + ServeWinnersO + ForcingErrorsO).ToString

                ' As in "T1", the single-set margin divides by half the match points.
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMT.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO - (DoubleFaultsO + UnforcedErrorsO + PressingErrorsO)) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                ' The divisor is half of TotPointsWonT + TotPointsWonO. With 111 points it is
                ' 55.5. 10 winning plays plus 1 pressing error give 11 / 55.5 = 0.198, shown as
                ' "19.8%".
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMT.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                ' The guard and the divisor are the same sum, so this division never runs with a
                ' zero divisor.
                If AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO Then lblSuccessForcingAMT.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO) / (AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO), "##0.0%")

                lblMatchQualityAMOT.Hide()
                lblMatchQualityAM.Hide()
            ' Set-two counters for the O side, in the same steps as "O1".
            Case "O2"
                ' 15 first serves and 10 second serves give 15 / 25, shown as "60%".
                If FirstServesO2 + SecondServesO2 Then lblFirstServePctT.Text = Format(FirstServesO2 / (FirstServesO2 + SecondServesO2), "##0%")

                If mnuShowServeWinners.Checked Then
                    lblAcesT.Text = AcesO2 & " / " & ServeWinnersO2
                Else
                    lblAcesT.Text = AcesO2
                End If
                lblDoubleFaultsT.Text = DoubleFaultsO2

                If mnuShowPressingErrors.Checked Then
                    lblUnforcedErrorsT.Text = UnforcedErrorsO2 & " / " & PressingErrorsO2
                Else
                    lblUnforcedErrorsT.Text = UnforcedErrorsO2 + PressingErrorsO2
                End If


                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        lblWinnersT.Text = WinnersO2 & " / " & ForcingErrorsO2
                    Else
                        lblWinnersT.Text = WinnersO2 & " / " & ForcingErrorsO2 + ServeWinnersO2
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersT.Text = WinnersO2 + ForcingErrorsO2
                    Else
                        lblWinnersT.Text = WinnersO2 + ForcingErrorsO2 + ServeWinnersO2
                    End If
                End If

                lblTotPointsWonT.Text = TotPointsWonO

                ' 9 won of 15 set-two first serves shows as "9 of 15 (60%)".
                If FirstServesO2 Then lblPointOnFirstServeT.Text = PointsWonOnFirstServeO2 & " of " & FirstServesO2 & " (" & Format(PointsWonOnFirstServeO2 / FirstServesO2, "##0%") & ")"
                If SecondServesO2 Then lblPointOnSecondServeT.Text = PointsWonOnSecondServeO2 & " of " & SecondServesO2 & " (" & Format(PointsWonOnSecondServeO2 / SecondServesO2, "##0%") & ")"
                If PointsReceivingO2 Then lblPointWonReceivingT.Text = PointsWonReceivingO2 & " of " & PointsReceivingO2 & " (" & Format(PointsWonReceivingO2 / PointsReceivingO2, "##0%") & ")"
                If BreakPointsWonO + BreakPointsLostO Then lblBreakPointConT.Text = BreakPointsWonO & " of " & BreakPointsWonO + BreakPointsLostO & " (" & Format(BreakPointsWonO / (BreakPointsWonO + BreakPointsLostO), "##0%") & ")"
                If ApproachesWonO2 + ApproachesLostO2 Then lblWinningNetApproachT.Text = ApproachesWonO2 & " of " & ApproachesWonO2 + ApproachesLostO2 & " (" & Format(ApproachesWonO2 / (ApproachesWonO2 + ApproachesLostO2), "##0%") & ")"

                lblTotPointsWonAMT.Text = TotPointsWonO.ToString
                lblWinnersAMT.Text = (AcesO2 + WinnersO2).ToString
                lblForcingErrorAMT.Text = (ServeWinnersO2 + ForcingErrorsO2).ToString
                lblUnforcedErrorsAMT.Text = (DoubleFaultsO2 + UnforcedErrorsO2).ToString
                lblErrorsPressingAMT.Text = PressingErrorsO2.ToString
                lblWinningPlaysAMT.Text = (AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2).ToString

                ' With 45 + 45 points the divisor is 45. 12 winning plays less 4 errors gives 8 /
                ' 45 = 0.178, shown as "17.8%".
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMT.Text = Format((AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 - (DoubleFaultsO2 + UnforcedErrorsO2 + PressingErrorsO2)) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMT.Text = Format((AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                ' 9 winning plays and 3 pressing errors give 9 / 12, shown as "75.0%".
                If AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2 Then lblSuccessForcingAMT.Text = Format((AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2) / (AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2), "##0.0%")

                lblMatchQualityAMOT.Hide()
                lblMatchQualityAM.Hide()

        End Select



        ' Col2 uses the same codes as Col1 but always writes the right-hand labels (suffix O),
        ' whichever side it selects. So Col2 = "T" puts the T figures into the O labels. This
        ' block runs second, so its Show or Hide of the match-quality labels sets their final
        ' state. For example, Col1 "T" with Col2 "T1" leaves them hidden.
        Select Case Col2
            ' As in the Col1 block, only visibility changes here. These labels keep their text for
            ' the pairing step at the end of the method.
            Case ""
                lblFirstServePctO.Hide()
                lblAcesO.Hide()
                lblDoubleFaultsO.Hide()
                lblUnforcedErrorsO.Hide()
                lblWinnersO.Hide()
                lblTotPointsWonO.Hide()
                lblPointOnFirstServeO.Hide()
                lblPointOnSecondServeO.Hide()
                lblPointWonReceivingO.Hide()
                lblBreakPointConO.Hide()
                lblWinningNetApproachO.Hide()

                ' The right half of the aggressive-margin rows is hidden too. The
                ' aggressive-margin branch below checks Col2 before it shows lblSuccessForcingAMO.
                lblTotPointsWonAMO.Hide()
                lblWinnersAMO.Hide()
                lblForcingErrorAMO.Hide()
                lblUnforcedErrorsAMO.Hide()
                lblErrorsPressingAMO.Hide()
                lblWinningPlaysAMO.Hide()
                lblAggressiveMarginAMO.Hide()
                lblAggressivePointsPlayedAMO.Hide()
                lblSuccessForcingAMO.Hide()
                ' Besides the right-hand labels, this also hides the match-quality value.
                lblMatchQualityAMOT.Hide()
            ' Combined T figures go into the right-hand labels. Col1 and Col2 can both be "T", and
            ' then both columns show the same numbers.
            Case "T"
                ' This mirrors the Col1 "T" case and writes into the right-hand labels.
                If FirstServesT + FirstServesT2 + SecondServesT + SecondServesT2 Then lblFirstServePctO.Text = Format((FirstServesT + FirstServesT2) / (FirstServesT + FirstServesT2 + SecondServesT + SecondServesT2), "##0%")

                If mnuShowServeWinners.Checked Then
                    ' The same pairwise sums as the Col1 "T" aces row, written to lblAcesO.
                    lblAcesO.Text = AcesT + AcesT2 & " / " & ServeWinnersT + ServeWinnersT2
                Else
                    lblAcesO.Text = AcesT + AcesT2
                End If

                lblDoubleFaultsO.Text = DoubleFaultsT + DoubleFaultsT2

                If mnuShowPressingErrors.Checked Then
                    lblUnforcedErrorsO.Text = UnforcedErrorsT + UnforcedErrorsT2 & " / " & PressingErrorsT + PressingErrorsT2
                Else
                    lblUnforcedErrorsO.Text = UnforcedErrorsT + UnforcedErrorsT2 + PressingErrorsT + PressingErrorsT2
                End If


                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersT + WinnersT2 & " / " & ForcingErrorsT + ForcingErrorsT2
                    Else
                        lblWinnersO.Text = WinnersT + WinnersT2 & " / " & ForcingErrorsT + ForcingErrorsT2 + ServeWinnersT + ServeWinnersT2
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersT + WinnersT2 + ForcingErrorsT + ForcingErrorsT2
                    Else
                        lblWinnersO.Text = WinnersT + WinnersT2 + ForcingErrorsT + ForcingErrorsT2 + ServeWinnersT + ServeWinnersT2
                    End If
                End If


                ' The right-hand points-won label gets TotPointsWonT here, because the column code
                ' picks the side, not the label suffix.
                lblTotPointsWonO.Text = TotPointsWonT

                If FirstServesT + FirstServesT2 Then lblPointOnFirstServeO.Text = PointsWonOnFirstServeT + PointsWonOnFirstServeT2 & " of " & FirstServesT + FirstServesT2 & " (" & Format((PointsWonOnFirstServeT + PointsWonOnFirstServeT2) / (FirstServesT + FirstServesT2), "##0%") & ")"
                If SecondServesT + SecondServesT2 Then lblPointOnSecondServeO.Text = PointsWonOnSecondServeT + PointsWonOnSecondServeT2 & " of " & SecondServesT + SecondServesT2 & " (" & Format((PointsWonOnSecondServeT + PointsWonOnSecondServeT2) / (SecondServesT + SecondServesT2), "##0%") & ")"
                If PointsReceivingT + PointsReceivingT2 Then lblPointWonReceivingO.Text = PointsWonReceivingT + PointsWonReceivingT2 & " of " & PointsReceivingT + PointsReceivingT2 & " (" & Format((PointsWonReceivingT + PointsWonReceivingT2) / (PointsReceivingT + PointsReceivingT2), "##0%") & ")"
                If BreakPointsWonT + BreakPointsLostT Then lblBreakPointConO.Text = BreakPointsWonT & " of " & BreakPointsWonT + BreakPointsLostT & " (" & Format(BreakPointsWonT / (BreakPointsWonT + BreakPointsLostT), "##0%") & ")"
                If ApproachesWonT + ApproachesLostT + ApproachesWonT2 + ApproachesLostT2 Then lblWinningNetApproachO.Text = ApproachesWonT + ApproachesWonT2 & " of " & ApproachesWonT + ApproachesLostT + ApproachesWonT2 + ApproachesLostT2 & " (" & Format((ApproachesWonT + ApproachesWonT2) / (ApproachesWonT + ApproachesLostT + ApproachesWonT2 + ApproachesLostT2), "##0%") & ")"

                ' TotPointsWonT, not TotPointsWonO, because Col2 selected the T side.
                lblTotPointsWonAMO.Text = TotPointsWonT.ToString
                lblWinnersAMO.Text = (AcesT + WinnersT + AcesT2 + WinnersT2).ToString
                lblForcingErrorAMO.Text = (ServeWinnersT + ForcingErrorsT + ServeWinnersT2 + ForcingErrorsT2).ToString
                lblUnforcedErrorsAMO.Text = (DoubleFaultsT + UnforcedErrorsT + DoubleFaultsT2 + UnforcedErrorsT2).ToString
                lblErrorsPressingAMO.Text = (PressingErrorsT + PressingErrorsT2).ToString
                lblWinningPlaysAMO.Text = (AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2).ToString

                ' Same as Col1 "T": the divisor is every point won by both sides.
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMO.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 - (DoubleFaultsT + UnforcedErrorsT + PressingErrorsT + DoubleFaultsT2 + UnforcedErrorsT2 + PressingErrorsT2)) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMO.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                If AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2 Then lblSuccessForcingAMO.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2) / (AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2), "##0.0%")
                ' This is the same pooled arithmetic as in the Col1 block, so the match-quality
                ' text is the same whichever column computed it last.
                If TotPointsWonT + TotPointsWonO Then lblMatchQualityAMOT.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                lblMatchQualityAM.Show()
                lblMatchQualityAMOT.Show()
            ' Set-one T counters go into the right-hand labels, in the same steps as Col1 "T1".
            Case "T1"
                If FirstServesT + SecondServesT Then lblFirstServePctO.Text = Format(FirstServesT / (FirstServesT + SecondServesT), "##0%")

                If mnuShowServeWinners.Checked Then
                    lblAcesO.Text = AcesT & " / " & ServeWinnersT
                Else
                    lblAcesO.Text = AcesT
                End If
                lblDoubleFaultsO.Text = DoubleFaultsT

                If mnuShowPressingErrors.Checked Then
                    lblUnforcedErrorsO.Text = UnforcedErrorsT & " / " & PressingErrorsT
                Else
                    lblUnforcedErrorsO.Text = UnforcedErrorsT + PressingErrorsT
                End If

                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersT & " / " & ForcingErrorsT
                    Else
                        lblWinnersO.Text = WinnersT & " / " & ForcingErrorsT + ServeWinnersT
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersT + ForcingErrorsT
                    Else
                        lblWinnersO.Text = WinnersT + ForcingErrorsT + ServeWinnersT
                    End If
                End If

                lblTotPointsWonO.Text = TotPointsWonT

                If FirstServesT Then lblPointOnFirstServeO.Text = PointsWonOnFirstServeT & " of " & FirstServesT & " (" & Format(PointsWonOnFirstServeT / FirstServesT, "##0%") & ")"
                If SecondServesT Then lblPointOnSecondServeO.Text = PointsWonOnSecondServeT & " of " & SecondServesT & " (" & Format(PointsWonOnSecondServeT / SecondServesT, "##0%") & ")"
                If PointsReceivingT Then lblPointWonReceivingO.Text = PointsWonReceivingT & " of " & PointsReceivingT & " (" & Format(PointsWonReceivingT / PointsReceivingT, "##0%") & ")"
                If BreakPointsWonT + BreakPointsLostT Then lblBreakPointConO.Text = BreakPointsWonT & " of " & BreakPointsWonT + BreakPointsLostT & " (" & Format(BreakPointsWonT / (BreakPointsWonT + BreakPointsLostT), "##0%") & ")"
                If ApproachesWonT + ApproachesLostT Then lblWinningNetApproachO.Text = ApproachesWonT & " of " & ApproachesWonT + ApproachesLostT & " (" & Format(ApproachesWonT / (ApproachesWonT + ApproachesLostT), "##0%") & ")"

                ' T-side figures in the right-hand aggressive-margin rows. The set-one counters
                ' follow, the same as Col1 "T1".
                lblTotPointsWonAMO.Text = TotPointsWonT.ToString
                lblWinnersAMO.Text = (AcesT + WinnersT).ToString
                lblForcingErrorAMO.Text = (ServeWinnersT + ForcingErrorsT).ToString
                lblUnforcedErrorsAMO.Text = (DoubleFaultsT + UnforcedErrorsT).ToString
                lblErrorsPressingAMO.Text = PressingErrorsT.ToString
                lblWinningPlaysAMO.Text = (AcesT + WinnersT + ServeWinnersT + ForcingErrorsT).ToString

                ' Same as Col1 "T1": the divisor is half the match points.
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMO.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT - (DoubleFaultsT + UnforcedErrorsT + PressingErrorsT)) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMO.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                If AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT Then lblSuccessForcingAMO.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT) / (AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + PressingErrorsT), "##0.0%")

                ' These Hide calls run after the Col1 block, so they override a Show made there.
                ' Col1 "O" with Col2 "T1" ends with match quality hidden.
                lblMatchQualityAMOT.Hide()
                lblMatchQualityAM.Hide()
            ' Set-two T counters go into the right-hand labels.
            Case "T2"
                If FirstServesT2 + SecondServesT2 Then lblFirstServePctO.Text = Format(FirstServesT2 / (FirstServesT2 + SecondServesT2), "##0%")

                If mnuShowServeWinners.Checked Then
                    lblAcesO.Text = AcesT2 & " / " & ServeWinnersT2
                Else
                    lblAcesO.Text = AcesT2
                End If
                lblDoubleFaultsO.Text = DoubleFaultsT2

                If mnuShowPressingErrors.Checked Then
                    lblUnforcedErrorsO.Text = UnforcedErrorsT2 & " / " & PressingErrorsT2
                Else
                    lblUnforcedErrorsO.Text = UnforcedErrorsT2 + PressingErrorsT2
                End If

                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersT2 & " / " & ForcingErrorsT2
                    Else
                        lblWinnersO.Text = WinnersT2 & " / " & ForcingErrorsT2 + ServeWinnersT2
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersT2 + ForcingErrorsT2
                    Else
                        lblWinnersO.Text = WinnersT2 + ForcingErrorsT2 + ServeWinnersT2
                    End If
                End If

                lblTotPointsWonO.Text = TotPointsWonT

                If FirstServesT2 Then lblPointOnFirstServeO.Text = PointsWonOnFirstServeT2 & " of " & FirstServesT2 & " (" & Format(PointsWonOnFirstServeT2 / FirstServesT2, "##0%") & ")"
                If SecondServesT2 Then lblPointOnSecondServeO.Text = PointsWonOnSecondServeT2 & " of " & SecondServesT2 & " (" & Format(PointsWonOnSecondServeT2 / SecondServesT2, "##0%") & ")"
                If PointsReceivingT2 Then lblPointWonReceivingO.Text = PointsWonReceivingT2 & " of " & PointsReceivingT2 & " (" & Format(PointsWonReceivingT2 / PointsReceivingT2, "##0%") & ")"
                If BreakPointsWonT + BreakPointsLostT Then lblBreakPointConO.Text = BreakPointsWonT & " of " & BreakPointsWonT + BreakPointsLostT & " (" & Format(BreakPointsWonT / (BreakPointsWonT + BreakPointsLostT), "##0%") & ")"
                If ApproachesWonT2 + ApproachesLostT2 Then lblWinningNetApproachO.Text = ApproachesWonT2 & " of " & ApproachesWonT2 + ApproachesLostT2 & " (" & Format(ApproachesWonT2 / (ApproachesWonT2 + ApproachesLostT2), "##0%") & ")"

                ' Each row mirrors Col1 "T2", so the left and right columns agree when both codes
                ' are "T2".
                lblTotPointsWonAMO.Text = TotPointsWonT.ToString
                lblWinnersAMO.Text = (AcesT2 + WinnersT2).ToString
                lblForcingErrorAMO.Text = (ServeWinnersT2 + ForcingErrorsT2).ToString
                lblUnforcedErrorsAMO.Text = (DoubleFaultsT2 + UnforcedErrorsT2).ToString
                lblErrorsPressingAMO.Text = PressingErrorsT2.ToString
                lblWinningPlaysAMO.Text = (AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2).ToString

                ' This uses the same half-match divisor as Col1 "T2". 60 + 50 points give 55
                ' whichever column asks.
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMO.Text = Format((AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 - (DoubleFaultsT2 + UnforcedErrorsT2 + PressingErrorsT2)) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMO.Text = Format((AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                If AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2 Then lblSuccessForcingAMO.Text = Format((AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2) / (AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + PressingErrorsT2), "##0.0%")

                lblMatchQualityAMOT.Hide()
                lblMatchQualityAM.Hide()
            ' This mirrors Col1 "O" and writes into the right-hand labels.
            Case "O"
                ' The combined O side goes into the right-hand labels, the arrangement that puts T
                ' on the left and O on the right when Col1 is "T".
                If FirstServesO + FirstServesO2 + SecondServesO + SecondServesO2 Then lblFirstServePctO.Text = Format((FirstServesO + FirstServesO2) / (FirstServesO + FirstServesO2 + SecondServesO + SecondServesO2), "##0%")

                If mnuShowServeWinners.Checked Then
                    lblAcesO.Text = AcesO + AcesO2 & " / " & ServeWinnersO + ServeWinnersO2
                Else
                    lblAcesO.Text = AcesO + AcesO2
                End If
                lblDoubleFaultsO.Text = DoubleFaultsO + DoubleFaultsO2

                If mnuShowPressingErrors.Checked Then
                    lblUnforcedErrorsO.Text = UnforcedErrorsO + UnforcedErrorsO2 & " / " & PressingErrorsO + PressingErrorsO2
                Else
                    lblUnforcedErrorsO.Text = UnforcedErrorsO + UnforcedErrorsO2 + PressingErrorsO + PressingErrorsO2
                End If

                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersO + WinnersO2 & " / " & ForcingErrorsO + ForcingErrorsO2
                    Else
                        lblWinnersO.Text = WinnersO + WinnersO2 & " / " & ForcingErrorsO + ForcingErrorsO2 + ServeWinnersO + ServeWinnersO2
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersO + WinnersO2 + ForcingErrorsO + ForcingErrorsO2
                    Else
                        lblWinnersO.Text = WinnersO + WinnersO2 + ForcingErrorsO + ForcingErrorsO2 + ServeWinnersO + ServeWinnersO2
                    End If
                End If

                ' TotPointsWonO is shown as it stands.
                lblTotPointsWonO.Text = TotPointsWonO

                If FirstServesO + FirstServesO2 Then lblPointOnFirstServeO.Text = PointsWonOnFirstServeO + PointsWonOnFirstServeO2 & " of " & FirstServesO + FirstServesO2 & " (" & Format((PointsWonOnFirstServeO + PointsWonOnFirstServeO2) / (FirstServesO + FirstServesO2), "##0%") & ")"
                If SecondServesO + SecondServesO2 Then lblPointOnSecondServeO.Text = PointsWonOnSecondServeO + PointsWonOnSecondServeO2 & " of " & SecondServesO + SecondServesO2 & " (" & Format((PointsWonOnSecondServeO + PointsWonOnSecondServeO2) / (SecondServesO + SecondServesO2), "##0%") & ")"
                If PointsReceivingO + PointsReceivingO2 Then lblPointWonReceivingO.Text = PointsWonReceivingO + PointsWonReceivingO2 & " of " & PointsReceivingO + PointsReceivingO2 & " (" & Format((PointsWonReceivingO + PointsWonReceivingO2) / (PointsReceivingO + PointsReceivingO2), "##0%") & ")"
                If BreakPointsWonO + BreakPointsLostO Then lblBreakPointConO.Text = BreakPointsWonO & " of " & BreakPointsWonO + BreakPointsLostO & " (" & Format(BreakPointsWonO / (BreakPointsWonO + BreakPointsLostO), "##0%") & ")"
                If ApproachesWonO + ApproachesLostO + ApproachesWonO2 + ApproachesLostO2 Then lblWinningNetApproachO.Text = ApproachesWonO + ApproachesWonO2 & " of " & ApproachesWonO + ApproachesLostO + ApproachesWonO2 + ApproachesLostO2 & " (" & Format((ApproachesWonO + ApproachesWonO2) / (ApproachesWonO + ApproachesLostO + ApproachesWonO2 + ApproachesLostO2), "##0%") & ")"

                ' The O side's total, followed by its combined rows, mirroring Col1 "O" in the
                ' O-suffixed labels.
                lblTotPointsWonAMO.Text = TotPointsWonO.ToString
                lblWinnersAMO.Text = (AcesO + WinnersO + AcesO2 + WinnersO2).ToString
                lblForcingErrorAMO.Text = (ServeWinnersO + ForcingErrorsO + ServeWinnersO2 + ForcingErrorsO2).ToString
                lblUnforcedErrorsAMO.Text = (DoubleFaultsO + UnforcedErrorsO + DoubleFaultsO2 + UnforcedErrorsO2).ToString
                lblErrorsPressingAMO.Text = (PressingErrorsO + PressingErrorsO2).ToString
                lblWinningPlaysAMO.Text = (AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2).ToString

                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMO.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 - (DoubleFaultsO + UnforcedErrorsO + PressingErrorsO + DoubleFaultsO2 + UnforcedErrorsO2 + PressingErrorsO2)) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMO.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                If AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2 Then lblSuccessForcingAMO.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2) / (AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2), "##0.0%")
                ' Match quality is recalculated here, so the result is the same whichever column
                ' selected the combined mode.
                If TotPointsWonT + TotPointsWonO Then lblMatchQualityAMOT.Text = Format((AcesT + WinnersT + ServeWinnersT + ForcingErrorsT + AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + AcesT2 + WinnersT2 + ServeWinnersT2 + ForcingErrorsT2 + AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2) / (TotPointsWonT + TotPointsWonO), "##0.0%")
                ' For match quality, these are the last Show calls in the method. With Col2 "O"
                ' both labels stay visible even if the Col1 block hid them.
                lblMatchQualityAM.Show()
                lblMatchQualityAMOT.Show()
            ' Set-one O counters go into the right-hand labels.
            Case "O1"
                If FirstServesO + SecondServesO Then lblFirstServePctO.Text = Format(FirstServesO / (FirstServesO + SecondServesO), "##0%")

                If mnuShowServeWinners.Checked Then
                    lblAcesO.Text = AcesO & " / " & ServeWinnersO
                Else
                    lblAcesO.Text = AcesO
                End If
                lblDoubleFaultsO.Text = DoubleFaultsO

                If mnuShowPressingErrors.Checked Then
                    lblUnforcedErrorsO.Text = UnforcedErrorsO & " / " & PressingErrorsO
                Else
                    lblUnforcedErrorsO.Text = UnforcedErrorsO + PressingErrorsO
                End If

                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersO & " / " & ForcingErrorsO
                    Else
                        lblWinnersO.Text = WinnersO & " / " & ForcingErrorsO + ServeWinnersO
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersO + ForcingErrorsO
                    Else
                        lblWinnersO.Text = WinnersO + ForcingErrorsO + ServeWinnersO
                    End If
                End If

                lblTotPointsWonO.Text = TotPointsWonO

                If FirstServesO Then lblPointOnFirstServeO.Text = PointsWonOnFirstServeO & " of " & FirstServesO & " (" & Format(PointsWonOnFirstServeO / FirstServesO, "##0%") & ")"
                If SecondServesO Then lblPointOnSecondServeO.Text = PointsWonOnSecondServeO & " of " & SecondServesO & " (" & Format(PointsWonOnSecondServeO / SecondServesO, "##0%") & ")"
                If PointsReceivingO Then lblPointWonReceivingO.Text = PointsWonReceivingO & " of " & PointsReceivingO & " (" & Format(PointsWonReceivingO / PointsReceivingO, "##0%") & ")"
                If BreakPointsWonO + BreakPointsLostO Then lblBreakPointConO.Text = BreakPointsWonO & " of " & BreakPointsWonO + BreakPointsLostO & " (" & Format(BreakPointsWonO / (BreakPointsWonO + BreakPointsLostO), "##0%") & ")"
                If ApproachesWonO + ApproachesLostO Then lblWinningNetApproachO.Text = ApproachesWonO & " of " & ApproachesWonO + ApproachesLostO & " (" & Format(ApproachesWonO / (ApproachesWonO + ApproachesLostO), "##0%") & ")"

                ' Set-one O figures in the right-hand aggressive-margin rows, in the same order as
                ' Col1 "O1".
                lblTotPointsWonAMO.Text = TotPointsWonO.ToString
                lblWinnersAMO.Text = (AcesO + WinnersO).ToString
                lblForcingErrorAMO.Text = (ServeWinnersO + ForcingErrorsO).ToString
                lblUnforcedErrorsAMO.Text = (DoubleFaultsO + UnforcedErrorsO).ToString
                lblErrorsPressingAMO.Text = PressingErrorsO.ToString
                lblWinningPlaysAMO.Text = (AcesO + WinnersO + ServeWinnersO + ForcingErrorsO).ToString

                ' This uses the same half-match divisor as Col1 "O1".
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMO.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO - (DoubleFaultsO + UnforcedErrorsO + PressingErrorsO)) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMO.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                If AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO Then lblSuccessForcingAMO.Text = Format((AcesO + WinnersO + ServeWinnersO + ForcingErrorsO) / (AcesO + WinnersO + ServeWinnersO + ForcingErrorsO + PressingErrorsO), "##0.0%")

                lblMatchQualityAMOT.Hide()
                lblMatchQualityAM.Hide()
            ' Set-two O counters go into the right-hand labels.
            Case "O2"
                If FirstServesO2 + SecondServesO2 Then lblFirstServePctO.Text = Format(FirstServesO2 / (FirstServesO2 + SecondServesO2), "##0%")

                If mnuShowServeWinners.Checked Then
                    lblAcesO.Text = AcesO2 & " / " & ServeWinnersO2
                Else
                    lblAcesO.Text = AcesO2
                End If
                lblDoubleFaultsO.Text = DoubleFaultsO2

                If mnuShowPressingErrors.Checked Then
                    lblUnforcedErrorsO.Text = UnforcedErrorsO2 & " / " & PressingErrorsO2
                Else
                    lblUnforcedErrorsO.Text = UnforcedErrorsO2 + PressingErrorsO2
                End If


                If mnuShowForcingErrorWinners.Checked Then
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersO2 & " / " & ForcingErrorsO2
                    Else
                        lblWinnersO.Text = WinnersO2 & " / " & ForcingErrorsO2 + ServeWinnersO2
                    End If
                Else
                    If mnuShowServeWinners.Checked Then
                        lblWinnersO.Text = WinnersO2 + ForcingErrorsO2
                    Else
                        lblWinnersO.Text = WinnersO2 + ForcingErrorsO2 + ServeWinnersO2
                    End If
                End If

                lblTotPointsWonO.Text = TotPointsWonO

                If FirstServesO2 Then lblPointOnFirstServeO.Text = PointsWonOnFirstServeO2 & " of " & FirstServesO2 & " (" & Format(PointsWonOnFirstServeO2 / FirstServesO2, "##0%") & ")"
                If SecondServesO2 Then lblPointOnSecondServeO.Text = PointsWonOnSecondServeO2 & " of " & SecondServesO2 & " (" & Format(PointsWonOnSecondServeO2 / SecondServesO2, "##0%") & ")"
                If PointsReceivingO2 Then lblPointWonReceivingO.Text = PointsWonReceivingO2 & " of " & PointsReceivingO2 & " (" & Format(PointsWonReceivingO2 / PointsReceivingO2, "##0%") & ")"
                If BreakPointsWonO + BreakPointsLostO Then lblBreakPointConO.Text = BreakPointsWonO & " of " & BreakPointsWonO + BreakPointsLostO & " (" & Format(BreakPointsWonO / (BreakPointsWonO + BreakPointsLostO), "##0%") & ")"
                If ApproachesWonO2 + ApproachesLostO2 Then lblWinningNetApproachO.Text = ApproachesWonO2 & " of " & ApproachesWonO2 + ApproachesLostO2 & " (" & Format(ApproachesWonO2 / (ApproachesWonO2 + ApproachesLostO2), "##0%") & ")"

                ' Set-two O figures follow in the right-hand aggressive-margin rows.
                lblTotPointsWonAMO.Text = TotPointsWonO.ToString
                lblWinnersAMO.Text = (AcesO2 + WinnersO2).ToString
                lblForcingErrorAMO.Text = (ServeWinnersO2 + ForcingErrorsO2).ToString
                lblUnforcedErrorsAMO.Text = (DoubleFaultsO2 + UnforcedErrorsO2).ToString
                lblErrorsPressingAMO.Text = PressingErrorsO2.ToString
                lblWinningPlaysAMO.Text = (AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2).ToString

                ' With 40 + 50 points the divisor is 45. 9 winning plays less 9 errors shows as
                ' "0.0%".
                If TotPointsWonT + TotPointsWonO Then lblAggressiveMarginAMO.Text = Format((AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 - (DoubleFaultsO2 + UnforcedErrorsO2 + PressingErrorsO2)) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                If TotPointsWonT + TotPointsWonO Then lblAggressivePointsPlayedAMO.Text = Format((AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2) / ((TotPointsWonT + TotPointsWonO) / 2), "##0.0%")
                If AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2 Then lblSuccessForcingAMO.Text = Format((AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2) / (AcesO2 + WinnersO2 + ServeWinnersO2 + ForcingErrorsO2 + PressingErrorsO2), "##0.0%")
                ' Match quality is hidden for any single-set Col2 code, whatever Col1 chose.
                lblMatchQualityAMOT.Hide()
                lblMatchQualityAM.Hide()

        End Select

        ' An empty label on one side gets "0 of 0" when the matching label on the other side has
        ' text, so a zero divisor on one side still shows a count beside the other. Labels that
        ' already hold text are left as they are, and "0 of 0" carries no percentage.
        If lblPointOnFirstServeT.Text = "" And lblPointOnFirstServeO.Text <> "" Then lblPointOnFirstServeT.Text = "0 of 0"
        ' After the line above fills an empty left label, this check finds neither side empty and
        ' does nothing. Each pair therefore ends with both sides holding text or both empty.
        If lblPointOnFirstServeT.Text <> "" And lblPointOnFirstServeO.Text = "" Then lblPointOnFirstServeO.Text = "0 of 0"
        If lblPointOnSecondServeT.Text = "" And lblPointOnSecondServeO.Text <> "" Then lblPointOnSecondServeT.Text = "0 of 0"
        If lblPointOnSecondServeT.Text <> "" And lblPointOnSecondServeO.Text = "" Then lblPointOnSecondServeO.Text = "0 of 0"
        If lblPointWonReceivingT.Text = "" And lblPointWonReceivingO.Text <> "" Then lblPointWonReceivingT.Text = "0 of 0"
        If lblPointWonReceivingT.Text <> "" And lblPointWonReceivingO.Text = "" Then lblPointWonReceivingO.Text = "0 of 0"
        If lblBreakPointConT.Text = "" And lblBreakPointConO.Text <> "" Then lblBreakPointConT.Text = "0 of 0"
        If lblBreakPointConT.Text <> "" And lblBreakPointConO.Text = "" Then lblBreakPointConO.Text = "0 of 0"
        If lblBreakPointConT.Text = "" And lblBreakPointConO.Text <> "" Then lblBreakPointConT.Text = "0 of 0"
        If lblBreakPointConT.Text <> "" And lblBreakPointConO.Text = "" Then lblBreakPointConO.Text = "0 of 0"
        ' The approach pair follows the same rule: "0 of 0" appears only opposite a label that
        ' already has text.
        If lblWinningNetApproachT.Text = "" And lblWinningNetApproachO.Text <> "" Then lblWinningNetApproachT.Text = "0 of 0"
        If lblWinningNetApproachT.Text <> "" And lblWinningNetApproachO.Text = "" Then lblWinningNetApproachO.Text = "0 of 0"

        ' Custom stats take precedence. When both mnuShowCustomStats and
        ' mnuShowAggressiveMarginStats are checked, the custom panel is shown and the
        ' aggressive-margin panel is hidden.
        If mnuShowCustomStats.Checked = True Then
            ' The panel's labels are rebuilt on each call, so nothing from an earlier list
            ' remains.
            pnlCustomStats.Controls.Clear()
            ' Left 0 puts the panel at the form's left edge.
            pnlCustomStats.Left = 0
            ' The panel starts at the first statistics row and covers the standard rows below it.
            pnlCustomStats.Top = lblFirstServePctT.Top
            ' The height follows ClientSize at the moment of this call, so the panel fits the form
            ' only as it was sized then.
            pnlCustomStats.Height = ClientSize.Height - pnlCustomStats.Top
            ' OffSet is the inset at each edge of a value label: the scroll bar width plus 4
            ' pixels.
            Dim OffSet As Short = VScrollBar.Width + 4
            ' This is the vertical step between rows, and each stat uses two steps: name, then
            ' values. With FontRHeight 20 and cf 1 the step is 1.5 × 15 = 22.5, and CInt rounds
            ' half to even, giving 22.
            Dim IncrSpacing As Short = CInt(1.5 * (FontRHeight - 5 * cf))

            ' The shared list is sorted in place with CustomStatCompareClass, so its order stays
            ' changed after this call.
            CustomStatValues.Sort(New CustomStatCompareClass)
            ' n is still used after Next, so it is a variable declared outside this loop. With an
            ' empty list the body never runs and n stays 0.
            For n = 0 To CustomStatValues.Count - 1

                ' Each entry supplies a Name and the four stored strings T, T2, O and O2 that the
                ' column codes choose between.
                Dim CustomStatValue As frmStats.CustomStatValue = CustomStatValues.Item(n)
                ' Each stat gets three new labels: the name across the full panel width, then two
                ' value labels side by side under it.
                Dim LabelName As New Label
                Dim LabelValue1 As New Label
                Dim LabelValue2 As New Label

                ' Stat n starts at step 2n, so with IncrSpacing 22 the third stat (n = 2) sits at
                ' 88.
                LabelName.Top = n * 2 * IncrSpacing
                LabelName.Left = 0
                ' With FontRHeight 20 and cf 1 the height is 22, the same as the step in the
                ' earlier example. The value row then starts exactly one step below the name.
                LabelName.Height = FontRHeight + cf + cf
                LabelName.Width = pnlCustomStats.Width
                LabelName.TextAlign = ContentAlignment.TopCenter
                LabelName.Text = CustomStatValue.Name
                ' The name copies Label1's font and the values copy lblAcesT's font, so custom
                ' rows use the same fonts as the standard rows.
                LabelName.Font = Label1.Font
                LabelName.ForeColor = LabelColour
                ' The values sit directly under the name label, whose height is FontRHeight plus 2
                ' × cf.
                LabelValue1.Top = LabelName.Top + LabelName.Height
                ' OffSet keeps the left value clear of the panel edge. The right value is kept
                ' clear of the opposite edge by the same amount.
                LabelValue1.Left = OffSet
                ' Value labels are one font height tall, which is 2 × cf shorter than the name
                ' label.
                LabelValue1.Height = FontRHeight
                ' The two value labels split the panel in half, each inset by OffSet on both
                ' sides. With a 300-wide panel and OffSet 21, the left label sits at 21 with width
                ' 108 and the right label at 171 with width 108.
                LabelValue1.Width = LabelName.Width / 2 - OffSet * 2
                ' The left value aligns left and the right value aligns right, so the two read
                ' outward from the centre of the panel.
                LabelValue1.TextAlign = ContentAlignment.TopLeft
                LabelValue1.Font = lblAcesT.Font
                LabelValue1.ForeColor = LabelColour
                ' Both value labels share one row.
                LabelValue2.Top = LabelValue1.Top
                ' Width / 2 is a Double, and assigning it to the Integer property rounds half to
                ' even. With an odd width of 301 and OffSet 21, the left edge is 150.5 + 21 =
                ' 171.5, which rounds to 172.
                LabelValue2.Left = LabelName.Width / 2 + OffSet
                LabelValue2.Height = FontRHeight
                LabelValue2.Width = LabelName.Width / 2 - OffSet * 2
                ' Right alignment keeps this column's figures flush with the inner edge of its
                ' inset.
                LabelValue2.TextAlign = ContentAlignment.TopRight
                LabelValue2.Font = lblAcesT.Font
                LabelValue2.ForeColor = LabelColour


                ' These use the same column codes as the standard rows. "T" and "O" add the two
                ' stored strings as numbers.
                Select Case Col1
                    ' For a Col1 code not listed here, the new label keeps its default empty Text.
                    Case ""
                        LabelValue1.Text = ""

                    Case "T"

                        ' Val reads the leading number of each string and gives 0 when there is
                        ' none, so an empty or non-numeric value adds nothing. Str puts a space
                        ' before a non-negative result, so "3" and "4" show as " 7". The
                        ' single-set cases below show the stored string as it is.
                        LabelValue1.Text = Str(Val(CustomStatValue.T) + Val(CustomStatValue.T2))
                    Case "T1"
                        ' The value is shown as stored, with no numeric parsing.
                        LabelValue1.Text = CustomStatValue.T
                    Case "T2"
                        ' The set-two string is shown as stored.
                        LabelValue1.Text = CustomStatValue.T2
                    Case "O"
                        ' Val stops at the first character that cannot continue a number, so "12
                        ' pts" adds 12. Str then puts the leading space before a non-negative sum.
                        LabelValue1.Text = Str(Val(CustomStatValue.O) + Val(CustomStatValue.O2))
                    Case "O1"
                        LabelValue1.Text = CustomStatValue.O
                    Case "O2"
                        LabelValue1.Text = CustomStatValue.O2
                End Select
                ' Col2 fills the right value label with the same codes, independently of Col1.
                Select Case Col2
                    Case ""
                        LabelValue2.Text = ""
                    Case "T"
                        LabelValue2.Text = Str(Val(CustomStatValue.T) + Val(CustomStatValue.T2))
                    Case "T1"
                        LabelValue2.Text = CustomStatValue.T
                    Case "T2"
                        LabelValue2.Text = CustomStatValue.T2
                    Case "O"
                        LabelValue2.Text = Str(Val(CustomStatValue.O) + Val(CustomStatValue.O2))
                    Case "O1"
                        LabelValue2.Text = CustomStatValue.O
                    Case "O2"
                        LabelValue2.Text = CustomStatValue.O2
                End Select

                ' Adding the labels makes the panel their parent, so the Top and Left values set
                ' above are measured from the panel, not the form.
                pnlCustomStats.Controls.Add(LabelName)
                pnlCustomStats.Controls.Add(LabelValue1)
                pnlCustomStats.Controls.Add(LabelValue2)
            Next

            ' After the loop n equals CustomStatValues.Count, so this is the height of every row
            ' pair plus one spare step, less 4, plus one font height. With 5 stats, IncrSpacing 22
            ' and FontRHeight 20 the result is (11 × 22) − 4 + 20 = 258. With no stats n is 0 and
            ' the result is IncrSpacing − 4 + FontRHeight. The value is held in a Short, so a
            ' result above 32767 throws on conversion.
            Dim TotalHeight As Short = (n * 2 + 1) * IncrSpacing - 4 + FontRHeight
            ' The panel is enlarged and given a scroll bar only when its rows do not fit below the
            ' first statistics row.
            If TotalHeight > pnlCustomStats.Height Then
                ' The panel grows to hold every row, so part of it extends below the client area.
                pnlCustomStats.Height = TotalHeight
                ' The taller panel moves up under the player header. The header labels are brought
                ' to the front below so they cover rows scrolled beneath them.
                pnlCustomStats.Top = lblPlayer1.Top + lblPlayer1.Height
                ' The scroll bar starts level with the moved panel and sits at the right edge of
                ' the client area. It runs to the bottom, so its height is the visible part of the
                ' panel.
                VScrollBar.Top = pnlCustomStats.Top
                VScrollBar.Left = ClientSize.Width - VScrollBar.Width
                VScrollBar.Height = ClientSize.Height - pnlCustomStats.Top
                ' The range runs from 0 at the top to the full panel height.
                VScrollBar.Minimum = 0
                ' The scroll range equals the panel height in pixels, with 0 at the top.
                VScrollBar.Maximum = pnlCustomStats.Height
                ' Value 0 resets the scroll position to the top each time the list is rebuilt.
                VScrollBar.Value = 0
                ' One small step is one row step, which is half a stat.
                VScrollBar.SmallChange = IncrSpacing
                ' A page step is the height from Label11 down to the bottom of the client area.
                VScrollBar.LargeChange = ClientSize.Height - Label11.Top
                If mnuShowCustomStats.Checked Then
                    ' The scroll bar is not shown when the form is an MDI child.
                    If Me.IsMdiChild = False Then
                        VScrollBar.Show()
                    End If
                    lblPlayer1.BringToFront()
                    lblPlayer2.BringToFront()
                    lblSpacer.BringToFront()
                    lblStatus.BringToFront()
                    ' The scroll bar is brought forward last, so it ends up in front of the header
                    ' labels as well as the panel.
                    VScrollBar.BringToFront()
                Else
                    VScrollBar.Hide()
                End If


            Else
                ' When all rows fit, the scroll bar is hidden and the panel keeps the top and
                ' height set before the loop.
                VScrollBar.Hide()
            End If
            ' FormColour is applied on every call, so a colour change takes effect the next time
            ' this method runs.
            pnlCustomStats.BackColor = FormColour
            pnlCustomStats.Show()
            ' Hiding the other panel leaves only one panel over the standard rows.
            pnlAggressiveMarginStats.Hide()
        Else
            ' The aggressive-margin panel is reached only when custom stats are off.
            If mnuShowAggressiveMarginStats.Checked Then
                ' The success-of-forcing figures are shown only with mnuShowPressingErrors, since
                ' their divisor is winning plays plus pressing errors.
                If mnuShowPressingErrors.Checked Then
                    ' Each column's success label is shown only when that column has a code. An
                    ' empty column's labels were hidden above and stay hidden.
                    If Col2 <> "" Then lblSuccessForcingAMO.Show()
                    If Col1 <> "" Then lblSuccessForcingAMT.Show()
                    ' lblSuccessForcingAM has no column suffix and does not depend on Col1 or
                    ' Col2, so it follows mnuShowPressingErrors alone.
                    lblSuccessForcingAM.Show()
                Else
                    lblSuccessForcingAMO.Hide()
                    lblSuccessForcingAMT.Hide()
                    lblSuccessForcingAM.Hide()

                End If
                ' Placed like the custom panel, at the left edge.
                pnlAggressiveMarginStats.Left = 0
                ' Like the custom panel, this panel starts at the first statistics row and runs to
                ' the bottom of the client area.
                pnlAggressiveMarginStats.Top = lblFirstServePctT.Top
                pnlAggressiveMarginStats.Height = ClientSize.Height - pnlAggressiveMarginStats.Top
                pnlAggressiveMarginStats.BackColor = FormColour
                ' FormColour is applied before the panel is shown, as for the custom panel.
                pnlAggressiveMarginStats.Show()
                ' The custom panel and its scroll bar are hidden so that only this panel covers
                ' the standard rows.
                pnlCustomStats.Hide()
                VScrollBar.Hide()
            Else
                ' With neither panel selected, the scroll bar and both panels are hidden, and the
                ' header labels go behind their sibling controls.
                VScrollBar.Hide()
                pnlCustomStats.Hide()
                pnlAggressiveMarginStats.Hide()
                ' Sending the header labels back reverses the BringToFront calls made when the
                ' custom panel needed scrolling.
                lblPlayer1.SendToBack()
                lblPlayer2.SendToBack()
                lblSpacer.SendToBack()

            End If
        End If

    End Sub

End Class
