' Records serve outcomes as comma-separated shot lines, keeps the ball and racket images inside
' the drawn court, builds the outcome popup menus from saved tracking settings, and routes mouse
' presses. The mouse handlers set ClickLocation, clear ClickOutcome and set TapAndHold, then hand
' over to ProcessClick or imgServer_Click. Once an outcome is chosen, ProcessServe writes the
' record, updates counts and score, sets NextAction and calls PrepareNextAction. ClickInProgress
' is shared by all of them: while it is True every mouse press is ignored. Loading sets it, copies
' menu state from frmTTM, and calls LoadSettingValues, which clears it at the end.
Partial Public Class frmGraphical
	Inherits Form

#Region "Serve"
	''' <summary>
	''' The record holds "Shot", the server code, "Serve", NextAction, strike x,y, outcome, click
	''' x,y, the receiver (doubles only) and the time. Each coordinate has the court offset co
	''' removed and is divided by cs and then by cw or ch, rounded to two places. For example X=150,
	''' co=50, cs=1 and cw=200 gives 0.5. Decimal commas become "." so they cannot split a field.
	''' </summary>
	Private Sub ProcessServe()
		Dim a As String
		' An empty outcome means nothing has been chosen yet, so only the status label is shown
		' and nothing is written.
		If ClickOutcome = "" Then
			lblStatus.Show()
			Exit Sub
		End If
		InitialiseCommentary()
		s = "Shot,"
		If Doubles = False Then
			If TServing = True Then
				s = s & "T,Serve,"
				CountServe("T", ClickOutcome, False)
			Else
				s = s & "O,Serve,"
				CountServe("O", ClickOutcome, False)
			End If
		Else
			' Doubles records which partner served (T1/T2/O1/O2), but CountServe still receives
			' only the team letter.
			If TServing And T1Serving Then
				s = s & "T1,Serve,"
				CountServe("T", ClickOutcome, False)
			ElseIf TServing And Not T1Serving Then
				s = s & "T2,Serve,"
				CountServe("T", ClickOutcome, False)
			ElseIf (Not TServing) And O1Serving Then
				s = s & "O1,Serve,"
				CountServe("O", ClickOutcome, False)
			Else
				s = s & "O2,Serve,"
				CountServe("O", ClickOutcome, False)
			End If
		End If
		s = s & NextAction & ","
		' Both locations are read between SwitchClickXY(-90) and SwitchClickXY(90); any new
		' coordinate read belongs inside this pair.
		SwitchClickXY(-90)
		s = s & Math.Round((StrikeLocation.X - co) / cs / cw, 2).ToString().Replace(DecimalSeparator, ".") & "," & Math.Round(StrikeLocation.Y / cs / ch, 2).ToString().Replace(DecimalSeparator, ".") & ","
		s = s & ClickOutcome & ","
		s = s & Math.Round((ClickLocation.X - co) / cs / cw, 2).ToString().Replace(DecimalSeparator, ".") & "," & Math.Round(ClickLocation.Y / cs / ch, 2).ToString().Replace(DecimalSeparator, ".")
		SwitchClickXY(90)
		' Singles adds an empty receiver field, so the time stays in the same column as in
		' doubles.
		If Doubles Then s = s & "," & DetermineReceiver() Else s = s & ","
		s = s & "," & TimeOfDay
		WriteLine(s, "")
		Select Case ClickOutcome
			' An ace adds commentary for both players from the frmTTM ace labels and gives the
			' point to the server. If ShowScore returns True, the form closes before
			' PrepareNextAction.
			Case "Ace"
				AddToCommentary(PlayerT, "Ace", Val(frmTTM.lblAcesT.Text))
				AddToCommentary(PlayerO, "Ace", Val(frmTTM.lblAcesO.Text))
				If TServing Then a = "T" Else a = "O"
				PointOver(a, True, False)
				ShowCommentary()
				If ShowScore() Then
					Me.Close()
					Exit Sub
				End If
				PrepareNextAction()
			Case "Serve Winner"
				If TServing Then a = "T" Else a = "O"
				PointOver(a, True, False)
				ShowCommentary()
				If ShowScore() Then
					Me.Close()
					Exit Sub
				End If
				PrepareNextAction()
			Case "In"
				' Needs at least four ";" fields in the first comma field of Tracking, or indexing
				' fails. LoadSettingValues rewrites the two older values into eight fields.
				sa = Split(ReadSetting("Tracking", ""), ",")
				sa = Split(sa(0), ";")
				' sa(2) applies when O serves and sa(3) when T serves. When it is "Auto", the
				' return racket is placed and the next step asks for the return outcome instead of
				' a shot position.
				If (sa(2) = "Auto" And Not TServing) Or (sa(3) = "Auto" And TServing) Then
					PositionReturnRacket()
					If NextAction = "First Serve" Then
						NextAction = "Return Outcome"
					ElseIf NextAction = "Second Serve" Then
						NextAction = "Return Outcome "
					Else
						NextAction = "Shot Position and Type"
					End If
				Else
					NextAction = "Shot Position and Type"
				End If
				PrepareNextAction()
			' NextAction is left unchanged, so the same serve is taken again.
			Case "Let"
				PrepareNextAction()
			Case Else 'fault
				' A first-serve fault only moves on to the second serve; no score change and no
				' commentary.
				If NextAction = "First Serve" Then
					NextAction = "Second Serve"
					PrepareNextAction()
					Exit Sub
				End If
				' A fault on any other serve counts as a double fault, and the point goes to the
				' receiving side.
				AddToCommentary(PlayerT, "DoubleFault", Val(frmTTM.lblDoubleFaultsT.Text))
				AddToCommentary(PlayerO, "DoubleFault", Val(frmTTM.lblDoubleFaultsO.Text))
				If TServing Then
					a = "O"
					PointOver(a, True, False)
				Else
					a = "T"
					PointOver(a, True, False)
				End If
				ShowCommentary()
				If ShowScore() Then
					Me.Close()
					Exit Sub
				End If
				PrepareNextAction()
		End Select
	End Sub
