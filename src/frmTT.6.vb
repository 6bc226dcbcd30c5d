' Converts a recorded match file, read line by line as comma-separated records, into a CSV extract
' named after the match file with GSM.csv in place of its last four characters. LoadGSMExportFile
' writes a header row of column titles and then fills one reused GSMRecord per point from the Shot
' records. The Point record finishes that row with its number, winner and rally length, but the
' row is written only when the next Shot record arrives or the file ends. Game and Set records
' read in between update the running scores, which the next row takes on when the record is
' cleared. A closing row numbered 999 carries the winner and the final score, and Option Strict
' Off lets text fields be used directly in arithmetic and comparisons.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Public Class frmTT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the extract in one pass and asks the user before an existing extract is replaced.
    ''' Every exit path ends with Arrow(Nothing), matching the Hglass() call made first.
    ''' </summary>
    Private Sub LoadGSMExportFile()
        'set up GSM export file
        Hglass()
        ' The single record reused for every row: its fields are cleared after each write instead
        ' of creating a new record.
        Dim GSMLineT As GSMRecord
        GSMLineT = New GSMRecord
        Dim ServerSP, ReceiverSP, Server As String
        Dim ServeBounceFar, ServeBounceWide, ServeBounceX, ServeBounceY As Short
        Dim FaultBack As Boolean
        ServerSP = ""
        ReceiverSP = ""
        Server = ""
        ' Counts Point records read; it numbers the row being finished and is checked against
        ' PointLimit.
        Dim PointNo As Short = 1
        Dim GameNo As Short = 1
        Dim SetNo As Short = 1
        ' GScore and MScore hold the running game and match score text, each with a leading space,
        ' and are copied into the record whenever it is reset. Scorebreak holds the finished sets'
        ' scores plus a trailing space and is prefixed to each new match score.
        Dim GScore As String = " 0-0"
        Dim BreakPoint As String = ""
        Dim MScore As String = " 0-0"
        Dim Scorebreak As String = " "
        Dim Winner As String = ""
        Dim PointOutcome As String = ""
        ' PointOn is True between a Point record and the write of its row, so the Game and Set
        ' records that follow the point are read first.
        Dim PointOn As Boolean = False
        Dim AceOut As Boolean
        Dim BpX, BpY, BbX, BbY As Short
        ' firstentry means no rally shot has been added to the current row's JSON text yet;
        ' RallyJsonBegin means that text has been opened and needs its closing brackets before the
        ' row is written.
        Dim firstentry, RallyJsonBegin As Boolean
        firstentry = True
        ' Drops the last four characters of the match file name and appends GSM.csv, e.g.
        ' match.csv becomes matchGSM.csv.
        GSMExtractFileName = MatchFileName.Substring(0, Len(MatchFileName) - 4) & "GSM.csv"
        If File.Exists(GSMExtractFileName) Then
            If MessageBox.Show(GetResString("An extract file for this match already exists, do you want to overwrite it?") & vbCrLf & vbCrLf & GSMExtractFileName, AppName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Cancel Then
                Arrow(Nothing)
                Exit Sub
            Else
                Try
                    ' The old extract is deleted up front, so a locked file is reported here and
                    ' the routine stops before any work is done.
                    System.IO.File.Delete(GSMExtractFileName)
                Catch ex As Exception
                    MessageBox.Show(GetResString("File in use by another program - please close it and try again."), AppName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    Arrow(Nothing)
                    Exit Sub
                End Try
            End If
        End If
        ' Creates the file empty and closes it straight away; the header and all later rows are
        ' written through WriteGSMExportLine.
        fw = System.IO.File.CreateText(GSMExtractFileName)
        fw.AutoFlush = True
        fw.Close()
        ' Header row: each field is filled with its column title and written as the first line.
        GSMLineT.PointNumber = "Point Number"
        GSMLineT.MatchScore = "Match Score"
        GSMLineT.GameScore = "Game Score"
        GSMLineT.BreakPoint = "Break Point"
        GSMLineT.PointWonBy = "Point Won by"
        GSMLineT.PointOutcome = "Point Outcome"
        GSMLineT.Server = "Server"
        GSMLineT.ServeCourt = "Serve Court"
        GSMLineT.FirstServeShotPosition = "First Serve Shot Position"
        GSMLineT.FirstServeBouncePoint = "First Serve Bounce Point"
        GSMLineT.FirstServeOutcome = "First Serve Outcome"
        GSMLineT.SecondServeShotPosition = "Second Serve Shot Position"
        GSMLineT.SecondServeBouncePoint = "Second Serve Bounce Point"
        GSMLineT.SecondServeOutcome = "Second Serve Outcome"
        GSMLineT.Returner = "Returner"
        GSMLineT.ReturnType = "Return Type"
        GSMLineT.ReturnShotPosition = "Return Shot Position"
        GSMLineT.ReturnBouncePoint = "Return Bounce Point"
        GSMLineT.ReturnOutcome = "Return Outcome"
        GSMLineT.KeyShotPlayer = "Key Shot Player"
        GSMLineT.KeyShotType = "Key Shot Type"
        GSMLineT.KeyShotPosition = "Key Shot Position"
        GSMLineT.KeyShotBouncePoint = "Key Shot Bounce Point"
        GSMLineT.KeyShotOutcome = "Key Shot Outcome"
        GSMLineT.NetApproach = "Net Approach"
        GSMLineT.RallyLength = "Rally Length"
        GSMLineT.RallyShotsJSON = "Rally Shots JSON"
        WriteGSMExportLine(GSMLineT)
        ' Prepares the first data row with point number 1, a 0-0 score and every other column
        ' empty; later rows get their numbers only from Point records.
        GSMLineT.PointNumber = "1"
        GSMLineT.MatchScore = MScore
        GSMLineT.GameScore = GScore
        GSMLineT.BreakPoint = BreakPoint
        GSMLineT.PointWonBy = ""
        GSMLineT.PointOutcome = ""
        GSMLineT.Server = ""
        GSMLineT.ServeCourt = ""
        GSMLineT.FirstServeShotPosition = ""
        GSMLineT.FirstServeBouncePoint = ""
        GSMLineT.FirstServeOutcome = ""
        GSMLineT.SecondServeShotPosition = ""
        GSMLineT.SecondServeBouncePoint = ""
        GSMLineT.SecondServeOutcome = ""
        GSMLineT.Returner = ""
        GSMLineT.ReturnType = ""
        GSMLineT.ReturnShotPosition = ""
        GSMLineT.ReturnBouncePoint = ""
        GSMLineT.ReturnOutcome = ""
        GSMLineT.KeyShotPlayer = ""
        GSMLineT.KeyShotType = ""
        GSMLineT.KeyShotPosition = ""
        GSMLineT.KeyShotBouncePoint = ""
        GSMLineT.KeyShotOutcome = ""
        GSMLineT.NetApproach = ""
        GSMLineT.RallyLength = ""
        GSMLineT.RallyShotsJSON = ""
        ' Reads the match file to the end. Each line is split on commas, so no field may contain a
        ' comma, and sa(0) names the record kind.
        fr = System.IO.File.OpenText(MatchFileName)
        Do While fr.Peek <> -1
            sa = Split(fr.ReadLine(), ",")
            ' s receives the Wide, Long or Wrong Side detail of an out ball on this line.
            s = ""
            Select Case sa(0)
                Case "Shot"
                    ' A Shot after a completed Point begins a new point. The held row is written
                    ' and then cleared, and it takes on the scores and break-point mark worked out
                    ' from that Point record and from any Game or Set records since.
                    If PointOn Then
                        'close rally shot JSON if necessary
                        If RallyJsonBegin Then
                            ' Closes the array and object opened by the first In shot.
                            GSMLineT.RallyShotsJSON = GSMLineT.RallyShotsJSON & "] }"
                        End If
                        'write point record
                        RallyJsonBegin = False
                        firstentry = True
                        WriteGSMExportLine(GSMLineT)
                        GSMLineT.MatchScore = MScore
                        GSMLineT.GameScore = GScore
                        GSMLineT.BreakPoint = BreakPoint
                        GSMLineT.PointWonBy = ""
                        GSMLineT.PointOutcome = ""
                        GSMLineT.Server = ""
                        GSMLineT.ServeCourt = ""
                        GSMLineT.FirstServeShotPosition = ""
                        GSMLineT.FirstServeBouncePoint = ""
                        GSMLineT.FirstServeOutcome = ""
                        GSMLineT.SecondServeShotPosition = ""
                        GSMLineT.SecondServeBouncePoint = ""
                        GSMLineT.SecondServeOutcome = ""
                        GSMLineT.Returner = ""
                        GSMLineT.ReturnType = ""
                        GSMLineT.ReturnShotPosition = ""
                        GSMLineT.ReturnBouncePoint = ""
                        GSMLineT.ReturnOutcome = ""
                        GSMLineT.KeyShotPlayer = ""
                        GSMLineT.KeyShotType = ""
                        GSMLineT.KeyShotPosition = ""
                        GSMLineT.KeyShotBouncePoint = ""
                        GSMLineT.KeyShotOutcome = ""
                        GSMLineT.NetApproach = ""
                        GSMLineT.RallyLength = ""
                        GSMLineT.RallyShotsJSON = ""
                        PointOn = False
                    End If
                    ' FaultBack is cleared for each Shot record and set only by a fault or error
                    ' outcome below. At the Point record it therefore tells whether the last shot
                    ' read ended in one.
                    FaultBack = False
                    BpX = 0
                    BpY = 0
                    BbX = 0
                    BbY = 0
                    ' Converts the shot position (sa(4), sa(5)) and the bounce point (sa(7),
                    ' sa(8)) into Short court coordinates: x is multiplied by cs and cw and offset
                    ' by co, and y is multiplied by cs and ch. The dot is replaced by the local
                    ' decimal separator so the implicit text-to-number conversion parses it. Blank
                    ' fields leave the value 0, and CShort throws OverflowException if the product
                    ' falls outside the Short range. The export columns keep the raw text instead.
                    If sa(4) <> "" Then
                        BpX = CShort(sa(4).Replace(".", DecimalSeparator) * cs * cw + co)
                    End If
                    If sa(5) <> "" Then
                        BpY = CShort(sa(5).Replace(".", DecimalSeparator) * cs * ch)
                    End If
                    If sa(7) <> "" Then
                        BbX = CShort(sa(7).Replace(".", DecimalSeparator) * cs * cw + co)
                    End If
                    If sa(8) <> "" Then
                        BbY = CShort(sa(8).Replace(".", DecimalSeparator) * cs * ch)
                    End If
                    ' Serve shots: the player code in sa(1) is kept in Server for the break-point
                    ' test, and sa(3) decides which set of serve columns is filled.
                    If sa(2) = "Serve" Then
                        GSMLineT.Server = GetPlayerName(sa(1))
                        Server = sa(1)
                        If sa(3) = "First Serve" Then
                            GSMLineT.FirstServeOutcome = GetResString(sa(6))
                            GSMLineT.FirstServeShotPosition = sa(4) & "-" & sa(5)
                            GSMLineT.FirstServeBouncePoint = sa(7) & "-" & sa(8)
                        Else
                            GSMLineT.SecondServeOutcome = GetResString(sa(6))
                            GSMLineT.SecondServeShotPosition = sa(4) & "-" & sa(5)
                            GSMLineT.SecondServeBouncePoint = sa(7) & "-" & sa(8)
                        End If
                        ' And binds tighter than Or, so this is True for a serve hit from left of
                        ' centre and above mid-court, or from right of centre and below it, which
                        ' the code labels Deuce. A point exactly on either centre line gives Ad,
                        ' and the same flag chooses the side-line distances below.
                        AceOut = BpX - co < CourtWidth / 2 And BpY < CourtHeight / 2 Or BpX - co > CourtWidth / 2 And BpY > CourtHeight / 2
                        If AceOut Then
                            GSMLineT.ServeCourt = "Deuce"
                        Else
                            GSMLineT.ServeCourt = "Ad"
                        End If
                        ' sa(6) is the shot outcome. Any serve winner credits the server, while a
                        ' Let leaves the point outcome unset and only the serve columns filled.
                        Select Case sa(6)
                            Case "Ace", "Serve Winner", "Let Winner"
                                GSMLineT.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString(sa(6))
                            Case "Let"
                            Case "Out", "Out Off-Net"
                                ' Signed distances of the bounce past each line, where positive
                                ' means outside: ServeBounceFar is past the service line on the
                                ' receiving side, ServeBounceWide is across the centre line into
                                ' the other box, and ServeBounceX is past the singles side line.
                                ' Which line and sign apply depends on the server's half (BpY
                                ' against netline) and on AceOut.
                                If BpY < netline Then
                                    ServeBounceFar = CShort(BbY - servelinenear)
                                    ServeBounceY = CShort(netline - BbY - BallHalf)
                                    If AceOut Then
                                        ServeBounceWide = CShort(centreline - BbX)
                                        ServeBounceX = CShort(BbX - sidelineright)
                                    Else
                                        ServeBounceX = CShort(sidelineleft - BbX)
                                        ServeBounceWide = CShort(BbX - centreline)
                                    End If
                                Else
                                    ServeBounceFar = CShort(servelinefar - BbY)
                                    ServeBounceY = CShort(BbY - netline + BallHalf)
                                    If AceOut Then
                                        ServeBounceX = CShort(sidelineleft - BbX)
                                        ServeBounceWide = CShort(BbX - centreline)
                                    Else
                                        ServeBounceWide = CShort(centreline - BbX)
                                        ServeBounceX = CShort(BbX - sidelineright)
                                    End If
                                End If
                                ' When the ball is also long, the larger overshoot names the
                                ' fault, e.g. Far 10 with X 25 gives Wide and Far 30 with X 25
                                ' gives Long. Without a long overshoot, Wrong Side is checked
                                ' before Wide, and if no distance is positive the result is Other.
                                If ServeBounceFar > 0 And ServeBounceWide > 0 And ServeBounceWide > ServeBounceFar Then
                                    s = GetResString("Wrong Side")
                                ElseIf ServeBounceFar > 0 And ServeBounceX > 0 And ServeBounceX > ServeBounceFar Then
                                    s = GetResString("Wide")
                                ElseIf ServeBounceFar > 0 Then
                                    s = GetResString("Long")
                                ElseIf ServeBounceWide > 0 Then
                                    s = GetResString("Wrong Side")
                                ElseIf ServeBounceX > 0 Then
                                    s = GetResString("Wide")
                                Else
                                    s = GetResString("Other")
                                End If
                                ' The reason is appended to the outcome text, e.g. Out-Wide; only
                                ' an out second serve makes the point a double fault.
                                If sa(3) = "First Serve" Then
                                    GSMLineT.FirstServeOutcome = GSMLineT.FirstServeOutcome & "-" & s
                                Else
                                    GSMLineT.SecondServeOutcome = GSMLineT.SecondServeOutcome & "-" & s
                                    GSMLineT.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Double Fault")
                                End If
                                FaultBack = True
                            ' A netted or foot-faulted second serve is a double fault; on a first
                            ' serve only FaultBack is set.
                            Case "Netted", "Foot Fault"
                                If sa(3) = "Second Serve" Then
                                    GSMLineT.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Double Fault")
                                End If
                                FaultBack = True
                        End Select
                    ElseIf sa(2).StartsWith("Return") Or sa(2) = "Forehand" Or sa(2) = "Backhand" Then
                        ' Returns fill the return columns, with the type taken from the Forehand
                        ' or Backhand suffix. Other forehands and backhands fill the key-shot
                        ' columns, so each later rally shot overwrites them and the last one read
                        ' stays.
                        If sa(2).StartsWith("Return") Then
                            GSMLineT.Returner = GetPlayerName(sa(1))
                            GSMLineT.ReturnOutcome = GetResString(sa(6))
                            If sa(2).EndsWith("Forehand") Then
                                GSMLineT.ReturnType = "Forehand"
                            ElseIf sa(2).EndsWith("Backhand") Then
                                GSMLineT.ReturnType = "Backhand"
                            End If
                            GSMLineT.ReturnShotPosition = sa(4) & "-" & sa(5)
                            GSMLineT.ReturnBouncePoint = sa(7) & "-" & sa(8)
                        Else
                            GSMLineT.KeyShotPlayer = GetPlayerName(sa(1))
                            If sa(3) = "Drive" Then
                                ' A Drive is exported as Topspin/Flat; any other kind uses its own
                                ' text after the stroke.
                                GSMLineT.KeyShotType = GetResString(sa(2)) & " Topspin/Flat"
                            Else
                                GSMLineT.KeyShotType = GetResString(sa(2)) & " " & GetResString(sa(3))
                            End If
                            GSMLineT.KeyShotPosition = sa(4) & "-" & sa(5)
                            GSMLineT.KeyShotBouncePoint = sa(7) & "-" & sa(8)
                            GSMLineT.KeyShotOutcome = GetResString(sa(6))
                            ' Net approach is marked for a shot hit from strictly between the two
                            ' service lines or for a lob. The mark stays until the row is cleared.
                            If BpY > servelinefar And BpY < servelinenear Then
                                GSMLineT.NetApproach = "*"
                            End If
                            If sa(3) = "Lob" Then
                                GSMLineT.NetApproach = "*"
                            End If
                        End If
                        ' Rally shots are measured like serves but against the baselines, and in
                        ' doubles against the tramlines instead of the singles side lines. Both
                        ' side overshoots report Wide, and Long is chosen only when the long
                        ' overshoot is larger than the side one.
                        Select Case sa(6)
                            Case "Out", "Out Passing Shot", "Out Pressing", "Out Off-Net"
                                If BpY < netline Then
                                    ServeBounceFar = CShort(BbY - baselinenear)
                                    ServeBounceY = CShort(netline - BbY - BallHalf)
                                Else
                                    ServeBounceFar = CShort(baselinefar - BbY)
                                    ServeBounceY = CShort(BbY - netline + BallHalf)
                                End If
                                If Not Doubles Then
                                    ServeBounceX = CShort(sidelineleft - BbX)
                                    ServeBounceWide = CShort(BbX - sidelineright)
                                Else
                                    ServeBounceX = CShort(tramlineleft - BbX)
                                    ServeBounceWide = CShort(BbX - tramlineright)
                                End If
                                If ServeBounceFar > 0 And ServeBounceX > 0 And ServeBounceX > ServeBounceFar Then
                                    s = GetResString("Wide")
                                ElseIf ServeBounceFar > 0 And ServeBounceWide > 0 And ServeBounceWide > ServeBounceFar Then
                                    s = GetResString("Wide")
                                ElseIf ServeBounceFar > 0 Then
                                    s = GetResString("Long")
                                ElseIf ServeBounceX > 0 Then
                                    s = GetResString("Wide")
                                ElseIf ServeBounceWide > 0 Then
                                    s = GetResString("Wide")
                                Else
                                    s = GetResString("Other")
                                End If
                                If sa(2).StartsWith("Return") Then
                                    GSMLineT.ReturnOutcome = GSMLineT.ReturnOutcome & "-" & s
                                Else
                                    GSMLineT.KeyShotOutcome = GSMLineT.KeyShotOutcome & "-" & s
                                End If
                                ' The hitter of an out shot is named as making the error: Out
                                ' Pressing gives a pressing error, and every other out kind gives
                                ' an unforced error.
                                If sa(6) = "Out Pressing" Then
                                    GSMLineT.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Pressing Error")
                                Else
                                    GSMLineT.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Unforced Error")
                                End If
                                If sa(6) = "Out Passing Shot" Then
                                    GSMLineT.NetApproach = "*"
                                End If
                                FaultBack = True
                            Case "Netted", "Netted Passing Shot"
                                GSMLineT.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Unforced Error")
                                If sa(6) = "Netted Passing Shot" Then
                                    GSMLineT.NetApproach = "*"
                                End If
                                FaultBack = True
                            ' A Put-Away is recorded as a pressing error by the hitter, the same
                            ' as a netted pressing shot.
                            Case "Netted Pressing", "Put-Away"
                                GSMLineT.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Pressing Error")
                                FaultBack = True
                            ' Net-Cord and Net Cord are both accepted as a net-cord winner.
                            Case "Winner", "Passing Shot", "Net-Cord", "Net Cord"
                                GSMLineT.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Winner")
                                If sa(6) = "Passing Shot" Then
                                    GSMLineT.NetApproach = "*"
                                End If
                            Case "Forcing Error", "Forcing Volley Error"
                                GSMLineT.PointOutcome = GetPlayerName(sa(1)) & ": " & GetResString("Forcing an Error")
                            ' In shots other than returns are appended to the rally JSON text. The
                            ' first one opens the object and its array, and later ones are
                            ' preceded by a semicolon. Entries and keys are joined with
                            ' semicolons, so the builder adds no comma of its own to the
                            ' comma-separated row.
                            Case "In"
                                If Not sa(2).StartsWith("Return") Then
                                    RallyJsonBegin = True
                                    If firstentry Then
                                        firstentry = False
                                        GSMLineT.RallyShotsJSON = "{""Rally Shots In"": [ "
                                    Else
                                        GSMLineT.RallyShotsJSON = GSMLineT.RallyShotsJSON & ";"
                                    End If
                                    GSMLineT.RallyShotsJSON = GSMLineT.RallyShotsJSON & "{""player"" : """ & GetPlayerName(sa(1)) & """;"
                                    GSMLineT.RallyShotsJSON = GSMLineT.RallyShotsJSON & """type"" : """ & sa(2) & """;"
                                    GSMLineT.RallyShotsJSON = GSMLineT.RallyShotsJSON & """position"" : """ & sa(4) & "-" & sa(5) & """;"
                                    GSMLineT.RallyShotsJSON = GSMLineT.RallyShotsJSON & """bounce"" : """ & sa(7) & "-" & sa(8) & """}"
                                End If
                        End Select
                    ElseIf sa(2) = "Missed" Then
                        ' For serve and whole-point misses, the player in sa(1) is taken as
                        ' server. The point outcome becomes N/A in every Missed case, which later
                        ' turns a zero rally length into -1.
                        Select Case sa(3)
                            Case "First Serve", "Second Serve", "Point"
                                GSMLineT.Server = GetPlayerName(sa(1))
                                Server = sa(1)
                            Case "First Return", "Second Return", "Shot Position and Type"
                        End Select
                        GSMLineT.PointOutcome = "N/A"
                    End If
                ' Point record: sa(1) won the point, and sa(2) and sa(3) hold the two scores after
                ' it. The row gets its number and winner now. The scores computed here go to the
                ' following row, because the record is cleared only after it is written.
                Case "Point"
                    GSMLineT.PointNumber = PointNo.ToString
                    GSMLineT.PointWonBy = GetPlayerName(sa(1))
                    ServerSP = sa(2)
                    ReceiverSP = sa(3)
                    ' Blank scores count as 0 and D as 40. A G in either field means the game
                    ' ended, so both scores restart at 0.
                    If sa(2) = "" Then
                        ServerSP = "0"
                    End If
                    If sa(3) = "" Then
                        ReceiverSP = "0"
                    End If
                    If sa(2) = "D" Then
                        ServerSP = "40"
                    End If
                    If sa(3) = "D" Then
                        ReceiverSP = "40"
                    End If
                    If sa(2) = "G" Or sa(3) = "G" Then
                        ServerSP = "0"
                        ReceiverSP = "0"
                    End If
                    ' Break point is judged on the scores after this point, so it marks the next
                    ' row. When the stored server code starts with T, a break point is sa(3) at 40
                    ' against less than 40, or sa(3) at A; otherwise sa(2) is tested the same way.
                    ' E.g. with such a server, 15 and 40 give a break point, but 40 and 40 do not.
                    BreakPoint = ""
                    If Server.StartsWith("T") Then
                        If ReceiverSP = "40" And ServerSP <> "40" And ServerSP <> "A" Then
                            BreakPoint = "*"
                        End If
                        If ReceiverSP = "A" Then
                            BreakPoint = "*"
                        End If
                    Else
                        If ServerSP = "40" And ReceiverSP <> "40" And ReceiverSP <> "A" Then
                            BreakPoint = "*"
                        End If
                        If ServerSP = "A" Then
                            BreakPoint = "*"
                        End If
                    End If
                    ' Tiebreak scores carry a trailing T, which is removed from both raw fields
                    ' after the break-point test, so both must be non-empty here. The blank and D
                    ' mappings above are not reapplied on this path.
                    If sa(2).EndsWith("T") Or sa(3).EndsWith("T") Then
                        ServerSP = sa(2).Substring(0, sa(2).Length - 1)
                        ReceiverSP = sa(3).Substring(0, sa(3).Length - 1)
                    End If
                    ' The order of the two scores follows the serving side: sa(2)-sa(3) when the
                    ' server code starts with T, reversed otherwise.
                    If Server.StartsWith("T") Then
                        GScore = " " & ServerSP & "-" & ReceiverSP
                    Else
                        GScore = " " & ReceiverSP & "-" & ServerSP
                    End If
                    ' The sixth field, when present, is the recorded shot count. For match files
                    ' whose version text starts with a number below 6 (Val of the first four
                    ' characters), a point whose last shot was a fault or error loses one, kept at
                    ' 0 or above; e.g. 3 becomes 2 and 0 stays 0. The version text must have at
                    ' least four characters or Substring throws.
                    If sa.Count > 5 Then
                        If FaultBack And Val(MatchFileAppVersion.Substring(0, 4)) < 6 Then
                            GSMLineT.RallyLength = sa(5) - 1
                            If GSMLineT.RallyLength < 0 Then
                                GSMLineT.RallyLength = "0"
                            End If
                        Else
                            GSMLineT.RallyLength = sa(5)
                        End If
                        ' A point marked N/A by a Missed record with no counted shots gets -1,
                        ' which sets it apart from a real zero-length rally.
                        If GSMLineT.RallyLength = "0" And GSMLineT.PointOutcome = "N/A" Then
                            GSMLineT.RallyLength = "-1"
                        End If
                    Else
                        GSMLineT.RallyLength = "N/A"
                    End If
                    ' With a nonzero PointLimit outside a demo match, reading stops at the limit;
                    ' the loop is left before PointOn is set for this point.
                    If PointLimit <> 0 And PointNo >= PointLimit And Not DemoMatch Then
                        Exit Do
                    Else
                        PointNo += 1
                    End If
                    ' This row's match score is the one before any Game or Set record that follows
                    ' it.
                    GSMLineT.MatchScore = MScore
                    PointOn = True
                ' Sets the server on the row currently being built; a serve shot sets it as well.
                Case "Server", "Switch Server", "Change Server"
                    GSMLineT.Server = GetPlayerName(sa(1))
                ' Game record: sa(2)-sa(3) is the game count in the current set, appended to the
                ' finished sets. E.g. with Scorebreak " 6-4 " and 2, 1, the match score becomes "
                ' 6-4 2-1", and the game score restarts at 0-0.
                Case "Game"
                    GScore = " 0-0"
                    MScore = Scorebreak & sa(2) & "-" & sa(3)
                    GameNo += 1
                Case "Set"
                    ' Freezes the current set's score into Scorebreak. While the set counts in
                    ' sa(2) and sa(3) add up to less than SetsPerMatch, a new set starts at 0-0,
                    ' e.g. " 6-4" becomes " 6-4 0-0".
                    Scorebreak = MScore & " "
                    If Val(sa(2)) + Val(sa(3)) < SetsPerMatch Then
                        MScore = Scorebreak & "0-0"
                        SetNo += 1
                    End If
                Case "Match"
                    ' Player code A gives no winner. A result ending in Retired or Disqualified is
                    ' reported as Walkover; otherwise sa(3) is used as given.
                    If sa(1) = "A" Then
                        Winner = "N/A"
                    Else
                        Winner = GetPlayerName(sa(1))
                    End If
                    If sa(3).EndsWith("Retired") Or sa(3).EndsWith("Disqualified") Then
                        PointOutcome = "Walkover"
                    Else
                        PointOutcome = sa(3)
                    End If
                Case "Comment"
                Case "Custom Stat"
            End Select
        Loop
        ' The last point has no Shot after it, so its held row is closed and written here.
        If PointOn Then
            'close rally shot JSON if necessary
            If RallyJsonBegin Then
                GSMLineT.RallyShotsJSON = GSMLineT.RallyShotsJSON & "] }"
            End If
            WriteGSMExportLine(GSMLineT)
        End If
        ' Summary row numbered 999 with the final scores, the winner and how the match ended; all
        ' other columns are blanked.
        GSMLineT.PointNumber = "999"
        GSMLineT.MatchScore = MScore
        GSMLineT.GameScore = GScore
        ' A 0-0 game score means no game was in progress, so it is dropped and every 0-0 set is
        ' removed from the match score, e.g. " 6-4 0-0" becomes " 6-4".
        If GSMLineT.GameScore = " 0-0" Then
            GSMLineT.GameScore = ""
            GSMLineT.MatchScore = GSMLineT.MatchScore.Replace(" 0-0", "")
        End If
        ' No Match record was read, so the match is reported as unfinished.
        If Winner = "" Then
            Winner = "N/A"
            PointOutcome = "Match Unfinished"
        End If
        GSMLineT.PointWonBy = Winner
        GSMLineT.PointOutcome = PointOutcome
        GSMLineT.BreakPoint = ""
        GSMLineT.Server = ""
        GSMLineT.ServeCourt = ""
        GSMLineT.FirstServeShotPosition = ""
        GSMLineT.FirstServeBouncePoint = ""
        GSMLineT.FirstServeOutcome = ""
        GSMLineT.SecondServeShotPosition = ""
        GSMLineT.SecondServeBouncePoint = ""
        GSMLineT.SecondServeOutcome = ""
        GSMLineT.Returner = ""
        GSMLineT.ReturnType = ""
        GSMLineT.ReturnShotPosition = ""
        GSMLineT.ReturnBouncePoint = ""
        GSMLineT.ReturnOutcome = ""
        GSMLineT.KeyShotPlayer = ""
        GSMLineT.KeyShotType = ""
        GSMLineT.KeyShotPosition = ""
        GSMLineT.KeyShotBouncePoint = ""
        GSMLineT.KeyShotOutcome = ""
        GSMLineT.NetApproach = ""
        GSMLineT.RallyLength = ""
        GSMLineT.RallyShotsJSON = ""
        WriteGSMExportLine(GSMLineT)
        MessageBox.Show(GetResString("GSM extract file created") & ": " & vbCrLf & vbCrLf & GSMExtractFileName, AppName, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        fr.Close()
        Arrow(Nothing)
        Exit Sub
    End Sub

End Class
