' Lays out and redraws the shot-analysis form. LoadShots places the player name labels, the set
' and game-score label, the narrative text and the shot key according to the menu items and filter
' check boxes. It then sizes a window that is not maximised to fit their combined height. Last, it
' draws the court and shots into DrawBmap and, during a paint, onto the screen. SetPlayerCaption
' counts the ticked players into the shared field n and spreads that many labels across the court
' width, and SetShowLines uses the same count to pick a show menu item. The steps depend on order:
' later positions and the window height add up heights set earlier, so hidden elements are given
' zero height as well as being hidden.
Imports Microsoft.Win32

Imports VB = Microsoft.VisualBasic

Partial Public Class frmShotAnalyse
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out the name, set and narrative labels and the shot key for the current window state
    ''' (the Full Screen zoom outside a report page counts as maximised, as Mono reads it back as
    ''' Normal), resizes a normal window to fit them, then redraws the court and shots into DrawBmap.
    ''' </summary>
    Private Sub LoadShots(ByVal e As System.Windows.Forms.PaintEventArgs, ByVal FirstPass As Boolean)

        ' Cleared at the start, so the flag is already off while the rest of this redraw runs.
        DoLoad = False

        ' The button shows a different character and stays disabled while the layout and drawing
        ' run. Both are put back together at the end of this method, paired with the Hglass and
        ' Arrow calls.
        btnOptions.Text = Chr(249)

        Hglass()
        btnOptions.Enabled = False
        ' This one result decides every layout branch below: label placement, narrative position,
        ' key position and whether the window is resized.
        Dim Maximised As Boolean = LaidOutMaximised(Me)

        If mnuShowNames.Checked Then

            If Not Maximised Then
                lblPlayerT1.Top = CourtHeight
                lblPlayerT1.TextAlign = ContentAlignment.TopCenter

            Else
                ' When maximised, the names go at the top only if the near end is unticked and
                ' shots are shown from the original end. In every other maximised case they sit at
                ' the bottom of the court, aligned to the bottom.
                If chkNearEnd.Checked = False And mnuShowShotsFromOriginalEnd.Checked = True Then   'show near end players at from original nearend - top of page must be for near end '20070407
                    lblPlayerT1.Top = 0
                    lblPlayerT1.TextAlign = ContentAlignment.TopCenter
                Else
                    lblPlayerT1.Top = CInt(CourtHeight - lblPlayerT1.Height + cs)
                    lblPlayerT1.TextAlign = ContentAlignment.BottomCenter

                End If

            End If

            ' All four name labels share the first label's top and alignment. From here on,
            ' lblPlayerT1.Top and lblPlayerT1.Height are used as the baseline for everything
            ' stacked below the names.
            lblPlayerT2.Top = lblPlayerT1.Top
            lblPlayerO1.Top = lblPlayerT1.Top
            lblPlayerO2.Top = lblPlayerT1.Top

            lblPlayerT2.TextAlign = lblPlayerT1.TextAlign
            lblPlayerO1.TextAlign = lblPlayerT1.TextAlign
            lblPlayerO2.TextAlign = lblPlayerT1.TextAlign

            ' SetPlayerCaption hides all four labels again and then shows only those for ticked
            ' players, resetting their heights to one or two text lines.
            SetPlayerCaption()

        Else
            ' The height is set to zero as well as hiding the labels, because later layout adds
            ' lblPlayerT1.Height into positions and into the window height.
            lblPlayerT1.Height = 0
            lblPlayerT2.Height = 0
            lblPlayerO1.Height = 0
            lblPlayerO2.Height = 0
            lblPlayerT1.Hide()
            lblPlayerT2.Hide()
            lblPlayerO1.Hide()
            lblPlayerO2.Hide()

        End If

        If mnuShowNarrative.Checked Then

            ' SHOW SETS SELECTED

            lblSets.Text = ""

            ' Five ticked set boxes mean no set filter, so no set text is shown. The game-score
            ' section below can still fill and show this label.
            If chkSet1.Checked And chkSet2.Checked And chkSet3.Checked And chkSet4.Checked And chkSet5.Checked Then
                lblSets.Hide()
                lblSets.Height = 0
            Else
                lblSets.Text &= "(Set:"
                ' A set number is listed only if its box is both ticked and enabled.
                If chkSet1.Checked And chkSet1.Enabled Then lblSets.Text &= " 1"
                If chkSet2.Checked And chkSet2.Enabled Then lblSets.Text &= " 2"
                If chkSet3.Checked And chkSet3.Enabled Then lblSets.Text &= " 3"
                If chkSet4.Checked And chkSet4.Enabled Then lblSets.Text &= " 4"
                If chkSet5.Checked And chkSet5.Enabled Then lblSets.Text &= " 5"
                lblSets.Text &= ") "

                If Maximised Then
                    lblSets.Left = 0
                Else
                    lblSets.Left = CInt(0 + co)
                    lblSets.Width = CourtWidth
                    lblSets.Top = CInt(lblPlayerT1.Top + lblPlayerT1.Height)
                End If

                ' The label takes the name label's height, which is zero when names are hidden. It
                ' is replaced below whenever game-score text is added.
                lblSets.Height = CInt(lblPlayerT1.Height)
                lblSets.ForeColor = LabelColour
                lblSets.Show()
            End If

            ' SHOW GAME SCORES SELECTED

            If Not (comGameScoreFilter.Text = strAny And (chkUp.Checked And chkDown.Checked)) Then
                ' This branch is reached only when the score filter differs from strAny or Up and
                ' Down are not both ticked. Empty combo text means the scores were picked with the
                ' panel's check boxes, and every ticked one except Up and Down is listed.
                If comGameScoreFilter.Text <> "" Then
                    lblSets.Text &= " (" & GetResString("Game Score") & ": " & comGameScoreFilter.Text.Trim
                Else
                    lblSets.Text &= " (" & GetResString("Game Score") & ": "
                    For Each ctl As Control In pnlGameScoreFilter.Controls
                        If TypeOf ctl Is CheckBox Then
                            With CType(ctl, CheckBox)
                                If .Checked And .Name <> "chkUp" And .Name <> "chkDown" Then
                                    lblSets.Text &= .Text.Trim & " "
                                End If
                            End With
                        End If
                    Next
                End If

                ' A "First Point" filter gets no Up or Down suffix. With both Up and Down
                ' unticked, only the closing bracket is added.
                If comGameScoreFilter.Text <> GetResString("First Point") Then
                    If chkUp.Checked And chkDown.Checked Then
                        lblSets.Text &= " " & GetResString("Up") & "/" & GetResString("Down") & ") "
                    ElseIf chkUp.Checked And Not chkDown.Checked Then
                        lblSets.Text &= " " & GetResString("Up") & ") "
                    ElseIf Not chkUp.Checked And chkDown.Checked Then
                        lblSets.Text &= " " & GetResString("Down") & ") "
                    Else
                        lblSets.Text &= ")"
                    End If
                Else
                    lblSets.Text &= ")"
                End If

                If Maximised Then
                    lblSets.Left = 0
                Else
                    lblSets.Left = CInt(0 + co)
                    lblSets.Width = CourtWidth
                    lblSets.Top = CInt(lblPlayerT1.Top + lblPlayerT1.Height)
                End If

                ' The label allows one FontRHeight line per started 40 characters. For example, 85
                ' characters gives Int(2.125) + 1 = 3 lines.
                lblSets.Height = CInt(FontRHeight * (Int(lblSets.Text.Length / 40) + 1))
                lblSets.ForeColor = LabelColour
                lblSets.Show()

            End If


            ' Counts the narrative lines written below, and that count sets the narrative's
            ' height.
            Dim intShots As Int16

            intShots = 0

            txtNarrative.Text = ""
            txtNarrative.ForeColor = LabelColour

            If chkFirstServeDu.Checked Then
                txtNarrative.Text &= chkFirstServeDu.Text & " (" & GetResString("Deuce Court") & ")"
                ' Each ticked serve, return or stroke box appends its text and a shot type and
                ' adds one to the count. The text itself carries no separator, so any spacing
                ' between entries comes from AddNarrativeShotType.
                AddNarrativeShotType("Serve")
                intShots += 1
            End If

            If chkSecondServeDu.Checked Then
                txtNarrative.Text &= chkSecondServeDu.Text & " (" & GetResString("Deuce Court") & ")"
                AddNarrativeShotType("Serve")
                intShots += 1
            End If

            If chkFirstServeAd.Checked Then
                txtNarrative.Text &= chkFirstServeAd.Text & " (" & GetResString("Ad Court") & ")"
                AddNarrativeShotType("Serve")
                intShots += 1
            End If

            If chkSecondServeAd.Checked Then
                txtNarrative.Text &= chkSecondServeAd.Text & " (" & GetResString("Ad Court") & ")"
                AddNarrativeShotType("Serve")
                intShots += 1
            End If

            If chkFirstReturnDu.Checked Then
                txtNarrative.Text &= chkFirstReturnDu.Text & " (" & GetResString("Deuce Court") & ")"
                AddNarrativeShotType("Return")
                intShots += 1
            End If

            If chkSecondReturnDu.Checked Then
                txtNarrative.Text &= chkSecondReturnDu.Text & " (" & GetResString("Deuce Court") & ")"
                AddNarrativeShotType("Return")
                intShots += 1
            End If

            If chkFirstReturnAd.Checked Then
                txtNarrative.Text &= chkFirstReturnAd.Text & " (" & GetResString("Ad Court") & ")"
                AddNarrativeShotType("Return")
                intShots += 1
            End If

            If chkSecondReturnAd.Checked Then
                txtNarrative.Text &= chkSecondReturnAd.Text & " (" & GetResString("Ad Court") & ")"
                AddNarrativeShotType("Return")
                intShots += 1
            End If

            If chkFHDrive.Checked Then
                txtNarrative.Text &= GetResString("Forehand") & " " & chkFHDrive.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If
            If chkFHSlice.Checked Then
                txtNarrative.Text &= GetResString("Forehand") & " " & chkFHSlice.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If
            If chkFHVolley.Checked Then
                txtNarrative.Text &= GetResString("Forehand") & " " & chkFHVolley.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If
            If chkFHSmash.Checked Then
                txtNarrative.Text &= GetResString("Forehand") & " " & chkFHSmash.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If
            If chkFHLob.Checked Then
                txtNarrative.Text &= GetResString("Forehand") & " " & chkFHLob.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If
            If chkFHDropShot.Checked Then
                txtNarrative.Text &= GetResString("Forehand") & " " & chkFHDropShot.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If
            If chkFHHalfVolley.Checked Then
                txtNarrative.Text &= GetResString("Forehand") & " " & chkFHHalfVolley.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If

            If chkBHDrive.Checked Then
                txtNarrative.Text &= GetResString("Backhand") & " " & chkBHDrive.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If
            If chkBHSlice.Checked Then
                txtNarrative.Text &= GetResString("Backhand") & " " & chkBHSlice.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If
            If chkBHVolley.Checked Then
                txtNarrative.Text &= GetResString("Backhand") & " " & chkBHVolley.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If
            If chkBHSmash.Checked Then
                txtNarrative.Text &= GetResString("Backhand") & " " & chkBHSmash.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If
            If chkBHLob.Checked Then
                txtNarrative.Text &= GetResString("Backhand") & " " & chkBHLob.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If

            If chkBHDropShot.Checked Then
                txtNarrative.Text &= GetResString("Backhand") & " " & chkBHDropShot.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If

            If chkBHHalfVolley.Checked Then
                txtNarrative.Text &= GetResString("Backhand") & " " & chkBHHalfVolley.Text
                AddNarrativeShotType("Shot")
                intShots += 1
            End If

            ' Exactly one of the three end lines is added when a single end or neither end is
            ' ticked. With both ends ticked nothing is added and the count stays unchanged.
            If chkNearEnd.Checked And chkFarEnd.Checked = False Then
                txtNarrative.Text &= "     (" & chkNearEnd.Text & " " & GetResString("Only") & ")" & Chr(13) & Chr(10)
                intShots += 1
            End If
            If chkFarEnd.Checked And chkNearEnd.Checked = False Then
                txtNarrative.Text &= "     (" & chkFarEnd.Text & " " & GetResString("Only") & ")" & Chr(13) & Chr(10)
                intShots += 1
            End If
            If chkFarEnd.Checked = False And chkNearEnd.Checked = False Then
                txtNarrative.Text &= "     (" & GetResString("Neither End") & ")" & Chr(13) & Chr(10)
                intShots += 1
            End If

            ' Allows 0.3 of a line extra. For example, 2 lines at FontRHeight 15 gives CInt(34.5)
            ' = 34, because CInt rounds halves to even.
            txtNarrative.Height = CInt((intShots + 0.3) * FontRHeight)

            If Maximised Then
                ' When maximised, the narrative is centred vertically in the court height left
                ' after the sets label. Its width runs up to tramlineleft, less half a line width.
                txtNarrative.Top = CInt((CourtHeight - lblSets.Height - txtNarrative.Height) / 2)
                txtNarrative.Width = CInt(tramlineleft - txtNarrative.Left - LineWidthHalf)
            Else
                txtNarrative.Width = CInt(CourtWidth * 2)
                txtNarrative.Top = CInt(lblPlayerT1.Top + lblPlayerT1.Height - cs * 2)
            End If
            ' The sets label is moved to just under the narrative. This replaces the Top values it
            ' was given above.
            lblSets.Top = CInt(txtNarrative.Top + txtNarrative.Height)
            txtNarrative.Show()
        Else
            txtNarrative.Height = 0
            lblSets.Height = 0
            lblSets.Hide()
            txtNarrative.Hide()
        End If

        ' Extra window height under the text: the key's height plus half a FontBHeight when the
        ' key is shown, otherwise a quarter of FontBHeight.
        Dim intExtraHeight As Int16
        intExtraHeight = 0

        If Not Maximised Then


            If mnuDisplayShotKey.Checked Then

                intExtraHeight = CShort(pnlKey.Height + FontBHeight / 2)

                ' Outside maximised mode the key stacks below the names, the narrative and the
                ' sets label, centred on the court width.
                pnlKey.Top = CInt(lblPlayerT1.Top + lblPlayerT1.Height + txtNarrative.Height + lblSets.Height + FontBHeight / 2)
                pnlKey.Left = CInt(CourtWidth / 2 - pnlKey.Width / 2 + co)
                pnlKey.Show()
            Else
                intExtraHeight = CShort(FontBHeight / 4)
                pnlKey.Hide()

            End If


        Else

            If mnuDisplayShotKey.Checked Then

                intExtraHeight = CShort(pnlKey.Height + FontBHeight / 2)
                pnlKey.Left = CInt(CourtWidth / 2 - pnlKey.Width / 2 + co)
                pnlKey.Left = CInt(3.5 * cs)

                ' When maximised there is no name row above it, so the key is placed straight
                ' under the narrative and the sets label.
                pnlKey.Top = CInt(txtNarrative.Top + txtNarrative.Height + lblSets.Height + FontBHeight / 2)
                pnlKey.Show()

            Else

                intExtraHeight = CShort(FontBHeight / 4)
                pnlKey.Hide()
            End If
        End If

        If Not Maximised Then

            Dim size1 As New System.Drawing.Size

            size1.Width = Me.ClientSize.Width
            ' The height is the court plus every stacked element, which is why hidden ones must be
            ' zero. For example: court 400, names 20, sets 15, narrative 34, key 50 with
            ' FontBHeight 16. That gives extra 58 and a total of 400+20+15+34+58+8 = 535.
            size1.Height = CInt(CourtHeight + lblPlayerT1.Height + lblSets.Height + txtNarrative.Height + intExtraHeight + FontBHeight / 2)
            ' Set through the outer size, as Mono's client size adds a border the panel may lack.
            Me.Size = Me.Size - Me.ClientSize + size1
            ' The options button is centred vertically on the court.
            btnOptions.Top = CInt(CourtHeight / 2 - btnOptions.Height / 2)
        End If

        ' The bitmap covers only the court area, CourtWidth plus 2*co wide and CourtHeight tall.
        ' The labels and the key are child controls, not part of the bitmap.
        DrawBmap = New Bitmap(CInt(CourtWidth + 2 * co), CInt(CourtHeight), Me.CreateGraphics)

        ' e is Nothing when this is called outside a Paint event. In that case everything is drawn
        ' only into DrawBmap.
        If Not e Is Nothing Then e.Graphics.Clear(FormColour)

        Dim g As Graphics
        g = Graphics.FromImage(DrawBmap)
        ' A window that is not an MDI child draws its court in the form colour.
        If IsMdiChild = False Then CourtColour = FormColour

        DrawCourt(g, True)

        If Not e Is Nothing Then

            ' The bitmap is copied to the screen once after the court and again after the shots,
            ' so the court appears before the shots are drawn.
            e.Graphics.DrawImage(DrawBmap, 0, 0)

        End If

        ' Quality settings are applied only after DrawCourt, so they affect the shots and not the
        ' court.
        SetGraphicsQuality(g)

        If mnuShowNarrative.Checked Then
            DrawShots(g, True)
        Else
            DrawShots(g, True)
        End If


        ' A second call with False runs only when DoTwoPasses is set.
        If DoTwoPasses Then
            DrawShots(g, False)
        End If


        If Not e Is Nothing Then
            e.Graphics.DrawImage(DrawBmap, 0, 0)

        End If

        btnOptions.Text = Chr(240)
        btnOptions.Enabled = True
        ' The Graphics made from the bitmap is disposed here. DrawBmap itself is kept in the field
        ' for later use.
        g.Dispose()
        GC.Collect()
        Arrow(Me)
    End Sub


    Private Sub SetShowLines()

        ' Counts the ticked player boxes into the shared field n. Singles uses the T and O boxes;
        ' doubles uses the four numbered boxes.
        n = 0

        If Doubles = False Then
            If chkPlayerT.Checked = True Then n += 1
            If chkPlayerO.Checked = True Then n += 1
        Else
            If chkPlayerT1.Checked = True Then n += 1
            If chkPlayerT2.Checked = True Then n += 1
            If chkPlayerO1.Checked = True Then n += 1
            If chkPlayerO2.Checked = True Then n += 1
        End If

        ' Exactly one of the three show options is ticked each time, and mnuHide is always
        ' cleared. Two or more players select mnuShow; zero or one selects mnuShowExceptServes.
        If n > 1 Then
            mnuShow.Checked = True
            mnuShowExceptServes.Checked = False
            mnuHide.Checked = False
        Else
            mnuShow.Checked = False
            mnuShowExceptServes.Checked = True
            mnuHide.Checked = False
        End If

    End Sub

    Private Sub SetPlayerCaption()

        ' Every label starts hidden at one line high, so a two-line height left from an earlier
        ' three- or four-player layout does not carry over.
        lblPlayerT1.Hide()
        lblPlayerT2.Hide()
        lblPlayerO1.Hide()
        lblPlayerO2.Hide()

        lblPlayerT1.Height = CInt(FontBHeight)
        lblPlayerT2.Height = CInt(FontBHeight)
        lblPlayerO1.Height = CInt(FontBHeight)
        lblPlayerO2.Height = CInt(FontBHeight)

        n = 0

        If Doubles = False Then
            If chkPlayerT.Checked = True Then
                n += 1
            End If
            If chkPlayerO.Checked = True Then
                n += 1
            End If

        Else
            If chkPlayerT1.Checked = True Then
                n += 1
            End If

            If chkPlayerT2.Checked = True Then
                n += 1
            End If

            If chkPlayerO1.Checked = True Then
                n += 1
            End If

            If chkPlayerO2.Checked = True Then
                n += 1
            End If
        End If

        ' With no player ticked, all labels stay hidden and their widths and colours are left as
        ' they were.
        If n = 0 Then
            Exit Sub
        End If

        ' Each label gets an equal share of the court width. For example, CourtWidth 300 with n =
        ' 2 gives 150 each.
        lblPlayerT1.Width = CInt(CourtWidth / n)
        lblPlayerT2.Width = CInt(CourtWidth / n)
        lblPlayerO1.Width = CInt(CourtWidth / n)
        lblPlayerO2.Width = CInt(CourtWidth / n)

        ' Default colours for each player. With one player, the chosen player's colour is set to
        ' ShotLineColour below.
        PlayerT1Colour = ShotLineColour
        PlayerT2Colour = Color.Gray
        PlayerO1Colour = Color.Blue
        PlayerO2Colour = Color.DodgerBlue

        Select Case n

            ' The first ticked box found, in the order T1, T2, O1, O2 (or T, O in singles), gets
            ' the left edge and is the only label shown.
            Case 1
                If (Doubles = False And chkPlayerT.Checked = True) Or (Doubles = True And chkPlayerT1.Checked = True) Then
                    PlayerT1Colour = ShotLineColour
                    lblPlayerT1.Left = CInt(0 + co)
                    lblPlayerT1.Show()
                ElseIf (Doubles = True And chkPlayerT2.Checked = True) Then
                    PlayerT2Colour = ShotLineColour
                    lblPlayerT2.Left = CInt(0 + co)
                    lblPlayerT2.Show()
                ElseIf (Doubles = False And chkPlayerO.Checked = True) Or (Doubles = True And chkPlayerO1.Checked = True) Then
                    PlayerO1Colour = ShotLineColour
                    lblPlayerO1.Left = CInt(0 + co)
                    lblPlayerO1.Show()
                ElseIf (Doubles = True And chkPlayerO2.Checked = True) Then
                    PlayerO2Colour = ShotLineColour
                    lblPlayerO2.Left = CInt(0 + co)
                    lblPlayerO2.Show()
                End If
            Case 2

                ' Every label starts at the half-way point. The first ticked player in order is
                ' then moved to the left edge, so the other ticked one stays on the right.
                lblPlayerT1.Left = CInt(CourtWidth / 2 + co)
                lblPlayerT2.Left = CInt(CourtWidth / 2 + co)
                lblPlayerO1.Left = CInt(CourtWidth / 2 + co)
                lblPlayerO2.Left = CInt(CourtWidth / 2 + co)

                If (Doubles = False And chkPlayerT.Checked = True) Or (Doubles = True And chkPlayerT1.Checked = True) Then
                    lblPlayerT1.Left = CInt(0 + co)
                ElseIf (Doubles = True And chkPlayerT2.Checked = True) Then
                    lblPlayerT2.Left = CInt(0 + co)
                ElseIf (Doubles = False And chkPlayerO.Checked = True) Or (Doubles = True And chkPlayerO1.Checked = True) Then
                    lblPlayerO1.Left = CInt(0 + co)
                ElseIf (Doubles = True And chkPlayerO2.Checked = True) Then
                    lblPlayerO2.Left = CInt(0 + co)
                End If

                If (Doubles = False And chkPlayerT.Checked = True) Or (Doubles = True And chkPlayerT1.Checked = True) Then
                    lblPlayerT1.Show()
                End If
                If (Doubles = True And chkPlayerT2.Checked = True) Then
                    lblPlayerT2.Show()
                End If
                If (Doubles = False And chkPlayerO.Checked = True) Or (Doubles = True And chkPlayerO1.Checked = True) Then
                    lblPlayerO1.Show()
                End If
                If (Doubles = True And chkPlayerO2.Checked = True) Then
                    lblPlayerO2.Show()
                End If

            ' Three ticked players can only happen in doubles, so the numbered boxes are tested
            ' directly. The unticked player is left out, and the other three go at thirds, for
            ' example 0, 100 and 200 plus co for CourtWidth 300. Names get two lines.
            Case 3

                lblPlayerT1.Height = CInt(FontBHeight * 2)
                lblPlayerT2.Height = CInt(FontBHeight * 2)
                lblPlayerO1.Height = CInt(FontBHeight * 2)
                lblPlayerO2.Height = CInt(FontBHeight * 2)

                If chkPlayerT1.Checked = False Then
                    lblPlayerT2.Left = CInt(co)
                    lblPlayerO1.Left = CInt(co + CourtWidth / 3)
                    lblPlayerO2.Left = CInt(co + CourtWidth / 3 * 2)
                    lblPlayerT2.Show()
                    lblPlayerO1.Show()
                    lblPlayerO2.Show()
                ElseIf chkPlayerT2.Checked = False Then
                    lblPlayerT1.Left = CInt(co)
                    lblPlayerO1.Left = CInt(co + CourtWidth / 3)
                    lblPlayerO2.Left = CInt(co + CourtWidth / 3 * 2)
                    lblPlayerT1.Show()
                    lblPlayerO1.Show()
                    lblPlayerO2.Show()
                ElseIf chkPlayerO1.Checked = False Then
                    lblPlayerT1.Left = CInt(co)
                    lblPlayerT2.Left = CInt(co + CourtWidth / 3)
                    lblPlayerO2.Left = CInt(co + CourtWidth / 3 * 2)
                    lblPlayerT1.Show()
                    lblPlayerT2.Show()
                    lblPlayerO2.Show()
                ElseIf chkPlayerO2.Checked = False Then
                    lblPlayerT1.Left = CInt(co)
                    lblPlayerT2.Left = CInt(co + CourtWidth / 3)
                    lblPlayerO1.Left = CInt(co + CourtWidth / 3 * 2)
                    lblPlayerT1.Show()
                    lblPlayerT2.Show()
                    lblPlayerO1.Show()
                End If

            ' All four players are shown at quarters of the court width, each two lines high.
            Case 4

                lblPlayerT1.Height = CInt(FontBHeight * 2)
                lblPlayerT2.Height = CInt(FontBHeight * 2)
                lblPlayerO1.Height = CInt(FontBHeight * 2)
                lblPlayerO2.Height = CInt(FontBHeight * 2)

                lblPlayerT1.Left = CInt(co)
                lblPlayerT2.Left = CInt(co + CourtWidth / 4)
                lblPlayerO1.Left = CInt(co + CourtWidth / 4 * 2)
                lblPlayerO2.Left = CInt(co + CourtWidth / 4 * 3)

                lblPlayerT1.Show()
                lblPlayerT2.Show()
                lblPlayerO1.Show()
                lblPlayerO2.Show()

            Case 0

        End Select

        ' The colours chosen above are applied to every label, whether it is shown or not.
        lblPlayerT1.ForeColor = PlayerT1Colour
        lblPlayerT2.ForeColor = PlayerT2Colour
        lblPlayerO1.ForeColor = PlayerO1Colour
        lblPlayerO2.ForeColor = PlayerO2Colour

    End Sub

End Class
