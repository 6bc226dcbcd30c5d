' Partial form class whose SetCaptions method rewrites the stats window's captions to match the
' current checkbox and menu selections. It builds the status caption from the checked set boxes
' and the stats mode chosen in the menu. It fills the two player labels and the Col1/Col2 codes
' from the player boxes, in singles or doubles. It also relabels the aces, winners and errors rows
' from their menu toggles. Col1 and Col2 are left as shared form state, rebuilt from empty on
' every call.
Partial Public Class frmStats
    Inherits System.Windows.Forms.Form

    Friend Sub SetCaptions(Optional ByVal DesignMode As Boolean = False)
        InDesignMode = DesignMode
        ' Match-level wording is used only when every set from 1 up to SetsPerMatch is checked;
        ' boxes past SetsPerMatch are not tested. For example, SetsPerMatch = 3 with sets 1–3
        ' checked gives "Match Stats" whatever chkSet4 and chkSet5 show. Any SetsPerMatch outside
        ' 1–5 always falls to the per-set branch.
        If (SetsPerMatch = 1 And chkSet1.Checked) Or (SetsPerMatch = 2 And chkSet1.Checked And chkSet2.Checked) Or (SetsPerMatch = 3 And chkSet1.Checked And chkSet2.Checked And chkSet3.Checked) Or (SetsPerMatch = 4 And chkSet1.Checked And chkSet2.Checked And chkSet3.Checked And chkSet4.Checked) Or (SetsPerMatch = 5 And chkSet1.Checked And chkSet2.Checked And chkSet3.Checked And chkSet4.Checked And chkSet5.Checked) Then
            If mnuShowCustomStats.Checked = True Then
                lblStatus.Text = GetResString("Match Custom Stats")
            ElseIf mnuShowAggressiveMarginStats.Checked = True Then
                lblStatus.Text = GetResString("Aggressive Margin Stats")
                ' Only the aggressive-margin mode touches lblMatchQualityAM, so in other modes it
                ' keeps its earlier text.
                lblMatchQualityAM.Text = GetResString("Match Quality")
            Else
                lblStatus.Text = GetResString("Match Stats")
            End If
        Else
            ' Builds a list of the checked set numbers, each followed by a space. For example,
            ' sets 1 and 3 checked give the converted "1", a space, the converted "3", a space,
            ' then the mode suffix.
            lblStatus.Text = ""
            ' Outside design mode, a checked box counts only while it is visible. In design mode,
            ' visibility is ignored.
            If Not DesignMode Then
                If chkSet1.Checked = True And chkSet1.Visible = True Then lblStatus.Text = lblStatus.Text & ConvertNumberForText("1") & " "
                If chkSet2.Checked = True And chkSet2.Visible = True Then lblStatus.Text = lblStatus.Text & ConvertNumberForText("2") & " "
                If chkSet3.Checked = True And chkSet3.Visible = True Then lblStatus.Text = lblStatus.Text & ConvertNumberForText("3") & " "
                If chkSet4.Checked = True And chkSet4.Visible = True Then lblStatus.Text = lblStatus.Text & ConvertNumberForText("4") & " "
                If chkSet5.Checked = True And chkSet5.Visible = True Then lblStatus.Text = lblStatus.Text & ConvertNumberForText("5") & " "
            Else
                If chkSet1.Checked = True Then lblStatus.Text = lblStatus.Text & ConvertNumberForText("1") & " "
                If chkSet2.Checked = True Then lblStatus.Text = lblStatus.Text & ConvertNumberForText("2") & " "
                If chkSet3.Checked = True Then lblStatus.Text = lblStatus.Text & ConvertNumberForText("3") & " "
                If chkSet4.Checked = True Then lblStatus.Text = lblStatus.Text & ConvertNumberForText("4") & " "
                If chkSet5.Checked = True Then lblStatus.Text = lblStatus.Text & ConvertNumberForText("5") & " "
            End If
            ' An empty list means no set contributed, so the suffix is skipped and a fixed "No
            ' Stats" caption is shown.
            If lblStatus.Text <> "" Then
                If mnuShowCustomStats.Checked = True Then
                    lblStatus.Text = lblStatus.Text & GetResString("Set") & " " & GetResString("Custom Stats")
                ElseIf mnuShowAggressiveMarginStats.Checked = True Then
                    lblStatus.Text = lblStatus.Text & GetResString("Set") & " " & GetResString("Aggressive Margin Stats")
                    lblMatchQualityAM.Text = GetResString("Set Quality")
                Else
                    lblStatus.Text = lblStatus.Text & GetResString("Set") & " " & GetResString("Stats")
                End If
            Else
                lblStatus.Text = "No Stats"
            End If
        End If
        ' Both column codes and labels are cleared first, so an unchecked player leaves its side
        ' empty rather than keeping the previous selection.
        Col1 = ""
        Col2 = ""
        lblPlayer1.Text = ""
        lblPlayer2.Text = ""
        ' In singles, the T box drives the first column and the O box the second, independently.
        If Doubles = False Then
            If chkPlayerT.Checked = True Then
                lblPlayer1.Text = PlayerT
                Col1 = "T"
            End If
            If chkPlayerO.Checked = True Then
                lblPlayer2.Text = PlayerO
                Col2 = "O"
            End If
        Else
            ' Result is zero at each call. Each doubles box adds its own decimal digit (T1 = 1, T2
            ' = 10, O1 = 100, O2 = 1000), so the sum identifies the exact combination. No boxes
            ' checked gives 0, which matches no case and leaves everything cleared.
            Dim Result As Short
            If chkPlayerT1.Checked = True Then Result = 1
            If chkPlayerT2.Checked = True Then Result = Result + 10
            If chkPlayerO1.Checked = True Then Result = Result + 100
            If chkPlayerO2.Checked = True Then Result = Result + 1000
            Select Case Result
                Case 1
                    lblPlayer1.Text = PlayerT1
                    Col1 = "T1"
                Case 10
                    lblPlayer1.Text = PlayerT2
                    Col1 = "T2"
                Case 11
                    lblPlayer1.Text = PlayerT1
                    lblPlayer2.Text = PlayerT2
                    Col1 = "T1"
                    Col2 = "T2"
                Case 100
                    lblPlayer2.Text = PlayerO1
                    Col2 = "O1"
                Case 101
                    lblPlayer1.Text = PlayerT1
                    lblPlayer2.Text = PlayerO1
                    Col1 = "T1"
                    Col2 = "O1"
                Case 110
                    lblPlayer1.Text = PlayerT2
                    lblPlayer2.Text = PlayerO1
                    Col1 = "T2"
                    Col2 = "O1"
                ' When both T players are checked, they collapse into the team code "T". For
                ' example, T1 + T2 + O1 = 111 gives Col1 "T" and Col2 "O1". Likewise, both O
                ' players become "O" in the 11xx cases.
                Case 111
                    lblPlayer1.Text = PlayerT
                    lblPlayer2.Text = PlayerO1
                    Col1 = "T"
                    Col2 = "O1"
                Case 1000
                    lblPlayer2.Text = PlayerO2
                    Col2 = "O2"
                Case 1001
                    lblPlayer1.Text = PlayerT1
                    lblPlayer2.Text = PlayerO2
                    Col1 = "T1"
                    Col2 = "O2"
                Case 1010
                    lblPlayer1.Text = PlayerT2
                    lblPlayer2.Text = PlayerO2
                    Col1 = "T2"
                    Col2 = "O2"
                Case 1011
                    lblPlayer1.Text = PlayerT
                    lblPlayer2.Text = PlayerO2
                    Col1 = "T"
                    Col2 = "O2"
                ' With only the two O players checked, O1 takes the first label and column, so the
                ' first column is not always a T player.
                Case 1100
                    lblPlayer1.Text = PlayerO1
                    lblPlayer2.Text = PlayerO2
                    Col1 = "O1"
                    Col2 = "O2"
                Case 1101
                    lblPlayer1.Text = PlayerT1
                    lblPlayer2.Text = PlayerO
                    Col1 = "T1"
                    Col2 = "O"
                Case 1110
                    lblPlayer1.Text = PlayerT2
                    lblPlayer2.Text = PlayerO
                    Col1 = "T2"
                    Col2 = "O"
                Case 1111
                    lblPlayer1.Text = PlayerT
                    lblPlayer2.Text = PlayerO
                    Col1 = "T"
                    Col2 = "O"
            End Select
        End If
        ' Each row caption grows a second term, separated by "/", when its menu option is checked.
        ' The errors row also changes its leading wording in that case.
        If mnuShowServeWinners.Checked = False Then
            lblAces.Text = GetResString("Aces")
        Else
            lblAces.Text = GetResString("Aces") & "/" & GetResString("Serve Winners")
        End If
        If mnuShowForcingErrorWinners.Checked = False Then
            lblWinners.Text = GetResString("Winners")
        Else
            lblWinners.Text = GetResString("Winners") & "/" & GetResString("Forcing Error")
        End If
        If mnuShowPressingErrors.Checked = False Then
            lblErrors.Text = GetResString("Unforced Errors")
        Else
            lblErrors.Text = GetResString("Errors") & " " & GetResString("Unforced") & "/" & GetResString("Pressing")
        End If
    End Sub

End Class
