' Paints the filtered shots of one match file onto the court picture and can overlay counts or
' percentages of where serves and shots ended. DrawShots reads the file line by line. Server,
' Point and Set records update the running server, the game score text and the set number. Each
' Shot record must pass the set, score, player, shot-type, result and court-end filters before its
' line and ball are drawn, using the form's shared pen, point, rectangle and court-geometry
' fields. Passing shots are also tallied in local counters, which become text labels only after
' the whole file has been read. With DoTwoPasses set, the call with FirstPass True draws lines and
' "In" balls, and the call with FirstPass False draws the other ball markers and all labels.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmShotAnalyse
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Rebuilds everything from the match file on each call, so nothing drawn depends on an earlier
	''' call. g is the target surface, and FirstPass chooses which layer of the picture this call
	''' paints.
	''' </summary>
	Private Sub DrawShots(ByVal g As Graphics, ByVal FirstPass As Boolean)
		
		' Six families of tallies are kept, and each family is summed into its own percentage
		' total. The first uses ServeCDFH2, ServeCDF3, ServeCDBH, ServeCDVolley, ServeCDF and
		' ServeCDF2. The second uses ServeCDVolley2, ServeCCFH, ServeCCBH, ServeCCTotal, ServeCDBA
		' and ServeCDBA2. The Ad names form the same two families for the other court. All are
		' locals that start at zero on every call.
		Dim ServeCDFH2, ServeCDF3, ServeCDBH, ServeCDVolley, ServeCDF, ServeCDF2 As Short
		Dim ServeCDVolley2, ServeCCFH, ServeCCBH, ServeCCTotal, ServeCDBA, ServeCDBA2 As Short
		Dim ServeAdFH2, ServeAdF3, ServeAdBH, ServeAdVolley, ServeAdF, ServeAdF2 As Short
		Dim ServeAdVolley2, ServeAFFH, ServeAFBH, ServeAFTotal, ServeAdBA, ServeAdBA2 As Short
		' Rally-shot tallies in two families. The ShotAF names are for shots drawn toward the far
		' baseline, and the ShotCD names are for shots kept at their original end that started in
		' the top half.
		Dim ShotAFVolley2, ShotAFLob, ShotAFFH, ShotAFBH, ShotAFTotal As Short
		Dim ShotCDVolley2, ShotCDFH, ShotCDBH, ShotCDTotal, ShotCDBA As Short
		' Score text, in server-first order, taken from the latest Point record. It becomes "-"
		' after a Server record whenever score filtering is active and stays empty before any
		' point. It is the value passed to InGameScoreFilter.
		Dim ScoreGame As String
		' Compared against the five set checkboxes. A value above 5 matches none of them, so every
		' shot in such a set is rejected.
		Dim SetNumber As Short
		' True when the latest serve came from a player whose code starts with "T". It decides the
		' order of the two scores in ScoreGame and is also passed to InGameScoreFilter.
		Dim Server1 As Boolean
		' Counts Point records read so far, so the loop can stop once PointLimit points have been
		' passed.
		Dim PointCounter As Short
		' Starts each Shot record False and is switched on and off by the filter stages in order.
		' Each later stage runs only while it is still True.
		Dim LegalShotExists As Boolean
		
		'the goal is to scan the current shot and find the player - then if the necessary check box is
		'ticked, examine all the attributes associated with that shot to see if any failed the selection
		'criteria. Only if all critera pass the test does a particular shot get displayed so the code
		'does a series of related checks so that the flag LegalShotExists becomes false as soon as one test
		'is failed.
		
		SetNumber = 1
		' Empty until the first Point or Server record, so shots before any score line are
		' filtered against an empty score.
		ScoreGame = ""
		PointCounter = 0
		
		' fr, s and sa are fields of the form shared with its other code. Every exit from the
		' loop, including the point-limit Exit Do, reaches fr.Close below.
		fr = System.IO.File.OpenText(MatchFileName)
		Do While fr.Peek <> -1
			s = fr.ReadLine()
			' Comma-separated fields. For Shot records these are: sa(1) player code, sa(2) shot
			' kind, sa(3) subtype, sa(4)/sa(5) start x/y, sa(6) result, sa(7)/sa(8) end x/y.
			sa = Split(s, ",")

			Select Case sa(0)
				Case "Shot"

					' Reset per shot, so a shot never inherits the previous shot's verdict.
					LegalShotExists = False
					' A missed record only marks a new server when its subtype does not contain
					' "Return", so a missed return leaves the server unchanged.
					If sa(2) = "Serve" Or (sa(2) = "Missed" And InStr(sa(3), "Return") = 0) Then
						Server1 = sa(1).StartsWith("T")
					End If
					
					'first check the set number
					If chkSet1.Checked = True And SetNumber = 1 Then
						' Only one of these branches can match, because SetNumber has a single
						' value. If no set box matches, every later stage is skipped.
						LegalShotExists = True
					ElseIf chkSet2.Checked = True And SetNumber = 2 Then 
						LegalShotExists = True
					ElseIf chkSet3.Checked = True And SetNumber = 3 Then 
						LegalShotExists = True
					ElseIf chkSet4.Checked = True And SetNumber = 4 Then 
						LegalShotExists = True
					ElseIf chkSet5.Checked = True And SetNumber = 5 Then 
						LegalShotExists = True
					End If

					'then check the game score
					If LegalShotExists = True Then
						' The score filter is bypassed only when the score box shows strAny and
						' both Up and Down are ticked. In every other combination,
						' InGameScoreFilter's result replaces the flag.
						If Not (comGameScoreFilter.Text = strAny And chkUp.Checked = True And chkDown.Checked = True) Then
							' Receives whether this shot's player is a "T" player and who is
							' serving, so the same score text can be judged from either side.
							LegalShotExists = InGameScoreFilter(ScoreGame, sa(1).StartsWith("T"), Server1)
						End If
					End If

					' Remembers that this shot is a serve for the later serve-related menu
					' options. It is declared inside the loop, so it resets to False on every Shot
					' record.
					Dim ServeFlag As Boolean = False
					' then check the player Details
					If LegalShotExists = True Then
						' And binds tighter than Or here. The Doubles test guards only the "T" and
						' "T1" terms, while the "O", "T2", "O1" and "O2" terms depend only on
						' their own checkboxes.
						If ((Doubles = False And sa(1) = "T" And chkPlayerT.Checked = True) Or (sa(1) = "O" And chkPlayerO.Checked = True) Or ((Doubles = True And sa(1) = "T1" And chkPlayerT1.Checked = True) Or (sa(1) = "T2" And chkPlayerT2.Checked = True Or sa(1) = "O1" And chkPlayerO1.Checked = True) Or (sa(1) = "O2" And chkPlayerO2.Checked = True))) Then
							'first resolve the shot start and end details for corret direction of play
							If sa(4) <> "" Then
								' Converts the file's fraction of the court into form pixels. The
								' file always uses "." as decimal separator, so it is swapped for
								' the local one before CDbl. For example, "0.25" with cs=2, cw=300
								' and co=40 gives 0.25*2*300+40 = 190.
								sa(4) = (CDbl(sa(4).Replace(".", DecimalSeparator)) * cs * cw) + co
							End If
							If sa(5) <> "" Then
								' Y uses the height factor ch and no offset. For example, "0.5"
								' with cs=2 and ch=400 gives 400. The Double is stored back into
								' the string array, and Option Strict Off lets later comparisons
								' convert it again.
								sa(5) = CDbl(sa(5).Replace(".", DecimalSeparator)) * cs * ch
							End If
							' End point x is scaled exactly like the start point, so the line
							' stays in the same frame. An empty field is left as it is.
							If sa(7) <> "" Then
								sa(7) = (CDbl(sa(7).Replace(".", DecimalSeparator)) * cs * cw) + co
							End If
							If sa(8) <> "" Then
								sa(8) = CDbl(sa(8).Replace(".", DecimalSeparator)) * cs * ch
							End If
							' Shot kinds not listed below leave LegalShotExists as it is, so such
							' shots still go on to the result check.
							Select Case sa(2)
								Case "Serve"
									ServeFlag = True
									' The court side picks which pair of checkboxes applies. A
									' serve whose subtype is neither "First Serve" nor "Second
									' Serve" is always rejected.
									If ServeFromDeuceCourt() = True Then
										If (sa(3) = "First Serve" And chkFirstServeDu.Checked = True) Or (sa(3) = "Second Serve" And chkSecondServeDu.Checked = True) Then
											LegalShotExists = True
										Else
											LegalShotExists = False
										End If
									Else
										If (sa(3) = "First Serve" And chkFirstServeAd.Checked = True) Or (sa(3) = "Second Serve" And chkSecondServeAd.Checked = True) Then
											LegalShotExists = True
										Else
											LegalShotExists = False
										End If
									End If
								' All three return kinds share one rule and are filtered by the
								' court side of the current serve and by "First Return"/"Second
								' Return".
								Case "Return", "ReturnForehand", "ReturnBackhand"
									If ServeFromDeuceCourt() = True Then
										If (sa(3) = "First Return" And chkFirstReturnDu.Checked = True) Or (sa(3) = "Second Return" And chkSecondReturnDu.Checked = True) Then
											LegalShotExists = True
										Else
											LegalShotExists = False
										End If
									Else
										If (sa(3) = "First Return" And chkFirstReturnAd.Checked = True) Or (sa(3) = "Second Return" And chkSecondReturnAd.Checked = True) Then
											LegalShotExists = True
										Else
											LegalShotExists = False
										End If
									End If
								Case "Forehand"
									' Each subtype maps to one forehand checkbox. "Overhead" and
									' "Smash" share the smash box, and "Other" and "Half Volley"
									' share the half-volley box. Any unlisted subtype rejects the
									' shot.
									If (sa(3) = "Drive" And chkFHDrive.Checked = True) Or (sa(3) = "Slice" And chkFHSlice.Checked = True) Or (sa(3) = "Volley" And chkFHVolley.Checked = True) Or ((sa(3) = "Overhead" Or sa(3) = "Smash") And chkFHSmash.Checked = True) Or (sa(3) = "Lob" And chkFHLob.Checked = True) Or (sa(3) = "Drop Shot" And chkFHDropShot.Checked = True) Or ((sa(3) = "Other" Or sa(3) = "Half Volley") And chkFHHalfVolley.Checked = True) Then
										LegalShotExists = True
									Else
										LegalShotExists = False
									End If
								Case "Backhand"
									' Same mapping as the forehand rule, using the backhand
									' checkboxes.
									If (sa(3) = "Drive" And chkBHDrive.Checked = True) Or (sa(3) = "Slice" And chkBHSlice.Checked = True) Or (sa(3) = "Volley" And chkBHVolley.Checked = True) Or ((sa(3) = "Overhead" Or sa(3) = "Smash") And chkBHSmash.Checked = True) Or (sa(3) = "Lob" And chkBHLob.Checked = True) Or (sa(3) = "Drop Shot" And chkBHDropShot.Checked = True) Or ((sa(3) = "Other" Or sa(3) = "Half Volley") And chkBHHalfVolley.Checked = True) Then
										LegalShotExists = True
									Else
										LegalShotExists = False
									End If
								' Missed records are never drawn. Their only effect is the Server1
								' update at the top of the Shot case.
								Case "Missed"
									'all done earlier when working out a missed serve [sa(2) = "Missed"]
									LegalShotExists = False
								Case "(null)"
									LegalShotExists = False
							End Select
						Else
							' The player is not selected, so the coordinates above are left
							' unconverted. No later stage reads them for this shot.
							LegalShotExists = False
						End If
					End If
					'finally check the shot results
					If LegalShotExists = True Then
						' Four result classes: plain in-play results, winning results, lets, and
						' everything else, which is treated as an error.
						Select Case sa(6)
							Case "In", "In Off-Net", "Volleyed"
								' A disabled In box hides in-play shots even when it is ticked.
								If (chkIn.Checked = False Or chkIn.Enabled = False) Then
									LegalShotExists = False
								End If
							Case "Ace", "Serve Winner", "Winner", "Passing Shot", "Forcing Error", "Forcing Volley Error", "Net-Cord", "Net Cord"
								If chkWinningShots.Checked = False Then
									LegalShotExists = False
								End If
							Case "Let"
								If chkShowLets.Checked = False Then
									LegalShotExists = False
								End If
							' Any result text not listed above, including faults, outs and netted
							' balls, is shown only when chkErrors is ticked.
							Case Else
								If chkErrors.Checked = False Then
									LegalShotExists = False
								End If
						End Select
					End If
					'If the shot has passed all the checks, then NOW display it!
					If LegalShotExists = True Then
						' Decides the end from the start point: a start above half the court
						' height means the shot was hit from the far end.
						If sa(5) < CourtHeight / 2 Then
							If chkFarEnd.Checked = True Then
								If mnuShowShotsFromOriginalEnd.Checked = False Then
									' Mirrors both ends through the court centre so far-end shots
									' are drawn as if hit from the near end. For example, with
									' CourtWidth=300 and co=40, x=40 (left edge) becomes 300-40+80
									' = 340, the right edge at co+CourtWidth. y=100 with
									' CourtHeight=400 becomes 300.
									sa(4) = CourtWidth - sa(4) + co + co
									sa(5) = CourtHeight - sa(5)
									sa(7) = CourtWidth - sa(7) + co + co
									sa(8) = CourtHeight - sa(8)
								End If
							Else
								LegalShotExists = False
							End If
						Else
							' Shots starting in the bottom half need the near-end box and are
							' never mirrored.
							If chkNearEnd.Checked = False Then
								LegalShotExists = False
							End If
						End If
					End If
					' mnuHideShots suppresses drawing only. The counting block below still tallies
					' shots hidden here.
					If LegalShotExists = True And (mnuHideShots.Checked = False) Then 'the shot should be visible
						' The line is drawn for every visible shot under mnuShow, and for
						' non-serves only under mnuShowExceptServes. The ball marker below is
						' drawn whether or not the line was.
						If mnuShow.Checked = True Or (mnuShowExceptServes.Checked = True And ServeFlag = False) Then
							StartPoint.X = sa(4)
							StartPoint.Y = sa(5)
							EndPoint.X = sa(7)
							EndPoint.Y = sa(8)
							'Must alter the pen based on whether the shot is
							'from the top or bottom player
							'and on whether this program is run by the top or bottom player
							'so added another global variable Doubles so can use T1,T2,O1,O2
							'also colours for these 4 players
							Select Case sa(1)
								' Singles codes "T" and "O" share the pens of "T1" and "O1". Any
								' other player code keeps the pen colour left by the previous
								' shot.
								Case "T", "T1"
									ShotPen.Color = PlayerT1Colour
								Case "T2"
									ShotPen.Color = PlayerT2Colour
								Case "O", "O1"
									ShotPen.Color = PlayerO1Colour
								Case "O2"
									ShotPen.Color = PlayerO2Colour
							End Select

							' Lines are painted only on the first pass, so on a second pass they
							' are not drawn again over the markers.
							If FirstPass = True Then
								g.DrawLine(ShotPen, StartPoint.X, StartPoint.Y, EndPoint.X, EndPoint.Y)
							End If

						End If

						' Centres the ball image on the end point. For example, with BallSize=9,
						' VB.Int(4.5)=4 is taken off both coordinates.
						destRect.Location = New System.Drawing.Point(sa(7) - VB.Int(BallSize / 2), sa(8) - VB.Int(BallSize / 2))

						' "In" markers go with the lines on the first pass.
						If sa(6) = "In" Then
							If FirstPass = True Then
								DrawBall(g, sa(6), CShort(destRect.Left), CShort(destRect.Top), 0)
							End If
						Else
							' Every other result marker is drawn on the second pass, so it lands
							' on top of the first-pass lines and "In" balls. When DoTwoPasses is
							' False, it is drawn on whichever pass is running.
							If FirstPass = False Or DoTwoPasses = False Then
								DrawBall(g, sa(6), CShort(destRect.Left), CShort(destRect.Top), 0)
							End If
						End If
						' Stores the number of ticked player boxes (two boxes in singles, four in
						' doubles) in the shared field n.
						If mnuHide.Checked = True Or (mnuShowExceptServes.Checked = True And ServeFlag = True) Then
							n = 0
							If Doubles = False Then
								If chkPlayerT.Checked = True Then
									n = n + 1
								End If
								If chkPlayerO.Checked = True Then
									n = n + 1
								End If
							Else
								If chkPlayerT1.Checked = True Then
									n = n + 1
								End If
								If chkPlayerT2.Checked = True Then
									n = n + 1
								End If
								If chkPlayerO1.Checked = True Then
									n = n + 1
								End If
								If chkPlayerO2.Checked = True Then
									n = n + 1
								End If
							End If
						End If
					End If

					'add the counters here!
					If LegalShotExists = True And (mnuOverlayCounts.Checked = True Or mnuOverlayPercents.Checked = True) And (FirstPass = False Or DoTwoPasses = False) Then
						' This block runs only for shots that passed every filter, only when an
						' overlay menu is ticked, and on the same pass that draws the labels. That
						' way each shot is counted once per painted picture.
						Dim TL As Short 'Temp Length
						Dim TS As Short 'Temp Side
						Dim Temp1 As Short
						Dim Temp2 As Short
						' Any result containing "Netted", "Out" or "Fault" is an error and is
						' classified by where it ended. All other results go to the plain in-play
						' tallies further down.
						If (InStr(sa(6), "Netted") <> 0 Or InStr(sa(6), "Out") Or InStr(sa(6), "Fault") <> 0) Then
							' Serves are split by whether they were kept at the original end and
							' started above the net line (served from the top, landing near), or
							' landed toward the top.
							If sa(2) = "Serve" Then

								'Serve from DeC
								'Serve from AdC
								If mnuShowShotsFromOriginalEnd.Checked = True And sa(5) < netline Then
									' Temp1 is how far the ball ended beyond the near service
									' line. A positive value means long.
									Temp1 = sa(8) - servelinenear
									' Temp2 is the end point's distance short of the net on the
									' server's side, less half a ball. It goes negative once the
									' ball crosses the net, so only a ball stopping more than
									' netarea short of the net escapes classification.
									Temp2 = netline - sa(8) - BallHalf
									' Netted serves are counted before the length and width tests,
									' whatever their end point.
									If InStr(sa(6), "Netted") Then
										If ServeFromDeuceCourt() = True Then
											ServeCDBA = ServeCDBA + 1
										Else
											ServeAdBA = ServeAdBA + 1
										End If
									ElseIf sa(6) = "Foot Fault" Then
										' Foot faults are counted separately from the landing
										' position.
										If ServeFromDeuceCourt() = True Then
											ServeCDBA2 = ServeCDBA2 + 1
										Else
											ServeAdBA2 = ServeAdBA2 + 1
										End If
									ElseIf Temp2 < netarea Then
										If ServeFromDeuceCourt() = True Then
											' TS is positive when the ball ended left of the
											' centre line, and TL is positive when it ended beyond
											' the right sideline.
											TS = centreline - sa(7)
											TL = sa(7) - sidelineright

											' When a serve is both long and wide, the larger miss
											' decides the tally. For example, with Temp1=5 and
											' TL=8 it goes to ServeCCTotal. With Temp1=5, TL=3 and
											' TS negative, it goes to ServeCCFH.
											If Temp1 > 0 And TL > 0 And TL > Temp1 Then
												ServeCCTotal = ServeCCTotal + 1
											ElseIf Temp1 > 0 And TS > 0 And TS > Temp1 Then
												ServeCCBH = ServeCCBH + 1
											ElseIf Temp1 > 0 Then
												ServeCCFH = ServeCCFH + 1
											ElseIf TL > 0 Then
												ServeCCTotal = ServeCCTotal + 1
											ElseIf TS > 0 Then
												ServeCCBH = ServeCCBH + 1
											Else
												' A serve error that is neither long nor wide fits
												' no tally. It is reported only when OwnerVal equals
												' one hard-coded value; otherwise it is silently
												' left uncounted.
												If OwnerVal = "Chris Dalton" Then
													MessageBox.Show("System Error - shot count failure: " & s, AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
												End If
											End If
										Else
											' The ad-court target box lies between the left
											' sideline and the centre line, so both measures flip
											' compared with the deuce side.
											TS = sidelineleft - sa(7)
											TL = sa(7) - centreline

											If Temp1 > 0 And TL > 0 And TL > Temp1 Then
												ServeAFTotal = ServeAFTotal + 1
											ElseIf Temp1 > 0 And TS > 0 And TS > Temp1 Then
												ServeAFBH = ServeAFBH + 1
											ElseIf Temp1 > 0 Then
												ServeAFFH = ServeAFFH + 1
											ElseIf TL > 0 Then
												ServeAFTotal = ServeAFTotal + 1
											ElseIf TS > 0 Then
												ServeAFBH = ServeAFBH + 1
											Else
												If OwnerVal = "Chris Dalton" Then
													MessageBox.Show("System Error - shot count failure: " & s, AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
												End If
											End If
										End If
									End If
								Else
									' Covers serves landing toward the top, including far-end
									' serves already mirrored above. Temp1 is positive when the
									' ball passed the far service line.
									Temp1 = servelinefar - sa(8)
									' Mirror image of the near-side Temp2. It is negative once the
									' ball is beyond the net, toward the top.
									Temp2 = sa(8) - netline + BallHalf
									If InStr(sa(6), "Netted") Then
										If ServeFromDeuceCourt() = True Then
											ServeCDF = ServeCDF + 1
										Else
											ServeAdF = ServeAdF + 1
										End If

									ElseIf sa(6) = "Foot Fault" Then
										If ServeFromDeuceCourt() = True Then
											ServeCDF2 = ServeCDF2 + 1
										Else
											ServeAdF2 = ServeAdF2 + 1
										End If
									ElseIf Temp2 < netarea Then
										If ServeFromDeuceCourt() = True Then
											' Seen from the top half, the deuce box is bounded by
											' the left sideline and the centre line. TS measures
											' wide to the left, and TL measures past the centre
											' line.
											TS = sidelineleft - sa(7)
											TL = sa(7) - centreline
											' Same ordering as the near-side case: long and wide
											' serves go to whichever miss is larger, and then long
											' alone, wide right and wide left are checked in turn.
											If Temp1 > 0 And TL > 0 And TL > Temp1 Then
												ServeCDVolley = ServeCDVolley + 1
											ElseIf Temp1 > 0 And TS > 0 And TS > Temp1 Then
												ServeCDBH = ServeCDBH + 1
											ElseIf Temp1 > 0 Then
												ServeCDF3 = ServeCDF3 + 1
											ElseIf TL > 0 Then
												ServeCDVolley = ServeCDVolley + 1
											ElseIf TS > 0 Then
												ServeCDBH = ServeCDBH + 1
											Else
												If OwnerVal = "Chris Dalton" Then
													MessageBox.Show("System Error - shot count failure: " & s, AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
												End If
											End If
										Else
											' The ad box on this side is bounded by the centre
											' line and the right sideline.
											TS = centreline - sa(7)
											TL = sa(7) - sidelineright
											If Temp1 > 0 And TL > 0 And TL > Temp1 Then
												ServeAdVolley = ServeAdVolley + 1
											ElseIf Temp1 > 0 And TS > 0 And TS > Temp1 Then
												ServeAdBH = ServeAdBH + 1
											ElseIf Temp1 > 0 Then
												ServeAdF3 = ServeAdF3 + 1
											ElseIf TL > 0 Then
												ServeAdVolley = ServeAdVolley + 1
											ElseIf TS > 0 Then
												ServeAdBH = ServeAdBH + 1
											Else
												If OwnerVal = "Chris Dalton" Then
													MessageBox.Show("System Error - shot count failure: " & s, AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
												End If
											End If
										End If
									End If
								End If

							ElseIf mnuShowShotsFromOriginalEnd.Checked = True And sa(5) < netline Then
								' Rally-shot errors kept at their original end that started in the
								' top half are measured against the near baseline rather than the
								' service line.
								Temp1 = sa(8) - baselinenear
								Temp2 = netline - sa(8) - BallHalf
								If InStr(sa(6), "Netted") Then
									' Netted rally shots at this end always go to ShotCDBA, before
									' any length or width test.
									ShotCDBA = ShotCDBA + 1
								ElseIf Temp2 < netarea Then
									' In doubles the tramlines, not the singles sidelines, mark a
									' shot as wide.
									If (Doubles) Then
										TS = tramlineleft - sa(7)
										TL = sa(7) - tramlineright
									Else
										TS = sidelineleft - sa(7)
										TL = sa(7) - sidelineright
									End If
									' Same larger-miss rule as for serves: long and wide right
									' goes to ShotCDTotal only when the width miss exceeds the
									' length miss.
									If Temp1 > 0 And TL > 0 And TL > Temp1 Then
										ShotCDTotal = ShotCDTotal + 1
									ElseIf Temp1 > 0 And TS > 0 And TS > Temp1 Then
										ShotCDBH = ShotCDBH + 1
									ElseIf Temp1 > 0 Then
										ShotCDFH = ShotCDFH + 1
									ElseIf TL > 0 Then
										ShotCDTotal = ShotCDTotal + 1
									ElseIf TS > 0 Then
										ShotCDBH = ShotCDBH + 1
									Else
										If OwnerVal = "Chris Dalton" Then
											MessageBox.Show("System Error - shot count failure: " & s, AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
										End If
									End If
								End If
							Else
								'ShotFarEnd
								Temp1 = baselinefar - sa(8)
								' Temp1 above is positive when the ball passed the far baseline.
								' Temp2 goes negative once the ball is past the net, toward the
								' top.
								Temp2 = sa(8) - netline + BallHalf
								If InStr(sa(6), "Netted") Then
									' Netted rally shots toward the far end are tallied in
									' ShotAFTotal.
									ShotAFTotal = ShotAFTotal + 1
								ElseIf Temp2 < netarea Then
									If (Doubles) Then
										TS = tramlineleft - sa(7)
										TL = sa(7) - tramlineright
									Else
										TS = sidelineleft - sa(7)
										TL = sa(7) - sidelineright
									End If
									' Wide right goes to ShotAFBH and wide left to ShotAFFH, and a
									' plain long miss goes to ShotAFLob. The larger miss wins when
									' a shot is both long and wide.
									If Temp1 > 0 And TL > 0 And TL > Temp1 Then
										ShotAFBH = ShotAFBH + 1
									ElseIf Temp1 > 0 And TS > 0 And TS > Temp1 Then
										ShotAFFH = ShotAFFH + 1
									ElseIf Temp1 > 0 Then
										ShotAFLob = ShotAFLob + 1
									ElseIf TL > 0 Then
										ShotAFBH = ShotAFBH + 1
									ElseIf TS > 0 Then
										ShotAFFH = ShotAFFH + 1
									Else
										If OwnerVal = "Chris Dalton" Then
											MessageBox.Show("System Error - shot count failure: " & s, AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
										End If
									End If
								End If
							End If
						Else
							'just count the points
							If sa(2) = "Serve" Then
								' Non-error results of the same split: these in-play tallies are
								' the first member of each family, so the percentages below
								' compare errors with successful shots.
								If mnuShowShotsFromOriginalEnd.Checked = True And sa(5) < netline Then
									If ServeFromDeuceCourt() = True Then
										ServeCDVolley2 = ServeCDVolley2 + 1
									Else
										ServeAdVolley2 = ServeAdVolley2 + 1
									End If
								Else
									If ServeFromDeuceCourt() = True Then
										ServeCDFH2 = ServeCDFH2 + 1
									Else
										ServeAdFH2 = ServeAdFH2 + 1
									End If
								End If
							Else
								' Rally shots use the same end split as the errors above, so each
								' family's total covers every counted shot.
								If mnuShowShotsFromOriginalEnd.Checked = True And sa(5) < netline Then
									ShotCDVolley2 = ShotCDVolley2 + 1
								Else
									ShotAFVolley2 = ShotAFVolley2 + 1
								End If
							End If
						End If
					End If
			' A Point record supplies the running game score in sa(2) and sa(3).
			Case "Point"
				'point counter here for next procedure
				'code to limit to no of games displayed
				If PointLimit <> 0 Then
					' The limit is checked before counting this point, so at most PointLimit Point
					' records are processed. A PointLimit of 0, or DemoMatch set to True, reads
					' the whole file.
					If PointCounter >= PointLimit And DemoMatch = False Then
						Exit Do
					End If
				End If
				' Short arithmetic, so a file with more than 32767 Point records would overflow
				' here.
				PointCounter = PointCounter + 1
				If comGameScoreFilter.Text = strAny Then
					' With the score filter bypassed, the score text is not needed, so it is left
					' untouched.
					If chkUp.Checked = True And chkDown.Checked = True Then
					Else
						If Server1 = True Then
							' Puts the server's score first. For example, with sa(2)="30" and
							' sa(3)="15", a "T" server gives "30-15" and an "O" server gives
							' "15-30".
							ScoreGame = sa(2) & "-" & sa(3)
						Else
							ScoreGame = sa(3) & "-" & sa(2)
						End If
					End If
				Else
					If Server1 = True Then
						ScoreGame = sa(2) & "-" & sa(3)
					Else
						ScoreGame = sa(3) & "-" & sa(2)
					End If
				End If
				
			' The two values in a Set record are added and one is added to the sum. For example,
			' "1" and "1" make the next shots belong to set 3. Val turns text that has no number
			' into 0.
			Case "Set"
				'Set Number here for next procedure
				SetNumber = Val(sa(2)) + Val(sa(3)) + 1
			' A Server record clears the score to "-" (only when score filtering is active), so
			' shots before the first point of a game are judged against that value.
			Case "Server"
				If comGameScoreFilter.Text = strAny Then
					If chkUp.Checked = True And chkDown.Checked = True Then
					Else
						ScoreGame = "-"
					End If
				Else
					ScoreGame = "-"
				End If
		End Select
		Loop 
		' Runs after the loop ends normally and after the point-limit exit.
		fr.Close()
		
		' Uses the same gate as the counting block, so labels appear only on the pass that filled
		' the counters.
		If (mnuOverlayCounts.Checked = True Or mnuOverlayPercents.Checked = True) And (FirstPass = False Or DoTwoPasses = False) Then
			'now add the counters here!
			'this section draw the serve counters
			
			Dim txtHeightf, txtwidthf, xs, ys As Single
			' Gap between a label and the court line it sits beside. It scales with cs, like the
			' court drawing.
			Dim howbig As Single = 2 * cs
			'this clause forces the display of all serve counters to aid centering when using background image
			Dim ShowAllServeCounts As Boolean = False
			' The family total the current label's percentage is taken from.
			Dim t1 As Short
			' One brush serves every label below and is released after the last one.
			Dim labelBrush As New SolidBrush(LabelColour)

			' Every label block below follows the same steps: sum its family, build the text,
			' measure it, place it against court lines, and draw it. Only the tally, the family
			' and the position change.
			If ServeCDFH2 <> 0 Or ShowAllServeCounts Then
				' Every counted deuce serve of this family, in-play and error alike.
				t1 = ServeCDFH2 + ServeCDF3 + ServeCDBH + ServeCDVolley + ServeCDF + ServeCDF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					' Text formats: counts only give "7", percentages only give "25%", and both
					' together give "7 (25%)".
					s = s & ServeCDFH2.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					' CInt rounds halves to the even number. For example, 1 of 8 (12.5) shows
					' "12%", and 1 of 3 shows "33%".
					s = s & CInt(ServeCDFH2 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				' Measured with the same font and surface the text is drawn with, so the centring
				' below matches the drawn size.
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineleft + (centreline - sidelineleft) / 2 - txtwidthf / 2
				' xs centres the text in the deuce box across, and ys centres it between the net
				' and the far service line. For example, with sidelineleft=40, centreline=190 and
				' width 20, xs = 40+75-10 = 105.
				ys = netline + (servelinefar - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			' Counts in-play serves from the top half kept at their original end. Its family uses
			' the ServeCC and ServeCDBA tallies.
			If ServeCDVolley2 <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDVolley2 + ServeCCFH + ServeCCBH + ServeCCTotal + ServeCDBA + ServeCDBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCDVolley2.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCDVolley2 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = centreline + (sidelineright - centreline) / 2 - txtwidthf / 2
				' Centred in the right-hand box between the net and the near service line.
				ys = netline + (servelinenear - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeCDF3 <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDFH2 + ServeCDF3 + ServeCDBH + ServeCDVolley + ServeCDF + ServeCDF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCDF3.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCDF3 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineleft + (centreline - sidelineleft) / 2 - txtwidthf / 2
				' Placed just inside the far service line, on the side the ball was expected to
				' cross.
				ys = servelinefar - txtHeightf - howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeCCFH <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDVolley2 + ServeCCFH + ServeCCBH + ServeCCTotal + ServeCDBA + ServeCDBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCCFH.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCCFH / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = centreline + (sidelineright - centreline) / 2 - txtwidthf / 2
				' Placed two gaps outside the near service line, where long serves of this family
				' ended.
				ys = servelinenear + howbig + howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeCDBH <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDFH2 + ServeCDF3 + ServeCDBH + ServeCDVolley + ServeCDF + ServeCDF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCDBH.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCDBH / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				' Placed to the left of the left sideline, beside where wide serves of this family
				' ended.
				xs = sidelineleft - txtwidthf - howbig

				' Stops a label on the left edge from starting off-screen.
				If xs < 0 Then
					xs = 0
				End If

				'centre the text in position
				ys = netline + (servelinefar - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeCCBH <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDVolley2 + ServeCCFH + ServeCCBH + ServeCCTotal + ServeCDBA + ServeCDBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCCBH.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCCBH / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				' Right-aligned just left of the centre line.
				xs = centreline - txtwidthf - howbig

				If xs < 0 Then
					xs = 0
				End If

				'centre the text in position
				ys = netline + (servelinenear - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeCDVolley <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDFH2 + ServeCDF3 + ServeCDBH + ServeCDVolley + ServeCDF + ServeCDF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCDVolley.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCDVolley / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'RHS printing
				xs = centreline + howbig + howbig

				' Pushes the label back inside the form when it would run past the right edge.
				If xs + txtwidthf > Me.ClientSize.Width Then
					xs = Me.ClientSize.Width - txtwidthf
				End If
				ys = netline + (servelinefar - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeCCTotal <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDVolley2 + ServeCCFH + ServeCCBH + ServeCCTotal + ServeCDBA + ServeCDBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCCTotal.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCCTotal / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'RHS printing
				xs = sidelineright + howbig + howbig

				If xs + txtwidthf > Me.ClientSize.Width Then
					xs = Me.ClientSize.Width - txtwidthf
				End If
				ys = netline + (servelinenear - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeCDF <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDFH2 + ServeCDF3 + ServeCDBH + ServeCDVolley + ServeCDF + ServeCDF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCDF.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCDF / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineleft + (centreline - sidelineleft) / 2 - txtwidthf / 2
				' Just past the net on the receiving side, under the far-side box.
				ys = netline + howbig + howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeCDBA <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDVolley2 + ServeCCFH + ServeCCBH + ServeCCTotal + ServeCDBA + ServeCDBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCDBA.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCDBA / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineright + (centreline - sidelineright) / 2 - txtwidthf / 2
				' Just above the net line, between the centre line and the right sideline.
				ys = netline - txtHeightf - howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeCDF2 <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDFH2 + ServeCDF3 + ServeCDBH + ServeCDVolley + ServeCDF + ServeCDF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCDF2.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCDF2 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineright + (centreline - sidelineright) / 2 - txtwidthf / 2
				' Just inside the near baseline.
				ys = baselinenear - txtHeightf - howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeCDBA2 <> 0 Or ShowAllServeCounts Then
				t1 = ServeCDVolley2 + ServeCCFH + ServeCCBH + ServeCCTotal + ServeCDBA + ServeCDBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeCDBA2.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeCDBA2 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineleft + (centreline - sidelineleft) / 2 - txtwidthf / 2
				' Just outside the far baseline.
				ys = baselinefar + howbig + howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			' The ad-court blocks repeat the deuce layout with the side of the centre line
			' swapped.
			If ServeAdFH2 <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdFH2 + ServeAdF3 + ServeAdBH + ServeAdVolley + ServeAdF + ServeAdF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAdFH2.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAdFH2 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineright + (centreline - sidelineright) / 2 - txtwidthf / 2
				ys = netline + (servelinefar - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			' Ad-court family for serves from the top half kept at their original end.
			If ServeAdVolley2 <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdVolley2 + ServeAFFH + ServeAFBH + ServeAFTotal + ServeAdBA + ServeAdBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAdVolley2.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAdVolley2 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = centreline + (sidelineleft - centreline) / 2 - txtwidthf / 2
				' Centred between the net and the near service line, on the left half.
				ys = netline + (servelinenear - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeAdF3 <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdFH2 + ServeAdF3 + ServeAdBH + ServeAdVolley + ServeAdF + ServeAdF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAdF3.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAdF3 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineright + (centreline - sidelineright) / 2 - txtwidthf / 2
				' Just inside the far service line, in the right half.
				ys = servelinefar - txtHeightf - howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeAFFH <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdVolley2 + ServeAFFH + ServeAFBH + ServeAFTotal + ServeAdBA + ServeAdBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAFFH.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAFFH / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = centreline + (sidelineleft - centreline) / 2 - txtwidthf / 2
				ys = servelinenear + howbig + howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeAdBH <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdFH2 + ServeAdF3 + ServeAdBH + ServeAdVolley + ServeAdF + ServeAdF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAdBH.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAdBH / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				xs = centreline - txtwidthf - howbig

				If xs < 0 Then
					xs = 0
				End If

				'centre the text in position
				ys = netline + (servelinefar - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeAFBH <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdVolley2 + ServeAFFH + ServeAFBH + ServeAFTotal + ServeAdBA + ServeAdBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAFBH.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAFBH / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				xs = sidelineleft - txtwidthf - howbig

				If xs < 0 Then
					xs = 0
				End If

				'centre the text in position
				ys = netline + (servelinenear - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeAdVolley <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdFH2 + ServeAdF3 + ServeAdBH + ServeAdVolley + ServeAdF + ServeAdF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAdVolley.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAdVolley / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'RHS printing
				xs = sidelineright + howbig + howbig

				If xs + txtwidthf > Me.ClientSize.Width Then
					xs = Me.ClientSize.Width - txtwidthf
				End If
				ys = netline + (servelinefar - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeAFTotal <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdVolley2 + ServeAFFH + ServeAFBH + ServeAFTotal + ServeAdBA + ServeAdBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAFTotal.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAFTotal / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'RHS printing
				xs = centreline + howbig + howbig

				If xs + txtwidthf > Me.ClientSize.Width Then
					xs = Me.ClientSize.Width - txtwidthf
				End If
				ys = netline + (servelinenear - netline) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeAdF <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdFH2 + ServeAdF3 + ServeAdBH + ServeAdVolley + ServeAdF + ServeAdF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAdF.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAdF / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineright + (centreline - sidelineright) / 2 - txtwidthf / 2
				ys = netline + howbig + howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeAdBA <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdVolley2 + ServeAFFH + ServeAFBH + ServeAFTotal + ServeAdBA + ServeAdBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAdBA.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAdBA / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineleft + (centreline - sidelineleft) / 2 - txtwidthf / 2
				ys = netline - txtHeightf - howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeAdF2 <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdFH2 + ServeAdF3 + ServeAdBH + ServeAdVolley + ServeAdF + ServeAdF2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAdF2.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAdF2 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineleft + (centreline - sidelineleft) / 2 - txtwidthf / 2
				ys = baselinenear - txtHeightf - howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ServeAdBA2 <> 0 Or ShowAllServeCounts Then
				t1 = ServeAdVolley2 + ServeAFFH + ServeAFBH + ServeAFTotal + ServeAdBA + ServeAdBA2
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ServeAdBA2.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ServeAdBA2 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = sidelineright + (centreline - sidelineright) / 2 - txtwidthf / 2
				ys = baselinefar + howbig + howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			' Rally-shot labels. Both families are centred on the centre line or placed outside
			' the singles or doubles lines.
			If ShotAFVolley2 <> 0 Or ShowAllServeCounts Then
				t1 = ShotAFVolley2 + ShotAFLob + ShotAFFH + ShotAFBH + ShotAFTotal
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ShotAFVolley2.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ShotAFVolley2 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = centreline - txtwidthf / 2
				' Centred across the court, midway between the far service line and the far
				' baseline.
				ys = servelinefar + (baselinefar - servelinefar) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ShotCDVolley2 <> 0 Or ShowAllServeCounts Then
				t1 = ShotCDVolley2 + ShotCDFH + ShotCDBH + ShotCDTotal + ShotCDBA
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ShotCDVolley2.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ShotCDVolley2 / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = centreline - txtwidthf / 2
				' Midway between the near service line and the near baseline.
				ys = servelinenear + (baselinenear - servelinenear) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ShotAFLob <> 0 Or ShowAllServeCounts Then
				t1 = ShotAFVolley2 + ShotAFLob + ShotAFFH + ShotAFBH + ShotAFTotal
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ShotAFLob.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ShotAFLob / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = centreline - txtwidthf / 2
				' Just inside the far baseline.
				ys = baselinefar - txtHeightf - howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ShotCDFH <> 0 Or ShowAllServeCounts Then
				t1 = ShotCDVolley2 + ShotCDFH + ShotCDBH + ShotCDTotal + ShotCDBA
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ShotCDFH.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ShotCDFH / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = centreline - txtwidthf / 2
				' Just outside the near baseline, where long shots of the near family ended.
				ys = baselinenear + howbig + howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ShotAFBH <> 0 Or ShowAllServeCounts Then
				t1 = ShotAFVolley2 + ShotAFLob + ShotAFFH + ShotAFBH + ShotAFTotal
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ShotAFBH.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ShotAFBH / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'RHS printing
				If Doubles = False Then
					' Uses the outer doubles lines in doubles, so the label sits beside the same
					' wide boundary used for counting.
					xs = sidelineright + howbig + howbig
				Else
					xs = tramlineright + howbig + howbig
				End If

				' Keeps the label within the form's client width.
				If xs + txtwidthf > Me.ClientSize.Width Then
					xs = Me.ClientSize.Width - txtwidthf
				End If
				ys = servelinefar + (baselinefar - servelinefar) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ShotCDTotal <> 0 Or ShowAllServeCounts Then
				t1 = ShotCDVolley2 + ShotCDFH + ShotCDBH + ShotCDTotal + ShotCDBA
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ShotCDTotal.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ShotCDTotal / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'RHS printing
				If Doubles = False Then
					xs = sidelineright + howbig + howbig
				Else
					xs = tramlineright + howbig + howbig
				End If

				If xs + txtwidthf > Me.ClientSize.Width Then
					xs = Me.ClientSize.Width - txtwidthf
				End If
				ys = servelinenear + (baselinenear - servelinenear) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ShotAFFH <> 0 Or ShowAllServeCounts Then
				t1 = ShotAFVolley2 + ShotAFLob + ShotAFFH + ShotAFBH + ShotAFTotal
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ShotAFFH.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ShotAFFH / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				If Doubles = False Then
					' Same line choice as the counting block, placed left of the boundary.
					xs = sidelineleft - txtwidthf - howbig
				Else
					xs = tramlineleft - txtwidthf - howbig
				End If

				' Stops the label from starting left of the form.
				If xs < 0 Then
					xs = 0
				End If

				ys = servelinefar + (baselinefar - servelinefar) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ShotCDBH <> 0 Or ShowAllServeCounts Then
				t1 = ShotCDVolley2 + ShotCDFH + ShotCDBH + ShotCDTotal + ShotCDBA
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ShotCDBH.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ShotCDBH / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				If Doubles = False Then
					xs = sidelineleft - txtwidthf - howbig
				Else
					xs = tramlineleft - txtwidthf - howbig
				End If

				If xs < 0 Then
					xs = 0
				End If

				ys = servelinenear + (baselinenear - servelinenear) / 2 - txtHeightf / 2
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ShotAFTotal <> 0 Or ShowAllServeCounts Then
				t1 = ShotAFVolley2 + ShotAFLob + ShotAFFH + ShotAFBH + ShotAFTotal
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ShotAFTotal.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ShotAFTotal / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = centreline - txtwidthf / 2
				' Just past the net, toward the far side, beside where netted shots of the far
				' family stopped.
				ys = netline + howbig + howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			If ShotCDBA <> 0 Or ShowAllServeCounts Then
				t1 = ShotCDVolley2 + ShotCDFH + ShotCDBH + ShotCDTotal + ShotCDBA
				s = ""
				If mnuOverlayCounts.Checked = True Then
					s = s & ShotCDBA.ToString
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & " ("
				End If
				If mnuOverlayPercents.Checked = True Then
					s = s & CInt(ShotCDBA / t1 * 100).ToString & "%"
				End If
				If mnuOverlayCounts.Checked = True And mnuOverlayPercents.Checked = True Then
					s = s & ")"
				End If

				'calculate text size (in pixels using current font)
				txtHeightf = g.MeasureString(s, stringFont).Height
				txtwidthf = g.MeasureString(s, stringFont).Width

				'centre the text in position
				xs = centreline - txtwidthf / 2
				' Just above the net line, for netted shots at the original end.
				ys = netline - txtHeightf - howbig
				g.DrawString(s, stringFont, labelBrush, xs, ys)
			End If

			' Created only inside this block, so it is released on the same call that made it.
			labelBrush.Dispose()
		End If

	End Sub
End Class
