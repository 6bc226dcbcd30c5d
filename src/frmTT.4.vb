' Turns a recorded match file into a CSV of video-clip rows: first a row of localized column
' titles, then one row per point. LoadExportFile reads the match file once, line by line, and
' branches on the first comma field. Shot records fill the serve, return, key-shot and outcome
' columns of one reused VideoRecord. Point, game and set records update the running score, the
' break-point flag and the gap expected before the next point. A point's row is written only when
' the next shot record arrives, or after the loop ends, so each row holds one whole point. Clip
' Position and Duration are milliseconds measured from MatchStartTime, with a lead-in taken from
' the stored video roll setting.
Imports System.IO
Imports CalneRen.Formatting
Imports System.Windows

Partial Public Class frmTT
    Inherits System.Windows.Forms.Form


#Region " Methods"

    ''' <summary>
    ''' The cursor is set at entry and restored at jExit. Once the extract file has been created,
    ''' any exception ends the run with a warning, and the file stays on disk.
    ''' </summary>
    Private Sub LoadExportFile()

        Hglass()

        ' One record is reused for every row. The header, the first-point seed and each flush
        ' overwrite its fields. Name and PointNumber are not reset at a flush, so they carry over
        ' until the next point record sets them.
        Dim newVideo As frmTT.VideoRecord = Nothing
        ' game and field hold the two score columns of the latest point record after they are
        ' normalized.
        Dim game As String = ""
        ' server holds the raw player code from the last serve or missed-serve record. A leading
        ' "T" decides which score goes first and which side a break point favours.
        Dim server As String = ""
        Dim field As String = ""
        Dim PointNumber As Short = 1
        Dim SetNumber As Short = 1
        Dim GameNumber As Short = 1
        ' GameScore is the score text waiting for the next row. A game record resets it to " 0-0"
        ' and a point record rebuilds it, and a flush copies it into the record.
        Dim GameScore As String = " 0-0"
        Dim BreakPoint As String = ""
        ' GameNoDot and SetHeader build a running label of set and game scores that goes into the
        ' row name.
        Dim GameNoDot As String = " 0-0"
        Dim startTime As DateTime
        Dim finishTime As DateTime
        Dim SetHeader As String = " "
        ' NewPoint is raised by a point record and cleared when that point's row is flushed by the
        ' next shot.
        Dim NewPoint As Boolean = False
        ' These three are Short, so each Double distance assigned to them is rounded to a whole
        ' unit. A positive value means the ball landed beyond that line.
        Dim temp As Short
        Dim ServeFromRight As Short
        Dim ServeFromLeft As Short
        'Export filename is the same as the PT md file name, with .CSV added
        Dim NewPlayer As String = txtPlayerT.Text.Trim & "_" & txtPlayerO.Text.Trim & "_" & Format(frmNewMatchM.DTPicker.Value, frmNewMatchM.DTPicker.CustomFormat)
        ' nominalrallytime is the gap in ms added to the previous point's finish when a serve has
        ' no usable timestamp. Point, game and set records change it.
        Dim nominalrallytime As Integer = 20000

        ' The last four characters of the match file name are swapped for ".csv", so "Final.dat"
        ' becomes "Final.csv".
        VideoExtractFileName = MatchFileName.Substring(0, Len(MatchFileName) - 4) & ".csv"

        'Get the near court and far court start offsets - use the first one
        sa = Split(ReadSetting("Video Roll Times", ""), ",")
        ' Only the first value is kept. A setting of "5.0;7.5,6.0" gives "5.0;7.5", then "5.0",
        ' which becomes 5000 ms below.
        sa = Split(sa(0), ";")
        If sa(0) Is "" Then
            'Set a default if the registry IO failed
            sa(0) = "5.0"
        End If
        'Convert to milliseconds - just use the first value as we're splitting the far court roll up as well (if there is one)
        Dim nominalCourtRollInMsecs As Integer = Val(sa(0)) * 1000

        ' Choosing Cancel leaves the existing extract untouched and jumps straight to jExit.
        If File.Exists(VideoExtractFileName) Then
            If MessageBox.Show(GetResString("An extract file for this match already exists, do you want to overwrite it?") & vbCrLf & vbCrLf & VideoExtractFileName, AppName, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Cancel Then
                GoTo jExit
            End If
            Try
                ' Deleting first means the extract is rebuilt from nothing rather than added to.
                File.Delete(VideoExtractFileName)
            Catch ex As Exception
                ' A locked file stops the run before anything is created or read.
                MessageBox.Show(GetResString("File in use by another program - please close it and try again."), AppName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                GoTo jExit
            End Try
        End If

        Try
            ' The file is created empty and closed at once, so it exists before any row is
            ' written.
            fw = File.CreateText(VideoExtractFileName)
            fw.AutoFlush = True
            fw.Close()

            ' These localized titles form the first row of the extract.
            newVideo.Name = GetResString("Name")
            newVideo.Position = GetResString("Position")
            newVideo.Duration = GetResString("Duration")
            newVideo.PointNumber = GetResString("Point Number")
            newVideo.GameScore = GetResString("Game Score (before point; server's score first)")
            newVideo.BreakPoint = GetResString("Break Point")
            newVideo.PointWonBy = GetResString("Point Won by")
            newVideo.PointOutcome = GetResString("Point Outcome")
            newVideo.Server = GetResString("Server")
            newVideo.FirstServeOutcome = GetResString("First Serve Outcome")
            newVideo.SecondServeOutcome = GetResString("Second Serve Outcome")
            newVideo.Returner = GetResString("Returner")
            newVideo.ReturnType = GetResString("Return Type")
            newVideo.ReturnOutcome = GetResString("Return Outcome")
            newVideo.KeyShot = GetResString("Key Shot")
            newVideo.KeyShotOutcome = GetResString("Key Shot Outcome")
            newVideo.NetApproach = GetResString("Net Approach")
            newVideo.Comment = GetResString("Comment")
            newVideo.CustomStat = GetResString("Custom Stat")
            newVideo.RallyLength = GetResString("Rally Length")
            WriteExportLine(newVideo)

            ' Seeds the first point's row. Position 0 and Duration 12000 stay in place only if no
            ' serve timestamp or missed-serve record replaces them.
            newVideo.Name = NewPlayer
            newVideo.Position = "0"
            newVideo.Duration = (12000).ToString
            newVideo.PointNumber = "1"
            newVideo.GameScore = GameScore
            newVideo.BreakPoint = BreakPoint
            newVideo.PointWonBy = ""
            newVideo.PointOutcome = ""
            newVideo.Server = ""
            newVideo.FirstServeOutcome = ""
            newVideo.SecondServeOutcome = ""
            newVideo.Returner = ""
            newVideo.ReturnType = ""
            newVideo.ReturnOutcome = ""
            newVideo.KeyShot = ""
            newVideo.KeyShotOutcome = ""
            newVideo.NetApproach = ""
            newVideo.Comment = ""
            newVideo.CustomStat = ""
            newVideo.RallyLength = ""

            'loop thru' the .MD file and pick out relevant lines
            startTime = MatchStartTime
            ' Both times start at the match start, so the first point's fallback start is
            ' MatchStartTime plus nominalrallytime.
            finishTime = MatchStartTime

            ' fr is closed after the Try block, even when an exception ends the loop early.
            fr = File.OpenText(MatchFileName)

            Do While fr.Peek() <> -1

                ' Fields used for shot records: sa(1) player code, sa(2) stroke, sa(3) subtype,
                ' sa(6) outcome, sa(10) time. For point records: sa(1) winner, sa(2) and sa(3)
                ' scores, sa(4) time, sa(5) rally length.
                sa = Split(fr.ReadLine, ",")
                ' s carries the out-direction text for this line only.
                s = ""

                Select Case sa(0)

                    Case "Shot"

                        'What happens when it is just the last point of the match?  3-Dec-05
                        'So we need to code for that case separately from the shot-by-shot analysis in the rest of the subroutine loop.
                        If NewPoint Then
                            'then write it out - NB the CSV breaks at each point end
                            'Each point has a duration of 12 seconds, but the last few might be shorter if the ball was hit straight away  - if that happens it causes a clash.
                            'Each point (except the first) should start 15 seconds (or 30.60 at the start of games/sets) after the end of the previous
                            If CInt(newVideo.Duration) < nominalCourtRollInMsecs Then newVideo.Duration = nominalCourtRollInMsecs.ToString
                            ' Clamping keeps each clip within range. With a 5000 ms roll, a 3200
                            ' ms duration becomes 5000 and a 150000 ms duration becomes 120000.
                            If CInt(newVideo.Duration) > 120000 Then newVideo.Duration = (120000).ToString 'arbitrary value to catch large error values
                            If CInt(newVideo.Position) < 0 Then newVideo.Position = "0"
                            ' The pending point's row is written only now, because the point
                            ' record came first and its shots have all been read.
                            WriteExportLine(newVideo)

                            ' The next point's start is a guess, the previous start plus the
                            ' current gap. A first-serve timestamp or a missed-serve record later
                            ' replaces it.
                            newVideo.Position = (CInt(newVideo.Position) + nominalrallytime).ToString
                            newVideo.Duration = (12000).ToString
                            newVideo.GameScore = GameScore
                            newVideo.BreakPoint = BreakPoint
                            newVideo.PointWonBy = ""
                            newVideo.PointOutcome = ""
                            newVideo.Server = ""
                            newVideo.FirstServeOutcome = ""
                            newVideo.SecondServeOutcome = ""
                            newVideo.Returner = ""
                            newVideo.ReturnType = ""
                            newVideo.ReturnOutcome = ""
                            newVideo.KeyShot = ""
                            newVideo.KeyShotOutcome = ""
                            newVideo.NetApproach = ""
                            newVideo.Comment = ""
                            newVideo.CustomStat = ""
                            newVideo.RallyLength = ""
                            ' Point number and name are left alone here and are set by the next
                            ' point record.
                            NewPoint = False
                        End If

                        'Align time to start of court roll
                        If sa(4) <> "" Then sa(4) = CDbl(sa(4).Replace(".", DecimalSeparator)) * cs * cw + co
                        ' The dot is replaced by the local decimal separator so CDbl parses under
                        ' any culture. The scaled Double is stored back into the string array, so
                        ' the later tests convert it again. sa(5) and sa(8) are the values tested
                        ' against the net, service and base lines.
                        If sa(5) <> "" Then sa(5) = CDbl(sa(5).Replace(".", DecimalSeparator)) * cs * ch
                        If sa(7) <> "" Then sa(7) = CDbl(sa(7).Replace(".", DecimalSeparator)) * cs * cw + co
                        If sa(8) <> "" Then sa(8) = CDbl(sa(8).Replace(".", DecimalSeparator)) * cs * ch

                        ' Both the display name and the raw code are kept. The raw code is needed
                        ' later for the break-point side and the score order.
                        If sa(2) = "Serve" Then
                            newVideo.Server = GetPlayerName(sa(1))
                            server = sa(1)
                            'Copy some fields from shot analysis to outcome
                            If sa(3) = "First Serve" Then
                                newVideo.FirstServeOutcome = GetResString(sa(6))
                                Try
                                    ' The clip starts one court roll before the first serve. A
                                    ' serve 65 s after the match start with a 5000 ms roll gives a
                                    ' start 60 s in.
                                    startTime = CDateEx(sa(10)).Subtract(TimeSpan.FromMilliseconds(nominalCourtRollInMsecs))
                                Catch ex As Exception
                                    ' An unparsable time falls back to the previous point's finish
                                    ' plus the current gap.
                                    startTime = finishTime.Add(TimeSpan.FromMilliseconds(nominalrallytime))
                                End Try
                                ' Position is whole milliseconds from the match start, and it can
                                ' be negative until it is clamped at write time.
                                newVideo.Position = startTime.Subtract(MatchStartTime).TotalMilliseconds.ToString
                            Else
                                newVideo.SecondServeOutcome = GetResString(sa(6))
                            End If
                            ' Only aces, serve winners and faults set the point outcome here. A
                            ' good serve leaves it to the rally shots.
                            Select Case sa(6)
                                Case "In"
                                    'Shouldn't happen.
                                Case "Ace", "Serve Winner"
                                    newVideo.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString(sa(6))
                                Case "Let"
                                    'Shouldn't happen.
                                Case "Out", "Out Off-Net"

                                    ' sa(5) shows which half the serve was struck from. temp is
                                    ' how far the ball landed past the service line of the other
                                    ' half, and a positive value means long.
                                    If CDbl(sa(5)) < netline Then
                                        temp = sa(8) - servelinenear
                                        ServeFromRight = netline - sa(8) - BallHalf
                                        ' Which of the centre line and the side line lies to each
                                        ' side of the box depends on whether the serve is from the
                                        ' deuce court and which half the server is in.
                                        If ServeFromDeuceCourt() Then
                                            ServeFromLeft = centreline - sa(7)
                                            ServeFromRight = sa(7) - sidelineright
                                        Else
                                            ServeFromRight = sidelineleft - sa(7)
                                            ServeFromLeft = sa(7) - centreline
                                        End If
                                    Else
                                        temp = servelinefar - sa(8)
                                        ServeFromRight = sa(8) - netline + BallHalf
                                        If ServeFromDeuceCourt() Then
                                            ServeFromRight = sidelineleft - sa(7)
                                            ServeFromLeft = sa(7) - centreline
                                        Else
                                            ServeFromLeft = centreline - sa(7)
                                            ServeFromRight = sa(7) - sidelineright
                                        End If
                                    End If

                                    'check to see if wrong side first (so as not to mis-code an error as a serve win)
                                    If (temp > 0) And (ServeFromLeft > 0) And (ServeFromLeft > temp) Then 'serve hits centre line and lands beyond line
                                        ' Wrong Side is tested before Wide or Long. With temp 3
                                        ' and ServeFromLeft 5 the result is Wrong Side. With temp
                                        ' 5 and ServeFromLeft 3 the Wrong Side and Wide tests fail
                                        ' (assuming ServeFromRight is not beyond 5) and Long is
                                        ' chosen.
                                        s = GetResString("Wrong Side")

                                        'New 3.09 - treat wide serves beyond centre line as wrong side
                                        'simply combine the tests for wide and wrong side as on a serve if it was wide it is wrong side as well

                                    ElseIf (temp > 0) And (ServeFromRight > 0) And (ServeFromRight > temp) Then 'serve hits side line and lands beyond line then implies wide also unless landed under the net
                                        ' The ball went past the side line by more than it went
                                        ' long, so Wide wins over Long.
                                        s = GetResString("Wide")

                                    ElseIf temp > 0 Then

                                        ' Long with no bigger sideways miss.
                                        s = GetResString("Long")

                                    ElseIf ServeFromLeft > 0 Then 'falls short of lines in same court
                                        ' The ball stayed short of the service line but crossed
                                        ' the centre line into the wrong box.
                                        s = GetResString("Wrong Side")

                                    ElseIf ServeFromRight > 0 Then
                                        s = GetResString("Wide")

                                    Else
                                        ' Other is used when no line is crossed by the scaled
                                        ' landing point.
                                        s = GetResString("Other")
                                    End If

                                    If sa(3) = "First Serve" Then
                                        ' The direction is added to the outcome text already
                                        ' stored, giving the outcome followed by "-Long", for
                                        ' example.
                                        newVideo.FirstServeOutcome &= "-" + s
                                    Else
                                        newVideo.SecondServeOutcome &= "-" + s
                                        ' An out second serve always ends the point as a double
                                        ' fault by the server.
                                        newVideo.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Double Fault")
                                    End If
                                Case "Netted", "Foot Fault"
                                    ' A netted first serve or a first-serve foot fault adds
                                    ' nothing beyond its serve outcome.
                                    If sa(3) = "Second Serve" Then newVideo.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Double Fault")
                            End Select

                        ElseIf sa(2).StartsWith("Return") Or sa(2) = "Forehand" Or sa(2) = "Backhand" Then
                            'Copy some fields from shot analysis to outcome
                            If sa(2).StartsWith("Return") Then
                                ' The return type comes from the stroke name's ending, so a return
                                ' that ends in neither Forehand nor Backhand keeps the previous
                                ' value.
                                newVideo.Returner = GetPlayerName(sa(1))
                                If sa(2).EndsWith("Forehand") Then
                                    newVideo.ReturnType = "Forehand"
                                ElseIf sa(2).EndsWith("Backhand") Then
                                    newVideo.ReturnType = "Backhand"
                                End If
                                newVideo.ReturnOutcome = GetResString(sa(6))
                            Else
                                ' Each later rally stroke overwrites KeyShot, so the last
                                ' non-return stroke of the point is the one kept.
                                newVideo.KeyShot = GetPlayerName(sa(1)) & ": " & GetResString(sa(2))
                                newVideo.KeyShot &= "-" & GetResString(sa(3))
                                newVideo.KeyShotOutcome = GetResString(sa(6))
                                ' The approach mark is set when the stroke is hit between the two
                                ' service lines or is a lob. It is only cleared when the point is
                                ' flushed.
                                If (CDbl(sa(5)) > servelinefar) And (CDbl(sa(5)) < servelinenear) Then
                                    newVideo.NetApproach = "*"
                                End If
                                If sa(3) = "Lob" Then 'An 'Attack' is also recorded if the shot was a lob
                                    newVideo.NetApproach = "*"
                                End If
                            End If

                            ' Any later shot with an outcome below replaces the point outcome, so
                            ' the last one in the point decides it.
                            Select Case sa(6)
                                Case "In"
                                    'Shouldn't happen.
                                Case "Out", "Out Passing Shot", "Out Pressing", "Out Off-Net"

                                    If CDbl(sa(5)) < netline Then
                                        ' Rally shots are judged against the baselines instead of
                                        ' the service lines.
                                        temp = sa(8) - baselinenear
                                        ServeFromRight = netline - sa(8) - BallHalf
                                    Else
                                        temp = baselinefar - sa(8)
                                        ServeFromRight = sa(8) - netline + BallHalf
                                    End If

                                    ' Singles shots use the side lines and doubles shots use the
                                    ' tramlines.
                                    If Not Doubles Then
                                        ServeFromLeft = sidelineleft - sa(7)
                                        ServeFromRight = sa(7) - sidelineright
                                    Else
                                        ServeFromLeft = tramlineleft - sa(7)
                                        ServeFromRight = sa(7) - tramlineright
                                    End If

                                    'check to see if wrong side first (so as not to mis-code an error as wide)
                                    If (temp > 0) And (ServeFromLeft > 0) And (ServeFromLeft > temp) Then
                                        ' For rally shots every sideways miss counts as Wide. The
                                        ' order of tests only decides between Wide and Long.
                                        s = GetResString("Wide")

                                    ElseIf (temp > 0) And (ServeFromRight > 0) And (ServeFromRight > temp) Then
                                        s = GetResString("Wide")

                                    ElseIf temp > 0 Then

                                        s = GetResString("Long")

                                    ElseIf ServeFromLeft > 0 Then 'falls short of lines in same court
                                        s = GetResString("Wide")

                                    ElseIf ServeFromRight > 0 Then
                                        s = GetResString("Wide")

                                    Else
                                        s = GetResString("Other")
                                    End If

                                    ' The direction goes onto whichever outcome column this stroke
                                    ' filled above.
                                    If sa(2).StartsWith("Return") Then
                                        newVideo.ReturnOutcome &= "-" + s
                                    Else
                                        newVideo.KeyShotOutcome &= "-" + s
                                    End If

                                    ' An out pressing shot is scored as a pressing error. Every
                                    ' other out shot is scored as an unforced error.
                                    If sa(6) = "Out Pressing" Then
                                        newVideo.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Pressing Error")
                                    Else
                                        newVideo.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Unforced Error")
                                    End If
                                    If sa(6) = "Out Passing Shot" Then
                                        newVideo.NetApproach = "*"
                                    End If
                                ' A netted passing shot still marks a net approach.
                                Case "Netted", "Netted Passing Shot"
                                    newVideo.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Unforced Error")
                                    If sa(6) = "Netted Passing Shot" Then
                                        newVideo.NetApproach = "*"
                                    End If
                                ' A put-away is recorded as a pressing error, the same as a netted
                                ' pressing shot.
                                Case "Netted Pressing", "Put-Away"
                                    newVideo.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Pressing Error")
                                ' Both spellings of net cord are treated as winners.
                                Case "Winner", "Passing Shot", "Net-Cord", "Net Cord"
                                    newVideo.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Winner")
                                    If sa(6) = "Passing Shot" Then newVideo.NetApproach = "*"
                                Case "Forcing Error", "Forcing Volley Error"
                                    newVideo.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Forcing an Error")
                            End Select

                        ElseIf sa(2) = "Missed" Then 'set up the service times
                            ' Without a serve timestamp, the start comes from the previous finish
                            ' plus the current gap, for example 10000 ms after an ordinary point.
                            Select Case sa(3)
                                Case "First Serve", "Second Serve", "Point"
                                    newVideo.Server = GetPlayerName(sa(1))
                                    server = sa(1)
                                    startTime = finishTime.Add(TimeSpan.FromMilliseconds(nominalrallytime))
                                    newVideo.Position = startTime.Subtract(MatchStartTime).TotalMilliseconds.ToString
                                ' Missed return and missed shot-position records change nothing.
                                Case "First Return", "Second Return"
                                Case "Shot Position and Type"
                            End Select

                        End If

                    ' A point record only closes the point's data. Its row is flushed by the next
                    ' shot record or after the loop.
                    Case "Point"
                        'Little trick to prevent items being dropped from the output if the last point of the match is scored during the match
                        NewPoint = True
                        ' The counter starts at 1 and is stepped after each point record, so rows
                        ' are numbered in file order.
                        newVideo.PointNumber = PointNumber.ToString
                        newVideo.PointWonBy = GetPlayerName(sa(1))
                        game = sa(2)
                        field = sa(3)
                        ' Blank scores become 0 and "D" becomes 40. A "G" in either column resets
                        ' both scores to 0 for the next game.
                        If sa(2) = "" Then game = "0"
                        If sa(3) = "" Then field = "0"
                        If sa(2) = "D" Then game = "40"
                        If sa(3) = "D" Then field = "40"
                        If (sa(2) = "G") Or (sa(3) = "G") Then
                            game = "0"
                            field = "0"
                        End If
                        'Work out if it ended on a break point for the server
                        BreakPoint = ""
                        ' The returner's score column depends on the server code. With server "T",
                        ' field "40" and game "30", the point is marked as a break point. Field
                        ' "A" also counts, while 40-40 does not.
                        If server.StartsWith("T") Then
                            If field = "40" And (Not game = "40" And Not game = "A") Then BreakPoint = "*"
                            If field = "A" Then BreakPoint = "*"
                        Else
                            If game = "40" And (Not field = "40" And Not field = "A") Then BreakPoint = "*"
                            If game = "A" Then BreakPoint = "*"
                        End If
                        ' When a score ends in "T", the last character of both scores is removed.
                        ' This replaces the normalization above, so "3T" becomes "3".
                        If (sa(2).EndsWith("T")) Or (sa(3).EndsWith("T")) Then
                            'Have to allow for these so that the recorded score pans across right from 0-0.
                            game = sa(2).Substring(0, sa(2).Length - 1)
                            field = sa(3).Substring(0, sa(3).Length - 1)
                        End If
                        ' Scores are written server first with a leading space, for example "
                        ' 30-15".
                        If server.StartsWith("T") Then
                            GameScore = " " & game & "-" & field
                        Else
                            GameScore = " " & field & "-" & game
                        End If
                        ' The clip length runs from the start found from the serve to the time of
                        ' this point record.
                        finishTime = CDateEx(sa(4))
                        newVideo.Duration = finishTime.Subtract(startTime).TotalMilliseconds.ToString
                        'Shortest valid time is 6 seconds, Longest points are breakpoints + 40 - 30 at 5 seconds each = 30 seconds, depending on score at end of game/set/match
                        nominalrallytime = 10000
                        If (sa(2).EndsWith("T")) Or (sa(3).EndsWith("T")) Then
                            If ((Val(game) + Val(field)) Mod 6) = 0 Then nominalrallytime = 25000
                        End If
                        Try
                            ' A point record without a sixth field leaves RallyLength as it was,
                            ' blank after a flush.
                            newVideo.RallyLength = sa(5)
                        Catch
                        End Try

                        ' A nonzero PointLimit stops reading after that many point records unless
                        ' the match is a demo. With PointLimit 10, the 10th point still gets its
                        ' row after the loop.
                        If PointLimit <> 0 And PointNumber >= PointLimit And Not DemoMatch Then
                            Exit Do
                        End If
                        ' The row name is the players, date and set/game label plus the score
                        ' before this point, because newVideo.GameScore has not yet taken the
                        ' score just read.
                        PointNumber += 1
                        'New 3.15 Update the name to include the point score, which may not be recorded as the default rollover
                        newVideo.Name = NewPlayer & "_" & GameNoDot.Trim & "_" & newVideo.GameScore.Trim

                    Case "Server", "Switch Server", "Change Server"
                        ' Only the displayed server changes. The raw code used for scoring stays
                        ' as it was.
                        newVideo.Server = GetPlayerName(sa(1))

                    Case "Comment"
                        ' Comments and custom stats pile up within a point, separated by two
                        ' spaces, and are cleared at each flush.
                        newVideo.Comment &= GetPlayerName(sa(1)) & ": " & sa(2) & "  "

                    Case "Custom Stat"
                        newVideo.CustomStat &= GetPlayerName(sa(1)) & ": " & sa(2) & "  "

                    Case "Game"
                        ' The gap depends on the total of games in the set. 2-1 totals 3, which is
                        ' odd and not 1, and gives 60 s. 1-0 gives 30 s. Even totals such as 2-2
                        ' give 15 s.
                        GameScore = " 0-0"
                        'New 2.31 highlight swapping for games
                        GameNoDot = SetHeader & sa(2) & "-" & sa(3)
                        Dim marker As Short = Val(sa(2)) + Val(sa(3))
                        If (marker Mod 2 = 1) And (marker <> 1) Then
                            nominalrallytime = 60000 'new game
                        ElseIf marker = 1 Then
                            nominalrallytime = 30000 'new set
                        Else
                            nominalrallytime = 15000
                        End If
                        GameNumber += 1

                    Case "Set"
                        ' Finished set scores pile up in SetHeader. The label only restarts at 0-0
                        ' while the number of sets played is below SetsPerMatch, and the following
                        ' point then gets a 65 s gap.
                        SetHeader = GameNoDot & " "
                        If Val(sa(2)) + Val(sa(3)) < SetsPerMatch Then
                            GameNoDot = SetHeader & "0-0"
                            nominalrallytime = 65000 'new match
                            SetNumber += 1
                        End If

                End Select

            Loop

            'now write out the last point
            If CInt(newVideo.Duration) < nominalCourtRollInMsecs Then newVideo.Duration = nominalCourtRollInMsecs.ToString
            ' The final point has no shot after it, so it is clamped and written here. The same
            ' happens to the point reached when PointLimit stops the loop.
            If CInt(newVideo.Duration) > 120000 Then newVideo.Duration = (120000).ToString 'arbitrary value to catch large error values
            If CInt(newVideo.Position) < 0 Then newVideo.Position = "0"
            WriteExportLine(newVideo)

            ' Success is reported only when every line was read without an exception.
            MessageBox.Show(GetResString("Video extract file created") & ": " & vbCrLf & vbCrLf & VideoExtractFileName, AppName, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            ' The message is a warning because rows written before the failure stay in the file.
            MessageBox.Show(GetResString("Failure loading Video Export File, some points might not be included") & " (" & ex.Message & ")", AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try
        ' fr is closed here so the match file is not left open after either success or failure.
        If fr IsNot Nothing Then fr.Close()

jExit:
        ' The cursor is restored on every exit path, including both early jumps to jExit.
        Arrow(Nothing)
    End Sub

#End Region


End Class