#End Region
#Region "Nudge"
	''' <summary>
	''' In landscape the axes are swapped, so X is checked against CourtHeight and Y against
	''' CourtWidth. For example, BallSize 10, CourtHeight 400 and X=398 gives 398+5+1=404&gt;400, so
	''' X becomes 394.
	''' </summary>
	Private Sub NudgeBallForLandscape()
		If Not Portrait Then
			If ClickLocation.X + Int(BallSize / 2) + 1 > CourtHeight Then ClickLocation.X = CourtHeight - Int(BallSize / 2) - 1
			If ClickLocation.Y + Int(BallSize / 2) + 1 > CourtWidth Then ClickLocation.Y = CourtWidth - Int(BallSize / 2) - 1
		End If
	End Sub
	''' <summary>
	''' Clamps the across-court coordinate into co..co+CourtWidth, waits 100, then centres the ball
	''' on the point. When co is 0 it returns without moving the ball.
	''' </summary>
	Private Sub NudgeBallForOffset()
		If co = 0 Then Exit Sub
		If Portrait Then
			If ClickLocation.X - co < 0 Then
				ClickLocation.X = co
			ElseIf ClickLocation.X - co > CourtWidth Then
				ClickLocation.X = CourtWidth + co
			End If
		Else
			If ClickLocation.Y - co < 0 Then
				ClickLocation.Y = co
			ElseIf ClickLocation.Y - co > CourtWidth Then
				ClickLocation.Y = CourtWidth + co
			End If
		End If
		Pause(100)
		Ball.Location = New Point(ClickLocation.X - Int(BallSize / 2), ClickLocation.Y - Int(BallSize / 2))
	End Sub
	''' <summary>
	''' Puts the along-court coordinate on the court's midline, where a netted ball is drawn.
	''' </summary>
	Private Sub NudgeBallForNetted()
		If Portrait Then
			ClickLocation.Y = CourtHeight / 2
		Else
			ClickLocation.X = CourtHeight / 2
		End If
		Ball.Location = New Point(ClickLocation.X - Int(BallSize / 2), ClickLocation.Y - Int(BallSize / 2))
	End Sub
	''' <summary>
	''' Same edge check as the ball version, using the racket size. Note that the racket is placed
	''' at the point itself, not centred on it.
	''' </summary>
	Private Sub NudgeRacketForLandscape()
		If Not Portrait Then
			If ClickLocation.X + Int(imgServer.Width / 2) + 1 > CourtHeight Then ClickLocation.X = CourtHeight - Int(imgServer.Width / 2) - 1
			If ClickLocation.Y + Int(imgServer.Height / 2) + 1 > CourtWidth Then ClickLocation.Y = CourtWidth - Int(imgServer.Height / 2) - 1
			imgServer.Location = New Point(ClickLocation.X, ClickLocation.Y)
		End If
	End Sub
	''' <summary>
	''' Keeps the racket at least d=2*cs from every court edge. For example, cs=5 and
	''' CourtHeight=600 turn Y=595 into 590, and Y=3 into 10.
	''' </summary>
	Private Sub NudgeRacketForCourtSize()
		Dim d As Single = 2 * cs
		If Portrait Then
			If ClickLocation.Y > CourtHeight - d Then ClickLocation.Y = CourtHeight - d
			If ClickLocation.Y < d Then ClickLocation.Y = d
			If ClickLocation.X - co < d Then
				ClickLocation.X = co + d
			ElseIf ClickLocation.X - co > CourtWidth - d Then
				ClickLocation.X = CourtWidth + co - d
			End If
			imgServer.Location = New Point(ClickLocation.X - Int(imgServer.Width / 2), ClickLocation.Y - Int(imgServer.Width / 2))
		Else
			If ClickLocation.X > CourtHeight - d Then ClickLocation.X = CourtHeight - d
			If ClickLocation.X < d Then ClickLocation.X = d
			If ClickLocation.Y - co < d Then
				ClickLocation.Y = co + d
			ElseIf ClickLocation.Y - co > CourtWidth - d Then
				ClickLocation.Y = CourtWidth + co - d
			End If
			imgServer.Location = New Point(ClickLocation.X - Int(imgServer.Height / 2), ClickLocation.Y - Int(imgServer.Height / 2))
		End If
	End Sub
	''' <summary>
	''' Same clamp as NudgeBallForOffset, applied to the racket and without the pause.
	''' </summary>
	Private Sub NudgeRacketForOffset()
		If co = 0 Then Exit Sub
		If Portrait Then
			If ClickLocation.X - co < 0 Then
				ClickLocation.X = co
			ElseIf ClickLocation.X - co > CourtWidth Then
				ClickLocation.X = CourtWidth + co
			End If
			imgServer.Location = New Point(ClickLocation.X - Int(imgServer.Width / 2), ClickLocation.Y - Int(imgServer.Width / 2))
		Else
			If ClickLocation.Y - co < 0 Then
				ClickLocation.Y = co
			ElseIf ClickLocation.Y - co > CourtWidth Then
				ClickLocation.Y = CourtWidth + co
			End If
			imgServer.Location = New Point(ClickLocation.X - Int(imgServer.Height / 2), ClickLocation.Y - Int(imgServer.Height / 2))
		End If
	End Sub
#End Region
#Region "Load"
	''' <summary>
	''' ClickInProgress stays True until the end, so mouse presses are ignored while the menus are
	''' rebuilt.
	''' </summary>
	Friend Sub LoadSettingValues()
		ClickInProgress = True
		btnOptions.Hide()
		lblStatus.Text = ""
		sa = Split(ReadSetting("Tracking", ""), ",")
		' Older named Tracking values are replaced by their eight-field equivalent and saved, so
		' later code can index sa(2) and sa(3).
		If sa(0) = "Serves&Returns&KeyShots" Then
			sa(0) = "Manual;Manual;Auto;Auto;Off;Off;Manual;Manual"
			UpdateSetting("Tracking", sa(0), "", False)
		End If
		If sa(0) = "Serves&KeyShots" Then
			sa(0) = "Manual;Manual;Off;Off;Off;Off;Manual;Manual"
			UpdateSetting("Tracking", sa(0), "", False)
		End If
		sa = Split(ReadSetting("Auto Tap Delay", ""), ",")
		sa = Split(sa(0), ";")
		' The "." is removed and the result multiplied by 100, so "1.5" becomes 15 and then 1500.
		AutoTapDelay = Val(Replace(sa(0), ".", "")) * 100
		AutoTapServesAndReturns = True
		AutoTapKeyShotOutcome = True
		AutoTapHold = True
		' If the setting has fewer fields, the exception is swallowed and the remaining flags keep
		' their True defaults.
		Try
			If sa(1) = "Fix" Then AutoTapServesAndReturns = False
			If sa(2) = "Fix" Then AutoTapKeyShotOutcome = False
			If sa(3) = "Fix" Then AutoTapHold = False
		Catch
		End Try
		sa = Split(ReadSetting("Tracking Shot Menus", ""), ",")
		' InStr returns a position, and any position above zero counts as True.
		If InStr(sa(0), "ShotType") Then TrackShotTypes = True Else TrackShotTypes = False

		' Each menu is cleared before being rebuilt, so repeated calls do not duplicate items.
		' Optional items appear only when named in the setting, and Cancel is always added last.
		cxmServeIn.MenuItems.Clear()
		cxmServeIn.MenuItems.Add(mnuServeIn)
		If InStr(sa(0), "ServeWinner") Then cxmServeIn.MenuItems.Add(mnuServeWinner)
		cxmServeIn.MenuItems.Add(mnuServeAce)
		If InStr(sa(0), "ServeLet") Then cxmServeIn.MenuItems.Add(mnuServeLet)
		cxmServeIn.MenuItems.Add(mnuServeCancel)

		cxmServeOut.MenuItems.Clear()
		cxmServeOut.MenuItems.Add(mnuServeOut)
		If InStr(sa(0), "OutOffNet") Then cxmServeOut.MenuItems.Add(mnuServeOutOffNet)
		cxmServeOut.MenuItems.Add(mnuServeOutCancel)

		cxmServeNet.MenuItems.Clear()
		cxmServeNet.MenuItems.Add(mnuServeNetted)
		cxmServeNet.MenuItems.Add(mnuServeNetCancel)

		cxmReturnIn.MenuItems.Clear()
		cxmReturnIn.MenuItems.Add(mnuReturnIn)
		If InStr(sa(0), "Volleyed") Then cxmReturnIn.MenuItems.Add(mnuReturnVolleyed)
		cxmReturnIn.MenuItems.Add(mnuReturnWinner)
		If InStr(sa(0), "ForcingError") Then cxmReturnIn.MenuItems.Add(mnuReturnForcingError)
		If InStr(sa(0), "Passing") Then cxmReturnIn.MenuItems.Add(mnuReturnPassingShot)
		cxmReturnIn.MenuItems.Add(mnuReturnNetCord)
		If InStr(sa(0), "InOffNet") Then cxmReturnIn.MenuItems.Add(mnuReturnInOffNet)
		cxmReturnIn.MenuItems.Add(mnuReturnCancel)

		cxmPointWon.MenuItems.Clear()
		cxmPointWon.MenuItems.Add(mnuWonWinner)
		If InStr(sa(0), "ForcingError") Then cxmPointWon.MenuItems.Add(mnuWonForcingError)
		If InStr(sa(0), "Passing") Then cxmPointWon.MenuItems.Add(mnuWonPassingShot)
		cxmPointWon.MenuItems.Add(mnuWonNetCord)
		If InStr(sa(0), "PutAway") Then cxmPointWon.MenuItems.Add(mnuPutAway)
		cxmPointWon.MenuItems.Add(mnuWonCancel)

		cxmPointNet.MenuItems.Clear()
		cxmPointNet.MenuItems.Add(mnuNet)
		If InStr(sa(0), "Passing") Then cxmPointNet.MenuItems.Add(mnuNetPass)
		If InStr(sa(0), "Pressing") Then cxmPointNet.MenuItems.Add(mnuNetPressing)
		cxmPointNet.MenuItems.Add(mnuNetCancel)

		cxmPointOut.MenuItems.Clear()
		cxmPointOut.MenuItems.Add(mnuOut)
		If InStr(sa(0), "Passing") Then cxmPointOut.MenuItems.Add(mnuOutPass)
		If InStr(sa(0), "Pressing") Then cxmPointOut.MenuItems.Add(mnuOutPressing)
		If InStr(sa(0), "OutOffNet") Then cxmPointOut.MenuItems.Add(mnuOutOffNet)
		cxmPointOut.MenuItems.Add(mnuOutCancel)

		LoadSettingCombo(comComment, "Comment")
		LoadSettingCombo(comCustomStat, "Custom Stat")
		mnuZoomSmall.Checked = False
		mnuZoomMedium.Checked = False
		mnuZoomLarge.Checked = False
		mnuZoomFullScreen.Checked = False
		' Copies frmTTM's zoom choice, with Medium as the default when none of the others is
		' checked.
		If frmTTM.mnuZoomSmall.Checked Then
			mnuZoomSmall.Checked = True
		ElseIf frmTTM.mnuZoomLarge.Checked Then
			mnuZoomLarge.Checked = True
		ElseIf frmTTM.mnuZoomFullScreen.Checked Then
			mnuZoomFullScreen.Checked = True
		Else
			mnuZoomMedium.Checked = True
		End If

		If mnuZoomFullScreen.Checked Then SetZoom("Full Screen", Me)
		' The ball size must be known before orientation layout and PrepareNextAction position
		' anything.
		GetBallSize()
		Ball.Width = BallSize
		Ball.Height = BallSize
		If Portrait Then SetPortrait() Else SetLandscape()
		PrepareNextAction()
		Arrow(Nothing)
		ClickInProgress = False
	End Sub
#End Region

	Private Sub frmGraphical_Activated(sender As Object, e As EventArgs) Handles Me.Activated
	End Sub

	''' <summary>
	''' ClickInProgress is cleared by LoadSettingValues at its end, not here.
	''' </summary>
	Private Sub frmGraphical_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		ClickInProgress = True
		DetectOrientationChange = False
		lblStatus.Hide()
		btnOptions.Hide()
		imgServer.Hide()
		mnuBW.Checked = frmTTM.mnuBW.Checked
		mnuMissedT.Text = frmTTM.mnuMissedT.Text
		mnuMissedO.Text = frmTTM.mnuMissedO.Text
		mnuMissedNotKnown.Text = frmTTM.mnuMissedNotKnown.Text
		mnuMissedGameT.Text = frmTTM.mnuMissedGameT.Text
		mnuMissedGameO.Text = frmTTM.mnuMissedGameO.Text
		mnuMissedGameNotKnown.Text = frmTTM.mnuMissedGameNotKnown.Text
		mnuAddCommentT.Text = frmTTM.mnuAddCommentT.Text
		mnuAddCommentO.Text = frmTTM.mnuAddCommentO.Text
		' All four Switch items are removed and then re-added, so the order is always: the singles
		' or doubles server item, then serve court, then ends.
		mnuSwitch.MenuItems.Remove(mnuSwitchServer)
		mnuSwitch.MenuItems.Remove(mnuChangeServer)
		mnuSwitch.MenuItems.Remove(mnuChangeServeCourt)
		mnuSwitch.MenuItems.Remove(mnuChangeEnds)
		If Not Doubles Then
			mnuSwitch.MenuItems.Add(mnuSwitchServer)
			mnuAddCommentT.Text = GetResString("to") & " " & PlayerT
			mnuAddCommentO.Text = GetResString("to") & " " & PlayerO
		Else
			mnuSwitch.MenuItems.Add(mnuChangeServer)
			mnuT1Serving.Text = PlayerT1
			mnuT2Serving.Text = PlayerT2
			mnuO1Serving.Text = PlayerO1
			mnuO2Serving.Text = PlayerO2
			mnuAddCommentTD.Text = GetResString("to") & " " & PlayerT
			mnuAddCommentOD.Text = GetResString("to") & " " & PlayerO
			mnuAddCommentT1.Text = GetResString("to") & " " & PlayerT1
			mnuAddCommentT2.Text = GetResString("to") & " " & PlayerT2
			mnuAddCommentO1.Text = GetResString("to") & " " & PlayerO1
			mnuAddCommentO2.Text = GetResString("to") & " " & PlayerO2
		End If
		mnuSwitch.MenuItems.Add(mnuChangeServeCourt)
		mnuSwitch.MenuItems.Add(mnuChangeEnds)
		' The colour menu handlers are called directly with the load event's sender and arguments,
		' to apply the saved colours.
		If LabelColour.Equals(Color.White) Then
			mnuTextWhite_Click(sender, e)
		Else
			mnuTextBlack_Click(sender, e)
		End If
		If LineColour.Equals(Color.White) Then
			mnuLineWhite_Click(sender, e)
		Else
			mnuLineBlack_Click(sender, e)
		End If
		LoadSettingValues()
	End Sub

