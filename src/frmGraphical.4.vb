' Drives the court view of the match-logging form: it opens the context menus at the tapped point,
' places the server's racket and the status prompt for the next expected tap, and builds the
' player-and-score headers that are painted on the court. PrepareNextAction is the hub: it reads
' NextAction, sizes and places lblStatus, positions or hides the racket, rebuilds lblPlayerT and
' lblPlayerO from frmTTM's score controls through GetScore, and then invalidates the form so
' DrawLabels can paint them. Court maths and logged positions are worked out in portrait terms, so
' in landscape every calculation is wrapped in a SwitchClickXY(-90) … SwitchClickXY(90) pair.
' ClickLocation, StrikeLocation, DeuceCourt, TServing and TNearEnd are form-level state that
' several of these methods both read and change.
Imports System.Drawing
Partial Public Class frmGraphical
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these seven helpers opens one context menu anchored at ClickLocation, in this form's
    ''' client coordinates.
    ''' </summary>
    Private Sub cxmServeInShow()
        cxmServeIn.Show(Me, ClickLocation)
    End Sub
    Private Sub cxmServeOutShow()
        cxmServeOut.Show(Me, ClickLocation)
    End Sub
    Private Sub cxmServeNetShow()
        cxmServeNet.Show(Me, ClickLocation)
    End Sub
    Private Sub cxmReturnInShow()
        cxmReturnIn.Show(Me, ClickLocation)
    End Sub
    Private Sub cxmPointWonShow()
        cxmPointWon.Show(Me, ClickLocation)
    End Sub
    Private Sub cxmPointOutShow()
        cxmPointOut.Show(Me, ClickLocation)
    End Sub
    Private Sub cxmPointNetShow()
        cxmPointNet.Show(Me, ClickLocation)
    End Sub
    ''' <summary>
    ''' Toggling the court side alone leaves the racket where it was, so it is repositioned straight
    ''' away onto the other half of the court.
    ''' </summary>
    Private Sub SwitchCourt()
        DeuceCourt = Not DeuceCourt
        PositionServeRacket()
    End Sub
    ''' <summary>
    ''' Builds the text that follows a player's name: three spaces, the point score forced to
    ''' exactly two characters, " | ", then each set box whose ForeColor is black. For example,
    ''' points "15" with black sets "6" and "3" give "   15 | 6 3 ", and a point label of "0"
    ''' becomes "0 ". Set boxes in any other colour are left out.
    ''' </summary>
    Private Function GetScore(ByVal TScore As Boolean) As String
        Dim s As String
        With frmTTM
            If TScore Then
                ' Appending two spaces before Substring(0, 2) means a short or empty label still
                ' has two characters, so the call cannot throw.
                s = "   " + (.lblPtsT.Text + "  ").Substring(0, 2) + " | "
                If .txtSetT1.ForeColor.Equals(Color.Black) Then s = s + .txtSetT1.Text + " "
                If .txtSetT2.ForeColor.Equals(Color.Black) Then s = s + .txtSetT2.Text + " "
                If .txtSetT3.ForeColor.Equals(Color.Black) Then s = s + .txtSetT3.Text + " "
                If .txtSetT4.ForeColor.Equals(Color.Black) Then s = s + .txtSetT4.Text + " "
                If .txtSetT5.ForeColor.Equals(Color.Black) Then s = s + .txtSetT5.Text + " "
            Else
                s = "   " + (.lblPtsO.Text + "  ").Substring(0, 2) + " | "
                If .txtSetO1.ForeColor.Equals(Color.Black) Then s = s + .txtSetO1.Text + " "
                If .txtSetO2.ForeColor.Equals(Color.Black) Then s = s + .txtSetO2.Text + " "
                If .txtSetO3.ForeColor.Equals(Color.Black) Then s = s + .txtSetO3.Text + " "
                If .txtSetO4.ForeColor.Equals(Color.Black) Then s = s + .txtSetO4.Text + " "
                If .txtSetO5.ForeColor.Equals(Color.Black) Then s = s + .txtSetO5.Text + " "
            End If
        End With
        Return s
    End Function
    ''' <summary>
    ''' The racket is always scaled to the upright 15 by 32 shape here and is centred on the tap. It
    ''' is hidden while it is resized and moved so it is not seen at the old spot.
    ''' </summary>
    Private Sub DrawRacket()
        imgServer.Hide()
        ScaleImage(imgServer, 15, 32)
        imgServer.Location = New Point(ClickLocation.X - imgServer.Width / 2, ClickLocation.Y - imgServer.Height / 2)
        imgServer.Show()
    End Sub
    Private Function ServerNearEnd() As Boolean
        ' True when the serving side is the one at the near end: T serves while at the near end,
        ' or O serves while T is at the far end.
        ServerNearEnd = (TServing And TNearEnd) Or (Not TServing And Not TNearEnd)
    End Function
    ''' <summary>
    ''' Returns True whenever ReasonEnded is set. Otherwise it can only be True at the start of a
    ''' game, meaning the next action is first serve or server selection and both point labels are
    ''' blank or both are "0".
    ''' </summary>
    Private Function ShowScore() As Boolean
        ShowScore = False
        If ReasonEnded <> "" Then
            ShowScore = True
        ElseIf (NextAction = "First Serve" Or NextAction = "Select Server") AndAlso _
            ((frmTTM.lblPtsT.Text = "" And frmTTM.lblPtsO.Text = "") Or (frmTTM.lblPtsT.Text = "0" And frmTTM.lblPtsO.Text = "0")) Then
            ' sa is a shared field, so reading the setting here overwrites whatever it held
            ' before.
            sa = Split(ReadSetting("Show Score", ""), ",")
            If sa(0) = "After Each Game" Then
                ShowScore = True
            Else
                ' Games counted so far include the unknown missed ones. A total of 0 or an odd
                ' total other than 1 shows the score, so 0, 3 and 5 qualify while 1, 2 and 4 do
                ' not.
                If (((GamesWonThisSetT + GamesWonThisSetO + MissedUnknownGamesInSet) Mod 2 = 1 And (GamesWonThisSetT + GamesWonThisSetO + MissedUnknownGamesInSet <> 1)) Or (GamesWonThisSetT + GamesWonThisSetO + MissedUnknownGamesInSet = 0)) Then
                    ShowScore = True
                End If
                ' In doubles a total of exactly 1 also shows the score.
                If Doubles And (GamesWonThisSetT + GamesWonThisSetO + MissedUnknownGamesInSet = 1) Then
                    ShowScore = True
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Does nothing in portrait or for any angle other than ±90. The two turns undo each other:
    ''' with CourtHeight 400, the point (100, 50) becomes (50, 300) at -90 and goes back to (100,
    ''' 50) at 90. Calls must therefore come in matched pairs.
    ''' </summary>
    Private Sub SwitchClickXY(ByVal angle As Short)
        If Not Portrait Then
            Select Case angle
                Case -90
                    ClickLocation = New Point(ClickLocation.Y, CourtHeight - ClickLocation.X)
                    StrikeLocation = New Point(StrikeLocation.Y, CourtHeight - StrikeLocation.X)
                Case 90
                    ClickLocation = New Point(CourtHeight - ClickLocation.Y, ClickLocation.X)
                    StrikeLocation = New Point(CourtHeight - StrikeLocation.Y, StrikeLocation.X)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The label, button and racket are hidden while the form is resized, so they are not drawn at
    ''' stale positions. The view choice is stored through UpdateLine, and the options button is
    ''' placed at the left, centred on the net line.
    ''' </summary>
    Private Sub SetPortrait()
        Portrait = True
        lblStatus.Hide()
        btnOptions.Hide()
        imgServer.Hide()
        SetFormSize(Me, mnuZoomFullScreen.Checked)
        UpdateLine("Court View", "0", "", False, "")
        mnuCourtEndOn.Checked = True
        mnuCourtSideOn.Checked = False
        btnOptions.Left = CInt(5 * cs + co)
        btnOptions.Top = netline - btnOptions.Height / 2
        lblStatus.Show()
        btnOptions.Show()
        Refresh()
    End Sub
    ''' <summary>
    ''' Mirrors SetPortrait for the side-on view, but stores "90", centres the button on the net
    ''' line across the top, and returns without calling Refresh. It returns True in every case.
    ''' </summary>
    Private Function SetLandscape() As Boolean
        Portrait = False
        lblStatus.Hide()
        btnOptions.Hide()
        imgServer.Hide()
        SetFormSize(Me, mnuZoomFullScreen.Checked)
        UpdateLine("Court View", "90", "", False, "")
        mnuCourtSideOn.Checked = True
        mnuCourtEndOn.Checked = False
        btnOptions.Left = CInt(netline - btnOptions.Width / 2)
        btnOptions.Top = CInt(5 * cs + co)
        lblStatus.Show()
        btnOptions.Show()
        SetLandscape = True
    End Function
    ''' <summary>
    ''' Sets the racket's lateral position first and its depth second, then moves lblStatus beside
    ''' it and records StrikeLocation as the point a return is measured from.
    ''' </summary>
    Private Sub PositionServeRacket()
        imgServer.Hide()
        If Portrait Then
            ScaleImage(imgServer, 15, 32)
        Else
            ScaleImage(imgServer, 32, 15)
        End If
        If Portrait Then
            ' The racket goes on the centre-plus-offset side when the server is in the deuce court
            ' at the near end or in the ad court at the far end. Otherwise it goes on the
            ' centre-minus-offset side, shifted by cs. Each side has its own serve offset.
            If (DeuceCourt And ServerNearEnd()) Or (Not DeuceCourt And Not ServerNearEnd()) Then
                If TServing Then
                    imgServer.Left = CInt(CourtWidth / 2 + PlayerTServeOffset - imgServer.Width / 2)
                Else
                    imgServer.Left = CInt(CourtWidth / 2 + PlayerOServeOffset - imgServer.Width / 2)
                End If
            Else
                If TServing Then
                    imgServer.Left = CInt(CourtWidth / 2 - PlayerTServeOffset - imgServer.Width / 2 + cs)
                Else
                    imgServer.Left = CInt(CourtWidth / 2 - PlayerOServeOffset - imgServer.Width / 2 + cs)
                End If
            End If
            imgServer.Left = imgServer.Left + co
        Else
            If (DeuceCourt And ServerNearEnd()) Or (Not DeuceCourt And Not ServerNearEnd()) Then
                If TServing Then
                    imgServer.Top = CInt(CourtWidth / 2 + PlayerTServeOffset - imgServer.Height / 2 + cs)
                Else
                    imgServer.Top = CInt(CourtWidth / 2 + PlayerOServeOffset - imgServer.Height / 2 + cs)
                End If
            Else
                If TServing Then
                    imgServer.Top = CInt(CourtWidth / 2 - PlayerTServeOffset - imgServer.Height / 2)
                Else
                    imgServer.Top = CInt(CourtWidth / 2 - PlayerOServeOffset - imgServer.Height / 2)
                End If
            End If
            imgServer.Top = imgServer.Top + co
        End If
        If Portrait Then
            ' At the near end the racket sits cs above the near baseline with the prompt 6 cs
            ' above it, and the strike point is a third of the way down the image. At the far end
            ' it sits just past the far baseline, with the strike point two thirds down, because
            ' the +cs and -cs cancel out.
            If ServerNearEnd() Then
                imgServer.Top = CInt(baselinenear - cs - imgServer.Height)
                lblStatus.Top = CInt(imgServer.Top - lblStatus.Height - 6 * cs)
                StrikeLocation = New Point(CInt(imgServer.Left + Int(imgServer.Width / 2)), CInt(imgServer.Top + Int(imgServer.Height * 0.33)))
            Else
                imgServer.Top = CInt(baselinefar + 2 * cs + cs / 6)
                lblStatus.Top = CInt(imgServer.Top + imgServer.Height + 6 * cs)
                StrikeLocation = New Point(CInt(imgServer.Left + Int(imgServer.Width / 2)), CInt(imgServer.Top + cs + Int(imgServer.Height * 0.67) - cs))
            End If
        Else
            ' In landscape the prompt goes above or below the racket depending on the court side,
            ' and the strike point is taken two thirds or one third across the image, depending on
            ' the end.
            If ServerNearEnd() Then
                imgServer.Left = CInt(baselinefar + 2 * cs)
                lblStatus.Left = imgServer.Left
                StrikeLocation = New Point(CInt(imgServer.Left + Int(imgServer.Width * 0.67)), CInt(imgServer.Top + Int(imgServer.Height / 2)))
                If DeuceCourt Then
                    lblStatus.Top = CInt(imgServer.Top - lblStatus.Height - 5 * cs)
                Else
                    lblStatus.Top = CInt(imgServer.Top + imgServer.Height + 10 * cs)
                End If
            Else
                imgServer.Left = CInt(baselinenear - cs - imgServer.Width)
                lblStatus.Left = CInt(baselinenear - 2 * cs - lblStatus.Width)
                StrikeLocation = New Point(CInt(imgServer.Left + Int(imgServer.Width * 0.33)), CInt(imgServer.Top + Int(imgServer.Height / 2)))
                If Not DeuceCourt Then
                    lblStatus.Top = CInt(imgServer.Top - lblStatus.Height - 5 * cs)
                Else
                    lblStatus.Top = CInt(imgServer.Top + imgServer.Height + 10 * cs)
                End If
            End If
        End If
        imgServer.Visible = True
    End Sub
    ''' <summary>
    ''' Moves ClickLocation further from StrikeLocation along each axis by the gap divided by
    ''' Division, which is 1.7 before a first serve and 2 otherwise. For example, strike Y 100 and
    ''' click Y 300 with Division 2 gives 300 + 200/2 = 400, and with 1.7 it gives 300 + 118 = 418.
    ''' The work is done in portrait terms.
    ''' </summary>
    Private Sub PositionReturnRacket()
        Dim Division As Decimal
        If NextAction = "First Serve" Then
            Division = 1.7D
        Else
            Division = 2
        End If
        SwitchClickXY(-90)
        If StrikeLocation.Y > ClickLocation.Y Then
            ClickLocation.Y = ClickLocation.Y - Convert.ToInt32((StrikeLocation.Y - ClickLocation.Y) / Division)
        Else
            ClickLocation.Y = ClickLocation.Y + Convert.ToInt32((ClickLocation.Y - StrikeLocation.Y) / Division)
        End If
        If StrikeLocation.X > ClickLocation.X Then
            ClickLocation.X = ClickLocation.X - Convert.ToInt32((StrikeLocation.X - ClickLocation.X) / Division)
        Else
            ClickLocation.X = ClickLocation.X + Convert.ToInt32((ClickLocation.X - StrikeLocation.X) / Division)
        End If
        SwitchClickXY(90)
        NudgeRacketForCourtSize()
    End Sub
    ''' <summary>
    ''' Writes one "Shot,&lt;player&gt;,Missed,…" record and always returns True. When NextAction
    ''' contains "Return" the receiver is logged; otherwise the server is logged, named T or O in
    ''' singles and T1, T2, O1 or O2 in doubles.
    ''' </summary>
    Private Function MissedShot() As Boolean
        MissedShot = True
        s = "Shot,"
        If InStr(NextAction, "Return") = 0 Then
            If Not Doubles Then
                If TServing Then s = s + "T" Else s = s + "O"
            Else
                If TServing And T1Serving Then
                    s = s + "T1"
                ElseIf TServing And Not T1Serving Then
                    s = s + "T2"
                ElseIf Not TServing And O1Serving Then
                    s = s + "O1"
                Else
                    s = s + "O2"
                End If
            End If
            s = s + ",Missed," + NextAction + ",,,,,"
            If Doubles Then s = s + "," + DetermineReceiver()
        Else
            If Not Doubles Then
                If TServing Then s = s + "O" Else s = s + "T"
            Else
                s = s + DetermineReceiver()
            End If
            s = s + ",Missed,"
            ' The two NextAction strings differ only by a trailing space, and that space is what
            ' separates a first return from a second return.
            If NextAction = "Return Outcome" Then
                s = s + "First Return,"
            ElseIf NextAction = "Return Outcome " Then
                s = s + "Second Return,"
            Else
                s = s + ",,"
            End If
            SwitchClickXY(-90)
            ' Positions are normalised by court units: (X - co) / cs / cw, rounded to two places.
            ' With co 10, cs 2, cw 100 and X 110 this gives 0.5. The culture's decimal separator
            ' is replaced by "." so the log always uses a dot.
            s = s + Math.Round((LastClickLocation.X - co) / cs / cw, 2).ToString().Replace(DecimalSeparator, ".") + "," + Math.Round(LastClickLocation.Y / cs / ch, 2).ToString().Replace(DecimalSeparator, ".") + ",,,,"
            SwitchClickXY(90)
        End If
        WriteLine(s, "")
        ' When the miss happens with NextAction still "Second Serve", CountServe is called for the
        ' serving side with "In" and False.
        If NextAction = "Second Serve" Then
            If TServing Then
                CountServe("T", "In", False)
            Else
                CountServe("O", "In", False)
            End If
        End If
    End Function
    ''' <summary>
    ''' If the player ends are not fixed, any planned action is replaced by "Tap Server End" so the
    ''' ends get set first. The prompt text comes through GetResString for that action.
    ''' </summary>
    Private Sub PrepareNextAction()
        If PlayerEndsFixed = False Then
            NextAction = "Tap Server End"
        End If
        lblStatus.Text = GetResString(NextAction)
        lblStatus.Hide()
        If Portrait Then
            lblStatus.Width = (sidelineright - sidelineleft) - (4 * cs)
            ' Prompts longer than 16 characters get three font lines; shorter ones get one line in
            ' portrait and two in landscape.
            If lblStatus.Text.Length > 16 Then
                lblStatus.Height = (FontBHeight * 3)
            Else
                lblStatus.Height = FontBHeight
            End If
            lblStatus.Left = ((CourtWidth - lblStatus.Width) / 2) + co
        Else
            lblStatus.Width = 58 * cs * cf
            If lblStatus.Text.Length > 16 Then
                lblStatus.Height = (FontBHeight * 3)
            Else
                lblStatus.Height = FontBHeight * 2
            End If
            lblStatus.Top = ((CourtWidth - lblStatus.Height) / 2) + co
        End If
        ' The comparison uses Trim, so "Return Outcome" with a trailing space also lands in the
        ' Return Outcome case, and the checks inside that case tell the two apart.
        Select Case NextAction.Trim()
            Case "Select Server", "Select Receiver"
                ' Selecting a server or receiver resets the missed-points count and closes the
                ' form. It exits before any header is rebuilt.
                MissedUnknownPointsInGame = 0
                Me.Close()
                Exit Sub
            Case "Tap Server End"
                imgServer.Hide()
                If Portrait Then
                    lblStatus.Top = CInt(servelinenear + (baselinenear - servelinenear) / 2 - lblStatus.Height / 2)
                Else
                    lblStatus.Left = CInt(servelinenear + (baselinenear - servelinenear) / 2 - lblStatus.Width / 2)
                End If
            Case "First Serve"
                PositionServeRacket()
            Case "Second Serve"
                PositionServeRacket()
            Case "Return Outcome"
                NudgeRacketForOffset()
                SwitchClickXY(-90)
                ClickOutcome = ""
                ' Working in portrait terms, a tap in T's half of the court marks the return as
                ' T's shot.
                If (TNearEnd And ClickLocation.Y > CourtHeight / 2) Or (Not TNearEnd And ClickLocation.Y < CourtHeight / 2) Then
                    ShotT = True
                Else
                    ShotT = False
                End If
                'Draw racket.
                SwitchClickXY(90)
                DrawRacket()
                ' ps holds the start of a Return record with the player, return number and
                ' normalised tap position. No outcome field is written yet.
                ps = "Shot,"
                If Not Doubles Then
                    If ShotT Then ps += "T,"
                    If Not ShotT Then ps += "O,"
                Else
                    ps += DetermineReceiver() + ","
                End If
                ps += "Return,"
                If NextAction = "Return Outcome" Then
                    ps += "First Return,"
                ElseIf NextAction = "Return Outcome " Then
                    ps += "Second Return,"
                Else
                    ps += ",,"
                End If
                SwitchClickXY(-90)
                ps += Math.Round((ClickLocation.X - co) / cs / cw, 2).ToString().Replace(DecimalSeparator, ".") + "," + Math.Round(ClickLocation.Y / cs / ch, 2).ToString().Replace(DecimalSeparator, ".") + ","
                SwitchClickXY(90)
                ' The prompt moves between the baseline and the service line of the half that was
                ' tapped, so it stays near the racket.
                If Portrait Then
                    If ClickLocation.Y >= CourtHeight / 2 Then
                        lblStatus.Top = CInt(baselinefar + (servelinefar - baselinefar) / 2 - lblStatus.Height / 2)
                    Else
                        lblStatus.Top = CInt(servelinenear + (baselinenear - servelinenear) / 2 - lblStatus.Height / 2)
                    End If
                Else
                    If ClickLocation.X >= CourtWidth / 2 Then
                        lblStatus.Left = CInt(baselinefar + (servelinefar - baselinefar) / 2 - lblStatus.Width / 2)
                    Else
                        lblStatus.Left = CInt(servelinenear + (baselinenear - servelinenear) / 2 - lblStatus.Width / 2)
                    End If
                    lblStatus.Top = CInt((CourtWidth - lblStatus.Height) / 2 + co)
                End If
            Case "Shot Position and Type"
                If Portrait Then
                    lblStatus.Top = CInt(servelinenear + (baselinenear - servelinenear) / 2 - lblStatus.Height / 2)
                Else
                    lblStatus.Left = CInt(servelinenear + (baselinenear - servelinenear) / 2 - lblStatus.Width / 2)
                    lblStatus.Top = CInt((CourtWidth - lblStatus.Height) / 2 + co)
                    lblStatus.Height = FontBHeight * 3
                End If
                imgServer.Hide()
            Case "Shot Outcome"
                DrawRacket()
                If Portrait Then
                    If ClickLocation.Y >= CourtHeight / 2 Then
                        lblStatus.Top = CInt(baselinefar + (servelinefar - baselinefar) / 2 - lblStatus.Height / 2)
                    Else
                        lblStatus.Top = CInt(servelinenear + (baselinenear - servelinenear) / 2 - lblStatus.Height / 2)
                    End If
                Else
                    If ClickLocation.X >= CourtWidth / 2 Then
                        lblStatus.Left = CInt(baselinefar + (servelinefar - baselinefar) / 2 - lblStatus.Width / 2)
                    Else
                        lblStatus.Left = CInt(servelinenear + (baselinenear - servelinenear) / 2 - lblStatus.Width / 2)
                    End If
                    lblStatus.Top = CInt((CourtWidth - lblStatus.Height) / 2 + co)
                End If
        End Select
        lblStatus.Show()
        If NextAction <> "Tap Server End" Then
            Dim Left As String
            Dim Right As String
            If Not Doubles Then
                Left = PlayerT
                Right = PlayerO
            Else
                ' In doubles an asterisk goes before the serving partner's name. A doubled "&&" is
                ' collapsed to "&", so a single ampersand is drawn.
                If TServing And T1Serving Then
                    Left = "*" + PlayerT1 + " " + DoublesSeperatorT + " " + PlayerT2
                    Right = PlayerO
                ElseIf TServing And Not T1Serving Then
                    Left = PlayerT1 + " " + DoublesSeperatorT + " *" + PlayerT2
                    Right = PlayerO
                ElseIf Not TServing And O1Serving Then
                    Left = PlayerT
                    Right = "*" + PlayerO1 + " " + DoublesSeperatorO + " " + PlayerO2
                Else
                    Left = PlayerT
                    Right = PlayerO1 + " " + DoublesSeperatorO + " *" + PlayerO2
                End If
                Left = Replace(Left, "&&", "&")
                Right = Replace(Right, "&&", "&")
            End If
            lblPlayerT = Left + GetScore(True)
            lblPlayerO = Right + GetScore(False)
        Else
            lblPlayerT = ""
            lblPlayerO = ""
        End If
        ' Invalidate forces a repaint, so the header strings built above are drawn. Focus moves to
        ' the options button.
        Ball.Hide()
        btnOptions.Focus()
        Invalidate()
    End Sub
    ''' <summary>
    ''' The brush is white only when LabelColour is exactly white; every other colour gives black.
    ''' In portrait the two headers are centred across the court, with T's at the bottom edge when T
    ''' is at the near end.
    ''' </summary>
    Private Sub DrawLabels(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim LabelBrush As SolidBrush
        Dim CTSizeT As New SizeF()
        Dim CTSizeO As New SizeF()
        'measure the height of the string
        CTSizeT = e.Graphics.MeasureString(lblPlayerT, StringFontBold)
        CTSizeO = e.Graphics.MeasureString(lblPlayerO, StringFontBold)
        If LabelColour.Equals(Color.White) Then
            LabelBrush = New SolidBrush(Color.White)
        Else
            LabelBrush = New SolidBrush(Color.Black)
        End If
        If Portrait Then
            If TNearEnd Then
                e.Graphics.DrawString(lblPlayerT, StringFontBold, LabelBrush, (CourtWidth - CTSizeT.Width) / 2 + co, CourtHeight - CTSizeT.Height - (1 * cs))
                e.Graphics.DrawString(lblPlayerO, StringFontBold, LabelBrush, (CourtWidth - CTSizeO.Width) / 2 + co, (1 * cs))
            Else
                e.Graphics.DrawString(lblPlayerT, StringFontBold, LabelBrush, (CourtWidth - CTSizeT.Width) / 2 + co, (1 * cs))
                e.Graphics.DrawString(lblPlayerO, StringFontBold, LabelBrush, (CourtWidth - CTSizeO.Width) / 2 + co, CourtHeight - CTSizeT.Height - (1 * cs))
            End If
        Else
            ' In landscape the headers are drawn as vertical text in a different font, so they are
            ' measured again and placed at the left and right edges. Both the StringFormat and the
            ' brush are disposed once drawing is done.
            Dim strFormat As New StringFormat
            strFormat.FormatFlags = StringFormatFlags.DirectionVertical
            CTSizeT = e.Graphics.MeasureString(lblPlayerT, TextBoxFontBold9)
            CTSizeO = e.Graphics.MeasureString(lblPlayerO, TextBoxFontBold9)
            If TNearEnd Then
                e.Graphics.DrawString(lblPlayerT, TextBoxFontBold9, LabelBrush, 1 * cs, (CourtWidth - CTSizeT.Width) / 2 + co, strFormat)
                e.Graphics.DrawString(lblPlayerO, TextBoxFontBold9, LabelBrush, CourtHeight - StringFont.Height - (3 * cs), (CourtWidth - CTSizeO.Width) / 2 + co, strFormat)
            Else
                e.Graphics.DrawString(lblPlayerT, TextBoxFontBold9, LabelBrush, CourtHeight - StringFont.Height - (3 * cs), (CourtWidth - CTSizeT.Width) / 2 + co, strFormat)
                e.Graphics.DrawString(lblPlayerO, TextBoxFontBold9, LabelBrush, 1 * cs, (CourtWidth - CTSizeO.Width) / 2 + co, strFormat)
            End If
            strFormat.Dispose()
        End If
        LabelBrush.Dispose()
    End Sub
End Class
