Public Class ReplayTests

    ''' <summary>Opens the sample match, with a second set begun, and its replay from the scoreboard.</summary>
    Private Shared Function OpenReplay() As frmReplay
        Dim FileName As String = DataFolder & "/Replay.ptf"
        OpenMatchFile(FileName, {"Match Details,Alice,Beth,15-Mar-2025,Practice Match,Hard,Outdoor,Round 1,", "Start Time,10:00:00", "Server,T", "Player Ends,T",
            "Shot,T,Serve,First Serve,132.67,305.33,Ace,80.5,110.25,,10:00:20", "Point,T,15,,10:00:21",
            "Shot,T,Serve,First Serve,107.33,305.33,Out,212.5,120.75,,10:00:45", "Shot,T,Serve,Second Serve,107.33,305.33,In,160.25,125.5,,10:00:55",
            "Shot,O,Return,Second Return,165.5,22.75,In,110.25,250.5", "Shot,T,Forehand,Drive,110.5,255.25,Winner,60.75,40.5", "Point,T,30,,10:01:10",
            "Comment,T,Good depth", "Shot,T,Serve,First Serve,132.67,305.33,In,85.5,130.25,,10:01:30", "Shot,O,Return,First Return,70.25,20.5,In,150.75,270.25",
            "Shot,T,Backhand,Slice,150.5,280.25,Netted,140.25,165.5", "Point,O,30,15,10:01:45",
            "Shot,T,Serve,First Serve,107.33,305.33,Serve Winner,150.25,100.5,,10:02:05", "Point,T,40,15,10:02:06", "Custom Stat,T,Serve and volley",
            "Shot,T,Serve,First Serve,132.67,305.33,In,95.5,140.25,,10:02:30", "Shot,O,Return,First Return,75.5,18.25,Out,30.5,290.75", "Point,T,G,15,10:02:38",
            "Game,T,1,0,10:02:39", "Set,T,1,0,10:02:40",
            "Shot,O,Serve,First Serve,107.33,14.67,Out,90.5,210.25,,10:03:05", "Point,T,15,,10:03:06"})
        Handle(frmTTM, "mnuReplay_Click")
        frmReplayM.Refresh()
        Return frmReplayM
    End Function

    ''' <summary>True when the court picture holds something other than the court at a landing spot.</summary>
    Private Shared Function Drawn(Replay As frmReplay, x As Single, y As Single) As Boolean
        Return Replay.DrawBmap.GetPixel(CInt(x * cs * cw + co), CInt(y * cs * ch)).ToArgb() <> Replay.DrawBmap.GetPixel(1, 1).ToArgb()
    End Function

    <Fact>
    Sub SteppingByPointAndSetDrawsThatPointWithItsScoreAndNarrative()
        UI(Sub()
               Dim Replay = OpenReplay()
               Assert.Equal({"15", "First Serve (Ace) "}, {Replay.lblPtsT.Text, Replay.lblServeNarrative.Text})
               Handle(Replay, "btnNext_Click")
               Replay.Refresh()
               Assert.Equal({"30", "First Serve (Out) Second Serve (In) "}, {Replay.lblPtsT.Text, Replay.lblServeNarrative.Text})
               Assert.True(Drawn(Replay, 212.5, 120.75))
               Handle(Replay, "btnNextSet_Click")
               Replay.Refresh()
               Assert.Equal(6, PointNumber)
               Assert.Equal({"1", "0", "15"}, {Replay.txtSetT1.Text, Replay.txtSetO1.Text, Replay.lblPtsT.Text})
               Assert.True(Drawn(Replay, 90.5, 210.25))
               Handle(Replay, "btnPrevious_Click")
               Replay.Refresh()
               Assert.Equal({"", "First Return (Out) "}, {Replay.lblPtsT.Text, Replay.lblReturnNarrative.Text})
               Handle(Replay, "btnPreviousSet_Click")
               Replay.Refresh()
               Assert.Equal(1, PointNumber)
               Assert.False(Drawn(Replay, 212.5, 120.75))
               Handle(Replay, "mnuExit_Click")
           End Sub)
    End Sub

    <Fact>
    Sub AutoReplayMovesOnAndStopsAtTheLastPoint()
        UI(Sub()
               Dim Replay = OpenReplay()
               Handle(Replay, "btnFastForward_Click")
               Assert.True(Replay.tmrReplay.Enabled)
               For Tick = 1 To 6
                   Handle(Replay, "tmrReplay_Tick")
               Next
               Assert.Equal(6, PointNumber)
               Assert.False(Replay.tmrReplay.Enabled)
               Handle(Replay, "mnuExit_Click")
           End Sub)
    End Sub

    <Fact>
    Sub TheShotSelectionLeavesOutTheShotsUnticked()
        UI(Sub()
               Dim Replay = OpenReplay()
               Handle(Replay, "btnNext_Click")
               Handle(Replay, "mnuShotSelection_Click")
               Replay.chkFirstServe.Checked = False
               Handle(Replay, "btnApplySetFilter_Click")
               Replay.Refresh()
               Assert.False(Replay.pnlShotSelection.Visible)
               Assert.Equal("Second Serve (In) ", Replay.lblServeNarrative.Text)
               Assert.False(Drawn(Replay, 212.5, 120.75))
               Handle(Replay, "mnuExit_Click")
           End Sub)
    End Sub

End Class