#Region "Mouse"
	Private Sub frmGraphical_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
		If ClickInProgress Then
			Exit Sub
		Else
			ClickLocation = New Point(e.X, e.Y)
			ClickOutcome = ""
			' Any button other than the left one is treated as a tap-and-hold.
			If e.Button = MouseButtons.Left Then TapAndHold = False Else TapAndHold = True
			Call ProcessClick(sender, e)
		End If
	End Sub

	Private Sub imgServer_MouseDown(sender As Object, e As MouseEventArgs) Handles imgServer.MouseDown
		If ClickInProgress Then
			Exit Sub
		Else
			' Mouse coordinates are relative to the control, so its position is added to turn them
			' into form coordinates, as ProcessClick and the nudge routines expect.
			ClickLocation = New Point(e.X + imgServer.Left, e.Y + imgServer.Top)
			ClickOutcome = ""
			If e.Button = MouseButtons.Left Then TapAndHold = False Else TapAndHold = True
			Call imgServer_Click(sender, e)
		End If
	End Sub

	Private Sub lblStatus_MouseDown(sender As Object, e As MouseEventArgs) Handles lblStatus.MouseDown
		If ClickInProgress Then
			Exit Sub
		Else
			' Presses on the status label are converted to form coordinates and handled exactly
			' like a press on the court.
			ClickLocation = New Point(e.X + lblStatus.Left, e.Y + lblStatus.Top)
			ClickOutcome = ""
			If e.Button = MouseButtons.Left Then TapAndHold = False Else TapAndHold = True
			Call ProcessClick(sender, e)
		End If
	End Sub

#End Region

End Class
