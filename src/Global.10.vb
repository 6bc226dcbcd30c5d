' Holds match-scoring helpers for the main form: a screen grab of a form into the shared
' memoryImage bitmap, splitting player names into doubles partners, the server and receiver
' selection flow, reading tracking settings, and detecting game, set and match points. The
' selection routines run as a pair: PromptForServer or PromptForReceiver shows the four radio
' buttons, then ServerSelected or ReceiverSelected reads them back. In doubles, ServerSelected
' hands over to PromptForReceiver. All of them share module state such as NextAction, TServing and
' UserClicked with the form. CountKeyPoint reads the score straight from the point labels.
Partial Module [Global]

Friend Sub CaptureScreen(ByVal frm As Form)
Dim hdcWindow As IntPtr
Dim hdcMemDC As IntPtr
Dim frmGfx, memGfx As Graphics


frmGfx = frm.CreateGraphics()
' Any earlier capture is disposed before being replaced, so only one bitmap is held at a time.
If memoryImage IsNot Nothing Then memoryImage.Dispose()
memoryImage = New Bitmap(frm.Size.Width, frm.Size.Height, frmGfx)
memGfx = Graphics.FromImage(memoryImage)

' Both device contexts must be taken before the BitBlt call. Neither Graphics may be used again
' until ReleaseHdc, which is why the releases come before the Dispose calls.
hdcWindow = frmGfx.GetHdc()
hdcMemDC = memGfx.GetHdc()

' The copy starts at the client area's top-left corner and covers the client size. The bitmap is
' sized to the whole form, so any extra area is left as created.
BitBlt(hdcMemDC, 0, 0, frm.ClientRectangle.Width, frm.ClientRectangle.Height, hdcWindow, 0, 0, &HCC0020) 'styles are int but embedded !

frmGfx.ReleaseHdc(hdcWindow)
memGfx.ReleaseHdc(hdcMemDC)
memGfx.Dispose()
frmGfx.Dispose()
End Sub


''' <summary>
''' An empty name leaves that side's previous values untouched. When no separator is found, the
''' side's DoublesSeperator keeps its old value too.
''' </summary>
Friend Sub SetPlayerNames(ByVal PlayerNameT As String, ByVal PlayerNameO As String)
	Dim i As Short

	If PlayerNameT <> "" Then
		'may have spaces either side of these chars
		PlayerT = Trim(PlayerNameT)

		'Check for doubles seperator
		i = InStr(PlayerNameT, "+")
		If i Then
			DoublesSeperatorT = "+"
		Else
			i = InStr(PlayerNameT, "&")
			If i Then DoublesSeperatorT = "&&"
		End If

		If i Then
			' A single & in label text is read as a mnemonic prefix, so it is doubled to show
			' literally. The separator above is stored doubled for the same reason.
			PlayerT = Replace(PlayerT, "&", "&&")
			PlayerT1 = Trim(Mid(PlayerNameT, 1, i - 1))
			PlayerT2 = Trim(Mid(PlayerNameT, i + 1))
		Else
			PlayerT1 = ""
			PlayerT2 = ""
		End If
	End If

	' Mirrors the T side exactly for the O team.
	If PlayerNameO <> "" Then
		PlayerO = Trim(PlayerNameO)
		'Check for doubles seperator
		i = InStr(PlayerNameO, "+")
		If i Then
			DoublesSeperatorO = "+"
		Else
			i = InStr(PlayerNameO, "&")
			If i Then DoublesSeperatorO = "&&"
		End If

		If i Then
			PlayerO = Replace(PlayerO, "&", "&&")
			PlayerO1 = Trim(Mid(PlayerNameO, 1, i - 1))
			PlayerO2 = Trim(Mid(PlayerNameO, i + 1))
		Else
			PlayerO1 = ""
			PlayerO2 = ""
		End If
	End If

End Sub


