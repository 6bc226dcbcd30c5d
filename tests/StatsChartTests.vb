Public Class StatsChartTests

    ''' <summary>
    ''' Opens a recorded match as the command line does: set 1 is the sample game of specs/files.md
    ''' and three games won with aces and return winners (4 games a set); set 2 has a double fault,
    ''' a return winner and an ace. 20 points, the evaluation limit.
    ''' </summary>
    Private Sub OpenMatch()
        Dim Lines As New Collections.Generic.List(Of String)(SampleFirstGame)
        For Game = 2 To 4
            For Each Pts In {"15", "30", "40", "G"}
                If Game = 3 Then
                    Lines.Add("Shot,T,Serve,First Serve,132.67,305.33,Ace,80.5,110.25,,10:05:00")
                Else
                    Lines.Add("Shot,O,Serve,First Serve,107.33,14.67,In,150.25,200.5,,10:05:00")
                    Lines.Add("Shot,T,Return,First Return,110.5,300.25,Winner,60.75,40.5")
                End If
                Lines.Add("Point,T," & Pts & ",,10:05:10")
            Next
            Lines.Add("Game,T," & Game & ",0,10:06:00")
        Next
        Lines.AddRange({"Set,T,1,0,10:20:00",
            "Shot,T,Serve,First Serve,132.67,305.33,Out,212.5,120.75,,10:21:00",
            "Shot,T,Serve,Second Serve,132.67,305.33,Netted,160.25,160.5,,10:21:10", "Point,O,,15,10:21:11",
            "Shot,T,Serve,First Serve,107.33,305.33,In,160.25,125.5,,10:21:30",
            "Shot,O,Return,First Return,165.5,22.75,Winner,110.25,290.5", "Point,O,,30,10:21:40",
            "Shot,T,Serve,First Serve,132.67,305.33,Ace,80.5,110.25,,10:22:00", "Point,T,15,30,10:22:01"})
        Dim FileName As String = FolderName & "\Alice_Beth_Stats.ptf"
        frmNewMatchM.cmbSetsPerMatch.Text = "3"
        frmNewMatchM.cmbGamesPerSet.Text = "4"
        OpenMatchFile(FileName, Lines)
    End Sub

    Private Function Row(Stats As frmStats) As String
        With Stats
            Return String.Join("|", .lblTotPointsWonT.Text, .lblTotPointsWonO.Text, .lblAcesT.Text, .lblAcesO.Text,
                .lblDoubleFaultsT.Text, .lblDoubleFaultsO.Text, .lblWinnersT.Text, .lblWinnersO.Text,
                .lblUnforcedErrorsT.Text, .lblUnforcedErrorsO.Text, .lblFirstServePctT.Text, .lblFirstServePctO.Text)
        End With
    End Function

    <Fact>
    Sub StatisticsCountTheMatchFileBySet()
        UI(Sub()
               OpenMatch()
               Handle(frmTTM, "mnuStats_Click")
               ' Points won, aces / serve winners, double faults, winners / forcing errors,
               ' unforced errors and first serves in, T then O.
               Assert.Equal("Match Stats", frmStatsM.lblStatus.Text)
               Assert.Equal("17|3|6 / 1|0 / 0|1|0|9 / 0|1 / 0|1|1|83%|100%", Row(frmStatsM))
               Handle(frmStatsM, "mnuFilter_Click")
               frmStatsM.chkSet1.Checked = False
               Handle(frmStatsM, "btnApplyFilter_Click")
               Assert.Equal("2nd Set Stats", frmStatsM.lblStatus.Text)
               Assert.Equal("1|2|1 / 0|0 / 0|1|0|0 / 0|1 / 0|0|0|67%|", Row(frmStatsM))
               Handle(frmStatsM, "mnuPlayerFilter_Click")
               frmStatsM.chkPlayerT.Checked = False
               Handle(frmStatsM, "btnApplyFilter_Click")
               Assert.Equal({"2nd Set Stats", "", "2"}, {frmStatsM.lblStatus.Text, frmStatsM.lblPlayer1.Text, frmStatsM.lblTotPointsWonO.Text})
               frmStatsM.Close()
               Assert.True(frmTTM.Visible)
           End Sub)
    End Sub

    <Fact>
    Sub StatisticsOfAMatchWithNoPointsOrAShotWithNoPlaceShowNoFault()
        UI(Sub()
               Dim Start As String() = {SampleFirstGame(0), "Start Time,10:00:00", "Server,T"}
               OpenMatchFile(FolderName & "\Alice_Beth_NoPoints.ptf", Start)
               Handle(frmTTM, "mnuStats_Click")
               Assert.Equal("", frmStatsM.lblAggressiveMarginAMT.Text)
               frmStatsM.Close()
               ' A forehand recorded without its place, as the scoreboard's readers allow.
               OpenMatchFile(FolderName & "\Alice_Beth_NoPlace.ptf", Start.Concat({
                   "Shot,T,Serve,First Serve,132.67,305.33,In,85.5,130.25,,10:00:20", "Shot,O,Return,First Return,70.25,20.5,In,150.75,270.25",
                   "Shot,T,Forehand,Drive,,,Winner,,", "Point,T,15,,10:00:30"}))
               Assert.Equal(0, ScoreboardTests.Answering("OK", Sub() Handle(frmTTM, "mnuStats_Click")))
               Assert.Equal("1 / 0", frmStatsM.lblWinnersT.Text)
               frmStatsM.Close()
           End Sub)
    End Sub

    <Fact>
    Sub ChartTracesEveryPointOfTheMatch()
        UI(Sub()
               OpenMatch()
               Handle(frmTTM, "mnuGraph_Click")
               Application.DoEvents()
               Dim Field = Function(Name As String) GetType(frmChart).GetField(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frmChartM)
               Dim Zoom As Single = Field("Zoom"), X As Single = Field("StartOffset"), Y As Single = frmChartM.DrawBmap.Height / 2
               ' Each point steps Zoom right, up for T and down for O: the trace passes through the
               ' middle of each step.
               For Each Line In File.ReadAllLines(MatchFileName)
                   If Not Line.StartsWith("Point,") Then Continue For
                   Dim Sign As Integer = If(Line.Split(","c)(1) = "T", -1, 1)
                   Assert.NotEqual(FormColour.ToArgb(), frmChartM.DrawBmap.GetPixel(CInt(X + Zoom / 2), CInt(Y + Sign * Zoom / 2)).ToArgb())
                   X += Zoom : Y += Sign * Zoom
               Next
               frmChartM.Close()
               Assert.True(frmTTM.Visible)
           End Sub)
    End Sub

    <Fact>
    Sub ChartAtFullScreenShowsBothServeRowsWithTheKeyAboveTheSecond()
        Dim Top As Integer = -1, Foot As Integer, Clear As Integer, Height As Integer
        UI(Sub()
               OpenMatch()
               Handle(frmTTM, "mnuZoomFullScreen_Click")
               Handle(frmTTM, "mnuGraph_Click")
               Application.DoEvents()
               ' The first and last bitmap rows drawn on are T's serve row and the foot of O's,
               ' given here as the window's client coordinates.
               With frmChartM
                   For y = 0 To .DrawBmap.Height - 1
                       For x = 0 To .DrawBmap.Width - 1 Step 2
                           If .DrawBmap.GetPixel(x, y).ToArgb() <> FormColour.ToArgb() Then
                               If Top < 0 Then Top = y + .pnlChart.Top
                               Foot = y + .pnlChart.Top
                               Exit For
                           End If
                       Next
                   Next
                   ' O's serve row, two balls high, must start below the key.
                   Clear = If(.pnlKey.Visible, .pnlKey.Bottom + 2 * BallSize, Integer.MaxValue)
                   Height = .ClientSize.Height
                   .Close()
               End With
               Handle(frmTTM, "mnuZoomMedium_Click")
           End Sub)
        Assert.InRange(Top, 0, Foot)
        Assert.InRange(Foot, Clear, Height - 1)
    End Sub

End Class
