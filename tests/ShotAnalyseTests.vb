Public Class ShotAnalyseTests

    ''' <summary>
    ''' Opens the sample match of specs/files.md, with a second set added, from the command line,
    ''' then Analyse > Shot analysis from the scoreboard, and applies the player filter with only
    ''' Alice (T) ticked, which leads on to the shot filter panel.
    ''' </summary>
    Private Function OpenShotAnalysis() As frmShotAnalyse
        Dim FileName As String = DataFolder & "/ShotAnalyse.ptf"
        OpenMatchFile(FileName, {"Match Details,Alice,Beth,15-Mar-2025,Practice Match,Hard,Outdoor,Round 1,", "Start Time,10:00:00", "Server,T", "Player Ends,T",
            "Shot,T,Serve,First Serve,132.67,305.33,Ace,80.5,110.25,,10:00:20", "Point,T,15,,10:00:21",
            "Shot,T,Serve,First Serve,107.33,305.33,Out,212.5,120.75,,10:00:45", "Shot,T,Serve,Second Serve,107.33,305.33,In,160.25,125.5,,10:00:55",
            "Shot,O,Return,Second Return,165.5,22.75,In,110.25,250.5", "Shot,T,Forehand,Drive,110.5,255.25,Winner,60.75,40.5", "Point,T,30,,10:01:10",
            "Comment,T,Good depth", "Shot,T,Serve,First Serve,132.67,305.33,In,85.5,130.25,,10:01:30", "Shot,O,Return,First Return,70.25,20.5,In,150.75,270.25",
            "Shot,T,Backhand,Slice,150.5,280.25,Netted,140.25,165.5", "Point,O,30,15,10:01:45",
            "Shot,T,Serve,First Serve,107.33,305.33,Serve Winner,150.25,100.5,,10:02:05", "Point,T,40,15,10:02:06", "Custom Stat,T,Serve and volley",
            "Shot,T,Serve,First Serve,132.67,305.33,In,95.5,140.25,,10:02:30", "Shot,O,Return,First Return,75.5,18.25,Out,30.5,290.75", "Point,T,G,15,10:02:38", "Game,T,1,0,10:02:39",
            "Set,T,1,0,10:02:40", "Server,O", "Shot,O,Serve,First Serve,107.33,14.67,In,150.5,200.25,,10:03:00",
            "Shot,T,Return,First Return,160.5,300.25,In,100.5,60.5", "Shot,O,Forehand,Volley,110.5,120.5,Winner,60.5,250.5", "Point,O,,15,10:03:10"})
        Handle(frmTTM, "mnuShotsT_Click")
        frmShotAnalyseM.chkPlayerT.Checked = True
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
               Assert.Equal({"3", "2", "1", "1", "1", "1"}, Counts(Form))
               Handle(Form, "mnuFilterSet_Click")
               Form.chkSet1.Checked = False
               Handle(Form, "btnApplySetFilter_Click")
               Handle(Form, "mnuFilter_Click")
               Assert.Equal({"0", "0", "0", "1", "0", "0"}, Counts(Form))
               Handle(Form, "mnuExit_Click")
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
               Dim Green As Integer = New Bitmap(GetResImage("ballGreen22@3x.png")).GetPixel(30, 30).ToArgb
               Dim Red As Integer = New Bitmap(GetResImage("ballRed22@3x.png")).GetPixel(30, 30).ToArgb
               Handle(Form, "btnApplyFilter_Click")
               Form.Refresh()
               Assert.Equal({Green, CourtColour.ToArgb}, {Form.DrawBmap.GetPixel(Ace.X, Ace.Y).ToArgb, Form.DrawBmap.GetPixel(Fault.X, Fault.Y).ToArgb})
               Handle(Form, "mnuFilter_Click")
               Form.chkFirstServeAd.Checked = True
               Form.chkWinningShots.Checked = False
               Handle(Form, "btnApplyFilter_Click")
               Form.Refresh()
               Assert.Equal({CourtColour.ToArgb, Red}, {Form.DrawBmap.GetPixel(Ace.X, Ace.Y).ToArgb, Form.DrawBmap.GetPixel(Fault.X, Fault.Y).ToArgb})
               Handle(Form, "mnuExit_Click")
           End Sub)
    End Sub

End Class
