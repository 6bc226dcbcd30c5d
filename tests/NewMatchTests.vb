''' <summary>
''' Checks how a match starts and how one reopens from its file: the header lines, the names on the
''' scoreboard, doubles names split into players, serve statistics and set scores rebuilt from file
''' lines, the format a file holds, a refused overwrite, colours and view, and the licence limits.
''' Tests that change the new-match form's choices set them back before they end, so later tests
''' start from the defaults.
''' </summary>
Public Class NewMatchTests

    <Fact>
    Sub StartingASinglesMatchWritesItsDetailsAndShowsTheNames()
        UI(Sub()
               Dim Lines = StartMatch("Alice", "Beth")
               ' The date is taken from the picker's own value in dd-MMM-yyyy, so the test holds
               ' on any day. The details line ends with a comma.
               Assert.Equal("Match Details,Alice,Beth," & Format(frmNewMatchM.DTPicker.Value, "dd-MMM-yyyy") & ",Practice Match,Hard,Outdoor,Round 1,", Lines(0))
               Assert.Equal("Alice", frmTTM.lblPlayerT.Text)
               Assert.Equal("Beth", frmTTM.lblPlayerO.Text)
               Assert.False(Doubles)
           End Sub)
    End Sub

    <Fact>
    Sub ALineBreakPastedWithANameIsLeftOutOfTheMatchFile()
        UI(Sub()
               ' The trailing CR LF on the first name is dropped, so the details stay on one line
               ' and the Match Format line comes second.
               Dim Lines = StartMatch("Iris" & vbCrLf, "Jill")
               Assert.StartsWith("Match Details,Iris,Jill,", Lines(0))
               Assert.StartsWith("Match Format,", Lines(1))
           End Sub)
    End Sub

    <Fact>
    Sub ADoublesMatchTakesFourPlayers()
        UI(Sub()
               ' Both " + " and " & " split a side's name into two players, and either one marks
               ' the match as doubles.
               StartMatch("Ann + Bea", "Cat & Dee")
               Assert.True(Doubles)
               Assert.Equal({"Ann", "Bea", "Cat", "Dee"}, {PlayerT1, PlayerT2, PlayerO1, PlayerO2})
           End Sub)
    End Sub

    <Fact>
    Sub AMatchFileNamedOnTheCommandLineOpensWithItsScore()
        UI(Sub()
               Dim FileName As String = DataFolder & "/Opened.ptf"
               ' The lines give T one game and then a point to O in the next game, so the set box
               ' shows 1 and O's points show 15.
               OpenMatchFile(FileName, {"Match Details,Alice,Beth,15-Mar-2025,Practice Match,Hard,Indoor,Round 1,", "Start Time,10:00:00", "Server,T",
                   "Point,T,15,,10:00:21", "Point,T,30,,10:01:10", "Point,O,30,15,10:01:45", "Point,T,40,15,10:02:06", "Point,T,G,15,10:02:38", "Game,T,1,0,10:02:39",
                   "Point,O,,15,10:03:00"})
               Assert.Equal(FileName, MatchFileName)
               Assert.Equal("Alice", frmTTM.lblPlayerT.Text)
               Assert.Equal("1", frmTTM.txtSetT1.Text)
               Assert.Equal("15", frmTTM.lblPtsO.Text)
               ' The Indoor field in the details line sets the form's Indoor box.
               Assert.True(frmNewMatchM.chkIndoor.Checked)
           End Sub)
    End Sub

    <Fact>
    Sub AnOpenedMatchCountsFirstServesAndDoubleFaultsAsTheyWerePlayed()
        UI(Sub()
               ' O serves twice. The first point's first serve is in; the second point's first
               ' serve is out and its second serve is netted. That makes one first serve in out of
               ' two, or 50%, and one double fault.
               OpenMatchFile(DataFolder & "/Serves.ptf", {"Match Details,Alice,Beth,15-Mar-2025,Practice Match,Hard,Outdoor,Round 1,", "Start Time,10:00:00", "Server,O",
                   "Shot,O,Serve,First Serve,107.33,14.67,In,150.5,200.25,,10:00:20", "Point,O,,15,10:00:30",
                   "Shot,O,Serve,First Serve,132.67,14.67,Out,212.5,120.75,,10:00:45", "Shot,O,Serve,Second Serve,132.67,14.67,Netted,160.25,160.5,,10:00:55", "Point,T,15,15,10:00:56"})
               Assert.Equal({"50%", "1"}, {frmTTM.lblFirstServePctO.Text, frmTTM.lblDoubleFaultsO.Text})
           End Sub)
    End Sub

    <Fact>
    Sub AReopenedMatchKeepsItsFormatAndStartingSets()
        ' Filled inside UI and asserted outside it, so the form is reset even when the values are
        ' wrong.
        Dim Live As Object(), Reopened As Object()
        UI(Sub()
               ' A best-of-five match begins with entered set scores of 6-4 and 6-3. Both go to T,
               ' which gives 2 sets to 0. Score("TTO") then plays points to T, T and O, which
               ' makes 30-15.
               frmNewMatchM.cmbSetsPerMatch.SelectedItem = "5"
               frmNewMatchM.txtSetT2.Text = "6" : frmNewMatchM.txtSetO2.Text = "4"
               StartScoring("Alice", "Beth", "6", "3")
               Score("TTO")
               Live = {SetsT, SetsO, SetsPerMatch, ReasonEnded, frmTTM.lblPtsT.Text, frmTTM.lblPtsO.Text}
               ' The program started again with the file: its screen is back at best of three.
               frmNewMatchM.cmbSetsPerMatch.SelectedItem = "3"
               frmNewMatchM.txtSetT2.Text = "0" : frmNewMatchM.txtSetO2.Text = "0"
               ' With the form back at its defaults, the format, sets and score have to come from
               ' the file alone.
               OpenMatchFile(MatchFileName, File.ReadAllLines(MatchFileName))
               Reopened = {SetsT, SetsO, SetsPerMatch, ReasonEnded, frmTTM.lblPtsT.Text, frmTTM.lblPtsO.Text}
               ' Best of three is put back for the tests that follow.
               frmNewMatchM.cmbSetsPerMatch.SelectedItem = "3"
           End Sub)
        ' The S suffix makes these Shorts. Equal compares boxed values by type as well as by
        ' value, so plain Integers would not match.
        Assert.Equal(New Object() {2S, 0S, 5S, "", "30", "15"}, Live)
        Assert.Equal(Live, Reopened)
    End Sub

    <Fact>
    Sub AMatchStartedAtOneSetEachPlaysItsTenPointLastSetAsATieBreak()
        Dim Last As String = ""
        UI(Sub()
               ' With 10-Only as the last-set format and one set each, the deciding set of a
               ' best-of-three match is a ten-point tie-break.
               frmNewMatchM.cmbLastSetFormat.SelectedItem = "10-Only"
               frmNewMatchM.txtSetT2.Text = "4" : frmNewMatchM.txtSetO2.Text = "6"
               StartScoring("Alice", "Beth", "6", "4")
               Score("T")
               Last = File.ReadAllLines(MatchFileName).Last()
               frmNewMatchM.cmbLastSetFormat.SelectedIndex = 0
               frmNewMatchM.txtSetT2.Text = "0" : frmNewMatchM.txtSetO2.Text = "0"
           End Sub)
        ' Tie-break points carry a T suffix, so T's first point reads 1T to 0T.
        Assert.StartsWith("Point,T,1T,0T,", Last)
    End Sub

    <Fact>
    Sub ADeclinedOverwriteLeavesTheOldFileOutOfTheMatch()
        UI(Sub()
               ' This is the name Start would choose: both names joined by underscores and the
               ' picker's date in its custom format.
               Dim Kept As String = FolderName & "\Carol_Dana_" & Format(frmNewMatchM.DTPicker.Value, frmNewMatchM.DTPicker.CustomFormat) & ".ptf"
               File.WriteAllText(Kept, "Match Details,Carol,Dana,Kept,")
               ' With no match file open, Start has to make a new one and so meets the existing
               ' file.
               MatchFileName = ""
               frmNewMatchM.txtPlayerT.Text = "Carol"
               frmNewMatchM.txtPlayerO.Text = "Dana"
               ' Answering No to the overwrite question leaves MatchFileName empty and the old
               ' text untouched.
               ScoreboardTests.Answering("No", Sub() Handle(frmNewMatchM, "btnStart_Click"))
               Assert.Equal("", MatchFileName)
               Assert.Equal("Match Details,Carol,Dana,Kept,", File.ReadAllText(Kept))
           End Sub)
    End Sub

    <Fact>
    Sub AnOpenedMatchTakesTheColoursAndViewItsFileHolds()
        UI(Sub()
               OpenMatchFile(DataFolder & "/Colours.ptf", {"Match Details,Alice,Beth,15-Mar-2025,Practice Match,Hard,Outdoor,Round 1,", "Text Color,Black",
                   "Court Color,DarkSlateGray,DarkSlateGray", "Line Color,Black", "Court View,90"})
               ' The values are read before Portrait is set back for later tests. A Court View of
               ' 90 is expected to turn Portrait off.
               Dim Seen = {FormColour, LabelColour, LineColour}
               Dim SideOn As Boolean = Not Portrait
               Portrait = True
               Assert.Equal({Color.DarkSlateGray, Color.Black, Color.Black}, Seen)
               Assert.True(SideOn)
           End Sub)
    End Sub

    <Fact>
    Sub AOneSetTenPointTieBreakMatchEndsAtTenPointsNotSeven()
        UI(Sub()
               frmNewMatchM.cmbSetsPerMatch.SelectedItem = "1"
               frmNewMatchM.cmbLastSetFormat.SelectedItem = "10-Only"
               Dim Lines As New List(Of String) From {"Match Details,Gina,Hana,15-Mar-2025,Practice Match,Hard,Outdoor,Round 1,", "Start Time,10:00:00", "Server,T"}
               ' Seven points to 0 in a one-set match whose only set is a ten-point tie-break. The
               ' first open must still show 7, and the second, with points 8 to 10 added, must end
               ' the match.
               For Point As Integer = 1 To 7
                   Lines.Add("Point,T," & Point & ",0,10:01:00")
               Next
               OpenMatchFile(DataFolder & "/TieBreak.ptf", Lines)
               Dim AtSeven As String = frmTTM.lblPtsT.Text
               Lines.AddRange({"Point,T,8,0,10:02:00", "Point,T,9,0,10:02:00", "Point,T,10,0,10:02:00"})
               OpenMatchFile(DataFolder & "/TieBreak.ptf", Lines)
               frmNewMatchM.cmbSetsPerMatch.SelectedItem = "3"
               frmNewMatchM.cmbLastSetFormat.SelectedIndex = 0
               Assert.Equal("7", AtSeven)
               Assert.Contains("Winner", ReasonEnded)
           End Sub)
    End Sub

    <Fact>
    Sub TheLicenceCheckLimitsTheEvaluationKeyAndRefusesOthers()
        UI(Sub()
               ' The evaluation key gives a point limit of 20. Key 999 brings both limits down to
               ' 1, with or without an owner name, and the last call with the evaluation key puts
               ' the limits back.
               CheckOKtoRun(KeyE, "", VersionNumber, False)
               Assert.Equal(20, PointLimit)
               CheckOKtoRun("999", "", VersionNumber, False)
               Assert.Equal({1S, 1S}, {PointLimit, TimeLimit})
               CheckOKtoRun("999", "Some Owner", VersionNumber, False)
               Assert.Equal({1S, 1S}, {PointLimit, TimeLimit})
               CheckOKtoRun(KeyE, "", VersionNumber, False)
           End Sub)
    End Sub

End Class
