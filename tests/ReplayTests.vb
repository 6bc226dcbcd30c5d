''' <summary>
''' Opens a sample match in the replay form and steps through it by point, by set and by timer. It
''' checks scores, narratives and whether landing spots are marked on the court picture. OpenReplay
''' builds a file from the sample first game plus a Set line and one point of the next set, opens
''' it, and shows the replay from the scoreboard. Drawn compares a pixel at a landing spot with the
''' picture's corner pixel. Colour and full-screen layout checks also run on this form.
''' </summary>
Public Class ReplayTests

    ''' <summary>Opens the sample match, with a second set begun, and its replay from the scoreboard.</summary>
    Private Shared Function OpenReplay() As frmReplay
        Dim FileName As String = DataFolder & "/Replay.ptf"
        ' The added Set line is followed by a point whose first serve lands out at 90.5, 210.25.
        ' That point is point 6, the last one.
        OpenMatchFile(FileName, SampleFirstGame.Concat({"Set,T,1,0,10:02:40",
            "Shot,O,Serve,First Serve,107.33,14.67,Out,90.5,210.25,,10:03:05", "Point,T,15,,10:03:06"}))
        Handle(frmTTM, "mnuReplay_Click")
        ' Refresh paints the form at once, so the labels and the picture are current before a test
        ' reads them.
        frmReplayM.Refresh()
        Return frmReplayM
    End Function

    ''' <summary>True when the court picture holds something other than the court at a landing spot.</summary>
    Private Shared Function Drawn(Replay As frmReplay, x As Single, y As Single) As Boolean
        ' Court units become pixels through co, cs, cw and ch. Pixel 1,1 stands for the bare
        ' court, so any other colour at the spot means a mark was drawn there.
        Return Replay.DrawBmap.GetPixel(CInt(x * cs * cw + co), CInt(y * cs * ch)).ToArgb() <> Replay.DrawBmap.GetPixel(1, 1).ToArgb()
    End Function

    <Fact>
    Sub SteppingByPointAndSetDrawsThatPointWithItsScoreAndNarrative()
        UI(Sub()
               Dim Replay = OpenReplay()
               ' The replay opens on the first point, an ace.
               Assert.Equal({"15", "First Serve (Ace) "}, {Replay.lblPtsT.Text, Replay.lblServeNarrative.Text})
               Handle(Replay, "btnNext_Click")
               Replay.Refresh()
               Assert.Equal({"30", "First Serve (Out) Second Serve (In) "}, {Replay.lblPtsT.Text, Replay.lblServeNarrative.Text})
               ' The second point's out first serve is marked at its landing spot.
               Assert.True(Drawn(Replay, 212.5, 120.75))
               Handle(Replay, "btnNextSet_Click")
               Replay.Refresh()
               ' Next Set jumps to the first point after the Set line, which is point 6, and shows
               ' its out serve.
               Assert.Equal(6, PointNumber)
               Assert.Equal({"1", "0", "15"}, {Replay.txtSetT1.Text, Replay.txtSetO1.Text, Replay.lblPtsT.Text})
               Assert.True(Drawn(Replay, 90.5, 210.25))
               Handle(Replay, "btnPrevious_Click")
               Replay.Refresh()
               ' Previous goes back to the last point of the first game, where the points label is
               ' blank and the return narrative reads out.
               Assert.Equal({"", "First Return (Out) "}, {Replay.lblPtsT.Text, Replay.lblReturnNarrative.Text})
               Handle(Replay, "btnPreviousSet_Click")
               Replay.Refresh()
               Assert.Equal(1, PointNumber)
               ' After going back to point 1, the later spot is gone, so each step redraws the
               ' picture instead of adding to it.
               Assert.False(Drawn(Replay, 212.5, 120.75))
               Handle(Replay, "mnuExit_Click")
           End Sub)
    End Sub

    <Fact>
    Sub AutoReplayMovesOnAndStopsAtTheLastPoint()
        UI(Sub()
               Dim Replay = OpenReplay()
               ' Fast forward starts the timer, and the ticks are then run by hand. Five of them
               ' reach point 6, and the sixth finds no point after it, so the timer ends disabled.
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
               ' With First Serve unticked and the filter applied, the panel closes, the narrative
               ' keeps only the second serve and the first serve's spot is no longer drawn.
               Replay.chkFirstServe.Checked = False
               Handle(Replay, "btnApplySetFilter_Click")
               Replay.Refresh()
               Assert.False(Replay.pnlShotSelection.Visible)
               Assert.Equal("Second Serve (In) ", Replay.lblServeNarrative.Text)
               Assert.False(Drawn(Replay, 212.5, 120.75))
               Handle(Replay, "mnuExit_Click")
           End Sub)
    End Sub

    <Fact>
    Sub BothNamesStandOutFromTheirBoxesOnGrassBeforeAndAfterBlackAndWhite()
        UI(Sub()
               ' The sample match with its surface set to Grass. Each name's text must differ in
               ' brightness from its box by more than 0.25 at first and after one and two Black
               ' and White clicks.
               OpenMatchFile(DataFolder & "/Grass.ptf", SampleFirstGame.Select(Function(Line) Line.Replace(",Hard,", ",Grass,")))
               Handle(frmTTM, "mnuReplay_Click")
               For Click = 0 To 2
                   If Click > 0 Then Handle(frmReplayM, "mnuBW_Click")
                   For Each Name In {frmReplayM.lblPlayerT1, frmReplayM.lblPlayerO1}
                       Assert.True(Math.Abs(Name.ForeColor.GetBrightness() - Name.BackColor.GetBrightness()) > 0.25, Name.Text & " after " & Click & " clicks")
                   Next
               Next
               Handle(frmReplayM, "mnuExit_Click")
           End Sub)
    End Sub

    <Fact>
    Sub AtFullScreenTheButtonsAndKeyStandInsideTheWindowClearOfTheNarrative()
        ' The rectangles are taken inside UI and checked afterwards, so the window is closed and
        ' the medium zoom restored before any assertion can fail.
        Dim Client, Buttons, Key, Narrative As Rectangle
        UI(Sub()
               Handle(frmTTM, "mnuZoomFullScreen_Click")
               Dim Replay = OpenReplay()
               Client = Replay.ClientRectangle
               Buttons = Replay.pnlButtons.Bounds
               Key = Replay.pnlKey.Bounds
               Narrative = Replay.lblServeNarrative.Bounds
               Handle(Replay, "mnuExit_Click")
               Handle(frmTTM, "mnuZoomMedium_Click")
           End Sub)
        For Each Panel In {Buttons, Key}
            Assert.True(Client.Contains(Panel) And Not Panel.IntersectsWith(Narrative), Panel.ToString & " " & Narrative.ToString)
        Next
    End Sub

End Class
