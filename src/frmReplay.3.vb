' Rebuilds the court view for the point numbered PointNumber by reading the match file from its
' first line on every call and drawing onto the supplied Graphics. Each comma-separated record is
' dispatched on its first field: set, game and end-change records keep the local set-score buffers
' and the shared TNearEndTmp flag current, while the chosen point's shot records draw lines, balls
' and narrative text. The loop stops at the first shot record after the Point record that closes
' the chosen point, or once PointLimit is passed. Afterwards the narrative labels are stacked
' under the court, the scoreboard is copied from the buffers, and the serve narrative is drawn
' last at the saved serve position. The reader, the split fields and the pen points are class
' fields shared with the other drawing members.
Imports System.Drawing.Text
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form


    Private Sub DrawPoint(g As Graphics)

        ' Keeps the serve's pen positions so the serve narrative can be drawn after the loop, once
        ' later shots have moved StartPoint and EndPoint.
        Dim StartPointHistory As Point = New Point
        Dim EndPointHistory As Point = New Point

        Dim CurrentServeNarrative As String = "" 'holds the the current point's serve type and outcome (for display)
        ' Unlike the serve narrative, which accumulates, the return and shot narratives are
        ' replaced by each new shot, so only the latest one is drawn.
        Dim CurrentReturnNarrative As String = ""
        Dim CurrentShotNarrative As String = ""


        ' One more than the number of Point records read so far, so shots before the first Point
        ' record belong to point 1; compared with PointNumber and PointLimit.
        Dim PointIterator As Short = 1
        ' Set by the first shot of the chosen point; until then comments are skipped and Point
        ' records do not touch the scoreboard buffers.
        Dim StartOfPointConfirmed As Boolean = False

        Dim TmpPtsT As String = "" 'Temporary variable used to track the score on the scoreboard (for comparison)
        Dim TmpPtsO As String = ""

        ' Current set number, 1-based, taken from sets won so far: a Set record with 1 and 1 gives
        ' set 3. Game records use OlderSet - 1 as the buffer index.
        Dim OlderSet As Short = 1
        ' Set by the Point record that closes the chosen point; the next Shot record then ends the
        ' loop.
        Dim NewGame As Boolean = False

        ' Six slots, 0 to 5, but only slots 0 to 4 are copied to the five set boxes.
        Dim PrevSetT(5), PrevSetO(5) As String

        ' Sets not yet reached show "0" rather than blank.
        For n = 0 To PrevSetT.GetUpperBound(0)
            PrevSetT(n) = "0"
            PrevSetO(n) = "0"
        Next

        ' Reopened from the start on each call; closed once the loop ends.
        fr = IO.File.OpenText(MatchFileName)
        Dim CurrentCommentT As String = ""  'Stores the current comment object property for Team T
        Dim CurrentCommentO As String = ""


        ' True when the current shot's category is enabled by its check box; every line, ball and
        ' narrative for that shot depends on it.
        Dim ShowKeyServe As Boolean
        ' True only for serves, so mnuLinesServes alone draws lines for every shot except serves.
        Dim s2 As Boolean


        ' Peek returns -1 at end of stream.
        Do While fr.Peek <> -1 'loop through the match file (start-to-finish)

            s = fr.ReadLine()
            ' Field 0 is the record kind; what the later fields hold depends on that kind.
            sa = Split(s, ",")

            Select Case sa(0) 'Handle object as appropriate

                Case "Start Time" 'Match has started (thus TNearEnd recorded)

                    ' Resets the scoreboard look: set 1 is active in black, sets 2 to 5 are grey
                    ' and blank white, and only set 1's boxes are made visible.
                    txtSetT1.ForeColor = Color.Black
                    txtSetO1.ForeColor = Color.Black
                    txtSetT2.ForeColor = Color.DarkGray
                    txtSetO2.ForeColor = Color.DarkGray
                    txtSetT3.ForeColor = Color.DarkGray
                    txtSetO3.ForeColor = Color.DarkGray
                    txtSetT4.ForeColor = Color.DarkGray
                    txtSetO4.ForeColor = Color.DarkGray
                    txtSetT5.ForeColor = Color.DarkGray
                    txtSetO5.ForeColor = Color.DarkGray

                    txtSetT1.BackColor = Color.White
                    txtSetO1.BackColor = Color.White

                    txtSetT2.BackColor = Color.White
                    txtSetO2.BackColor = Color.White

                    txtSetT3.BackColor = Color.White
                    txtSetO3.BackColor = Color.White

                    txtSetT4.BackColor = Color.White
                    txtSetO4.BackColor = Color.White

                    txtSetT5.BackColor = Color.White
                    txtSetO5.BackColor = Color.White

                    txtSetT1.Visible = True
                    txtSetO1.Visible = True


                Case "Player Ends" 'Match has been flipped

                    ' Any value other than "T" puts O at the near end.
                    If sa(1) = "T" Then
                        TNearEndTmp = True
                    Else
                        TNearEndTmp = False
                    End If


                Case "Match" 'New Match
                    lblPtsT.Text = ""
                    lblPtsO.Text = ""

                Case "Set" 'New Set

                    ' Set number = sets won by T + sets won by O + 1; with 2 and 0 this gives set
                    ' 3.
                    OlderSet = Val(sa(2)) + Val(sa(3)) + 1


                    ' Set 1 is prepared by Start Time, and values above 5 match no case. Earlier
                    ' sets keep their colour; the current set turns black and later sets turn
                    ' grey.
                    Select Case OlderSet

                        Case 2
                            txtSetT2.ForeColor = Color.Black
                            txtSetO2.ForeColor = Color.Black

                            txtSetT3.ForeColor = Color.DarkGray
                            txtSetO3.ForeColor = Color.DarkGray

                            txtSetT4.ForeColor = Color.DarkGray
                            txtSetO4.ForeColor = Color.DarkGray

                            txtSetT5.ForeColor = Color.DarkGray
                            txtSetO5.ForeColor = Color.DarkGray

                            txtSetT2.Visible = True
                            txtSetO2.Visible = True

                        Case 3
                            txtSetT3.ForeColor = Color.Black
                            txtSetO3.ForeColor = Color.Black

                            txtSetT4.ForeColor = Color.DarkGray
                            txtSetO4.ForeColor = Color.DarkGray

                            txtSetT5.ForeColor = Color.DarkGray
                            txtSetO5.ForeColor = Color.DarkGray

                            txtSetT3.Visible = True
                            txtSetO3.Visible = True

                        Case 4
                            txtSetT4.ForeColor = Color.Black
                            txtSetO4.ForeColor = Color.Black

                            txtSetT5.ForeColor = Color.DarkGray
                            txtSetO5.ForeColor = Color.DarkGray

                            txtSetT4.Visible = True
                            txtSetO4.Visible = True

                        Case 5
                            txtSetT5.ForeColor = Color.Black
                            txtSetO5.ForeColor = Color.Black

                            txtSetT5.Visible = True
                            txtSetO5.Visible = True

                    End Select

                Case "Game" 'Game has ended; therefore find out who won the game and who has won the set (if applicable)

                    'Display the previous set score at 16:9 resolutions
                    PrevSetT(OlderSet - 1) = sa(2)
                    ' Stores the games score after this game in the current set's slot; with
                    ' OlderSet 2 and fields "3","1" slot 1 becomes 3–1.
                    PrevSetO(OlderSet - 1) = sa(3)

                    'If an odd number of games have been won thus far by both players, then switch sides
                    ' For doubles matches, since T does not own the match file, the switching of Ends is often missed, hence the wrong players are rendered at the baseline
                    ' because the T players here considers themselves the servers (displayed at the far end of the court), we play that every ODD game is played at the near end
                    If (Val(sa(2)) + Val(sa(3))) Mod 2 Then
                        ' A nonzero remainder counts as True, so ends flip after games 1, 3, 5...:
                        ' 2–1 (total 3) flips, 2–2 (total 4) does not.
                        TNearEndTmp = Not TNearEndTmp
                    End If


                Case "Point" 'A new point has been played

                    ' A PointLimit of 0 means no limit, and demo matches ignore the limit;
                    ' otherwise reading stops once more points than the limit have been counted.
                    If PointLimit <> 0 AndAlso PointIterator > PointLimit AndAlso DemoMatch = False Then
                        Exit Do
                    End If

                    If StartOfPointConfirmed = True Then 'CheckBox 3 (rePlay.StartOfPoint)

                        ' "D" is shown as 40.
                        If sa(2) = "D" Then
                            TmpPtsT = "40"
                        Else
                            TmpPtsT = sa(2)
                        End If

                        If sa(3) = "D" Then
                            TmpPtsO = "40"
                        Else
                            TmpPtsO = sa(3)
                        End If

                        ' "G" blanks both point labels, because the game is over.
                        If (sa(2) = "G") Or (sa(3) = "G") Then
                            TmpPtsT = ""
                            TmpPtsO = ""
                        End If

                        ' Tiebreak scores carry a trailing "T", which is stripped from both
                        ' fields, overriding the values set above. For "5T" and "1T", 5 + 1 = 6 is
                        ' divisible by six, so ends flip.
                        If (sa(2).EndsWith("T") Or sa(3).EndsWith("T")) Then 'next-game tiebreak format
                            TmpPtsT = sa(2).Substring(0, sa(2).Length - 1)
                            TmpPtsO = sa(3).Substring(0, sa(3).Length - 1)

                            'During a tiebreak, if the total number of points are exactly divisible by SIX, then switch ends
                            If (Val(TmpPtsT) + Val(TmpPtsO)) Mod 6 = 0 Then
                                TNearEndTmp = Not TNearEndTmp
                            End If
                        End If

                        ' Field 4 of the Point record carries the time used for the elapsed-time
                        ' label.
                        lblTimeNow.Text = CalculateMatchTime(CDateEx(sa(4)), True, False)
                        ' Shown before the increment below, so it is the number of the point just
                        ' closed, which equals PointNumber for the first such record.
                        lblPointNumber.Text = GetResString("Point") & ": " & PointIterator.ToString

                        ' Any further Point records before the next shot still update the buffers;
                        ' the next Shot record exits the loop.
                        NewGame = True

                    End If

                    ' Counts every Point record, including those after the chosen point.
                    PointIterator += 1

                ' Server records need no handling here.
                Case "Server"

                Case "Comment"
                    ' Continue Do moves on to the next line of the file.
                    If StartOfPointConfirmed = False Then Continue Do

                    Select Case sa(1)

                        ' Comment text is appended per team with a trailing space, so the team's
                        ' whole text since the point started is redrawn each time. The label
                        ' colour follows the player of the latest comment.
                        Case "T", "T1" 'Player T comment

                            lblComment.ForeColor = PlayerT1Colour

                            CurrentCommentT &= (sa(2) & " ")


                        Case "T2"

                            lblComment.ForeColor = PlayerT2Colour

                            CurrentCommentT &= (sa(2) & " ")

                        Case "O", "O1" 'Player O comment

                            lblComment.ForeColor = PlayerO1Colour

                            CurrentCommentO &= (sa(2) & " ")

                        Case "O2"

                            lblComment.ForeColor = PlayerO2Colour

                            CurrentCommentO &= (sa(2) & " ")

                    End Select


                    ' The band is chosen by which end the commenting team is at. A T comment while
                    ' T is near, or an O comment while O is near, goes in the lower band; every
                    ' other case uses the upper band at one third of the court height.
                    If mnuShowComments.Checked = True Then
                        If CurrentCommentT.Trim <> "" Or CurrentCommentO.Trim <> "" Then
                            ' The brush is disposed when the Using block ends.
                            Using CommentBrush As New SolidBrush(lblComment.ForeColor)
                                ' Substring(0, 1) reads the first character of the player field,
                                ' so "T2" counts as T.
                                If sa(1).Substring(0, 1) = "T" And TNearEndTmp Then 'T comment

                                    ' The Wheat rectangle covers earlier text in the band before
                                    ' drawing. For CourtHeight 600 and a label height of 20, the
                                    ' band starts at 600 × 2/3 − 20 = 380.
                                    g.FillRectangle(Brushes.Wheat, CInt(co), CInt((CourtHeight * 0.6666666666666666) - lblTimeNow.Height), CourtWidth, lblTimeNow.Height)
                                    g.DrawString(CurrentCommentT, StringFont, CommentBrush, co, CSng((CourtHeight * 0.6666666666666666) - lblTimeNow.Height))

                                ElseIf sa(1).Substring(0, 1) = "O" And TNearEndTmp = False Then 'O comment

                                    g.FillRectangle(Brushes.Wheat, CInt(co), CInt((CourtHeight * 0.6666666666666666) - lblTimeNow.Height), CourtWidth, lblTimeNow.Height)
                                    g.DrawString(CurrentCommentO, StringFont, CommentBrush, co, CSng((CourtHeight * 0.6666666666666666) - lblTimeNow.Height))

                                ElseIf sa(1).Substring(0, 1) = "O" Then 'O comment

                                    ' For CourtHeight 600 the upper band starts at y = 200.
                                    g.FillRectangle(Brushes.Wheat, CInt(co), CInt(CourtHeight / 3), CourtWidth, lblTimeNow.Height)
                                    g.DrawString(CurrentCommentO, StringFont, CommentBrush, co, CSng(CourtHeight / 3))

                                Else

                                    g.FillRectangle(Brushes.Wheat, CInt(co), CInt(CourtHeight / 3), CourtWidth, lblTimeNow.Height)
                                    g.DrawString(CurrentCommentT, StringFont, CommentBrush, co, CSng(CourtHeight / 3))

                                End If
                            End Using

                        End If


                    End If

                Case "Shot" 'The projected trajectory of the ball

                    ' While NewGame is False, shots are read; the first shot after it is set ends
                    ' the loop.
                    If NewGame = False Then

                        ' Shots of other points are skipped without parsing.
                        If PointIterator = PointNumber Then

                            StartOfPointConfirmed = True 'CheckBox 3 (rePlay.StartOfPoint)

                            ' Coordinates are written with "." and converted with the local
                            ' DecimalSeparator before CDbl. They are scaled by cs, then by cw for
                            ' x plus the offset co, or by ch for y, and the results are written
                            ' back into sa as strings. For example, x 0.5 with cs 1, cw 400 and co
                            ' 10 gives 210.
                            If sa(4) <> "" Then sa(4) = CDbl(sa(4).Replace(".", DecimalSeparator)) * cs * cw + co 'x-start
                            If sa(5) <> "" Then sa(5) = CDbl(sa(5).Replace(".", DecimalSeparator)) * cs * ch 'y-start

                            If sa(7) <> "" Then sa(7) = CDbl(sa(7).Replace(".", DecimalSeparator)) * cs * cw + co 'x-end
                            If sa(8) <> "" Then sa(8) = CDbl(sa(8).Replace(".", DecimalSeparator)) * cs * ch 'y-end

                            ' Requires start x and y, field 6 and end x to be present.
                            If sa(4) <> "" AndAlso sa(5) <> "" AndAlso sa(6) <> "" AndAlso sa(7) <> "" Then 'Ball trajectory drawing variables have been recorded - The ball can now be rendered:

                                ' The hitter's end is taken from the start y: a T shot starting at
                                ' or below half the court height means T is near. With CourtHeight
                                ' 600, a start y of 450 gives True.
                                If sa(1).Substring(0, 1) = "T" Then
                                    If CDbl(sa(5)) >= CourtHeight / 2 Then
                                        TNearEndTmp = True
                                    Else
                                        TNearEndTmp = False
                                    End If
                                Else
                                    If CDbl(sa(5)) >= CourtHeight / 2 Then
                                        TNearEndTmp = False
                                    Else
                                        TNearEndTmp = True
                                    End If
                                End If

                            End If

                            ' Both flags are reset per shot, so one shot's choice never carries
                            ' into the next.
                            s2 = False
                            ShowKeyServe = False

                            Select Case sa(2)

                                Case "Serve"

                                    s2 = True

                                    ' InStr returns a position, and any nonzero position counts as
                                    ' True.
                                    If InStr(sa(3), "First") Then 'It was a serve and it was a First Serve
                                        If chkFirstServe.Checked = True Then ShowKeyServe = True
                                    ElseIf InStr(sa(3), "Second") Then

                                        If chkSecondServe.Checked = True Then ShowKeyServe = True
                                    End If

                                    ' Let serves stay hidden unless chkLet is checked, even when
                                    ' their serve box is checked.
                                    If sa(6) = "Let" And chkLet.Checked = False Then ShowKeyServe = False

                                    ' Called for every serve, whatever the check boxes say.
                                    ShowServeMarker(sa(1))

                                Case "Return", "ReturnForehand", "ReturnBackhand"

                                    If chkServeReturn.Checked = True Then ShowKeyServe = True

                                Case "Forehand", "Backhand"

                                    If chkKeyShot.Checked = True Then ShowKeyServe = True

                                Case "Missed"

                                    Select Case sa(3)


                                        Case "First Serve"

                                            ShowServeMarker(sa(1))

                                            If chkFirstServe.Checked = True Then ShowKeyServe = True


                                        Case "Second Serve"

                                            ShowServeMarker(sa(1))

                                            If chkSecondServe.Checked = True Then ShowKeyServe = True


                                        Case "First Return", "Second Return"

                                            If chkServeReturn.Checked = True Then ShowKeyServe = True


                                        Case "Shot Position and Type"

                                            If chkKeyShot.Checked = True Then ShowKeyServe = True

                                        Case "Point"

                                            ShowServeMarker(sa(1))

                                            ' A missed point is shown if any of the four
                                            ' categories is enabled.
                                            If chkFirstServe.Checked = True Or chkSecondServe.Checked = True Or chkServeReturn.Checked = True Or chkKeyShot.Checked = True Then
                                                ShowKeyServe = True
                                            End If


                                    End Select

                            End Select

                            If ShowKeyServe = True Then 'Write the narrative into the appropriate narrative label

                                If sa(4) <> "" AndAlso sa(5) <> "" AndAlso sa(6) <> "" AndAlso sa(7) <> "" Then 'Ball trajectory drawing variables have been recorded - The ball can now be rendered:

                                    ' Reverse the court
                                    If CDbl(sa(5)) < (CourtHeight / 2) AndAlso mnuOriginalEnd.Checked = False Then

                                        sa(4) = CourtWidth - CDbl(sa(4)) + co + co
                                        sa(5) = CourtHeight - CDbl(sa(5))
                                        sa(7) = CourtWidth - CDbl(sa(7)) + co + co
                                        sa(8) = CourtHeight - CDbl(sa(8))
                                    End If

                                    ' The string fields are converted to numbers on assignment.
                                    StartPoint.X = sa(4) 'Initialise the x-coordinate of the imaginary ball-drawing pen
                                    StartPoint.Y = sa(5) 'Initialise the y-coordinate of the imaginary ball-drawing pen

                                    EndPoint.X = sa(7)
                                    EndPoint.Y = sa(8)

                                    If mnuLinesShow.Checked = True OrElse (mnuLinesServes.Checked = True And s2 = False) Then

                                        ' Pen colour follows the hitter; any other player code
                                        ' keeps the pen's previous colour.
                                        Select Case sa(1) 'Rendering colour triangulation...
                                            Case "T", "T1" 'Player T render
                                                ShotPen.Color = PlayerT1Colour

                                            Case "T2"

                                                ShotPen.Color = PlayerT2Colour

                                            Case "O", "O1" 'Player O render
                                                ShotPen.Color = PlayerO1Colour

                                            Case "O2"

                                                ShotPen.Color = PlayerO2Colour

                                        End Select

                                        g.DrawLine(ShotPen, StartPoint.X, StartPoint.Y, EndPoint.X, EndPoint.Y)
                                    End If

                                    ' Places the ball image so it is centred on the end point;
                                    ' with BallSize 10 the corner sits 5 up and 5 left.
                                    destRect.Location = New Point(CDbl(sa(7)) - Int(BallSize / 2),
                                                              CDbl(sa(8)) - Int(BallSize / 2))

                                End If

                                Select Case sa(2)

                                    Case "Serve"

                                        ' Appended, so a second serve's text is added under the
                                        ' first; the label also gets the outcome from field 6 in
                                        ' parentheses.
                                        CurrentServeNarrative &= (GetResString(sa(3)) & vbNewLine)
                                        lblServeNarrative.Text &= (GetResString(sa(3)) & " (" & GetResString(sa(6)) & ") ")

                                        Select Case sa(1)
                                            Case "T", "T1"
                                                lblServeNarrative.ForeColor = PlayerT1Colour
                                            Case "T2"
                                                lblServeNarrative.ForeColor = PlayerT2Colour
                                            Case "O", "O1"
                                                lblServeNarrative.ForeColor = PlayerO1Colour
                                            Case "O2"
                                                lblServeNarrative.ForeColor = PlayerO2Colour

                                        End Select

                                        ' destRect is updated only when coordinates are present;
                                        ' otherwise it keeps the position from an earlier shot.
                                        DrawBall(g, sa(6), CShort(Me.destRect.Left), CShort(Me.destRect.Top), 0)

                                        ' Saved here so the serve narrative can be drawn after the
                                        ' loop at the serve's position.
                                        StartPointHistory = StartPoint
                                        EndPointHistory = EndPoint

                                    Case "Return", "ReturnForehand", "ReturnBackhand"
                                        CurrentReturnNarrative = GetResString(sa(3))
                                        lblReturnNarrative.Text &= (GetResString(sa(3)) & " (" & GetResString(sa(6)) & ") ")

                                        Select Case sa(1)
                                            Case "T", "T1"
                                                lblReturnNarrative.ForeColor = PlayerT1Colour
                                            Case "T2"
                                                lblReturnNarrative.ForeColor = PlayerT2Colour
                                            Case "O", "O1"
                                                lblReturnNarrative.ForeColor = PlayerO1Colour
                                            Case "O2"
                                                lblReturnNarrative.ForeColor = PlayerO2Colour

                                        End Select

                                        DrawBall(g, sa(6), CShort(Me.destRect.Left), CShort(Me.destRect.Top), 0)
                                        DrawNarrative(g, CurrentReturnNarrative, lblReturnNarrative.ForeColor)


                                    Case "Forehand", "Backhand"

                                        ' "Drive" is shown as Topspin/Flat. The label is replaced,
                                        ' not appended, so only the latest groundstroke is listed.
                                        If sa(3) = "Drive" Then
                                            CurrentShotNarrative = GetResString(sa(2)) & vbNewLine & "Topspin/Flat"
                                            lblShotNarrative.Text = GetResString(sa(2)) & " Topspin/Flat (" & GetResString(sa(6)) & ")"
                                        Else
                                            CurrentShotNarrative = GetResString(sa(2)) & vbNewLine & GetResString(sa(3))
                                            lblShotNarrative.Text = GetResString(sa(2)) & " " & GetResString(sa(3)) & " (" & GetResString(sa(6)) & ")"
                                        End If

                                        Select Case sa(1)
                                            Case "T", "T1"
                                                lblShotNarrative.ForeColor = PlayerT1Colour
                                            Case "T2"
                                                lblShotNarrative.ForeColor = PlayerT2Colour
                                            Case "O", "O1"
                                                lblShotNarrative.ForeColor = PlayerO1Colour
                                            Case "O2"
                                                lblShotNarrative.ForeColor = PlayerO2Colour

                                        End Select

                                        DrawBall(g, sa(6), CShort(Me.destRect.Left), CShort(Me.destRect.Top), 0)
                                        DrawNarrative(g, CurrentShotNarrative, lblShotNarrative.ForeColor)


                                    ' Missed entries have no recorded trajectory, so fixed
                                    ' positions stand in for the narrative anchor.
                                    Case "Missed"
                                        Select Case sa(3)


                                            Case "First Serve", "Second Serve"

                                                ' A first serve reads as just "Serve", while a
                                                ' second serve keeps "Second Serve".
                                                If sa(3) = "First Serve" Then sa(3) = "Serve" ' Ditch the "First" part


                                                CurrentServeNarrative = GetResString(sa(2)) & vbNewLine & GetResString(sa(3)) & vbNewLine
                                                lblServeNarrative.Text = GetResString(sa(2)) & " " & GetResString(sa(3))

                                                Select Case sa(1)
                                                    Case "T", "T1"
                                                        lblServeNarrative.ForeColor = PlayerT1Colour
                                                    Case "T2"
                                                        lblServeNarrative.ForeColor = PlayerT2Colour
                                                    Case "O", "O1"
                                                        lblServeNarrative.ForeColor = PlayerO1Colour
                                                    Case "O2"
                                                        lblServeNarrative.ForeColor = PlayerO2Colour

                                                End Select

                                                ' A server at the near end is anchored at 0.75 of
                                                ' the court height, otherwise at 0.2. The x position
                                                ' is centre − 15 × cs + co: 400 / 2 − 15 + 10 = 195
                                                ' for CourtWidth 400, cs 1 and co 10.
                                                If (TNearEndTmp = True And sa(1).Substring(0, 1) = "T") Or (TNearEndTmp = False And sa(1).Substring(0, 1) = "O") Then
                                                    StartPointHistory.Y = CourtHeight * 0.75
                                                Else
                                                    StartPointHistory.Y = CourtHeight * 0.2
                                                End If
                                                StartPointHistory.X = CourtWidth / 2 - 15 * cs + co

                                                ' Start and end are the same, so the narrative is
                                                ' anchored at a single point.
                                                EndPointHistory = StartPointHistory


                                            Case "First Return", "Second Return"

                                                ' Both return kinds are labelled as just "Return".
                                                sa(3) = "Return"

                                                CurrentReturnNarrative = GetResString(sa(2)) & vbNewLine & GetResString(sa(3))
                                                lblReturnNarrative.Text = GetResString(sa(2)) & " " & GetResString(sa(3))

                                                Select Case sa(1)
                                                    Case "T", "T1"
                                                        lblReturnNarrative.ForeColor = PlayerT1Colour
                                                    Case "T2"
                                                        lblReturnNarrative.ForeColor = PlayerT2Colour
                                                    Case "O", "O1"
                                                        lblReturnNarrative.ForeColor = PlayerO1Colour
                                                    Case "O2"
                                                        lblReturnNarrative.ForeColor = PlayerO2Colour

                                                End Select


                                                StartPoint.X = sa(4)
                                                StartPoint.Y = sa(5)

                                                ' The end point is placed mid-width in the half
                                                ' across from the returner: 0.75 of the height when
                                                ' the returner is at the far end, otherwise 0.25.
                                                EndPoint.X = CourtWidth / 2

                                                If (TNearEndTmp = True And sa(1).Substring(0, 1) = "O") Or (TNearEndTmp = False And sa(1).Substring(0, 1) = "T") Then
                                                    EndPoint.Y = CourtHeight * 0.75
                                                Else
                                                    EndPoint.Y = CourtHeight * 0.25
                                                End If


                                            Case "Shot Position and Type"

                                                CurrentShotNarrative = GetResString(sa(2)) & vbNewLine & GetResString("Shot")
                                                lblShotNarrative.Text = GetResString(sa(2)) & " " & GetResString("Shot")

                                                Select Case sa(1)
                                                    Case "T", "T1"
                                                        lblShotNarrative.ForeColor = PlayerT1Colour
                                                    Case "T2"
                                                        lblShotNarrative.ForeColor = PlayerT2Colour
                                                    Case "O", "O1"
                                                        lblShotNarrative.ForeColor = PlayerO1Colour
                                                    Case "O2"
                                                        lblShotNarrative.ForeColor = PlayerO2Colour

                                                End Select

                                                ' The same anchor as a missed serve, moved down by
                                                ' 20 × cs so the two texts do not coincide.
                                                If (TNearEndTmp = True And sa(1).Substring(0, 1) = "T") Or (TNearEndTmp = False And sa(1).Substring(0, 1) = "O") Then
                                                    StartPoint.Y = CourtHeight * 0.75 + (20 * cs)
                                                Else
                                                    StartPoint.Y = CourtHeight * 0.2 + (20 * cs)
                                                End If
                                                StartPoint.X = CourtWidth / 2 - 15 * cs + co

                                                EndPoint = StartPoint

                                            Case "Point"

                                                Select Case sa(1)
                                                    ' An unknown player "?" gets T1's colour.
                                                    Case "T", "T1", "?"
                                                        lblShotNarrative.ForeColor = PlayerT1Colour
                                                    Case "T2"
                                                        lblShotNarrative.ForeColor = PlayerT2Colour
                                                    Case "O", "O1"
                                                        lblShotNarrative.ForeColor = PlayerO1Colour
                                                    Case "O2"
                                                        lblShotNarrative.ForeColor = PlayerO2Colour
                                                End Select

                                                ' Appended after any earlier groundstroke text on
                                                ' the same label.
                                                lblShotNarrative.Text &= (GetResString(sa(2)) & " " & GetResString(sa(3)))

                                        End Select
                                End Select

                            End If

                        End If

                    Else

                        ' Reached at the first shot after the chosen point has been closed.
                        Exit Do

                    End If


            End Select

        Loop

        fr.Close()

        Dim MarginForNarrative As Short

        ' LaidOutMaximised decides the layout. Otherwise the narratives start 2 × cs below the
        ' court; when it is True they start four font heights above the options button, less the
        ' score panel's height.
        If Not LaidOutMaximised(Me) Then 'No full screen video playback has occured
            MarginForNarrative = CourtHeight + 2 * cs

        Else 'Window state is larger than default window state
            MarginForNarrative = ((btnOptions.Top - pnlScore.Height) - (FontRHeight * 4))

        End If


        ' An empty label gets height 0, so the next label moves up into its place. With a margin
        ' of 620 and FontRHeight 18, serve, return and shot text sit at 620, 638 and 656; with no
        ' return text, the shot text moves to 638.
        If lblServeNarrative.Text <> "" Then
            lblServeNarrative.Top = CInt(MarginForNarrative)
            lblServeNarrative.Height = FontRHeight
            lblServeNarrative.Show()
        Else
            lblServeNarrative.Height = 0
        End If

        MarginForNarrative += lblServeNarrative.Height


        If lblReturnNarrative.Text <> "" Then
            lblReturnNarrative.Top = CInt(MarginForNarrative)
            lblReturnNarrative.Height = FontRHeight
            lblReturnNarrative.Show()
        Else
            lblReturnNarrative.Height = 0
        End If

        MarginForNarrative += lblReturnNarrative.Height

        If lblShotNarrative.Text <> "" Then
            lblShotNarrative.Top = CInt(MarginForNarrative)
            lblShotNarrative.Height = FontRHeight
            lblShotNarrative.Show()
        Else
            lblShotNarrative.Height = 0
        End If

        ' Comments are drawn onto the Graphics, so the comment label takes no space.
        lblComment.Height = 0

        ' Assigned only when the text differs. If the chosen point was never closed, the buffers
        ' are still empty and the point labels are cleared.
        If lblPtsT.Text <> TmpPtsT Then lblPtsT.Text = TmpPtsT 'Update scoreboard if necessary
        If lblPtsO.Text <> TmpPtsO Then lblPtsO.Text = TmpPtsO

        ' Set boxes take the buffered game scores; sets not yet played show "0".
        If txtSetT1.Text <> PrevSetT(0) Then txtSetT1.Text = PrevSetT(0)
        If txtSetO1.Text <> PrevSetO(0) Then txtSetO1.Text = PrevSetO(0)

        If txtSetT2.Text <> PrevSetT(1) Then txtSetT2.Text = PrevSetT(1)
        If txtSetO2.Text <> PrevSetO(1) Then txtSetO2.Text = PrevSetO(1)

        If txtSetT3.Text <> PrevSetT(2) Then txtSetT3.Text = PrevSetT(2)
        If txtSetO3.Text <> PrevSetO(2) Then txtSetO3.Text = PrevSetO(2)

        If txtSetT4.Text <> PrevSetT(3) Then txtSetT4.Text = PrevSetT(3)
        If txtSetO4.Text <> PrevSetO(3) Then txtSetO4.Text = PrevSetO(3)

        If txtSetT5.Text <> PrevSetT(4) Then txtSetT5.Text = PrevSetT(4)
        If txtSetO5.Text <> PrevSetO(4) Then txtSetO5.Text = PrevSetO(4)

        ' With a label height of 18, texts closer than 36 apart are separated by 45. For a
        ' last-shot start y of 400 and a serve y of 380, the serve anchor moves up to 335.
        If Math.Abs(StartPoint.Y - StartPointHistory.Y) < lblServeNarrative.Height * 2 Then 'Make sure the serve narrative does not print over the ongoing shot narrative...
            If StartPoint.Y > StartPointHistory.Y Then
                StartPointHistory.Y -= (lblServeNarrative.Height * 2.5)
            Else
                StartPointHistory.Y += (lblServeNarrative.Height * 2.5)
            End If
        End If


        ' Restored after the overlap shift, just before the serve narrative is drawn.
        StartPoint = StartPointHistory 'change pen to the start of the serve
        EndPoint = EndPointHistory

        ' Drawn last, in the colour left on lblServeNarrative by the last serve handled.
        DrawNarrative(g, CurrentServeNarrative, lblServeNarrative.ForeColor)

    End Sub

End Class
