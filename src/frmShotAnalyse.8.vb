Partial Public Class frmShotAnalyse
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Counts the shots that pass the set, game score and player filters, reading the match file
	''' as DrawShots does, and writes each count into the label beside its box in pnlFilter (the
	''' label is named as the box with "lbl" for "chk"). Runs only when CountNeeded is True.
	''' </summary>
	Private Sub CountShots()
		If CountNeeded = False Then Exit Sub
		Dim ScoreGame As String = ""
		Dim SetNumber As Short = 1
		Dim Server1 As Boolean
		Dim PointCounter As Short = 0
		Dim Key As String
		Dim ctl As Control
		For Each ctl In pnlFilter.Controls
			If ctl.Name.StartsWith("chk") AndAlso pnlFilter.Controls.ContainsKey("lbl" & ctl.Name.Substring(3)) Then pnlFilter.Controls("lbl" & ctl.Name.Substring(3)).Text = "0"
		Next ctl

		fr = System.IO.File.OpenText(MatchFileName)
		Do While fr.Peek <> -1
			s = fr.ReadLine()
			sa = Split(s, ",")
			Select Case sa(0)
				Case "Shot"
					If sa(2) = "Serve" Or (sa(2) = "Missed" And InStr(sa(3), "Return") = 0) Then
						Server1 = sa(1).StartsWith("T")
					End If
					If Not ((chkSet1.Checked And SetNumber = 1) Or (chkSet2.Checked And SetNumber = 2) Or (chkSet3.Checked And SetNumber = 3) Or (chkSet4.Checked And SetNumber = 4) Or (chkSet5.Checked And SetNumber = 5)) Then Continue Do
					If Not (comGameScoreFilter.Text = strAny And chkUp.Checked = True And chkDown.Checked = True) AndAlso Not InGameScoreFilter(ScoreGame, sa(1).StartsWith("T"), Server1) Then Continue Do
					If Not ((Doubles = False And sa(1) = "T" And chkPlayerT.Checked = True) Or (sa(1) = "O" And chkPlayerO.Checked = True) Or ((Doubles = True And sa(1) = "T1" And chkPlayerT1.Checked = True) Or (sa(1) = "T2" And chkPlayerT2.Checked = True Or sa(1) = "O1" And chkPlayerO1.Checked = True) Or (sa(1) = "O2" And chkPlayerO2.Checked = True))) Then Continue Do
					' ServeFromDeuceCourt reads the start point scaled to the court, as in DrawShots.
					If sa(4) <> "" Then sa(4) = (CDbl(sa(4).Replace(".", DecimalSeparator)) * cs * cw) + co
					If sa(5) <> "" Then sa(5) = CDbl(sa(5).Replace(".", DecimalSeparator)) * cs * ch
					' Serves and returns by first/second and court, e.g. lblSecondReturnAd. Strokes by
					' side and type with Overhead as Smash and Other as Half Volley, e.g. lblBHDropShot.
					Select Case sa(2)
						Case "Serve", "Return", "ReturnForehand", "ReturnBackhand"
							Key = "lbl" & sa(3).Replace(" ", "") & If(ServeFromDeuceCourt(), "Du", "Ad")
						Case "Forehand", "Backhand"
							Key = "lbl" & sa(2).Substring(0, 1) & "H" & sa(3).Replace("Overhead", "Smash").Replace("Other", "Half Volley").Replace(" ", "")
						Case Else
							Continue Do
					End Select
					If pnlFilter.Controls.ContainsKey(Key) Then pnlFilter.Controls(Key).Text = Val(pnlFilter.Controls(Key).Text) + 1
				Case "Point"
					If PointLimit <> 0 And PointCounter >= PointLimit And DemoMatch = False Then Exit Do
					PointCounter = PointCounter + 1
					If Server1 = True Then
						ScoreGame = sa(2) & "-" & sa(3)
					Else
						ScoreGame = sa(3) & "-" & sa(2)
					End If
				Case "Set"
					SetNumber = Val(sa(2)) + Val(sa(3)) + 1
				Case "Server"
					ScoreGame = "-"
			End Select
		Loop
		fr.Close()
		CountNeeded = False
	End Sub

End Class