Friend Sub PromptForServer()
	' UserClicked stays False only while the controls are rearranged, and it is set back to True
	' at the end.
	UserClicked = False
	NextAction = "Select Server"
	With frmTTM
		.tmrAutoRun.Enabled = False
		.Ball.Hide()
		.lblTimeNow.Hide()
		.lblMatchDate.Hide()
		.lblStatus.Text = GetResString(NextAction)
		.lblStatus.Show()
		.lblPtsT.Hide()
		.lblPtsO.Hide()
		.tmrFlash.Enabled = True
		.radServingT.Hide()
		.radServingT2.Hide()
		.radServingO.Hide()
		.radServingO2.Hide()
		.radServingT.Checked = False
		.radServingT2.Checked = False
		.radServingO.Checked = False
		.radServingO2.Checked = False
		' Singles offers one button per side. Doubles with no points counted offers all four.
		' Later in doubles only the serving side's two buttons are shown, to choose which partner
		' serves.
		If Not Doubles Then
			.radServingT.Show()
			.radServingO.Show()
		Else
			If (PointsT + PointsO) = 0 Then
				.radServingT.Show()
				.radServingO.Show()
				.radServingT2.Show()
				.radServingO2.Show()
			Else
				If TServing Then
					.radServingT.Show()
					.radServingT2.Show()
				Else
					.radServingO.Show()
					.radServingO2.Show()
				End If
			End If
		End If
		.btnContinue.Enabled = False
		.btnPlayerT.Enabled = False
		.btnPlayerO.Enabled = False
	End With
	UserClicked = True
End Sub

Friend Sub PromptForReceiver()
	UserClicked = False
	NextAction = "Select Receiver"
	With frmTTM
		.tmrAutoRun.Enabled = False
		.lblTimeNow.Hide()
		.lblMatchDate.Hide()
		.lblStatus.Text = GetResString(NextAction)
		.lblStatus.Show()
		.lblPtsT.Hide()
		.lblPtsO.Hide()
		.tmrFlash.Enabled = True
		.radServingT.Hide()
		.radServingT2.Hide()
		.radServingO.Hide()
		.radServingO2.Hide()
		.radServingT.Checked = False
		.radServingT2.Checked = False
		.radServingO.Checked = False
		.radServingO2.Checked = False
		' The four server radio buttons are reused here, and only the non-serving side's pair is
		' shown.
		If Not TServing Then
			.radServingT.Show()
			.radServingT2.Show()
		Else
			.radServingO.Show()
			.radServingO2.Show()
		End If

		.btnContinue.Enabled = False
		.btnPlayerT.Enabled = False
		.btnPlayerO.Enabled = False
	End With
	UserClicked = True
End Sub

Friend Sub ServerSelected(ByVal SetNextAction As Boolean, Optional ByVal DoWrite As Boolean = True)
	UserClicked = False
	With frmTTM
		' With no points counted, this is the start of the match, so the start time is logged and
		' stored. When SetNextAction is False, NextAction keeps its earlier value, and that value
		' still decides the branch at the end.
		If PointsT + PointsO = 0 Then
			If DoWrite Then WriteLine("Start Time," & TimeOfDay, "")
			If DoWrite Then MatchStartTime = TimeOfDay
			If SetNextAction Then
				If Doubles Then
					NextAction = "Select Receiver"
				Else
					NextAction = "Tap Server End"
				End If
			End If
		Else
			If SetNextAction Then
				If Doubles Then
					NextAction = "Select Receiver"
				Else
					NextAction = "First Serve"
				End If
			End If
		End If

		If Not Doubles Then
			' In singles an unchecked T button means O serves. In doubles, if none is checked, the
			' serving flags are left as they were.
			If .radServingT.Checked Then
				TServing = True
				If DoWrite Then WriteLine("Server,T", "")
			Else
				TServing = False
				If DoWrite Then WriteLine("Server,O", "")
			End If
		Else
			If .radServingT.Checked Then
				TServing = True
				T1Serving = True
				If DoWrite Then WriteLine("Server,T1", "")
			ElseIf .radServingT2.Checked Then
				TServing = True
				T1Serving = False
				If DoWrite Then WriteLine("Server,T2", "")
			ElseIf .radServingO.Checked Then
				TServing = False
				O1Serving = True
				If DoWrite Then WriteLine("Server,O1", "")
			ElseIf .radServingO2.Checked Then
				TServing = False
				O1Serving = False
				If DoWrite Then WriteLine("Server,O2", "")
			End If
		End If

		PositionServeMarker()
		' TNextServer is always the opposite of the side just chosen to serve.
		TNextServer = Not TServing
		.Ball.Show()

		If NextAction <> "Select Receiver" Then
			.txtFocusHold.Focus()
			.radServingT.Visible = False
			.radServingO.Visible = False
			.radServingT2.Visible = False
			.radServingO2.Visible = False
			.lblStatus.Hide()
			.lblMatchDate.Show()
			.lblTimeNow.Show()
			.lblPtsT.Show()
			.lblPtsO.Show()
			.tmrFlash.Enabled = False
			.btnContinue.Enabled = True
			.btnPlayerT.Enabled = True
			.btnPlayerO.Enabled = True
		Else
			' In doubles the flow goes straight on to the receiver prompt, unless the auto-run
			' timer is driving it.
			If Not .tmrAutoRun.Enabled Then PromptForReceiver()
		End If
	End With
	UserClicked = True
