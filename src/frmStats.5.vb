' Shows match statistics for singles or doubles and lets the user filter them by set and by
' player, switch between standard, custom and aggressive-margin views, toggle colours, captions
' and names, and print the form. Load lays out the name labels, sets up the set and player filter
' checkboxes from match state and saved settings, then calls SetCaptions before LoadStats; the
' filter buttons and LoadFormData repeat that SetCaptions-then-LoadStats order. Menu toggles that
' change only which figures appear redraw through SetCaptions and DisplayStats instead of
' reloading. Module-level state such as Doubles, SetsPerMatch, the colour variables and frmTTM's
' black-and-white menu is both read and written here.
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class frmStats
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs a display name with four Short values; CustomStatCompareClass orders these values by
    ''' Name alone.
    ''' </summary>
    Public Structure CustomStatValue
        Dim Name As String
        Dim T As Short, T2 As Short, O As Short, O2 As Short
    End Structure

    ''' <summary>
    ''' IComparer for sorting boxed CustomStatValue items alphabetically by Name, ignoring case.
    ''' </summary>
    Public Class CustomStatCompareClass
        Implements System.Collections.IComparer

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            ' The unboxing casts throw InvalidCastException if either argument is a different,
            ' non-convertible type.
            Dim X1 As CustomStatValue = CType(x, CustomStatValue)
            Dim Y1 As CustomStatValue = CType(y, CustomStatValue)

            ' CaseInsensitiveComparer uses the current culture, so "Serve" and "serve" compare as
            ' 0 and their relative order after a sort is not fixed.
            Dim CompareClass As New CaseInsensitiveComparer
            Return CompareClass.Compare(X1.Name, Y1.Name)
        End Function
    End Class

    Private Sub frmStats_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Singles only: moves the two name labels and the spacer to 18 scaled by cs, and stretches
        ' them to end 2 pixels below the top of lblFirstServePctT.
        If Not Doubles Then
            lblPlayer1.Top = 18.0F * cs
            lblPlayer2.Top = lblPlayer1.Top
            lblSpacer.Top = lblPlayer1.Top
            lblPlayer1.Height = lblFirstServePctT.Top - lblPlayer1.Top + 2
            lblPlayer2.Height = lblPlayer1.Height
            lblSpacer.Height = lblPlayer1.Height

            ' Making lblStatus as tall as the gap above the name labels lets the caption fill that
            ' space exactly.
            lblStatus.Height = lblPlayer1.Top
        End If

        lblPlayer1.Text = PlayerT
        lblPlayer2.Text = PlayerO

        Col1 = "T"
        Col2 = "O"

        If Not Doubles Then
            chkPlayerT.Text = PlayerT
            chkPlayerO.Text = PlayerO
            ' The Language setting is comma-separated and only its first entry is checked; an
            ' empty setting splits into one empty element, so index 0 still exists and the label
            ' keeps its designer text.
            If Split(ReadSetting("Language", ""), ",")(0) = "en" Then Label4.Text = "Successful Net Approaches"
        Else
            chkPlayerT1.Text = PlayerT1
            chkPlayerT2.Text = PlayerT2
            chkPlayerO1.Text = PlayerO1
            chkPlayerO2.Text = PlayerO2
            If Split(ReadSetting("Language", ""), ",")(0) = "en" Then Label4.Text = "Points Won from Front Court"
        End If

        ' The custom stats panel and its scrollbar start hidden; sending the name labels back
        ' keeps overlapping stat controls drawn on top of them.
        VScrollBar.Hide()
        pnlCustomStats.Hide()
        lblPlayer1.SendToBack()
        lblPlayer2.SendToBack()
        lblSpacer.SendToBack()

        ' Copies the main form's black-and-white state straight onto the menu without running
        ' mnuBW_Click, so no colours are saved or swapped here.
        If frmTTM.mnuBW.Checked Then mnuBW.Checked = True

        ' Pre-checks one checkbox per set in the match format, e.g. SetsPerMatch 3 checks sets 1
        ' to 3; values outside 2 to 5 leave only set 1 checked.
        chkSet1.Checked = True
        Select Case SetsPerMatch
            Case 2
                chkSet2.Checked = True
            Case 3
                chkSet2.Checked = True
                chkSet3.Checked = True
            Case 4
                chkSet2.Checked = True
                chkSet3.Checked = True
                chkSet4.Checked = True
            Case 5
                chkSet2.Checked = True
                chkSet3.Checked = True
                chkSet4.Checked = True
                chkSet5.Checked = True
        End Select

        Dim MaxSets As Short
        ' If ReasonEnded contains "Winner", only completed sets count; otherwise one more set is
        ' allowed for the set in progress. With SetsT 1 and SetsO 1 and no winner, MaxSets is 3,
        ' so three set checkboxes are shown.
        If InStr(ReasonEnded, "Winner") <> 0 Then
            MaxSets = SetsT + SetsO
        Else
            MaxSets = SetsT + SetsO + 1
        End If

        '#### Only make visible the number of sets played
        chkSet1.Show()
        ' When MaxSets is 1 or above 5, no Case matches, so sets 2 to 5 keep whatever visibility
        ' they already have.
        chkSet1.Text = ConvertNumberForText(1) & " " & GetResString("Set")
        Select Case MaxSets
            Case 2
                chkSet2.Show()
                chkSet2.Text = ConvertNumberForText(2) & " " & GetResString("Set")
                chkSet3.Hide()
                chkSet4.Hide()
                chkSet5.Hide()
            Case 3
                chkSet2.Show()
                chkSet2.Text = ConvertNumberForText(2) & " " & GetResString("Set")
                chkSet3.Show()
                chkSet3.Text = ConvertNumberForText(3) & " " & GetResString("Set")
                chkSet4.Hide()
                chkSet5.Hide()
            Case 4
                chkSet2.Show()
                chkSet2.Text = ConvertNumberForText(2) & " " & GetResString("Set")
                chkSet3.Show()
                chkSet3.Text = ConvertNumberForText(3) & " " & GetResString("Set")
                chkSet4.Show()
                chkSet4.Text = ConvertNumberForText(4) & " " & GetResString("Set")
                chkSet5.Hide()
            Case 5
                chkSet2.Show()
                chkSet2.Text = ConvertNumberForText(2) & " " & GetResString("Set")
                chkSet3.Show()
                chkSet3.Text = ConvertNumberForText(3) & " " & GetResString("Set")
                chkSet4.Show()
                chkSet4.Text = ConvertNumberForText(4) & " " & GetResString("Set")
                chkSet5.Show()
                chkSet5.Text = ConvertNumberForText(5) & " " & GetResString("Set")
        End Select

        ' Only the first comma-separated entry of the Tracking Shot Menus setting is searched;
        ' each substring found turns its menu on, and the three menus are cleared first so absent
        ' words leave them off.
        sa = Split(ReadSetting("Tracking Shot Menus", ""), ",")
        mnuShowServeWinners.Checked = False
        mnuShowPressingErrors.Checked = False
        mnuShowForcingErrorWinners.Checked = False
        If InStr(sa(0), "ServeWinner") <> 0 Then mnuShowServeWinners.Checked = True
        If InStr(sa(0), "Pressing") <> 0 Then mnuShowPressingErrors.Checked = True
        If InStr(sa(0), "ForcingError") <> 0 Then mnuShowForcingErrorWinners.Checked = True

        ' Captions are set before LoadStats fills the values; when ReportLayoutForm is set, stats
        ' are not loaded here and LoadFormData performs the load instead.
        SetCaptions(False)

        If Not ReportLayoutForm Then
            LoadStats()
        End If

    End Sub

    '*******************************************************************
    '*************** Menu Click Event Handlers *************************
    '*******************************************************************

    '***************************************************
    '******************* Options mnu *******************
    '***************************************************
    Private Sub btnOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOptions.Click

        ' The point is in form coordinates, so the menu opens over the button's top-left corner.
        cxmOptions.Show(Me, New Point(btnOptions.Left, btnOptions.Top))

    End Sub

    '**************************************************
    '*************** Exit Mnu Click *******************
    '**************************************************
    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    Private Sub mnuFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFilter.Click

        ' In design mode every set checkbox allowed by the match format is shown, undoing Load's
        ' limit to the sets actually played.
        If InDesignMode Then
            Select Case SetsPerMatch
                Case 2
                    chkSet2.Show()
                Case 3
                    chkSet2.Show()
                    chkSet3.Show()
                Case 4
                    chkSet2.Show()
                    chkSet3.Show()
                    chkSet4.Show()
                Case 5
                    chkSet2.Show()
                    chkSet3.Show()
                    chkSet4.Show()
                    chkSet5.Show()
            End Select
        End If

        ShowPanel(Me, pnlSetFilter, mnuBW.Checked, False)

    End Sub

    ''' <summary>
    ''' Handles the set filter and both player filter Apply buttons, so any of them closes all
    ''' filter panels and reloads with the current selections.
    ''' </summary>
    Private Sub btnApplyFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnApplyFilter.Click, btnApplyPlayerFilterDbls.Click, btnApplyPlayerFilter.Click

        SetCaptions(False)

        pnlPlayerFilter.Hide()
        pnlPlayerFilterDoubles.Hide()
        ' The set filter panel is moved off-screen rather than hidden, the same way
        ' mnuPlayerFilter_Click dismisses it.
        pnlSetFilter.Left = -5000

        LoadStats()

    End Sub

    Private Sub frmStats_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        ShowReturnForm(Me, "frmStats", True)

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Draws memoryImage unscaled at the top-left of the page.
        e.Graphics.DrawImage(memoryImage, 0, 0)
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrint.Click

        ' The options button and scrollbar are hidden so they do not appear in the printout;
        ' Refresh repaints the form before PrintForm1.Print captures it.
        btnOptions.Hide()
        VScrollBar.Hide()
        Try
            Using Dlg As New PrintDialog
                Dlg.UseEXDialog = True
                Dlg.UseEXDialog = True

                If (Dlg.ShowDialog() = DialogResult.OK) Then
                    PrintForm1.PrinterSettings = Dlg.PrinterSettings 'Need to include this line when calling Print
                    Refresh()
                    PrintForm1.Print()
                End If
            End Using
        Catch
            ' Any failure, including printer errors, is reported with Err.Description instead of
            ' being raised.
            MsgBox(GetResString("Failed to Print") & ": " & Err.Description, MsgBoxStyle.Exclamation)
        End Try
        btnOptions.Show()

        ' DisplayStats redraws the statistics after printing.
        DisplayStats()

    End Sub

    Private Sub mnuPlayerFilter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPlayerFilter.Click

        ' Moves the set filter panel away first so only one filter panel is on screen; doubles
        ' matches get the four-player panel.
        pnlSetFilter.Left = -5000
        If Not Doubles Then
            ShowPanel(Me, pnlPlayerFilter, mnuBW.Checked, False)
        Else
            ShowPanel(Me, pnlPlayerFilterDoubles, mnuBW.Checked, False)
        End If

    End Sub

    Private Sub mnuShowServeWinners_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShowServeWinners.Click

        ' Flips the menu and blanks the labels it affects; they stay empty through the pause until
        ' SetCaptions and DisplayStats refill them.
        mnuShowServeWinners.Checked = Not mnuShowServeWinners.Checked
        lblAces.Text = ""
        lblAcesT.Text = ""
        lblAcesO.Text = ""
        lblWinners.Text = ""
        lblWinnersT.Text = ""
        lblWinnersO.Text = ""
        Pause(350)

        SetCaptions(False)
        DisplayStats()

    End Sub

    Private Sub mnuShowForcingErrorWinners_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShowForcingErrorWinners.Click

        mnuShowForcingErrorWinners.Checked = Not mnuShowForcingErrorWinners.Checked
        lblWinners.Text = ""
        lblWinnersT.Text = ""
        lblWinnersO.Text = ""
        Pause(350)

        SetCaptions(False)
        DisplayStats()

    End Sub

    Private Sub mnuShowPressingErrors_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShowPressingErrors.Click

        mnuShowPressingErrors.Checked = Not mnuShowPressingErrors.Checked
        lblErrors.Text = ""
        lblUnforcedErrorsT.Text = ""
        lblUnforcedErrorsO.Text = ""
        Pause(350)

        SetCaptions(False)
        DisplayStats()

    End Sub

    ''' <summary>
    ''' Friend entry point that reloads the stats, then applies the caption and name menu states,
    ''' because LoadStats alone does not set that visibility.
    ''' </summary>
    Friend Sub LoadFormData()

        pnlSetFilter.Show()
        SetCaptions(False)
        pnlPlayerFilter.Hide()
        pnlPlayerFilterDoubles.Hide()
        pnlSetFilter.Hide()
        LoadStats()

        If mnuShowCaption.Checked Then
            lblStatus.Show()
        Else
            lblStatus.Hide()
        End If
        If mnuShowNames.Checked Then
            lblPlayer1.Show()
            lblPlayer2.Show()
        Else
            lblPlayer1.Hide()
            lblPlayer2.Hide()
        End If

        '#### Hide all labels if there are no stats, and no custom stats
        Dim ctl As Control = New Control
        ' Labels are hidden when the status reads "No Stats" in standard or aggressive-margin
        ' view, or in custom view when it reads "No Stats" or CustomStatValues is empty. Only
        ' labels placed directly on the form are affected; labels inside panels keep their state.
        If (lblStatus.Text.Trim = "No Stats" And Not mnuShowCustomStats.Checked) _
           Or (mnuShowCustomStats.Checked And (lblStatus.Text.Trim = "No Stats" Or CustomStatValues.Count = 0)) Then
            For Each ctl In Me.Controls
                If TypeOf ctl Is Label Then
                    ctl.Hide()
                End If
            Next
        End If

    End Sub

    '*****************************************************
    '***************** Player Filter Checkbox Handlers
    '*****************************************************
    Private Sub chkPlayerT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlayerT.Click
        ' Checking the singles player box checks both doubles partners on that side, keeping the
        ' two filter panels in step.
        chkPlayerT1.Checked = chkPlayerT.Checked
        chkPlayerT2.Checked = chkPlayerT.Checked
    End Sub

    Private Sub chkPlayerO_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlayerO.Click
        chkPlayerO1.Checked = chkPlayerO.Checked
        chkPlayerO2.Checked = chkPlayerO.Checked
    End Sub

    Private Sub chkPlayerT1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlayerT2.Click, chkPlayerT1.Click
        ' A side counts as selected if either partner is; e.g. T1 checked and T2 unchecked leaves
        ' chkPlayerT checked.
        chkPlayerT.Checked = chkPlayerT1.Checked Or chkPlayerT2.Checked
    End Sub

    Private Sub chkPlayerO1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlayerO2.Click, chkPlayerO1.Click
        chkPlayerO.Checked = chkPlayerO1.Checked Or chkPlayerO2.Checked
    End Sub

    Private Sub mnuShowCaption_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShowCaption.Click

        mnuShowCaption.Checked = Not mnuShowCaption.Checked
        If mnuShowCaption.Checked Then
            lblStatus.Show()
        Else
            lblStatus.Hide()
        End If

    End Sub

    Private Sub mnuShowNames_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShowNames.Click

        mnuShowNames.Checked = Not mnuShowNames.Checked
        If mnuShowNames.Checked Then
            lblPlayer1.Show()
            lblPlayer2.Show()
        Else
            lblPlayer1.Hide()
            lblPlayer2.Hide()
        End If

    End Sub

    Private Sub mnuBW_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBW.Click

        ' Turning black-and-white on saves the current form, label and line colours before
        ' switching to WhiteSmoke, and turning it off restores them; the menus on frmTTM and
        ' frmNewMatchM are set to match.
        mnuBW.Checked = Not mnuBW.Checked
        If mnuBW.Checked Then
            SavedFormColour = FormColour
            SavedLabelColour = LabelColour
            SavedLineColour = LineColour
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
        ColourForm(Me)
        ' After ColourForm(Me), the custom stats panel background and its direct Label children
        ' are coloured explicitly.
        pnlCustomStats.BackColor = FormColour
        Dim ctl As Control
        For Each ctl In pnlCustomStats.Controls
            If TypeOf ctl Is Label Then
                ctl.ForeColor = LabelColour
            End If
        Next

    End Sub

    Private Sub mnuShowStandardStats_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShowStandardStats.Click

        ' The three view menus act as a radio group: each handler checks its own view, clears the
        ' other two, then redraws.
        mnuShowStandardStats.Checked = True
        mnuShowCustomStats.Checked = False
        mnuShowAggressiveMarginStats.Checked = False
        DisplayStats()
        SetCaptions(False)

    End Sub

    Private Sub mnuShowCustomStats_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShowCustomStats.Click

        mnuShowStandardStats.Checked = False
        mnuShowCustomStats.Checked = True
        mnuShowAggressiveMarginStats.Checked = False
        DisplayStats()
        SetCaptions(False)

    End Sub

    Private Sub mnuShowAggressiveMarginStats_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShowAggressiveMarginStats.Click

        mnuShowStandardStats.Checked = False
        mnuShowCustomStats.Checked = False
        mnuShowAggressiveMarginStats.Checked = True
        DisplayStats()
        SetCaptions(False)

    End Sub

    Private Sub VScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VScrollBar.ValueChanged

        ' Scrolling moves the custom stats panel up from just below the name labels; a value of 40
        ' puts its top 40 pixels above the labels' bottom edge.
        pnlCustomStats.Top = lblPlayer1.Top + lblPlayer1.Height - VScrollBar.Value

    End Sub

    Private Sub cxmOptions_Popup(ByVal sender As Object, ByVal e As EventArgs) Handles cxmOptions.Popup

        ' The three shot-display toggles clear and recaption the standard labels, so they are
        ' disabled while the custom or aggressive-margin view is shown.
        If mnuShowCustomStats.Checked Or mnuShowAggressiveMarginStats.Checked Then
            mnuShowServeWinners.Enabled = False
            mnuShowForcingErrorWinners.Enabled = False
            mnuShowPressingErrors.Enabled = False
        Else
            mnuShowServeWinners.Enabled = True
            mnuShowForcingErrorWinners.Enabled = True
            mnuShowPressingErrors.Enabled = True
        End If

    End Sub

    Private Sub frmStats_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        HandleResize(Me, True)
    End Sub

    Private Sub frmStats_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Home Then

        ElseIf e.KeyCode = Keys.End Then

        ElseIf e.KeyCode = Keys.Left Then

        ElseIf e.KeyCode = Keys.Right Then

        End If

    End Sub
End Class
