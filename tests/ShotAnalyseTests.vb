''' <summary>
''' Tests the shot analysis screen on a match opened from a file. OpenShotAnalysis writes the sample
''' first game plus a second set, opens the file and filters to T's shots. Counts collects six of
''' the screen's count labels in a fixed order. The tests then change the set or shot filters and
''' check the counts, or the colours drawn at two landing points on the court bitmap. The last test
''' checks the layout at full screen.
''' </summary>
Public Class ShotAnalyseTests

    ''' <summary>
    ''' Opens the sample match of specs/files.md, with a second set added, from the command line,
    ''' then Analyse > Shot analysis from the scoreboard, and applies the player filter with only
    ''' Alice (T) ticked, which leads on to the shot filter panel.
    ''' </summary>
    Private Function OpenShotAnalysis() As frmShotAnalyse
        Dim FileName As String = DataFolder & "/ShotAnalyse.ptf"
        ' The second set adds one O serve, T's first return, O's volley winner and a point to O,
        ' giving T one shot in set 2.
        OpenMatchFile(FileName, SampleFirstGame.Concat({
            "Set,T,1,0,10:02:40", "Server,O", "Shot,O,Serve,First Serve,107.33,14.67,In,150.5,200.25,,10:03:00",
            "Shot,T,Return,First Return,160.5,300.25,In,100.5,60.5", "Shot,O,Forehand,Volley,110.5,120.5,Winner,60.5,250.5", "Point,O,,15,10:03:10"}))
        Handle(frmTTM, "mnuShotsT_Click")
        frmShotAnalyseM.chkPlayerT.Checked = True
        ' Applying the player filter moves on to the shot filter panel, which the first test
        ' checks is visible.
        Handle(frmShotAnalyseM, "btnApplyPlayerFilter_Click")
        Return frmShotAnalyseM
    End Function

    Private Function Counts(Form As frmShotAnalyse) As String()
        Return {Form.lblFirstServeDu.Text, Form.lblFirstServeAd.Text, Form.lblSecondServeAd.Text, Form.lblFirstReturnDu.Text, Form.lblFHDrive.Text, Form.lblBHSlice.Text}
    End Function

    <Fact>
    Sub TheFilterPanelCountsTheChosenPlayersShotsInTheChosenSets()
        UI(Sub()
               Dim Form = OpenShotAnalysis()
               Assert.True(Form.pnlFilter.Visible)
               ' The sample game's first serves from x 132.67 count as deuce court (3) and those
               ' from 107.33 as ad court (2). Its second serve adds one ad-court serve, and T's
               ' return from set 2 gives the single deuce return.
               Assert.Equal({"3", "2", "1", "1", "1", "1"}, Counts(Form))
               Handle(Form, "mnuFilterSet_Click")
               Form.chkSet1.Checked = False
               Handle(Form, "btnApplySetFilter_Click")
               Handle(Form, "mnuFilter_Click")
               ' With set 1 unticked, only T's first return from set 2 is left.
               Assert.Equal({"0", "0", "0", "1", "0", "0"}, Counts(Form))
               Handle(Form, "mnuExit_Click")
               ' Exiting clears the form reference and shows the scoreboard again.
               Assert.Null(frmShotAnalyseM)
               Assert.True(frmTTM.Visible)
           End Sub)
    End Sub

    <Fact>
    Sub TheCourtShowsOnlyTheShotTypesAndOutcomesTicked()
        UI(Sub()
               Dim Form = OpenShotAnalysis()
               ' Landing points of Alice's deuce-court ace and ad-court fault, at the 1.5 scale of 360x480.
               Dim Ace As New Point(121, 165), Fault As New Point(319, 181)
               ' The colour at (30, 30) of each ball image is the colour a ball of that kind is
               ' drawn in.
               Dim Green As Integer = New Bitmap(GetResImage("ballGreen22@3x.png")).GetPixel(30, 30).ToArgb
               Dim Red As Integer = New Bitmap(GetResImage("ballRed22@3x.png")).GetPixel(30, 30).ToArgb
               Handle(Form, "btnApplyFilter_Click")
               Form.Refresh()
               ' The ace lands at (80.5, 110.25), which at scale 1.5 is about (121, 165). Under
               ' the default filter it is drawn green, while the fault at (212.5, 120.75) leaves
               ' the court colour at (319, 181).
               Assert.Equal({Green, CourtColour.ToArgb}, {Form.DrawBmap.GetPixel(Ace.X, Ace.Y).ToArgb, Form.DrawBmap.GetPixel(Fault.X, Fault.Y).ToArgb})
               Handle(Form, "mnuFilter_Click")
               Form.chkFirstServeAd.Checked = True
               ' Ticking ad-court first serves and unticking winning shots swaps them: the ace
               ' disappears and the fault is drawn red.
               Form.chkWinningShots.Checked = False
               Handle(Form, "btnApplyFilter_Click")
               Form.Refresh()
               Assert.Equal({CourtColour.ToArgb, Red}, {Form.DrawBmap.GetPixel(Ace.X, Ace.Y).ToArgb, Form.DrawBmap.GetPixel(Fault.X, Fault.Y).ToArgb})
               Handle(Form, "mnuExit_Click")
           End Sub)
    End Sub

    <Fact>
    Sub AtFullScreenTheNamesNarrativeAndKeyStandInsideTheWindowAfterApply()
        ' The bounds are captured inside UI and asserted afterwards, on the test's own thread.
        Dim Client, Names, Narrative, Key As Rectangle
        UI(Sub()
               Handle(frmTTM, "mnuZoomFullScreen_Click")
               Dim Form = OpenShotAnalysis()
               Client = Form.ClientRectangle
               Handle(Form, "btnApplyFilter_Click")
               Form.Refresh()
               Names = Form.lblPlayerT1.Bounds
               Narrative = Form.txtNarrative.Bounds
               Key = Form.pnlKey.Bounds
               Handle(Form, "mnuExit_Click")
               ' Returns the scoreboard to medium size so later tests start at the usual scale.
               Handle(frmTTM, "mnuZoomMedium_Click")
           End Sub)
        ' As in a maximised window, the bottom-aligned names' lower edge sits cs below the court.
        Assert.True(Client.Contains(Names.Location), Names.ToString)
        Assert.True(Client.Contains(Narrative), Narrative.ToString)
        Assert.True(Client.Contains(Key), Key.ToString)
    End Sub

End Class