End Sub

Friend Sub ReceiverSelected(ByVal SetNextAction As Boolean, Optional ByVal DoWrite As Boolean = True)
	UserClicked = False
	With frmTTM
		If PointsT + PointsO = 0 Then
			If SetNextAction Then
				NextAction = "Tap Server End"
			End If
		Else
			If SetNextAction Then
				NextAction = "First Serve"
			End If
		End If

		' Only the receiving side's OnRight flag changes. Checking player 1 puts player 1 on the
		' right, and checking player 2 sets it False.
		If .radServingT.Checked Then
			T1OnRight = True
			If DoWrite Then WriteLine("Receiver,T1,", "")
		ElseIf .radServingT2.Checked Then
			T1OnRight = False
			If DoWrite Then WriteLine("Receiver,T2,", "")
		ElseIf .radServingO.Checked Then
			O1OnRight = True
			If DoWrite Then WriteLine("Receiver,O1,", "")
		ElseIf .radServingO2.Checked Then
			O1OnRight = False
			If DoWrite Then WriteLine("Receiver,O2,", "")
		End If

		.txtFocusHold.Focus()
		.radServingT.Visible = False
		.radServingO.Visible = False
		.radServingT2.Visible = False
		.radServingO2.Visible = False
		.lblStatus.Hide()
		.lblMatchDate.Show()
		.lblTimeNow.Show()
		.lblPtsT.Show()
		.lblPtsO.Show()
		.tmrFlash.Enabled = False
		.btnContinue.Enabled = True
		.btnPlayerT.Enabled = True
		.btnPlayerO.Enabled = True
	End With
	UserClicked = True
End Sub

Friend Function Tracking(ByVal Player As String, ByVal ShotType As String) As String
	' Only the first comma field of the setting is used. The two named presets are expanded into
	' the eight-slot form before splitting on ";".
	sa = Split(ReadSetting("Tracking", ""), ",")
	If sa(0) = "Serves&Returns&KeyShots" Then sa(0) = "Manual;Manual;Auto;Auto;Off;Off;Manual;Manual"
	If sa(0) = "Serves&KeyShots" Then sa(0) = "Manual;Manual;Off;Off;Off;Off;Manual;Manual"
	sa = Split(sa(0), ";")
	' Slots come in T,O pairs in the order Serves, Returns, RallyShots, KeyShots. An unknown shot
	' type or a player other than T or O returns an empty string.
	Select Case ShotType
		Case "Serves"
			If Player = "T" Then
				Return sa(0)
			ElseIf Player = "O" Then
				Return sa(1)
			End If
		Case "Returns"
			If Player = "T" Then
				Return sa(2)
			ElseIf Player = "O" Then
				Return sa(3)
			End If
		Case "RallyShots"
			If Player = "T" Then
				Return sa(4)
			ElseIf Player = "O" Then
				Return sa(5)
			End If
		Case "KeyShots"
			If Player = "T" Then
				Return sa(6)
			ElseIf Player = "O" Then
				Return sa(7)
			End If
	End Select
	Return ""
