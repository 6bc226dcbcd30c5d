Imports System.Reflection

''' <summary>
''' Drives the graphical court through whole points and checks what each tap writes to the match
''' file and to the scoreboard. OpenCourt starts a match with T serving, makes sure score-only mode
''' is off and writes the Auto Tap Delay setting before Continue opens the court. Each test then
''' taps in court units through Tap and reads the file back with Line. PickOnPopup answers a context
''' menu before the tap that raises it, so no user is needed. Each test ends by running the Show
''' Score handler.
''' </summary>
Public Class CourtTests

    ''' <summary>Starts a match with T serving and opens the court with Continue; the menus' default outcomes are taken at once.</summary>
    Private Sub OpenCourt()
        StartMatch("Cora", "Dina")
        ' Checked is set first, as a real click would leave it, and only then is the Click handler
        ' run.
        frmTTM.radServingT.Checked = True
        Handle(frmTTM, "radServingT_Click")
        ' The item's handler runs only while the item is checked, so score-only mode ends up off
        ' whichever state the last test left.
        If frmTTM.mnuScoreOnly.Checked Then Handle(frmTTM, "mnuScoreOnly_Click")
        ' Written before Continue so that it is already in place when the court opens in the next
        ' step.
        UpdateSetting("Auto Tap Delay", "0;Use;Use;Fix", "", False)
        Handle(frmTTM, "btnContinue_Click")
    End Sub

    ''' <summary>Taps the court at X, Y in court units (240 x 320; T is at the near end once the server's end is tapped there).</summary>
    Private Sub Tap(X As Single, Y As Single)
        ' Court units become pixels through co and cs, rounded by CInt, and a single left-button
        ' press goes to the court's MouseDown handler. No MouseUp follows.
        Handle(frmGraphicalM, "frmGraphical_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, CInt(co + X * cs), CInt(Y * cs), 0))
    End Sub

    ''' <summary>When Menu pops up, picks Item as a tap on it does and closes the menu.</summary>
    Private Sub PickOnPopup(Menu As ContextMenu, Item As MenuItem)
        ' Pick is declared before its lambda is assigned so that the lambda can name itself and
        ' remove its own handler, which limits the pick to the first popup.
        Dim Pick As EventHandler = Nothing
        Pick = Sub()
                   RemoveHandler Menu.Popup, Pick
                   ' BeginInvoke posts the work to the message loop, so the click runs after the
                   ' Popup event has returned and the menu is on screen.
                   frmGraphicalM.BeginInvoke(New MethodInvoker(Sub()
                                                                   Item.PerformClick()
                                                                   ' ProcessCmdKey is not public, so it is reached
                                                                   ' through reflection and given an Escape key message
                                                                   ' aimed at the court form, which closes the menu as
                                                                   ' a key press would.
                                                                   GetType(Menu).GetMethod("ProcessCmdKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Menu, New Object() {Message.Create(frmGraphicalM.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero), Keys.Escape})
                                                               End Sub))
               End Sub
        ' Registered now, ahead of the tap that pops the menu up.
        AddHandler Menu.Popup, Pick
    End Sub

    ''' <summary>The match file's line Back lines before its last.</summary>
    Private Function Line(Optional Back As Integer = 0) As String
        ' The file is read again on each call, so lines written since the last read are seen. Back
        ' 0 gives the last line and 1 the line before it; a Back past the file's length raises an
        ' index error.
        Dim Lines = File.ReadAllLines(MatchFileName)
        Return Lines(Lines.Length - 1 - Back)
    End Function

    <Fact>
    Sub AServeAReturnAndAWinnerWriteTheirShotsAndThePoint()
        UI(Sub()
               OpenCourt()
               ' The first tap, at the near end, says which end T plays, and it is written as a
               ' line of its own.
               Tap(120, 300)
               Assert.Equal("Player Ends,T", Line())
               ' The serve's landing spot is written in the same court units as the tap, 80 and
               ' 130.
               Tap(80, 130)
               Assert.StartsWith("Shot,T,Serve,First Serve,", Line())
               Assert.Contains(",In,80,130,,", Line())
               Tap(150, 260)
               Assert.StartsWith("Shot,O,Return,First Return,", Line())
               Assert.EndsWith(",In,150,260", Line())
               ' Both shot-type menus are armed before the tap that pops them, and their picks,
               ' Forehand and Drive, show up in the written shot.
               PickOnPopup(frmGraphicalM.cxmShotType, frmGraphicalM.mnuForehand)
               PickOnPopup(frmGraphicalM.cxmShotType2, frmGraphicalM.mnuDrive)
               Tap(150, 270)
               ' After a rally shot is placed, the court waits for a second tap that gives its
               ' outcome.
               Assert.Equal("Shot Outcome", NextAction)
               Tap(60, 40)
               ' The Point line follows the shot, so the shot is one line back.
               Assert.Equal("Shot,T,Forehand,Drive,150,270,Winner,60,40", Line(1))
               Assert.StartsWith("Point,T,15,,", Line())
               Assert.Equal("15", frmTTM.lblPtsT.Text)
               Assert.Equal("First Serve", NextAction)
               Handle(frmGraphicalM, "mnuShowScore_Click")
           End Sub)
    End Sub

    <Fact>
    Sub UndoTakesBackTheLastTap()
        UI(Sub()
               OpenCourt()
               Tap(120, 300)
               Tap(80, 130)
               ' Undo removes only the serve written by the last tap. The ends line stays last and
               ' the next action goes back to First Serve.
               Handle(frmGraphicalM, "mnuUndoShot_Click")
               Assert.Equal("Player Ends,T", Line())
               Assert.Equal("First Serve", NextAction)
               Handle(frmGraphicalM, "mnuShowScore_Click")
           End Sub)
    End Sub

    <Fact>
    Sub AReopenedFileThatEndedOnAFirstServeFaultGoesOnAtTheSecondServe()
        UI(Sub()
               ' The file ends on an Out first serve, so the reopened match has to go on at a
               ' second serve.
               OpenMatchFile(DataFolder & "/Fault.ptf", {"Match Details,Cora,Dina,15-Mar-2025,Practice Match,Hard,Outdoor,Round 1,", "Start Time,10:00:00", "Server,T", "Player Ends,T",
                   "Shot,T,Serve,First Serve,0.5,0.94,Out,0.9,0.1,,10:00:20"})
               If frmTTM.mnuScoreOnly.Checked Then Handle(frmTTM, "mnuScoreOnly_Click")
               UpdateSetting("Auto Tap Delay", "0;Use;Use;Fix", "", False)
               Handle(frmTTM, "btnContinue_Click")
               ' After this tap the shot one line back is a second serve and the double fault
               ' count is 1, so the tap's landing spot counted as a fault.
               Tap(230, 20)
               Assert.StartsWith("Shot,T,Serve,Second Serve,", Line(1))
               Assert.Equal("1", frmTTM.lblDoubleFaultsT.Text)
               Handle(frmGraphicalM, "mnuShowScore_Click")
           End Sub)
    End Sub

    <Fact>
    Sub AMissedPointIsWrittenAndScored()
        UI(Sub()
               OpenCourt()
               Tap(120, 300)
               ' A missed point for O writes a shot line with its spot and outcome fields empty,
               ' and the point goes to O.
               Handle(frmGraphicalM, "mnuMissedO_Click")
               Assert.Equal("Shot,T,Missed,Point,,,,,", Line(1))
               Assert.StartsWith("Point,O,,15,", Line())
               Assert.Equal("15", frmTTM.lblPtsO.Text)
               Handle(frmGraphicalM, "mnuShowScore_Click")
           End Sub)
    End Sub

End Class
