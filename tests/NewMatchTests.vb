Public Class NewMatchTests

    <Fact>
    Sub StartingASinglesMatchWritesItsDetailsAndShowsTheNames()
        UI(Sub()
               Dim Lines = StartMatch("Alice", "Beth")
               Assert.Equal("Match Details,Alice,Beth," & Format(frmNewMatchM.DTPicker.Value, "dd-MMM-yyyy") & ",Practice Match,Hard,Outdoor,Round 1,", Lines(0))
               Assert.Equal("Alice", frmTTM.lblPlayerT.Text)
               Assert.Equal("Beth", frmTTM.lblPlayerO.Text)
               Assert.False(Doubles)
           End Sub)
    End Sub

    <Fact>
    Sub ADoublesMatchTakesFourPlayers()
        UI(Sub()
               StartMatch("Ann + Bea", "Cat & Dee")
               Assert.True(Doubles)
               Assert.Equal({"Ann", "Bea", "Cat", "Dee"}, {PlayerT1, PlayerT2, PlayerO1, PlayerO2})
           End Sub)
    End Sub

    <Fact>
    Sub AMatchFileNamedOnTheCommandLineOpensWithItsScore()
        UI(Sub()
               Dim FileName As String = DataFolder & "/Opened.ptf"
               OpenMatchFile(FileName, {"Match Details,Alice,Beth,15-Mar-2025,Practice Match,Hard,Indoor,Round 1,", "Start Time,10:00:00", "Server,T",
                   "Point,T,15,,10:00:21", "Point,T,30,,10:01:10", "Point,O,30,15,10:01:45", "Point,T,40,15,10:02:06", "Point,T,G,15,10:02:38", "Game,T,1,0,10:02:39",
                   "Point,O,,15,10:03:00"})
               Assert.Equal(FileName, MatchFileName)
               Assert.Equal("Alice", frmTTM.lblPlayerT.Text)
               Assert.Equal("1", frmTTM.txtSetT1.Text)
               Assert.Equal("15", frmTTM.lblPtsO.Text)
               Assert.True(frmNewMatchM.chkIndoor.Checked)
           End Sub)
    End Sub

    <Fact>
    Sub TheLicenceCheckLimitsTheEvaluationKeyAndRefusesOthers()
        UI(Sub()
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