End Function


Friend Sub SetGameToTieBreak(ByVal TieBreakPoints As Short, Optional ByVal DoWrite As Boolean = True)
	PointsPerTieBreak = TieBreakPoints
	TieBreak = True
	' The labels restart at "0" because tie-break scores are read numerically with Val in
	' CountKeyPoint.
	frmTTM.lblPtsT.Text = "0"
	frmTTM.lblPtsO.Text = "0"
	SetDeuceCourt()
	' Str puts a leading space before a positive number, so the logged field reads like " 7".
	If DoWrite Then WriteLine("Format Change,Set Game to Tie-Break," & Str(TieBreakPoints), "")
End Sub


Friend Function ConvertNumberForText(ByVal Num As String) As String
	' The 11, 12 and 13 endings are tested before 1, 2 and 3, so 111 gives "111th" while 21 gives
	' "21st".
	If Num.EndsWith("11") Then
		ConvertNumberForText = Num & GetResString("th")
	ElseIf Num.EndsWith("12") Then
		ConvertNumberForText = Num & GetResString("th")
	ElseIf Num.EndsWith("13") Then
		ConvertNumberForText = Num & GetResString("th")
	ElseIf Num.EndsWith("1") Then
		ConvertNumberForText = Num & GetResString("st")
	ElseIf Num.EndsWith("2") Then
		ConvertNumberForText = Num & GetResString("nd")
	ElseIf Num.EndsWith("3") Then
		ConvertNumberForText = Num & GetResString("rd")
	Else
		ConvertNumberForText = Num & GetResString("th")
	End If
End Function

