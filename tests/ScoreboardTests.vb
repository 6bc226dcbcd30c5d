Imports System.Reflection

Public Class ScoreboardTests

    ''' <summary>
    ''' Runs Body while a timer clicks the button of each message box the job puts up, as the user
    ''' would, after typing Typed into an input box. The boxes these jobs always show are answered,
    ''' so none waits for a click that never comes. Returns how many boxes were answered.
    ''' </summary>
    Friend Shared Function Answering(Answer As String, Body As Action, Optional Typed As String = Nothing) As Integer
        ' A Windows Forms timer ticks on this thread. Body blocks this thread, so the ticks only
        ' run while a modal form's own message loop is pumping, which is when a box is waiting to
        ' be answered.
        Dim Clicker As New System.Windows.Forms.Timer With {.Interval = 50}
        Dim Answered As Integer
        ' The handler scans every open form on each tick. It answers at most one box per tick, so
        ' a second box is answered one interval (50 ms) later.
        AddHandler Clicker.Tick, Sub()
                                     For Each Box As Form In Application.OpenForms
                                         ' Only forms shown modally are answered, so the
                                         ' scoreboard and other open screens are skipped.
                                         If Not Box.Modal Then Continue For
                                         For Each Ctl As Control In Box.Controls
                                             ' When Typed is given, it goes into every text box on
                                             ' the form before any button is clicked, so the input
                                             ' box returns that text. When Typed is Nothing, the
                                             ' boxes keep their own text.
                                             If TypeOf Ctl Is TextBox And Typed IsNot Nothing Then Ctl.Text = Typed
                                         Next
                                         For Each Ctl As Control In Box.Controls
                                             ' Removing the mnemonic ampersand lets a button shown
                                             ' as "&OK" match the answer "OK".
                                             If TypeOf Ctl Is Button AndAlso Ctl.Text.Replace("&", "") = Answer Then
                                                 ' Button.OnClick is protected, so it is reached by
                                                 ' reflection. It raises Click and applies the
                                                 ' button's DialogResult to its form, as a real click
                                                 ' does.
                                                 GetType(Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ctl, New Object() {EventArgs.Empty})
                                                 Answered += 1
                                                 Exit Sub
                                             End If
                                         Next
                                     Next
                                 End Sub
        ' The timer is started before Body, so it is already running when Body opens its first
        ' box.
        Clicker.Start()
        Try
            Body()
        Finally
            ' Disposing the timer in Finally stops it even when Body throws, so it cannot answer
            ' boxes that belong to a later test.
            Clicker.Dispose()
        End Try
        ' A caller can check the count. One test asserts 0 to show that no box appeared at all.
        Return Answered
    End Function

    ''' <summary>
    ''' Reads MatchFileName on every call, so after a rename it reads the new file.
    ''' </summary>
    Private Shared Function Lines() As String()
        Return File.ReadAllLines(MatchFileName)
    End Function

    <Fact>
    Sub TheExportsWriteTheirFilesForARecordedMatch()
        UI(Sub()
               StartScoring("Gina", "Hana")
               ' Four points win T the first game, then O wins the first point of the second game:
               ' five points in all.
               Score("TTTTO")
               ' Drops the four-character ".ptf" extension, so each export's file name is built
               ' from the same stem.
               Dim Stem As String = MatchFileName.Substring(0, MatchFileName.Length - 4)
               ' Deleting old exports first means the reads below can only find files written by
               ' this run.
               For Each Extract In {".csv", ".srt", ".vtt", "GSM.csv"}
                   If File.Exists(Stem & Extract) Then File.Delete(Stem & Extract)
               Next
               Answering("OK", Sub() Handle(frmTTM, "mnuExportForVideo_Click"))
               ' The subtitle exports ask for a value in an input box, and "0" is typed into it
               ' before OK is clicked.
               Answering("OK", Sub() Handle(frmTTM, "mnuExportSubtitles_Click"), "0")
               Answering("OK", Sub() Handle(frmTTM, "mnuExportVTTSubtitles_Click"), "0")
               Answering("OK", Sub() Handle(frmTTM, "mnuGSMAnalysis_Click"))
               Dim Video = File.ReadAllLines(Stem & ".csv")
               Assert.StartsWith("Name,Position,Duration,Point Number,", Video(0))
               ' One header line and one line for each of the five points.
               Assert.Equal(6, Video.Length)
               Assert.Contains(",5, 0-0,,Hana,", Video(5))
               Dim Srt = File.ReadAllLines(Stem & ".srt")
               Assert.Equal("1", Srt(0))
               Assert.Contains("*Gina 0  0", Srt(2))
               Assert.Contains(" Gina 1 ", Srt(Srt.Length - 3))
               Dim Vtt = File.ReadAllLines(Stem & ".vtt")
               Assert.Equal({"WEBVTT", "", "1"}, {Vtt(0), Vtt(1), Vtt(2)})
               Assert.Matches("^\d\d:\d\d:\d\d\.000 --> \d\d:\d\d:\d\d\.000$", Vtt(3))
               Dim Gsm = File.ReadAllLines(Stem & "GSM.csv")
               Assert.StartsWith("Point Number,Match Score,Game Score,", Gsm(0))
               Assert.StartsWith("5, 1-0, 0-0,,Hana,", Gsm(5))
               ' After the row for point 5, a closing row numbered 999 marks the match as
               ' unfinished.
               Assert.StartsWith("999, 1-0, 15-0,,N/A,Match Unfinished,", Gsm(6))
           End Sub)
    End Sub

    <Fact>
    Sub UndoRestoresTheScoreAndTheFile()
        UI(Sub()
               StartScoring("Gina", "Hana")
               ' Choosing the text colour rewrites the whole match file before the points.
               Handle(frmTTM, "mnuTextBlack_Click")
               ' Three points take T to 40-0. The fourth, played after the snapshot, wins the
               ' game.
               Score("TTT")
               Dim Before = Lines()
               Score("T")
               Assert.Equal("1", frmTTM.txtSetT1.Text)
               Handle(frmTTM, "mnuUndo_Click")
               Assert.Equal(Before, Lines())
               ' Undo puts T back at 40 with O's label empty and no game in the set.
               Assert.Equal({"40", "", "0"}, {frmTTM.lblPtsT.Text, frmTTM.lblPtsO.Text, frmTTM.txtSetT1.Text})
           End Sub)
    End Sub

    <Fact>
    Sub UndoAfterAMissedGameToNobodyRestoresTheScore()
        UI(Sub()
               StartScoring("Gina", "Hana")
               ' One point is played, so the scoreboard stands at love-15.
               Score("O")
               Dim Before = Lines()
               Handle(frmTTM, "mnuMissedGameNotKnown_Click")
               Handle(frmTTM, "mnuUndo_Click")
               Assert.Equal(Before, Lines())
               Assert.Equal({"", "15"}, {frmTTM.lblPtsT.Text, frmTTM.lblPtsO.Text})
               ' One point has been played, so the restored state must not have the deuce court as
               ' the current court.
               Assert.False(DeuceCourt)
           End Sub)
    End Sub

    <Fact>
    Sub RenameMovesTheMatchFileAndUpdatesItsDetails()
        UI(Sub()
               StartMatch("Ann & Bea", "Cat & Dee")
               Dim OldName As String = MatchFileName
               ' The rename takes effect when the name box loses focus, so its LostFocus handler
               ' is called after the text is set.
               Handle(frmTTM, "mnuRenameT_Click")
               frmTTM.txtPlayerT.Text = "Amy & Bea"
               Handle(frmTTM, "txtPlayerT_LostFocus")
               Assert.False(File.Exists(OldName))
               ' The file name is built as T's name, O's name and the match date, joined by
               ' underscores.
               Assert.EndsWith("Amy & Bea_Cat & Dee_" & MatchDate & ".ptf", MatchFileName)
               Assert.StartsWith("Match Details,Amy & Bea,Cat & Dee," & MatchDate & ",", Lines()(0))
               ' The serving menu shows the first player of the pair, the part before " & ".
               Assert.Equal("Amy", frmTTM.mnuT1Serving.Text)
               Assert.DoesNotContain("Player1,Ann & Bea", File.ReadAllLines(SettingsFileName))
               ' Declining to overwrite another match's file keeps the match in its own file.
               Dim Other As String = FolderName & "\Amy & Bea_Eve & Fay_" & MatchDate & ".ptf"
               ' A one-line file stands in the way: renaming O to "Eve & Fay" would give exactly
               ' this file name.
               File.WriteAllLines(Other, {"Match Details,Amy & Bea,Eve & Fay," & MatchDate & ",,Hard,Outdoor,,"})
               Handle(frmTTM, "mnuRenameO_Click")
               frmTTM.txtPlayerO.Text = "Eve & Fay"
               Dim Kept As String = MatchFileName
               ' The overwrite question is answered No.
               Answering("No", Sub() Handle(frmTTM, "txtPlayerO_LostFocus"))
               Assert.Equal(Kept, MatchFileName)
               ' The other match's file still holds only its own single line.
               Assert.Single(File.ReadAllLines(Other))
               File.Delete(Other)
           End Sub)
    End Sub

    <Fact>
    Sub EndingEarlyRecordsTheReasonAndUndoResumes()
        UI(Sub()
               StartScoring("Gina", "Hana")
               ' T wins one point (15-love), so undo has a state to return to after each ending.
               Score("T")
               Dim Before = Lines()
               ' Each row gives the ending handler, the expected Comment record, the start of the
               ' final Match record (the winner's letter, or A when there is none) and the reason
               ' it ends with.
               For Each Ending In {({"mnuEnd1_Click", "Comment,T,Gina Retired", "Match,O,", ",Retired"}),
                                   ({"mnuEnd2_Click", "Comment,T,Gina Disqualified", "Match,O,", ",Disqualified"}),
                                   ({"mnuEnd3_Click", "Comment,O,Hana Retired", "Match,T,", ",Retired"}),
                                   ({"mnuEnd4_Click", "Comment,O,Hana Disqualified", "Match,T,", ",Disqualified"}),
                                   ({"mnuEnd5_Click", "Comment,T,Match Abandoned", "Match,A,", ",Match Abandoned"}),
                                   ({"mnuEnd6_Click", "Comment,T,Stopped Tracking", "Match,A,", ",Stopped Tracking"})}
                   ' Each ending puts up a question, and it is answered No.
                   Answering("No", Sub() Handle(frmTTM, Ending(0)))
                   Dim After = Lines()
                   Assert.Equal(Ending(1), After(After.Length - 2))
                   Assert.StartsWith(Ending(2), After(After.Length - 1))
                   Assert.EndsWith(Ending(3), After(After.Length - 1))
                   Assert.NotEqual("", ReasonEnded)
                   ' Undoing each ending before the next one gives every row the same starting
                   ' file.
                   Handle(frmTTM, "mnuUndo_Click")
                   Assert.Equal(Before, Lines())
                   Assert.Equal({"", "15"}, {ReasonEnded, frmTTM.lblPtsT.Text})
               Next
           End Sub)
    End Sub

End Class
