''' <summary>
''' Checks game, deuce and tie-break scoring by winning points with the player buttons through
''' Score, then reading the scoreboard labels and the last records of the match file. Each test runs
''' on the forms' thread through UI and starts a fresh match with StartScoring, so no score carries
''' over between tests.
''' </summary>
Public Class ScoringTests

    <Fact>
    Sub FourPointsWinAGame()
        UI(Sub()
               StartScoring("Gina", "Hana")
               Score("TTTT")
               Dim Lines = File.ReadAllLines(MatchFileName)
               ' The winning point is recorded with G just before the Game record that shows 1-0.
               Assert.Contains("Point,T,G,", Lines(Lines.Length - 2))
               Assert.StartsWith("Game,T,1,0,", Lines(Lines.Length - 1))
               Assert.Equal("1", frmTTM.txtSetT1.Text)
           End Sub)
    End Sub

    <Fact>
    Sub DeuceNeedsTwoPointsInARow()
        UI(Sub()
               StartScoring("Gina", "Hana")
               Score("TTTOOO")
               Assert.Equal({"40", "40"}, {frmTTM.lblPtsT.Text, frmTTM.lblPtsO.Text})
               ' From 40-40, one point gives advantage but does not win the game.
               Score("T")
               Assert.Equal("A", frmTTM.lblPtsT.Text)
               Score("O")
               Assert.Equal({"40", "40"}, {frmTTM.lblPtsT.Text, frmTTM.lblPtsO.Text})
               ' After the advantage is lost, O needs two points in a row: advantage, then the
               ' game.
               Score("OO")
               Assert.Equal("1", frmTTM.txtSetO1.Text)
           End Sub)
    End Sub

    <Fact>
    Sub SixGamesAllGoesToATieBreakThatWinsTheSet()
        UI(Sub()
               ' The evaluation key allows 20 points, so the set starts at 5-6.
               StartScoring("Gina", "Hana", "5", "6")
               ' Four points take T from 5-6 to 6-6, which starts the tie-break.
               Score("TTTT")
               Assert.True(TieBreak)
               ' In the tie-break the label counts points, so six points show as 6.
               Score("TTTTTT")
               Assert.Equal("6", frmTTM.lblPtsT.Text)
               ' The seventh point wins the tie-break and the set, 7-6.
               Score("T")
               Dim Lines = File.ReadAllLines(MatchFileName)
               Assert.Contains(Lines, Function(Line) Line.StartsWith("Set,T,1,0,"))
               Assert.Equal("7", frmTTM.txtSetT1.Text)
           End Sub)
    End Sub

End Class