''' <summary>
''' The labels are read as the current score, so the same call with Undo True reverses the counters
''' it bumped. Commentary is only added when Undo is False.
''' </summary>
Friend Sub CountKeyPoint(ByVal Undo As Boolean)
	Dim i As Short
	Dim gn As Short

	' gn indexes the game being played in the set, and games counted as missed are included.
	gn = GamesT + GamesO + MissedUnknownGamesInSet
	i = 1

	With frmTTM
		If .lblPtsT.Text = "40" And .lblPtsO.Text = "40" Then
			If Not Undo Then
				' Commentary starts only from the fourth deuce of a game.
				DeucesInGame(gn) += 1
				If DeucesInGame(gn) > 3 Then AddToCommentary(PlayerT, "Deuce", DeucesInGame(gn))
			Else
				DeucesInGame(gn) -= 1
			End If
		End If

		'Detect game or set points for Team T
		If ((Not TieBreak) And .lblPtsT.Text = "40" And (.lblPtsO.Text = "" Or .lblPtsO.Text = "15" Or .lblPtsO.Text = "30" Or SuddenDeathDeuce)) Or
				((Not TieBreak) And .lblPtsT.Text = "A") Or
				(TieBreak And (Val(.lblPtsT.Text) + 1 >= PointsPerTieBreak And
				Val(.lblPtsT.Text) + 1 - Val(.lblPtsO.Text)) >= 2) Then
			' i is the number of chances in a row: 40-0 gives 3, 40-15 gives 2, and any other case
			' gives 1. In a tie-break it is the lead, e.g. 6-3 gives 3.
			If (Not TieBreak) And .lblPtsT.Text = "40" And .lblPtsO.Text = "" Then i = 3
			If (Not TieBreak) And .lblPtsT.Text = "40" And .lblPtsO.Text = "15" Then i = 2
			If TieBreak Then i = Val(.lblPtsT.Text) - Val(.lblPtsO.Text)

			If Undo Then
				GamePointsInGameT(gn) -= 1
			Else
				GamePointsInGameT(gn) += 1
			End If

			' Set point means winning this game would reach GamesPerSet with a two-game lead, or
			' GamesPerSet is below 2. E.g. with 6 per set and 5-4, we get 6 ≥ 6 and 6-4 = 2.
			If TieBreak Or (GamesWonThisSetT + 1 >= GamesPerSet And (GamesPerSet < 2 Or Math.Abs(GamesWonThisSetT + 1 - GamesWonThisSetO) >= 2)) Then
				If Undo Then
					SetPointsInSetT(SetsT + SetsO) -= 1
				Else
					SetPointsInSetT(SetsT + SetsO) += 1
				End If

				' (SetsPerMatch + 1) / 2 is the number of sets needed to win, e.g. 2 in best of 3,
				' so the point is a match point when one more set wins it.
				If SetsT + 1 = (SetsPerMatch + 1) / 2 Then
					If Not Undo Then
						MatchPointsT += 1
						If MatchPointsT = 1 Then
							AddToCommentary(PlayerT, "FirstMatchPoint", i)
						Else
							AddToCommentary(PlayerT, "MatchPoint", MatchPointsT)
						End If
					Else
						MatchPointsT -= 1
					End If
				Else
					' Set points that are not match points only add commentary, so undo has
					' nothing further to reverse here.
					If Not Undo Then
						If SetPointsInSetT(SetsT + SetsO) = 1 Then
							AddToCommentary(PlayerT, "FirstSetPoint", i)
						Else
							AddToCommentary(PlayerT, "SetPoint", SetPointsInSetT(SetsT + SetsO))
						End If
					End If
				End If
			End If
		End If

		'Detect game or set points for Team O
		If ((Not TieBreak) And .lblPtsO.Text = "40" And (.lblPtsT.Text = "" Or .lblPtsT.Text = "15" Or .lblPtsT.Text = "30" Or SuddenDeathDeuce)) Or
				((Not TieBreak) And .lblPtsO.Text = "A") Or
				(TieBreak And (Val(.lblPtsO.Text) + 1 >= PointsPerTieBreak And
				Val(.lblPtsO.Text) + 1 - Val(.lblPtsT.Text)) >= 2) Then
			' Same rules as the T block, with the labels swapped.
			If (Not TieBreak) And .lblPtsO.Text = "40" And .lblPtsT.Text = "" Then i = 3
			If (Not TieBreak) And .lblPtsO.Text = "40" And .lblPtsT.Text = "15" Then i = 2
			If TieBreak Then i = Val(.lblPtsO.Text) - Val(.lblPtsT.Text)

			If Undo Then
				GamePointsInGameO(gn) -= 1
			Else
				GamePointsInGameO(gn) += 1
			End If

			If TieBreak Or (GamesWonThisSetO + 1 >= GamesPerSet And (GamesPerSet < 2 Or Math.Abs(GamesWonThisSetO + 1 - GamesWonThisSetT) >= 2)) Then
				If Undo Then
					SetPointsInSetO(SetsT + SetsO) -= 1
				Else
					SetPointsInSetO(SetsT + SetsO) += 1
				End If

				' Match points for O use the same count of sets needed as for T.
				If SetsO + 1 = (SetsPerMatch + 1) / 2 Then
					If Not Undo Then
						MatchPointsO += 1
						If MatchPointsO = 1 Then
							AddToCommentary(PlayerO, "FirstMatchPoint", i)
						Else
							AddToCommentary(PlayerO, "MatchPoint", MatchPointsO)
						End If
					Else
						MatchPointsO -= 1
					End If
				Else
					If Not Undo Then
						If SetPointsInSetO(SetsT + SetsO) = 1 Then
							AddToCommentary(PlayerO, "FirstSetPoint", i)
						Else
							AddToCommentary(PlayerO, "SetPoint", SetPointsInSetO(SetsT + SetsO))
						End If
					End If
				End If
			End If
		End If
	End With
End Sub
End Module
