' Shows a match's recorded shots drawn over a court, with filter panels that narrow which shots
' are plotted and menus that change how they look. The shared DoLoad flag decides what each Paint
' does: when True, Paint redraws the court and calls LoadShots to plot the shots again; when
' False, it redraws the court and copies the cached DrawBmap bitmap on top. Almost every filter,
' menu or colour handler changes its state, sets DoLoad to True and calls Invalidate, so each
' change leads to a full replot. On startup (unless ReportLayoutForm is set), Load opens the
' player filter, and FirstLoad makes its Apply button open the shot filter panel instead of
' drawing. Only btnApplyFilter then starts the first plot. Colour choices are shared with frmTTM
' and frmNewMatchM, and some are stored through UpdateSetting or UpdateLine.
Partial Class frmShotAnalyse
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Load attaches this handler to every game-score checkbox except chkUp and chkDown. Ticking a
	''' score box by hand therefore clears the preset shown in the combo box. It also shows chkUp
	''' and chkDown again, which the "first point" preset hides.
	''' </summary>
	Private Sub chk0000_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		comGameScoreFilter.Text = ""
		chkUp.Visible = True
		chkDown.Visible = True
	End Sub

	Private Sub frmShotAnalyse_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' DoLoad is False so no Paint plots shots before a filter is applied. FirstLoad makes the
		' first player-filter Apply open the shot filter panel rather than drawing.
		DoLoad = False
		FirstLoad = True
		CountNeeded = True
		Dim ctl As Control
		' All game-score boxes start ticked, which matches the strAny preset chosen below.
		For Each ctl In pnlGameScoreFilter.Controls
			
			If TypeOf ctl Is CheckBox Then
				Dim ct As CheckBox = ctl
				ct.Checked = True
				
				If Not ctl.Name = "chkUp" Then
					If Not ctl.Name = "chkDown" Then
						AddHandler ct.Click, AddressOf chk0000_Click
					End If
				End If
				
			End If
			
		Next ctl
		' Only the first comma-separated field of the setting is used. Here it must equal "On"
		' exactly, while the shot-key setting below only needs to contain "Yes".
		sa = Split(ReadSetting("Graphics Smoothing", ""), ",")
		
		If sa(0) = "On" Then
			mnuGraphicsSmoothing.Checked = True
		Else
			mnuGraphicsSmoothing.Checked = False
		End If
		
		If frmTTM.mnuBW.Checked Then
			mnuBW.Checked = True
		End If
		
		mnuSmallBallSize.Checked = GetBallSize
		
		sa = Split(ReadSetting("Display Shot Key", ""), ",")
		If InStr(sa(0), "Yes") <> 0 Then
			mnuDisplayShotKey.Checked = True
		Else
			mnuDisplayShotKey.Checked = False
		End If
		
		' The caption labels are parked above the form and hidden until SetPlayerCaption places
		' them.
		txtNarrative.Top = -100
		lblPlayerT1.Top = -100
		lblPlayerT2.Top = -100
		lblPlayerO1.Top = -100
		lblPlayerO2.Top = -100
		lblSets.Top = -100
		lblPlayerT1.Hide()
		lblPlayerT2.Hide()
		lblPlayerO1.Hide()
		lblPlayerO2.Hide()
		lblSets.Hide()
		
		' Singles matches use only the team-level checkboxes and labels; doubles fills all four
		' player names.
		If Doubles = False Then
			chkPlayerT.Text = PlayerT
			chkPlayerO.Text = PlayerO
			lblPlayerT1.Text = PlayerT
			lblPlayerO1.Text = PlayerO
		Else
			chkPlayerT1.Text = PlayerT1
			chkPlayerT2.Text = PlayerT2
			chkPlayerO1.Text = PlayerO1
			chkPlayerO2.Text = PlayerO2
			lblPlayerT1.Text = PlayerT1
			lblPlayerT2.Text = PlayerT2
			lblPlayerO1.Text = PlayerO1
			lblPlayerO2.Text = PlayerO2
		End If
		
		ShotLineColour = LabelColour
		' The order of these items must match the index cases in
		' comGameScoreFilter_SelectedIndexChanged. Index 0 is strAny and index 7 is triple break
		' point.
		With comGameScoreFilter.Items
			.Add(strAny)
			.Add(GetResString("First Point")) 'first point
			.Add(GetResString("Game Point")) 'game point
			.Add(GetResString("Break Point")) 'break point
			
			.Add(GetResString("Double") & " " & GetResString("Game Point")) ' Double game point
			.Add(GetResString("Double") & " " & GetResString("Break Point")) ' Double break point
			.Add(GetResString("Triple") & " " & GetResString("Game Point")) 'triple game point
			.Add(GetResString("Triple") & " " & GetResString("Break Point")) 'triple break point
		End With
		
		comGameScoreFilter.Text = strAny
		If IsMdiChild = False Then
			CourtColour = FormColour ' make the court colour match the form colour
			
			' In full-screen zoom the form is scaled the same way as a maximised resize, so ball
			' and court sizes agree.
			If frmNewMatchM.mnuZoomFullScreen.Checked Then
				SetZoom("Full Screen", Me)
				ScaleForm(Me, ScaleReduceFactor, ScaleReduceFactor * cs)
				SetFormSize(Me, Me.WindowState = FormWindowState.Maximized)
			End If
		Else
			mnuChangeColor.Enabled = False ' might cause a problem if change court colour in this form then go back to FrmTTM and close it
			mnuTextColor.Enabled = False
			mnuLineColour.Enabled = False
			mnuBW.Enabled = False
		End If
		
		If ReportLayoutForm = False Then
			' Opening the player filter straight away starts the startup chain: player filter,
			' then shot filter, then the first plot.
			mnuPlayerFilter_Click(eventSender, eventArgs)
		End If
		' Centres the button vertically on the court. For example, CourtHeight 600, button height
		' 30 and ch 1 give Top = 300 - 15 = 285.
		btnOptions.Top = (CourtHeight / 2) - ((btnOptions.Height / 2) * ch)
		btnOptions.Left = ((5 * cs) + co) * cw
		Arrow(Me)
	End Sub
	Private Sub frmShotAnalyse_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
		DrawCourt(eventArgs.Graphics, True)
		' When DoLoad is False, only the cached bitmap is drawn over the court, so a repaint stays
		' cheap.
		If DoLoad Then
			LoadShots(eventArgs, True)
		Else
			If Not DrawBmap Is Nothing Then eventArgs.Graphics.DrawImage(DrawBmap, 0, 0)
		End If
	End Sub
	Private Sub btnOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOptions.Click
		' Opening the pop-up menu causes repaints; clearing DoLoad lets them reuse the cached
		' bitmap instead of replotting.
		DoLoad = False
		cxmOptions.Show(Me, New System.Drawing.Point(btnOptions.Left, btnOptions.Top))
	End Sub
	
	Private Sub mnuFilter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilter.Click
		' CountShots runs before the shot filter panel is shown, presumably so its counts reflect
		' the current filters; the caption labels are hidden so they do not overlap the panel.
		HideFilterPanels()
		CountShots()
		lblPlayerT1.Hide()
		lblPlayerT2.Hide()
		lblPlayerO1.Hide()
		lblPlayerO2.Hide()
		ShowPanel(Me, pnlFilter, mnuBW.Checked, False)
	End Sub
	
	Private Sub btnApplyFilter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnApplyFilter.Click
		AutoScroll = False
		' Two passes are used only when chkIn is both ticked and visible. chkIn is visible only
		' while a serve or return box is ticked.
		If chkIn.Checked AndAlso chkIn.Visible Then
			DoTwoPasses = True
		Else
			DoTwoPasses = False
		End If
		pnlFilter.Hide()
		SetPlayerCaption()
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub mnuShowShotsFromOriginalEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowShotsFromOriginalEnd.Click
		mnuShowShotsFromOriginalEnd.Checked = Not mnuShowShotsFromOriginalEnd.Checked
		DoLoad = True
		Invalidate()
	End Sub
	

	Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		Close()
	End Sub
	
	Private Sub mnuDisplayShotKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDisplayShotKey.Click
		mnuDisplayShotKey.Checked = Not mnuDisplayShotKey.Checked
		If mnuDisplayShotKey.Checked = True Then
			UpdateSetting("Display Shot Key", "Yes", "", False)
			pnlKey.Show()
		Else
			UpdateSetting("Display Shot Key", "No", "", False)
			pnlKey.Hide()
		End If
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub p1_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles p1.Paint
		' The key swatches p1 to p6 each draw one kind of ball mark. When maximised the ball is
		' enlarged by ScaleReduceFactor, the same factor used to scale the form.
		If WindowState = FormWindowState.Maximized Then
			DrawBall(eventArgs.Graphics, "In", 0, 0, BallSize * ScaleReduceFactor)
		Else
			DrawBall(eventArgs.Graphics, "In", 0, 0, BallSize)
		End If
	End Sub
	
	Private Sub p2_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles p2.Paint
		If WindowState = FormWindowState.Maximized Then
			DrawBall(eventArgs.Graphics, "Serve Winner", 0, 0, BallSize * ScaleReduceFactor)
		Else
			DrawBall(eventArgs.Graphics, "Serve Winner", 0, 0, BallSize)
		End If
	End Sub
	
	Private Sub p3_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles p3.Paint
		If WindowState = FormWindowState.Maximized Then
			DrawBall(eventArgs.Graphics, "Ace", 0, 0, BallSize * ScaleReduceFactor)
		Else
			DrawBall(eventArgs.Graphics, "Ace", 0, 0, BallSize)
		End If
	End Sub
	
	Private Sub p4_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles p4.Paint
		If WindowState = FormWindowState.Maximized Then
			DrawBall(eventArgs.Graphics, "Out", 0, 0, BallSize * ScaleReduceFactor)
		Else
			DrawBall(eventArgs.Graphics, "Out", 0, 0, BallSize)
		End If
		
	End Sub
	
	Private Sub p5_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles p5.Paint
		If WindowState = FormWindowState.Maximized Then
			DrawBall(eventArgs.Graphics, "Let", 0, 0, BallSize * ScaleReduceFactor)
		Else
			DrawBall(eventArgs.Graphics, "Let", 0, 0, BallSize)
		End If
	End Sub
	
	Private Sub p6_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles p6.Paint
		If WindowState = FormWindowState.Maximized Then
			DrawBall(eventArgs.Graphics, "Out Pressing", 0, 0, BallSize * ScaleReduceFactor)
		Else
			DrawBall(eventArgs.Graphics, "Out Pressing", 0, 0, BallSize)
		End If
	End Sub
	
	''' <summary>
	''' Works out how many set checkboxes to offer before showing the set filter panel.
	''' </summary>
	Private Sub mnuFilterSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilterSet.Click
		HideFilterPanels()
		Dim nSetsFinished As Short
		
		' A finished match (ReasonEnded contains "Winner") offers SetsT + SetsO sets. Otherwise
		' one more set is added for the set still being played. For example, an unfinished match
		' at one set all offers sets 1 to 3.
		If InStr(ReasonEnded, "Winner") <> 0 Then
			nSetsFinished = SetsT + SetsO
		Else
			nSetsFinished = SetsT + SetsO + 1
		End If
		
		chkSet1.Show()
		chkSet1.Text = ConvertNumberForText(1) & " " & GetResString("Set")
		' Counts of 1, or above 5, match no case, so only the first set box is set up here.
		Select Case nSetsFinished
			
			Case 2
				chkSet2.Show()
				chkSet2.Text = ConvertNumberForText(2) & " " & GetResString("Set")
				chkSet2.Enabled = True
			Case 3
				chkSet2.Show()
				chkSet2.Text = ConvertNumberForText(2) & " " & GetResString("Set")
				chkSet3.Show()
				chkSet3.Text = ConvertNumberForText(3) & " " & GetResString("Set")
				chkSet2.Enabled = True
				chkSet3.Enabled = True
			Case 4
				chkSet2.Show()
				chkSet2.Text = ConvertNumberForText(2) & " " & GetResString("Set")
				chkSet3.Show()
				chkSet3.Text = ConvertNumberForText(3) & " " & GetResString("Set")
				chkSet4.Show()
				chkSet4.Text = ConvertNumberForText(4) & " " & GetResString("Set")
				chkSet2.Enabled = True
				chkSet3.Enabled = True
				chkSet4.Enabled = True
			Case 5
				chkSet2.Show()
				chkSet2.Text = ConvertNumberForText(2) & " " & GetResString("Set")
				chkSet3.Show()
				chkSet3.Text = ConvertNumberForText(3) & " " & GetResString("Set")
				chkSet4.Show()
				chkSet4.Text = ConvertNumberForText(4) & " " & GetResString("Set")
				chkSet5.Show()
				chkSet5.Text = ConvertNumberForText(5) & " " & GetResString("Set")
				chkSet2.Enabled = True
				chkSet3.Enabled = True
				chkSet4.Enabled = True
				chkSet5.Enabled = True
		End Select
		
		ShowPanel(Me, pnlSetFilter, mnuBW.Checked, False)
		btnApplySetFilter.Focus()
	End Sub
	
	Private Sub btnApplySetFilter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnApplySetFilter.Click
		CountNeeded = True
		' The set panel is moved far off-screen instead of being hidden.
		pnlSetFilter.Left = -5000
		SetPlayerCaption()
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub mnuPlayerFilter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPlayerFilter.Click
		HideFilterPanels()
		If Doubles = False Then
			ShowPanel(Me, pnlPlayerFilter, mnuBW.Checked, False)
			btnApplyPlayerFilter.Focus()
		Else
			ShowPanel(Me, pnlPlayerFilterDoubles, mnuBW.Checked, False)
			btnApplyPlayerFilterDbls.Focus()
		End If
	End Sub
	
	''' <summary>
	''' Shared by the singles and doubles Apply buttons, so both panels are hidden whichever was
	''' open.
	''' </summary>
	Private Sub btnApplyPlayerFilter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnApplyPlayerFilter.Click, btnApplyPlayerFilterDbls.Click
		CountNeeded = True
		pnlPlayerFilter.Hide()
		pnlPlayerFilterDoubles.Hide()
		SetPlayerCaption()
		
		' On the first apply after Load, nothing is plotted yet; the shot filter panel opens
		' instead, and its Apply button starts the first plot.
		If FirstLoad Then
			FirstLoad = False
			DoLoad = False
			CountShots()
			lblPlayerT1.Hide()
			lblPlayerT2.Hide()
			lblPlayerO1.Hide()
			lblPlayerO2.Hide()
			ShowPanel(Me, pnlFilter, mnuBW.Checked, False)
			
		Else
			DoLoad = True
			Invalidate()
		End If
		
	End Sub
	
	
	Private Sub mnuGameScoreFilter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGameScoreFilter.Click
		HideFilterPanels()
		ShowPanel(Me, pnlGameScoreFilter, mnuBW.Checked, False)
		btnApplyGameScoreFilter.Focus()
	End Sub
	
	
	Private Sub btnApplyGameScoreFilter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnApplyGameScoreFilter.Click
		' CountNeeded is set so the shot counts are worked out again for the new score filter.
		' Hglass is called before the replot starts.
		CountNeeded = True
		pnlGameScoreFilter.Hide()
		Hglass()
		DoLoad = True
		Invalidate()
	End Sub
	
	''' <summary>
	''' Picking a preset first clears every score box, then ticks the scores that belong to it.
	''' Boxes are named by server and receiver score, such as chk4015 for 40-15.
	''' </summary>
	Private Sub comGameScoreFilter_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comGameScoreFilter.SelectedIndexChanged
		chkUp.Visible = True
		chkDown.Visible = True
		chk0000.Checked = False
		chk0015.Checked = False
		chk0030.Checked = False
		chk0040.Checked = False
		chk1500.Checked = False
		chk1515.Checked = False
		chk1530.Checked = False
		chk1540.Checked = False
		chk3000.Checked = False
		chk3015.Checked = False
		chk3030.Checked = False
		chk3040.Checked = False
		chk4000.Checked = False
		chk4015.Checked = False
		chk4030.Checked = False
		chk4040.Checked = False
		chk40A.Checked = False
		chkA40.Checked = False
		
		Select Case comGameScoreFilter.SelectedIndex
			Case 1 'first point
				chk0000.Checked = True
				chkUp.Visible = False
				chkDown.Visible = False
			' Game point covers every score where either side is at 40 or advantage while the
			' other is not at 40.
			Case 2 ' game point 
				chk4000.Checked = True
				chk4015.Checked = True
				chk4030.Checked = True
				chkA40.Checked = True
				chk0040.Checked = True
				chk1540.Checked = True
				chk3040.Checked = True
				chk40A.Checked = True
			' Break point is the subset of the game-point scores where the second score is the one
			' at 40 or advantage.
			Case 3 ' break point 
				chk0040.Checked = True
				chk1540.Checked = True
				chk3040.Checked = True
				chk40A.Checked = True
			' Double game point keeps the scores where the side at 40 leads by at least two
			' points: 40-00, 40-15 and their mirror scores.
			Case 4 ' Double game point
				chk4000.Checked = True
				chk4015.Checked = True
				chk0040.Checked = True
				chk1540.Checked = True
			Case 5 ' Double break point 
				chk0040.Checked = True
				chk1540.Checked = True
			' Triple game point keeps only 40-00 and 00-40.
			Case 6 ' Triple game point 
				chk4000.Checked = True
				chk0040.Checked = True
			Case 7 ' Triple break point 
				chk0040.Checked = True
			' Index 0 (strAny) and no selection (-1) both tick every score box, including chkUp
			' and chkDown.
			Case Else
				Dim ctl As Control
				For Each ctl In pnlGameScoreFilter.Controls
					
					If TypeOf ctl Is CheckBox Then
						Dim ct As CheckBox = ctl
						ct.Checked = True
					End If
					
				Next ctl
				chkUp.Visible = True
				chkDown.Visible = True
				chkUp.Checked = True
				chkDown.Checked = True
				
		End Select
	End Sub
	

	''' <summary>
	''' These three menu items act as one exclusive choice: each handler ticks itself and unticks
	''' the other two.
	''' </summary>
	Private Sub mnuShow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShow.Click
		mnuShow.Checked = True
		mnuShowExceptServes.Checked = False
		mnuHide.Checked = False
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub mnuShowExceptServes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowExceptServes.Click
		mnuShow.Checked = False
		mnuShowExceptServes.Checked = True
		mnuHide.Checked = False
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub mnuHide_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHide.Click
		mnuShow.Checked = False
		mnuShowExceptServes.Checked = False
		mnuHide.Checked = True
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub frmShotAnalyse_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		' The empty Catch lets closing go ahead when DrawBmap is Nothing or already disposed.
		Try
			DrawBmap.Dispose()
			DrawBmap = Nothing
		Catch
		End Try
		
		
		' The last argument tells ShowReturnForm whether the form was in normal (not maximised)
		' size.
		ShowReturnForm(Me, "frmShotAnalyse", Not (WindowState = FormWindowState.Maximized))
	End Sub

	Private Sub PrintDocument1_PrintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		' Prints the image already captured in memoryImage at the page origin.
		eventArgs.Graphics.DrawImage(memoryImage, 0, 0)
	End Sub

	Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		' The options button is hidden so it does not appear in the printout; Refresh repaints the
		' form without it before PrintForm1 captures it.
		btnOptions.Hide()
		Try
			Dim pd As New PrintDialog
			pd.UseEXDialog = True
			If pd.ShowDialog() = DialogResult.OK Then
				PrintForm1.PrinterSettings = pd.PrinterSettings
				Me.Refresh()
				PrintForm1.Print()
			End If
			' The button is shown again on every path, including after an error caught below,
			' whose message comes from Err.Description.
			pd.Dispose()
		Catch ex As Exception
			MsgBox(GetResString("Failed to Print") & ": " & Err.Description, MsgBoxStyle.Exclamation)
		End Try
		btnOptions.Show()
	End Sub
	
	Private Sub mnuShowNames_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowNames.Click
		mnuShowNames.Checked = Not mnuShowNames.Checked
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub mnuShowNarrative_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowNarrative.Click
		mnuShowNarrative.Checked = Not mnuShowNarrative.Checked
		DoLoad = True
		Invalidate()
	End Sub
	
	''' <summary>
	''' Stopping a replot sets DoLoad to False, so the next Paint only draws the cached bitmap.
	''' </summary>
	Private Sub mnuShotCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShotCancel.Click
		DoLoad = False
		Invalidate()
	End Sub
	
	Private Sub chkFirstServeDu_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSecondServeDu.CheckStateChanged, chkFirstServeDu.CheckStateChanged, chkFirstServeAd.CheckStateChanged, chkSecondServeAd.CheckStateChanged, chkFirstReturnDu.CheckStateChanged, chkSecondReturnDu.CheckStateChanged, chkFirstReturnAd.CheckStateChanged, chkSecondReturnAd.CheckStateChanged
		' chkIn is only offered while at least one serve or return box is ticked. When all are
		' cleared it is hidden, which also stops btnApplyFilter from choosing two passes.
		If chkFirstServeAd.Checked Or chkSecondServeAd.Checked Or chkFirstServeDu.Checked Or chkSecondServeDu.Checked Or chkFirstReturnAd.Checked Or chkSecondReturnAd.Checked Or chkFirstReturnDu.Checked Or chkSecondReturnDu.Checked Then
			chkIn.Enabled = True
			chkIn.Visible = True
		Else
			chkIn.Enabled = False
			chkIn.Visible = False
		End If
		' Lets only apply to serves, so chkShowLets follows the four serve boxes alone.
		If chkFirstServeAd.Checked Or chkSecondServeAd.Checked Or chkFirstServeDu.Checked Or chkSecondServeDu.Checked Then
			chkShowLets.Enabled = True
			chkShowLets.Visible = True
		Else
			chkShowLets.Enabled = False
			chkShowLets.Visible = False
		End If
		' When any return box is ticked, the chkIn caption also covers volleyed balls.
		If chkFirstReturnAd.Checked Or chkSecondReturnAd.Checked Or chkFirstReturnDu.Checked Or chkSecondReturnDu.Checked Then
			chkIn.Text = GetResString("In") & "/" & GetResString("Volleyed")
		Else
			chkIn.Text = GetResString("In")
		End If
	End Sub
	
	Private Sub mnuSmallBallSize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSmallBallSize.Click
		mnuSmallBallSize.Checked = Not mnuSmallBallSize.Checked
		' The new ball size is passed on through SetBallSize; the replot then draws balls at that
		' size.
		SetBallSize(mnuSmallBallSize.Checked, True)
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub mnuGraphicsSmoothing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphicsSmoothing.Click
		mnuGraphicsSmoothing.Checked = Not mnuGraphicsSmoothing.Checked
		If mnuGraphicsSmoothing.Checked = True Then
			UpdateSetting("Graphics Smoothing", "On", "", False)
		Else
			UpdateSetting("Graphics Smoothing", "Off", "", False)
		End If
		DoLoad = True
		Invalidate()
	End Sub
	
	''' <summary>
	''' Called from outside the form to plot straight away with the current filters. Unlike
	''' btnApplyFilter, DoTwoPasses follows chkIn.Checked whether or not chkIn is visible.
	''' </summary>
	Friend Sub LoadFormData()
		FirstLoad = False
		If chkIn.Checked Then
			DoTwoPasses = True
		Else
			DoTwoPasses = False
		End If
		DoLoad = True
		Invalidate()
		' Besides queuing a Paint, this draws at once on a Graphics from CreateGraphics. LoadShots
		' gets Nothing in place of PaintEventArgs.
		Using g As System.Drawing.Graphics = Me.CreateGraphics
			DrawCourt(g, True)
			If DoLoad Then
				LoadShots(Nothing, True)
			Else
				If Not DrawBmap Is Nothing Then g.DrawImage(DrawBmap, 0, 0)
			End If
		End Using
	End Sub
	
	Private Sub chkPlayerT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlayerT.Click
		' Ticking a team box ticks or clears both of its doubles players. Setting Checked in code
		' does not raise Click, so this handler and chkPlayerT1_Click do not set each other off.
		chkPlayerT1.Checked = chkPlayerT.Checked
		chkPlayerT2.Checked = chkPlayerT.Checked
	End Sub
	
	Private Sub chkPlayerO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlayerO.Click
		chkPlayerO1.Checked = chkPlayerO.Checked
		chkPlayerO2.Checked = chkPlayerO.Checked
	End Sub
	
	''' <summary>
	''' Closing the key from its own label hides it for now only. Unlike mnuDisplayShotKey, the
	''' stored "Display Shot Key" setting is left unchanged.
	''' </summary>
	Private Sub lblClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblClose.Click
		mnuDisplayShotKey.Checked = False
		pnlKey.Hide()
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub chkPlayerT1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlayerT2.Click, chkPlayerT1.Click
		' The team box stays ticked while at least one of its two players is ticked.
		chkPlayerT.Checked = chkPlayerT1.Checked Or chkPlayerT2.Checked
	End Sub
	
	Private Sub chkPlayerO1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlayerO2.Click, chkPlayerO1.Click
		chkPlayerO.Checked = chkPlayerO1.Checked Or chkPlayerO2.Checked
	End Sub
	
	Private Sub mnuBW_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBW.Click
		mnuBW.Checked = Not mnuBW.Checked
		' Before switching to black and white, the current colours are saved, and they are
		' restored when it is switched off. The tick is copied to frmTTM and frmNewMatchM so those
		' forms show the same mode.
		If mnuBW.Checked Then
			SavedFormColour = FormColour
			SavedLabelColour = LabelColour
			SavedLineColour = LineColour
			FormColour = System.Drawing.Color.WhiteSmoke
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
		
		' Shot lines and the court take their colours from the label and form colours after
		' ColourForm has applied the new scheme.
		ShotLineColour = LabelColour
		CourtColour = FormColour
		DoLoad = True
		Invalidate()
	End Sub

	Private Sub frmShotAnalyse_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
		' Rescales only when HandleResize returns True. Maximised windows use ScaleReduceFactor,
		' and normal windows use a fixed factor of 1.6666666.
		If HandleResize(Me, True) Then
			
			
			If WindowState = FormWindowState.Maximized Then
				ScaleForm(Me, ScaleReduceFactor, ScaleReduceFactor * cs)
			Else
				ScaleForm(Me, 1.6666666F, cs)
			End If
			
			SetFormSize(Me, WindowState = FormWindowState.Maximized)

			' Same button placement as in Load, done again because scaling changes the court size.
			btnOptions.Top = (CourtHeight / 2) - ((btnOptions.Height / 2) * ch)
			btnOptions.Left = ((5 * cs) + co) * cw
			SetPlayerCaption()
			DoLoad = True
			Invalidate()

		End If
	End Sub

	Private Sub mnuChangeColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChangeColor.Click
		CallShowForm(Me, "frmColours")
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub mnuTextWhite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTextWhite.Click
		' The saved copy is updated as well, so switching black and white off later restores this
		' choice rather than an older colour. UpdateLine stores the choice under "Text Color".
		LabelColour = System.Drawing.Color.White
		SavedLabelColour = LabelColour
		ShotLineColour = LabelColour
		UpdateLine("Text Color", "White", "", False, "")
		ColourForm(Me)
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub mnuTextBlack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTextBlack.Click
		LabelColour = System.Drawing.Color.Black
		SavedLabelColour = LabelColour
		ShotLineColour = LabelColour
		UpdateLine("Text Color", "Black", "", False, "")
		ColourForm(Me)
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub mnuLineWhite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLineWhite.Click
		' Updates only the line colour and its saved copy; shot lines follow the text colour
		' instead.
		LineColour = System.Drawing.Color.White
		SavedLineColour = LineColour
		UpdateLine("Line Color", "White", "", False, "")
		DoLoad = True
		Invalidate()
	End Sub
	

	Private Sub mnuLineBlack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLineBlack.Click
		LineColour = System.Drawing.Color.Black
		SavedLineColour = LineColour
		UpdateLine("Line Color", "Black", "", False, "")
		DoLoad = True
		Invalidate()
	End Sub

	Private Sub mnuOverlayCounts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOverlayCounts.Click
		' The overlay and hide-shots toggles only flip their tick; LoadShots reads the ticks
		' during the replot.
		mnuOverlayCounts.Checked = Not mnuOverlayCounts.Checked
		DoLoad = True
		Invalidate()
	End Sub

	Private Sub mnuOverlayPercents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOverlayPercents.Click
		mnuOverlayPercents.Checked = Not mnuOverlayPercents.Checked
		DoLoad = True
		Invalidate()
	End Sub
	
	Private Sub mnuHideShots_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHideShots.Click
		mnuHideShots.Checked = Not mnuHideShots.Checked
		DoLoad = True
		Invalidate()
	End Sub
	
#End Region

End Class
