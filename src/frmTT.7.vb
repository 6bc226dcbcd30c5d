' Exports the match point log as a timed subtitle file, renames the match file and player settings
' when a player name is edited, and handles this form's timers, buttons, focus and closing. The
' export reads the match file line by line and keeps the running point, game and set scores in
' local strings. It writes each point's cue only when the next Shot line arrives, so a cue runs
' from the start of one point to the start of the next. ReNamePlayer copies the match file to a
' name built from the player names and match date, then updates the header, the settings lists and
' the menu captions on frmTTM. Module-level state such as MatchFileName, PlayerT/PlayerO,
' NextAction, ReasonEnded and Doubles drives most of the handlers.
Imports System.IO

Partial Public Class frmTT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FileType becomes the output extension; "vtt" selects WebVTT output, and any other value gets
    ''' comma millisecond dividers and SRT-style position and font tags. The user first enters a
    ''' whole-second offset, which shifts every cue time.
    ''' </summary>
    Private Sub LoadExportSubtitleFile(ByVal FileType As String)

        Dim TimeDiff As Integer = 0
        s = "StartTime adjustment - the SelvoVo Tennis StartTime is the moment when the Server is selected." & vbCrLf & vbCrLf

        s = s & "If the Video starts before the SelvoVo StartTime add seconds." & vbCrLf & vbCrLf
        s = s & "If the Video starts after the SelvoVo StartTime subtract seconds." & vbCrLf & vbCrLf
        s = s & "If the Video starts at the same time as the SelvoVo StartTime leave the value as 0."

        ' Any reply that is not a whole number ends the export here before the cursor changes or
        ' any file is touched. This includes a blank reply or a cancelled box, since neither
        ' parses.
        If Not Integer.TryParse(InputBox(s, AppName, "0", Me.Left + 20, Me.Top + 20), TimeDiff) Then
            'input invalid - they may have supplied a decimal number or other non-integer
            MessageBox.Show(GetResString("Invalid time adjustment"), AppName, _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            GoTo ExitExport
        End If

        ' After the flip, MatchStartTime.AddSeconds moves the zero point. For example, entering 5
        ' gives -5, so mStartTime is 5 seconds earlier and every cue time comes out 5 seconds
        ' later.
        TimeDiff = TimeDiff * -1 'Flip the addition/subtraction for later processing

        Hglass()

        ' TP1/TP2 hold the point score from the latest Point record and TS1/TS2 the point score
        ' shown in the pending cue. TM1/TM2 collect finished set scores, TG1/TG2 hold those plus
        ' the current set's games, and TS1Next/TS2Next hold the TG text shown in the pending cue.
        Dim TP1 As String = ""
        Dim TP2 As String = ""
        Dim TG1 As String = "0"
        Dim TG2 As String = "0"
        Dim Server As String = ""
        ' All three start at 0. PointCount also serves as the cue number, while GameCount and
        ' SetCount are only counted.
        Dim PointCount, GameCount, SetCount As Short
        Dim TS1 As String = "0"
        Dim TS2 As String = "0"
        Dim SS1 As String = "0"
        Dim SS2 As String = "0"
        Dim TM1 As String = ""
        Dim TM2 As String = ""
        Dim TS1Next As String = "0"
        Dim TS2Next As String = "0"
        ' Set to the longer trimmed name length. Both names are padded to it with underscores so
        ' the score columns line up under a monospaced font.
        Dim CharLength As Short
        Dim WriteSubtitle As Boolean = False
        Dim Divider As String = ","
        Dim Tag1, Tag2 As String


        'Assemble file name
        VideoExtractFileName = MatchFileName.Substring(0, Len(MatchFileName) - 4) & "." & FileType

        ' The name just built swaps the last four characters of MatchFileName for the chosen type,
        ' e.g. "x_y_d.ptf" becomes "x_y_d.vtt". An existing file is deleted only after the user
        ' confirms, and a locked file stops the export before anything is written.
        If File.Exists(VideoExtractFileName) Then
            If MessageBox.Show(GetResString("A subtitle file for this match already exists, do you want to overwrite it?") & vbCrLf & vbCrLf & VideoExtractFileName, AppName, _
                    MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Cancel Then
                GoTo ExitExport
            Else
                Try
                    File.Delete(VideoExtractFileName)
                Catch ex As Exception
                    MessageBox.Show(GetResString("File in use by another program - please close it and try again."), AppName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    GoTo ExitExport
                End Try
            End If
        End If

        ' Any exception from here to the end of the Try shows the warning below. Lines already
        ' written stay in the file.
        Try
            'Create a new file
            fw = File.CreateText(VideoExtractFileName)
            ' The file is created and closed straight away, so it exists and is empty. Every later
            ' line goes through WriteLine with the file name, not through this writer.
            fw.AutoFlush = True
            fw.Close()

            'Re-set the match start time, with an adjustment if one is required due to the video being opened after the PT soft was started.
            Dim mStartTime As DateTime = MatchStartTime.AddSeconds(TimeDiff)
            ' Both times start at the adjusted zero, so the first cue always begins at 00:00:00.
            Dim LastPointTime As DateTime = mStartTime
            Dim NowTime As DateTime = mStartTime

            'Make sure that string length's match - so that text is read in by Windows nicely
            CharLength = txtPlayerT.Text.Trim.Length
            ' Only the player names are padded; the score text after them is not.
            If txtPlayerO.Text.Trim.Length > CharLength Then CharLength = txtPlayerO.Text.Trim.Length

            ' A WebVTT file must begin with the WEBVTT line and a blank line, and its timestamps
            ' put a period before the milliseconds where SRT uses a comma.
            If FileType = "vtt" Then
                WriteLine("WEBVTT", VideoExtractFileName)
                WriteLine("", VideoExtractFileName)
                Divider = "."

                'tags not supported within VTT file
                Tag1 = ""
                Tag2 = ""
            Else
                Divider = ","
                ' In SRT renderers that honour it, {\an1} places the text at the bottom left.
                ' Courier New keeps the padded names aligned.
                Tag1 = "{\an1}<font size='25pt' face='Courier New'>"
                Tag2 = "</font>"
            End If

            'Open current point log file
            fr = File.OpenText(MatchFileName)

            ' Each record is split on commas (Chr(44)) and its first field selects the case.
            ' Record types not listed are skipped.
            Do While fr.Peek <> -1
                sa = Split(fr.ReadLine(), Chr(44))
                s = ""
                Select Case sa(0)
                    Case "Shot"
                        'If the last line was a point write it out now - once we have got the time of the first shot.
                        If WriteSubtitle Then
                            ' The pending cue shows the score during the point just logged. With
                            ' the first point, TS1/TS2 are still "0", so cue 1 shows 0-0 from
                            ' 00:00:00 until the time given on that Point record.
                            WriteLine(PointCount.ToString, VideoExtractFileName) 'lineNumber

                            ' Only the TimeSpan Hours, Minutes and Seconds parts are used and the
                            ' milliseconds are always 000, so cues fall on whole seconds. For
                            ' example, 65 seconds after the zero point gives 00:01:05,000, or
                            ' 00:01:05.000 for VTT.
                            s = LastPointTime.Subtract(mStartTime).Hours.ToString.PadLeft(2, "0") & ":"
                            s = s & LastPointTime.Subtract(mStartTime).Minutes.ToString.PadLeft(2, "0") & ":"
                            s = s & LastPointTime.Subtract(mStartTime).Seconds.ToString.PadLeft(2, "0") & Divider & "000 --> "
                            s = s & NowTime.Subtract(mStartTime).Hours.ToString.PadLeft(2, "0") & ":"
                            s = s & NowTime.Subtract(mStartTime).Minutes.ToString.PadLeft(2, "0") & ":"
                            s = s & NowTime.Subtract(mStartTime).Seconds.ToString.PadLeft(2, "0") & Divider & "000"
                            WriteLine(s, VideoExtractFileName)

                            ' Tag1 and Tag2 wrap each score line; both are empty for VTT.
                            s = Tag1
                            ' An asterisk (Chr(42)) marks the side whose Server code begins with
                            ' T. The other side gets a space so both lines keep the same width.
                            If Server.StartsWith("T") Then
                                s = s & Chr(42)
                            Else
                                s = s & " "
                            End If
                            ' The layout is marker, padded name, trimmed game/set history, then
                            ' the point score right-aligned in two characters. For example, names
                            ' "Ann" and "Bobby" give "Ann__"; a score of "0" becomes " 0" and "15"
                            ' stays "15".
                            s = s & txtPlayerT.Text.PadRight(CharLength, Chr(95)) & " " & TS1Next.Trim & " " & TS1.PadLeft(2, Chr(32))
                            s = s & Tag2
                            WriteLine(s, VideoExtractFileName)

                            s = Tag1
                            If Server.StartsWith("O") Then
                                s = s & Chr(42)
                            Else
                                s = s & " "
                            End If
                            s = s & txtPlayerO.Text.PadRight(CharLength, Chr(95)) & " " & TS2Next.Trim & " " & TS2.PadLeft(2, Chr(32))
                            s = s & Tag2
                            WriteLine(s, VideoExtractFileName)

                            WriteLine("", VideoExtractFileName)
                            ' Once the cue is written, the next cue starts where this one ended
                            ' and shows the scores gathered since, including any Game or Set
                            ' records read in between.
                            WriteSubtitle = False
                            LastPointTime = NowTime
                            TS1 = TP1
                            TS2 = TP2
                            TS1Next = TG1
                            TS2Next = TG2
                        End If
                        ' Server follows the player code in field 1 of Serve records, and of
                        ' Missed records whose field 3 is First Serve, Second Serve or Point. The
                        ' asterisk therefore marks whoever served last.
                        Select Case sa(2)
                            Case "Serve"
                                Server = sa(1)
                            Case "Missed"
                                Select Case sa(3)
                                    Case "First Serve", "Second Serve", "Point"
                                        Server = sa(1)
                                End Select
                        End Select
                    Case "Point"
                        ' NowTime becomes the end of the pending cue and the start of the next
                        ' one.
                        NowTime = CDateEx(sa(4)) 'Time of first shot of next point
                        TP1 = sa(2)
                        TP2 = sa(3)
                        ' A blank side shows 0 and a "D" side shows 40. A "G" on either side
                        ' resets both to 0, because the Game record supplies the game count.
                        If sa(2) = "" Then TP1 = "0"
                        If sa(3) = "" Then TP2 = "0"
                        If sa(2) = "D" Then TP1 = "40"
                        If sa(3) = "D" Then TP2 = "40"
                        If sa(2) = "G" Or sa(3) = "G" Then
                            TP1 = "0"
                            TP2 = "0"
                        End If

                        ' This test reads the raw fields, so when either side ends in T, both
                        ' sides lose their last character and any value set by the checks above is
                        ' replaced.
                        If sa(2).EndsWith("T") Or sa(3).EndsWith("T") Then
                            'Strip player name off the end, leaving just score
                            TP1 = sa(2).Substring(0, sa(2).Length - 1)
                            TP2 = sa(3).Substring(0, sa(3).Length - 1)
                        End If

                        'Point code may have finished because the number of points for the "tracker analysis" has been met,
                        'so end here, ignoring the last point
                        If PointLimit <> 0 And PointCount >= PointLimit And Not DemoMatch Then Exit Do

                        ' The point-limit test above runs before this increment. With PointLimit
                        ' 50, the loop stops at the 51st Point record, and point 50's pending cue
                        ' is still written after the loop. Demo matches ignore the limit.
                        PointCount = PointCount + 1
                        WriteSubtitle = True
                    Case "Comment"
                        'Comments are not shown in the subtitles
                    Case "Game"
                        ' Fields 2 and 3 hold the game counts in the current set. TG puts them
                        ' after the finished sets; for example, TM1 " 6" and SS1 "3" give " 6 3",
                        ' shown trimmed as "6 3".
                        SS1 = sa(2)
                        SS2 = sa(3)
                        TP1 = "0" 'set score for the end of game
                        TP2 = "0"
                        TG1 = TM1 & " " & SS1
                        TG2 = TM2 & " " & SS2
                        GameCount = GameCount + 1
                    Case "Set"
                        ' The last game counts close the set and are added to TM. For example, TM1
                        ' "" and SS1 "6" give TM1 " 6" and TG1 " 6 0" for the new set.
                        TM1 = TM1 & " " & SS1
                        TM2 = TM2 & " " & SS2
                        TG1 = TM1 & " 0" 'set score for the end of game
                        TG2 = TM2 & " 0" 'set score for the end of game
                        SetCount = SetCount + 1
                    Case "Match"
                        ' At match end the display keeps only the finished set scores.
                        TG1 = TM1
                        TG2 = TM2
                End Select
            Loop


            ' The last pending cue is written whether or not WriteSubtitle is set. With no Point
            ' records at all, it is numbered 0 and spans 00:00:00 to 00:00:00 with 0-0.
            WriteLine(PointCount.ToString, VideoExtractFileName)
            s = LastPointTime.Subtract(mStartTime).Hours.ToString.PadLeft(2, "0") & ":"
            s = s & LastPointTime.Subtract(mStartTime).Minutes.ToString.PadLeft(2, "0") & ":"
            s = s & LastPointTime.Subtract(mStartTime).Seconds.ToString.PadLeft(2, "0") & Divider & "000 --> "
            s = s & NowTime.Subtract(mStartTime).Hours.ToString.PadLeft(2, "0") & ":"
            s = s & NowTime.Subtract(mStartTime).Minutes.ToString.PadLeft(2, "0") & ":"
            s = s & NowTime.Subtract(mStartTime).Seconds.ToString.PadLeft(2, "0") & Divider & "000"
            WriteLine(s, VideoExtractFileName)

            s = Tag1
            If Server.StartsWith("T") Then
                s = s & Chr(42)
            Else
                s = s & " "
            End If
            s = s & txtPlayerT.Text.PadRight(CharLength, Chr(95)) & " " & TS1Next.Trim & " " & TS1.PadLeft(2, Chr(32))
            s = s & Tag2
            WriteLine(s, VideoExtractFileName)

            s = Tag1
            If Server.StartsWith("O") Then
                s = s & Chr(42)
            Else
                s = s & " "
            End If
            s = s & txtPlayerO.Text.PadRight(CharLength, Chr(95)) & " " & TS2Next.Trim & " " & TS2.PadLeft(2, Chr(32))
            s = s & Tag2
            WriteLine(s, VideoExtractFileName)

            WriteLine("", VideoExtractFileName)

            'Add sub entry for the last point
            PointCount = PointCount + 1
            ' The closing cue gets the next number and starts where the last one ended. It shows
            ' the final TG text for 60 seconds, with no server marker and no point score.
            LastPointTime = NowTime
            TS1Next = TG1
            TS2Next = TG2
            NowTime = LastPointTime.AddSeconds(60) '60 seconds is arbitrary
            WriteLine(PointCount.ToString, VideoExtractFileName)

            s = LastPointTime.Subtract(mStartTime).Hours.ToString.PadLeft(2, "0") & ":"
            s = s & LastPointTime.Subtract(mStartTime).Minutes.ToString.PadLeft(2, "0") & ":"
            s = s & LastPointTime.Subtract(mStartTime).Seconds.ToString.PadLeft(2, "0") & Divider & "000 --> "
            s = s & NowTime.Subtract(mStartTime).Hours.ToString.PadLeft(2, "0") & ":"
            s = s & NowTime.Subtract(mStartTime).Minutes.ToString.PadLeft(2, "0") & ":"
            s = s & NowTime.Subtract(mStartTime).Seconds.ToString.PadLeft(2, "0") & Divider & "000"

            WriteLine(s, VideoExtractFileName)
            s = Tag1
            s = s & " " & txtPlayerT.Text.PadRight(CharLength, Chr(95)) & " " & TS1Next.Trim & " "
            s = s & Tag2
            WriteLine(s, VideoExtractFileName)
            s = Tag1
            s = s & " " & txtPlayerO.Text.PadRight(CharLength, Chr(95)) & " " & TS2Next.Trim & " "
            s = s & Tag2
            WriteLine(s, VideoExtractFileName)
            WriteLine("", VideoExtractFileName)

            ' Reached only when every line was written without an exception.
            MessageBox.Show(GetResString("Video Subtitle file created") & ": " & vbCrLf & vbCrLf & VideoExtractFileName, AppName, _
                    MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            ' The exception message is added to the warning, and the partly written file is left
            ' in place.
            MessageBox.Show(GetResString("Failure creating Video Subtitle file, some points might not be included") & " (" & ex.Message & ")", AppName, _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try

        'Close file
        If fr IsNot Nothing Then fr.Close()

' Every path, including the early exits above, arrives here so the cursor is always reset.
ExitExport:
        Arrow(Nothing)
    End Sub

    ''' <summary>
    ''' Player "T" updates the Player1 settings list and any other value updates Player2. The whole
    ''' match file is read into memory and then written under the new name, so the old file must
    ''' still exist when this runs.
    ''' </summary>
    Private Sub ReNamePlayer(ByVal Player As String)
        Dim sFileContent As String
        Dim sMatchFileName As String
        'Re-name the match file if the user has updated the player name in here- for both singles and doubles
        Try
            ' If anything fails before the old name is saved, the Catch may set MatchFileName to
            ' Nothing.
            Hglass()
            'Open & read original match file
            sMatchFileName = MatchFileName
            ' The match file's full content is held as one string until it is written to the new
            ' name.
            sr = File.OpenText(sMatchFileName)
            sFileContent = sr.ReadToEnd
            sr.Close()

            'Derive new file name and save it in the Settings table so ot is picked up by the existing mechanism if not completed
            MatchFileName = FolderName & "\" & txtPlayerT.Text.Trim & "_" & txtPlayerO.Text.Trim & "_" & _
                        Format(frmNewMatchM.DTPicker.Value, frmNewMatchM.DTPicker.CustomFormat) & ".ptf"

            ' The new name is checked before anything is written. Choosing No puts the text boxes
            ' and MatchFileName back to their earlier values and leaves both files alone.
            If File.Exists(MatchFileName) Then 'Ask user if they want to over-write if the new file name exists already
                Arrow(Nothing)
                If MsgBox(GetResString("A File for this Match already exists, do you want to overwrite it?") & _
                        vbCrLf & vbCrLf & Chr(34) & MatchFileName & Chr(34), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    ' Replace turns any doubled ampersand in PlayerT/PlayerO back into a single
                    ' one for display in the text box.
                    txtPlayerT.Text = Replace(PlayerT, "&&", "&")
                    txtPlayerO.Text = Replace(PlayerO, "&&", "&")
                    MatchFileName = sMatchFileName
                    Exit Sub
                Else
                    File.Delete(MatchFileName)
                End If
            End If

            ' The hourglass is shown again because the prompt above reset the cursor with Arrow.
            Hglass()
            'Write a content to the new file 
            sw = File.CreateText(MatchFileName)
            ' The old content is copied unchanged; only the Match Details header is rewritten
            ' afterwards.
            sw.AutoFlush = True
            sw.Write(sFileContent)
            sr.Close()
            sw.Close()
            'This file name is saved when the match finished, not before - this way the user is prompted if they exit before completing the match

            'Update the Match Details header in the match file with revised player names
            If frmNewMatchM.chkIndoor.Checked Then
                ' The indoor/outdoor word becomes one field of the rebuilt header.
                s = "Indoor"
            Else
                s = "Outdoor"
            End If
            ' The rebuilt header lists the names, formatted date, tournament, court surface,
            ' Indoor/Outdoor and other info, then a trailing comma. Afterwards the old file is
            ' deleted only when the two names differ ignoring case, so a rename that only changes
            ' case keeps the file just written.
            UpdateLine("Match Details", txtPlayerT.Text.Trim & "," & txtPlayerO.Text.Trim & "," & Format(frmNewMatchM.DTPicker.Value, frmNewMatchM.DTPicker.CustomFormat) _
                     & "," & frmNewMatchM.txtTournament.Text & "," & frmNewMatchM.txtCourtSurface.Text _
                     & "," & s & "," & frmNewMatchM.txtOtherInfo.Text & ",", "", False, "")

            'Delete the temp match file
            If Not String.Equals(sMatchFileName, MatchFileName, StringComparison.OrdinalIgnoreCase) Then File.Delete(sMatchFileName)

            'Change player name in the settings file
            If Player = "T" Then
                ' The old name is removed in its single-ampersand form so it matches the stored
                ' entry. The new name is then added and the new-match combo is reloaded from the
                ' list.
                DeleteSetting("Player1", Replace(PlayerT, "&&", "&")) 'Delete player name from list - case is important to avoid duplication
                AddSetting("Player1", Trim(txtPlayerT.Text), "")
                LoadSettingCombo(frmNewMatchM.comPlayerT, "Player1")
            Else
                DeleteSetting("Player2", Replace(PlayerO, "&&", "&")) 'Delete player name from list - case is important to avoid duplication
                AddSetting("Player2", Trim(txtPlayerO.Text), "")
                LoadSettingCombo(frmNewMatchM.comPlayerO, "Player2")
            End If

            'Update player name in existing instance
            SetPlayerNames(txtPlayerT.Text, txtPlayerO.Text)

            ' Every caption below is built from PlayerT, PlayerO and the doubles names, so
            ' SetPlayerNames runs first. Doubles also refreshes the serving menus and the
            ' per-player comment menus.
            With frmTTM
                If Not Doubles Then
                    .mnuAddCommentT.Text = GetResString("to") & " " & PlayerT
                    .mnuAddCommentO.Text = GetResString("to") & " " & PlayerO
                Else

                    .mnuT1Serving.Text = PlayerT1
                    .mnuT2Serving.Text = PlayerT2
                    .mnuO1Serving.Text = PlayerO1
                    .mnuO2Serving.Text = PlayerO2
                    .mnuAddCommentTD.Text = GetResString("to") & " " & PlayerT
                    .mnuAddCommentOD.Text = GetResString("to") & " " & PlayerO
                    .mnuAddCommentT1.Text = GetResString("to") & " " & PlayerT1
                    .mnuAddCommentT2.Text = GetResString("to") & " " & PlayerT2
                    .mnuAddCommentO1.Text = GetResString("to") & " " & PlayerO1
                    .mnuAddCommentO2.Text = GetResString("to") & " " & PlayerO2
                End If
                .mnuEnd1.Text = Trim(PlayerT) & " " & GetResString("Retired")
                .mnuEnd2.Text = Trim(PlayerT) & " " & GetResString("Disqualified")
                .mnuEnd3.Text = Trim(PlayerO) & " " & GetResString("Retired")
                .mnuEnd4.Text = Trim(PlayerO) & " " & GetResString("Disqualified")
                .mnuEnd5.Text = GetResString("Match Abandoned")
                .mnuEnd6.Text = GetResString("Stopped Tracking")
                .lblPlayerT.Text = PlayerT
                .lblPlayerO.Text = PlayerO
                .btnPlayerT.Text = PlayerT
                .btnPlayerO.Text = PlayerO
                .mnuMissedT.Text = GetResString("to") & " " & PlayerT
                .mnuMissedO.Text = GetResString("to") & " " & PlayerO
                .mnuMissedNotKnown.Text = GetResString("to") & " ?"
                .mnuMissedGameT.Text = GetResString("to") & " " & PlayerT
                .mnuMissedGameO.Text = GetResString("to") & " " & PlayerO
                .mnuMissedGameNotKnown.Text = GetResString("to") & " ?"
                .mnuAutoMedium.Text = GetResString("Autoplay") & " " & PlayerT
                .mnuAutoSlow.Text = GetResString("Autoplay") & " " & PlayerO
                .mnuEditPlayerTProfile.Text = PlayerT
                .mnuEditPlayerOProfile.Text = PlayerO
                .mnuRenamePlayerT.Text = PlayerT
                .mnuRenamePlayerO.Text = PlayerO

            End With
            ' The cursor is reset before the player's profile file is renamed.
            Arrow(Nothing)

            'rename profile file if it exists
            ReNamePlayerProfileFile(Player)


        Catch ex As Exception
            ' An exception anywhere above ends up here and restores the text boxes and
            ' MatchFileName. Steps already finished, such as the copied file or the settings
            ' changes, are not undone.
            Arrow(Nothing)
            txtPlayerT.Text = Replace(PlayerT, "&&", "&")
            txtPlayerO.Text = Replace(PlayerO, "&&", "&")
            MatchFileName = sMatchFileName
            MessageBox.Show("Error re-naming match file: " & ex.Message, AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try

    End Sub


    ''' <summary>
    ''' Calling this twice leaves DeuceCourt as it was.
    ''' </summary>
    Private Sub SwitchCourt()
        DeuceCourt = Not DeuceCourt
    End Sub

    ''' <summary>
    ''' The two player buttons replace Continue only in score-only mode while the match has not
    ''' ended.
    ''' </summary>
    Friend Sub SetButtons()

        ' ReasonEnded is empty while the match is still running.
        If mnuScoreOnly.Checked And ReasonEnded = "" Then
            If Doubles Then
                btnPlayerT.Top = btnContinue.Top - 4
                btnPlayerO.Top = btnContinue.Top - 4
                ' Doubles buttons are 1.5 times Continue's height and sit 4 pixels higher. For
                ' example, a height of 30 gives 45.
                btnPlayerT.Height = btnContinue.Height * 1.5
                btnPlayerO.Height = btnContinue.Height * 1.5
            Else
                btnPlayerT.Top = btnContinue.Top
                btnPlayerO.Top = btnContinue.Top
                btnPlayerT.Height = btnContinue.Height
                btnPlayerO.Height = btnContinue.Height
            End If
            btnPlayerT.Show()
            btnPlayerO.Show()
            btnContinue.Hide()
        Else
            btnPlayerT.Hide()
            btnPlayerO.Hide()
            btnContinue.Show()
        End If

    End Sub


    ''' <summary>
    ''' Focus goes back to txtFocusHold each time the form is activated.
    ''' </summary>
    Private Sub frmTT_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        'Re-set focus for the keyboard shortcuts to work
        txtFocusHold.Focus()

    End Sub

    ''' <summary>
    ''' Outside rename mode, clicks on the form or its labels do nothing.
    ''' </summary>
    Private Sub frmTT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If (ReNameModeT Or ReNameModeO) Then
            txtFocusHold.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Only labels placed directly on the form get the click handler. Labels inside container
    ''' controls are not in Me.Controls and are skipped.
    ''' </summary>
    Private Sub frmTT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ctrlThis As Control
        For Each ctrlThis In Me.Controls
            If TypeOf ctrlThis Is System.Windows.Forms.Label Then
                AddHandler ctrlThis.Click, AddressOf frmTT_Click
            End If
        Next

        Me.Text = AppName

    End Sub

    ''' <summary>
    ''' Closing runs frmTT_Closing, which stops the timers and may prompt about the match file.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Interval 201 always awards the point to T and 202 always to O. Any other interval, such as
    ''' the 200 set by mnuAutoFast, picks at random.
    ''' </summary>
    Private Sub tmrAutoRun_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrAutoRun.Tick

        ' A tick is skipped whenever OkForMissedPoint returns False, and the timer stays enabled.
        If OkForMissedPoint() = False Then Exit Sub
        WriteMissedShot()
        If tmrAutoRun.Interval = 201 Then
            n = 1
        ElseIf tmrAutoRun.Interval = 202 Then
            n = 0
        Else
            Randomize()
            ' Int(2 * Rnd() + 1) gives 1 when Rnd is below 0.5 and 2 otherwise. A result of 2 goes
            ' to the O branch.
            n = CShort(Int((2 * Rnd()) + 1))
        End If

        If n = 1 Then
            PointOver("T", True, False)
        Else
            PointOver("O", True, False)
        End If

    End Sub

    ''' <summary>
    ''' The timers stop first so no tick fires while the prompts below are open.
    ''' </summary>
    Private Sub frmTT_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        tmrFlash.Enabled = False
        tmrMatchTime.Enabled = False
        tmrAutoRun.Enabled = False

        ' Prompting stops only when the first comma field of the File Prompt setting is "No".
        ' Deleting the file takes two Yes answers, and MatchFileName is cleared afterwards.
        sa = Split(ReadSetting("File Prompt", ""), ",")
        If sa(0) <> "No" And Trim(MatchFileName) <> "" Then
            If MsgBox(GetResString("Keep this Match?") & vbLf & vbCr & vbLf & vbCr & Chr(34) & MatchFileName & Chr(34), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                If MsgBox(GetResString("Are you sure you want to delete this match file?") & vbLf & vbCr & vbLf & vbCr & Chr(34) & MatchFileName & Chr(34), MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation) = MsgBoxResult.Yes Then
                    File.Delete(MatchFileName)
                    MatchFileName = ""
                End If
            End If
        End If

        ' When the first command-line argument is anything other than "None" and there is no MDI
        ' parent, the whole program exits instead of returning to another form.
        If CommandLineArgs.Length > 0 Then
            If CommandLineArgs(0) <> "None" And Me.MdiParent Is Nothing Then
                ExitProgram()
                Exit Sub
            End If
        End If

        ' The mnuBW check state is copied to the new-match form before control returns to it.
        frmNewMatchM.mnuBW.Checked = Me.mnuBW.Checked
        ShowReturnForm(Me, "frmTT", True)
        'We cannot just hide, because the Load instruction loads up the text/PINs etc.

    End Sub

    ''' <summary>
    ''' Every action is ignored while either player is being renamed.
    ''' </summary>
    Private Sub btnContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnContinue.Click

        If Not (ReNameModeT Or ReNameModeO) Then
            ' The caption is checked against both the resource string and the literal "Analyse
            ' >>>" spelling. A match on either opens the analysis menu below the point-won label.
            If btnContinue.Text = GetResString("Analyze >>>") Or btnContinue.Text = "Analyse >>>" Then
                cxmAnalyse.Show(Me, New Point(btnContinue.Left, lblPointWonT.Top + 3 * cs))
                Exit Sub
            End If

            ' Continue does nothing until a server and a receiver have been chosen.
            Select Case NextAction
                Case "Select Server"
                    MsgBox(GetResString("Please indicate which player is to serve"), MsgBoxStyle.Exclamation)
                    Exit Sub
                Case "Select Receiver"
                    MsgBox(GetResString("Please indicate which player is to receive"), MsgBoxStyle.Exclamation)
                    Exit Sub
            End Select

            ' Once ReasonEnded is set, the graphical form does not open; the end-of-match message
            ' shows instead.
            If Trim(ReasonEnded) = "" Then
                CallShowForm(Me, "frmGraphical")
            Else
                MsgBox(GetResString("End Of Match") & " - " & Trim(ReasonEnded) & " (" & GetResString("Press Undo to Continue") & ")", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all four serving buttons. When UserClicked is False, all four are
    ''' unchecked and nothing else happens.
    ''' </summary>
    Private Sub radServingT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radServingO.Click, radServingT.Click, radServingT2.Click, radServingO2.Click
        txtFocusHold.Focus()
        If UserClicked = False Then
            radServingT.Checked = False
            radServingT2.Checked = False
            radServingO.Checked = False
            radServingO2.Checked = False
        Else
            ' Either NextAction or the status text selects the step. If neither names a selection
            ' step, a diagnostic box shows both values.
            If NextAction = "Select Server" Or lblStatus.Text = "Select Server" Then
                ServerSelected(True, True)
            ElseIf NextAction = "Select Receiver" Or lblStatus.Text = "Select Receiver" Then
                ReceiverSelected(True, True)
            Else
                MsgBox("Select Fault - NextAction = " & NextAction & ", Status = " & lblStatus.Text, MsgBoxStyle.Critical)
            End If
        End If 'UserClicked - always executes whether double or single
    End Sub


    ''' <summary>
    ''' Both shot menus open the same analysis form.
    ''' </summary>
    Private Sub mnuShotsT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShotsT.Click, _
        mnuShotsT2.Click

        Hglass()
        ' Autoplay is switched off so no points are added while the analysis form is open.
        tmrAutoRun.Enabled = False
        CallShowForm(Me, "frmShotAnalyse")

    End Sub

    ''' <summary>
    ''' In doubles, the status label moves once a second between the left edge and 65 pixels left of
    ''' radServingT2. In singles, the NextAction text shows for 1000 ms and is blank for 500 ms.
    ''' </summary>
    Private Sub tmrFlash_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrFlash.Tick

        lblStatus.Show()
        If Doubles Then
            tmrFlash.Interval = 1000
            ' A Left of 0 is the state that triggers the move back to the offset position.
            If lblStatus.Left = 0 Then
                lblStatus.Left = radServingT2.Left - 65
            Else
                lblStatus.Left = 0
            End If
        Else
            ' The label text is compared with the translated NextAction to decide which half of
            ' the blink comes next.
            If lblStatus.Text = GetResString(NextAction) Then
                lblStatus.Text = ""
                tmrFlash.Interval = 500
            Else
                lblStatus.Text = GetResString(NextAction)
                tmrFlash.Interval = 1000
            End If
        End If

    End Sub


    ''' <summary>
    ''' All racket drawing is done by DrawRacket on this control's paint event.
    ''' </summary>
    Private Sub pic_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles pic.Paint

        DrawRacket(eventArgs)

    End Sub


    ''' <summary>
    ''' Commentary is initialised before the timer starts, because every tick records a missed shot
    ''' and a point.
    ''' </summary>
    Private Sub mnuAutoFast_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAutoFast.Click

        InitialiseCommentary()
        tmrAutoRun.Enabled = True
        ' 200 is neither 201 nor 202, so each tick picks the winner at random.
        tmrAutoRun.Interval = 200

    End Sub

End Class
