' Turns taps on a drawn tennis court into match records. ProcessClick reads the shared NextAction
' phase and ClickLocation, tests the tap against the court line values, opens outcome menus, and
' writes result lines through WriteLine. The menu handlers below only set the shared ClickOutcome
' string, or append a shot type to it, and stop tmrDefaultMnu; ProcessClick reads that string
' after DoEvents lets those handlers run. A finished outcome goes to ProcessServe, or to
' CountShot, PointOver and ShowScore, and PrepareNextAction then sets up the next phase. The paint
' handlers draw the court, the ball with the current outcome and a racket bitmap chosen by phase,
' orientation and side, while tmrFlash moves or blinks the status prompt.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging


Partial Public Class frmGraphical
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region
    ''' <summary>
    ''' Handles one tap as a step of the NextAction phase machine. ClickInProgress blocks re-entry
    ''' while menus and DoEvents pump messages. The tap is also dropped while tmrDefaultMnu runs or
    ''' the commentary panel is open. That early exit leaves ClickInProgress alone, because it has
    ''' not been set yet.
    ''' </summary>
    Private Sub ProcessClick(ByVal sender As Object, ByVal e As EventArgs)
        Ball.Hide()
        If ClickInProgress Or tmrDefaultMnu.Enabled Or pnlCommentary.Visible Then Exit Sub
        ClickInProgress = True
        ' inleft and inright are the rally sideline limits, widened by BallHalf so a ball touching
        ' the line still counts in. Doubles uses the tramlines. The limits are read only by the
        ' outcome cases further down.
        If Doubles = False Then
            inleft = sidelineleft - BallHalf
            inright = sidelineright + BallHalf
        Else
            inleft = tramlineleft - BallHalf
            inright = tramlineright + BallHalf
        End If
        ' A tap inside the options button's rectangle, edges included, goes to btnOptions_Click
        ' and is not treated as a court tap. ClickInProgress is cleared first so that the next tap
        ' is handled.
        If ClickLocation.X >= btnOptions.Left And ClickLocation.X <= btnOptions.Left + btnOptions.Width And ClickLocation.Y >= btnOptions.Top And ClickLocation.Y <= btnOptions.Top + btnOptions.Height Then
            ClickInProgress = False
            btnOptions_Click(sender, e)
            Exit Sub
        End If

        lblStatus.Hide()

        Select Case NextAction
            Case "Tap Server End"
                SwitchClickXY(-90)
                ' A Y greater than half the court height marks the near end. TNearEnd becomes
                ' TServing when that end was tapped, and its inverse otherwise. For example, O
                ' serving and the near end tapped gives TNearEnd = False.
                If ClickLocation.Y > CourtHeight / 2 Then    'Server near end
                    If TServing Then TNearEnd = True Else TNearEnd = False
                Else
                    If TServing Then TNearEnd = False Else TNearEnd = True
                End If
                ' Fixes the ends as a record line tagged T or O, by which player is at the near
                ' end, before the first serve is set up.
                If TNearEnd Then WriteLine("Player Ends,T", "") Else WriteLine("Player Ends,O", "")
                PlayerEndsFixed = True
                NextAction = "First Serve"
                PrepareNextAction()
            Case "First Serve", "Second Serve"  'Process Serve Click
                If Portrait Then
                    ' A tap within 15 * cs of the server image along the court's length moves the
                    ' server sideways instead of placing a serve. The stored offset is the
                    ' distance from CourtWidth / 2 + co. For example, CourtWidth 400, co 20 and X
                    ' 150 give |150 - 200 - 20| = 70.
                    If ClickLocation.Y > imgServer.Top - 15 * cs And ClickLocation.Y < imgServer.Top + imgServer.Height + 15 * cs Then   'Process server offset
                        NudgeRacketForOffset()
                        If TServing Then PlayerTServeOffset = CShort(Math.Abs(ClickLocation.X - CourtWidth / 2 - co)) Else PlayerOServeOffset = CShort(Math.Abs(ClickLocation.X - CourtWidth / 2 - co))
                        PrepareNextAction()
                        ClickInProgress = False
                        Exit Sub
                    End If
                Else
                    ' Landscape does the same test on X against the image's horizontal span, and
                    ' measures the offset on Y against the same CourtWidth / 2 + co.
                    If ClickLocation.X > imgServer.Left - 15 * cs And ClickLocation.X < imgServer.Left + imgServer.Width + 15 * cs Then   'Process server offset
                        NudgeRacketForOffset()
                        If TServing Then PlayerTServeOffset = CShort(Math.Abs(ClickLocation.Y - CourtWidth / 2 - co)) Else PlayerOServeOffset = CShort(Math.Abs(ClickLocation.Y - CourtWidth / 2 - co))
                        PrepareNextAction()
                        ClickInProgress = False
                        Exit Sub
                    End If
                End If
                ' Cleared so that an empty value after the menus means the user cancelled. Only a
                ' menu handler, or the auto-tap branch, fills it.
                ClickOutcome = ""
                ' Centres the ball on the tap. With X = 100 and BallSize = 9, Int(4.5) = 4, so
                ' Left = 96.
                Ball.Location = New Point(CInt(ClickLocation.X - Int(BallSize / 2)), CInt(ClickLocation.Y - Int(BallSize / 2)))
                Ball.Visible = True
                Dim serveinleft, serveinright, servenetarea As Short
                ' The near server in the deuce court, or the far server in the other court, aims
                ' at the box between sidelineleft and centreline. Otherwise the box runs from
                ' centreline to sidelineright. Both are widened by BallHalf.
                If (ServerNearEnd() And DeuceCourt) Or (ServerNearEnd() = False And DeuceCourt = False) Then
                    serveinleft = sidelineleft - BallHalf
                    serveinright = centreline + BallHalf
                Else
                    serveinleft = centreline - BallHalf
                    serveinright = sidelineright + BallHalf
                End If
                Dim serveinfar, serveinnear, servenetfar As Short
                ' A near server's box runs from servelinefar to netline, and the net band starts
                ' at its near edge and spans netarea. A far server's box runs from netline to
                ' servelinenear, and the net band ends where that box starts.
                If ServerNearEnd() Then
                    serveinfar = servelinefar - BallHalf
                    serveinnear = netline - BallHalf
                    servenetfar = serveinnear
                Else
                    serveinfar = netline + BallHalf
                    serveinnear = servelinenear + BallHalf
                    servenetfar = serveinfar - netarea
                End If
                SwitchClickXY(-90)
                ' The box is tested first, so a tap lying in both the box and the net band counts
                ' as in. Any tap that is in neither counts as out.
                If (ClickLocation.X >= serveinleft And ClickLocation.X <= serveinright And ClickLocation.Y >= serveinfar And ClickLocation.Y <= serveinnear) Then
                    SwitchClickXY(90)
                    ' A menu opens unless auto-tap is on with a zero delay and tap-and-hold is not
                    ' set while AutoTapHold is off. Only in that remaining case is the outcome set
                    ' at once.
                    If (Not (AutoTapServesAndReturns) Or (Not (AutoTapHold) And TapAndHold)) Or (AutoTapServesAndReturns And AutoTapDelay <> 0) Then
                        cxmServeInShow()
                    Else
                        ClickOutcome = "In"
                    End If
                    System.Windows.Forms.Application.DoEvents()
                ElseIf (ClickLocation.Y >= servenetfar And ClickLocation.Y <= servenetfar + netarea) Then
                    SwitchClickXY(90)
                    If (Not (AutoTapServesAndReturns) Or (Not (AutoTapHold) And TapAndHold)) Or (AutoTapServesAndReturns And AutoTapDelay <> 0) Then
                        cxmServeNetShow()
                    Else
                        ClickOutcome = "Netted"
                    End If
                    System.Windows.Forms.Application.DoEvents()
                    ' The ball is nudged for a net only when an outcome was chosen. A cancel
                    ' leaves the ball where it was tapped.
                    If ClickOutcome <> "" Then
                        NudgeBallForNetted()
                    End If
                Else
                    SwitchClickXY(90)
                    If (Not (AutoTapServesAndReturns) Or (Not (AutoTapHold) And TapAndHold)) Or (AutoTapServesAndReturns And AutoTapDelay <> 0) Then
                        cxmServeOutShow()
                    Else
                        ClickOutcome = "Out"
                    End If
                    System.Windows.Forms.Application.DoEvents()
                End If
                Ball.Invalidate()
                System.Windows.Forms.Application.DoEvents()
                tmrDefaultMnu.Enabled = False
                ' A chosen outcome shows the ball for 350 ms and then goes to ProcessServe. On a
                ' cancel the ball is hidden and the prompt returns, and NextAction is unchanged,
                ' so the next tap retries the same serve.
                If ClickOutcome <> "" Then
                    NudgeBallForOffset()
                    Ball.Hide()
                    Ball.Show()
                    Pause(350)
                    ProcessServe()
                Else
                    Ball.Hide()
                    lblStatus.Show()
                End If
            Case "Shot Position and Type"    'Find player for menu
                ClickOutcome = ""
                NudgeRacketForOffset()
                SwitchClickXY(-90)
                ' ShotT is True when the tap falls in the half of the court where T stands, so the
                ' shot is credited to T or O by its position.
                If (TNearEnd And ClickLocation.Y > CourtHeight / 2) Or (TNearEnd = False And ClickLocation.Y < CourtHeight / 2) Then ShotT = True Else ShotT = False
                SwitchClickXY(90)
                DrawRacket()
                ' In doubles the player menu must leave a non-empty ClickOutcome before the
                ' shot-type menu opens. Otherwise the prompt returns and the tap is discarded.
                If Doubles Then
                    If ShotT Then
                        mnuPlayer1.Text = PlayerT1
                        mnuPlayer2.Text = PlayerT2
                    Else
                        mnuPlayer1.Text = PlayerO1
                        mnuPlayer2.Text = PlayerO2
                    End If
                    cxmPlayer.Show(Me, ClickLocation)
                    System.Windows.Forms.Application.DoEvents()
                End If
                If Doubles = False Or (Doubles And ClickOutcome <> "") Then
                    ClickOutcome = ""
                    cxmShotType.Show(Me, ClickLocation)
                    System.Windows.Forms.Application.DoEvents()
                    If ClickOutcome <> "" Then
                        ' With TrackShotTypes off there is no second menu, and mnuDrive_Click is
                        ' called directly, so every shot is recorded as a drive.
                        If TrackShotTypes Then cxmShotType2.Show(Me, ClickLocation) : System.Windows.Forms.Application.DoEvents() : tmrDefaultMnu.Enabled = False Else mnuDrive_Click(sender, e)
                        ' A comma exists only if a shot-type handler appended its suffix. Without
                        ' one, the shot is dropped and the prompt shown again.
                        If InStr(ClickOutcome, ",") Then
                            ' ps grows to "Shot,<T|O|T1|T2|O1|O2>,<outcome>,<x>,<y>," and is kept
                            ' until the outcome tap completes the line.
                            ps = "Shot,"
                            If Doubles = False Then
                                If ShotT Then ps = ps & "T,"
                                If ShotT = False Then ps = ps & "O,"
                            Else
                                If ShotT And Player1 Then ps = ps & "T1,"
                                If ShotT And Player1 = False Then ps = ps & "T2,"
                                If ShotT = False And Player1 Then ps = ps & "O1,"
                                If ShotT = False And Player1 = False Then ps = ps & "O2,"
                            End If
                            ps = ps & ClickOutcome & ","
                            SwitchClickXY(-90)
                            ' Coordinates are stored as fractions rounded to two places, with the
                            ' culture's decimal separator replaced by "." so records read the same
                            ' everywhere. For example, X 170, co 20, cs 2 and cw 100 give 150 / 2
                            ' / 100 = 0.75.
                            ps = ps & Math.Round(CDbl((ClickLocation.X - co) / cs / cw), 2).ToString().Replace(DecimalSeparator, ".") & "," & Math.Round(CDbl(ClickLocation.Y / cs / ch), 2).ToString().Replace(DecimalSeparator, ".") & ","
                            SwitchClickXY(90)
                            ' Nothing is written yet. The next tap's outcome completes ps and
                            ' writes it.
                            NextAction = "Shot Outcome"
                            PrepareNextAction()
                        Else
                            lblStatus.Show()
                            imgServer.Hide()
                        End If
                    Else
                        lblStatus.Show()
                        imgServer.Hide()
                    End If
                Else
                    lblStatus.Show()
                    imgServer.Hide()
                End If
            ' The trailing-space variant of "Return Outcome" is handled the same way as the plain
            ' one.
            Case "Return Outcome", "Return Outcome ", "Shot Outcome"    'Process Return Click
                ScaleImage(imgServer, 15, 32)
                ClickOutcome = ""
                Ball.Location = New Point(CInt(ClickLocation.X - Int(BallSize / 2)), CInt(ClickLocation.Y - Int(BallSize / 2)))
                Ball.Visible = True
                Dim returninfar, returninnear, returnnetfar As Short
                ' A shooter at the near end can land the ball only from baselinefar to netline,
                ' with the net band starting at the near edge of that span. A far-end shooter's
                ' span is netline to baselinenear, with the net band just before it.
                If (ShotT And TNearEnd) Or (ShotT = False And TNearEnd = False) Then
                    'Outcome is on opposite side to receiver, so that's where to allow the click
                    returninfar = baselinefar - BallHalf
                    returninnear = netline - BallHalf
                    returnnetfar = returninnear
                Else
                    returninfar = netline + BallHalf
                    returninnear = baselinenear + BallHalf
                    returnnetfar = returninfar - netarea
                End If
                SwitchClickXY(-90)
                ' Uses the rally limits inleft and inright set at the top, so doubles taps may
                ' reach the tramlines.
                If ClickLocation.X >= inleft And ClickLocation.X <= inright And (ClickLocation.Y >= returninfar And ClickLocation.Y <= returninnear) Then
                    SwitchClickXY(90)
                    ' Rally shots use the point-won menus and AutoTapKeyShotOutcome, and default
                    ' to "Winner". Returns use the return menus and AutoTapServesAndReturns, and
                    ' default to "In".
                    If NextAction = "Shot Outcome" Then
                        If (Not (AutoTapKeyShotOutcome) Or (Not (AutoTapHold) And TapAndHold)) Or (AutoTapKeyShotOutcome And AutoTapDelay <> 0) Then
                            cxmPointWonShow()
                        Else
                            ClickOutcome = "Winner"
                        End If
                    Else
                        If (Not (AutoTapServesAndReturns) Or (Not (AutoTapHold) And TapAndHold)) Or (AutoTapServesAndReturns And AutoTapDelay <> 0) Then
                            cxmReturnInShow()
                        Else
                            ClickOutcome = "In"
                        End If
                    End If
                    System.Windows.Forms.Application.DoEvents()
                ElseIf (ClickLocation.Y >= returnnetfar And ClickLocation.Y <= returnnetfar + netarea) Then
                    SwitchClickXY(90)
                    If NextAction = "Shot Outcome" Then
                        If (Not (AutoTapKeyShotOutcome) Or (Not (AutoTapHold) And TapAndHold)) Or (AutoTapKeyShotOutcome And AutoTapDelay <> 0) Then
                            cxmPointNetShow()
                        Else
                            ClickOutcome = "Netted"
                        End If
                    Else
                        ' Both branches open the same net menu. Only the auto-tap flag that
                        ' decides whether it opens differs.
                        If (Not (AutoTapServesAndReturns) Or (Not (AutoTapHold) And TapAndHold)) Or (AutoTapServesAndReturns And AutoTapDelay <> 0) Then
                            cxmPointNetShow()
                        Else
                            ClickOutcome = "Netted"
                        End If
                    End If
                    System.Windows.Forms.Application.DoEvents()
                    If ClickOutcome <> "" Then
                        NudgeBallForNetted()
                    End If
                Else
                    SwitchClickXY(90)
                    If NextAction = "Shot Outcome" Then
                        If (Not (AutoTapKeyShotOutcome) Or (Not (AutoTapHold) And TapAndHold)) Or (AutoTapKeyShotOutcome And AutoTapDelay <> 0) Then
                            cxmPointOutShow()
                        Else
                            ClickOutcome = "Out"
                        End If
                    Else
                        If (Not (AutoTapServesAndReturns) Or (Not (AutoTapHold) And TapAndHold)) Or (AutoTapServesAndReturns And AutoTapDelay <> 0) Then
                            cxmPointOutShow()
                        Else
                            ClickOutcome = "Out"
                        End If
                    End If
                    System.Windows.Forms.Application.DoEvents()
                End If
                tmrDefaultMnu.Enabled = False
                If ClickOutcome <> "" Then
                    NudgeBallForOffset()
                    ' Completes the shot line begun in ps with the outcome and the landing point.
                    ' It is written once, then counted for the player who hit the shot.
                    s = ps
                    s = s & ClickOutcome & ","
                    SwitchClickXY(-90)
                    s = s & Math.Round(CDbl((ClickLocation.X - co) / cs / cw), 2).ToString().Replace(DecimalSeparator, ".") & "," & Math.Round(CDbl(ClickLocation.Y / cs / ch), 2).ToString().Replace(DecimalSeparator, ".")
                    SwitchClickXY(90)
                    WriteLine(s, "")
                    If ShotT Then CountShot("T", ClickOutcome, False) Else CountShot("O", ClickOutcome, False)
                    Ball.Hide()
                    Ball.Show()
                    Pause(350)
                    ' InStr yields a position, and any non-zero value counts as true here. "Out",
                    ' "Out Off-Net", "Out Passing Shot", "Netted" and outcomes containing
                    ' "Put-Away" give the point to the opponent. Winner, Forcing Error, Passing
                    ' Shot and Net-Cord give it to the shooter.
                    If ClickOutcome = "In" Or ClickOutcome = "Volleyed" Or ClickOutcome = "In Off-Net" Then
                        NextAction = "Shot Position and Type"
                    ElseIf InStr(ClickOutcome, "Out") Or InStr(ClickOutcome, "Netted") Or InStr(ClickOutcome, "Put-Away") Then
                        If ShotT Then PointOver("O", True, False) Else PointOver("T", True, False)
                        ShowCommentary()
                    Else
                        If ShotT Then PointOver("T", True, False) Else PointOver("O", True, False)
                        ShowCommentary()
                    End If
                    ' When ShowScore returns True the form closes, which runs
                    ' frmGraphical_Closing. Otherwise the next phase is prepared.
                    If ShowScore() Then
                        Me.Close()
                    Else
                        PrepareNextAction()
                    End If
                Else
                    Ball.Hide()
                    lblStatus.Show()
                End If
            ' Any phase name not listed above only shows a message, and the tap changes nothing.
            Case Else
                MsgBox("Invalid NextAction: " & NextAction)
        End Select
        ' Every path that reaches here clears ClickInProgress so that later taps are accepted.
        GC.Collect()
        ClickInProgress = False
    End Sub

    ''' <summary>
    ''' Draws the racket for the current phase, stretched to the image box through imageAttr. For
    ''' phases not listed, Bmp stays Nothing and nothing is drawn.
    ''' </summary>
    Private Sub imgServer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgServer.Paint
        Dim DestRect As New Rectangle(0, 0, imgServer.Width, imgServer.Height)
        Dim Bmp As Bitmap = Nothing

        If Portrait Then
            ' Trim lets "Return Outcome " select the same image as "Return Outcome".
            Select Case NextAction.Trim
                Case "First Serve", "Second Serve"
                    ' During serves the racket file follows the server and their end, pointing up
                    ' or down in portrait and left or right in landscape. During rallies it
                    ' follows ShotT only.
                    If TServing Then
                        If TNearEnd Then Bmp = New Bitmap(GetResImage("racketT70@2x.png")) Else Bmp = New Bitmap(GetResImage("racketTup70@2x.png"))
                    Else
                        If TNearEnd = False Then Bmp = New Bitmap(GetResImage("racketO70@2x.png")) Else Bmp = New Bitmap(GetResImage("racketOup70@2x.png"))
                    End If
                Case "Shot Position and Type", "Shot Outcome", "Return Outcome"
                    If ShotT Then Bmp = New Bitmap(GetResImage("racketT70@2x.png")) Else Bmp = New Bitmap(GetResImage("racketO70@2x.png"))
            End Select
        Else
            Select Case NextAction.Trim
                Case "First Serve", "Second Serve"
                    If TServing Then
                        If TNearEnd Then Bmp = New Bitmap(GetResImage("racketTright70@2x.png")) Else Bmp = New Bitmap(GetResImage("racketTleft70@2x.png"))
                    Else
                        If TNearEnd = False Then Bmp = New Bitmap(GetResImage("racketOright70@2x.png")) Else Bmp = New Bitmap(GetResImage("racketOleft70@2x.png"))
                    End If
                Case "Shot Position and Type", "Shot Outcome", "Return Outcome"
                    If ShotT Then Bmp = New Bitmap(GetResImage("racketT70@2x.png")) Else Bmp = New Bitmap(GetResImage("racketO70@2x.png"))
            End Select
        End If
        If Bmp IsNot Nothing Then
            e.Graphics.DrawImage(Bmp, DestRect, 0, 0, Bmp.Width, Bmp.Height, GraphicsUnit.Pixel, imageAttr)
            ' Each paint loads a fresh bitmap and disposes it after drawing, so no image is kept
            ' between paints.
            Bmp.Dispose()
            Bmp = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Refreshes CourtColour from FormColour on every paint, then draws the court before the labels
    ''' so the labels sit on top.
    ''' </summary>
    Private Sub frmGraphical_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        CourtColour = FormColour
        DrawCourt(e.Graphics, Portrait)
        DrawLabels(e)
    End Sub

    ''' <summary>
    ''' Passes the current ClickOutcome to DrawBall, which is why ProcessClick invalidates the ball
    ''' after an outcome is set.
    ''' </summary>
    Private Sub Ball_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Ball.Paint
        DrawBall(e.Graphics, ClickOutcome, 0, 0, 0)
    End Sub

    Private Sub tmrFlash_Tick(sender As Object, e As EventArgs) Handles tmrFlash.Tick
        ' In the two phases that ask for a tap anywhere, the prompt moves once a second. If it
        ' sits beyond netline it is centred between baselinefar and servelinefar, otherwise
        ' between servelinenear and baselinenear.
        If NextAction = "Tap Server End" Or NextAction = "Shot Position and Type" Then
            tmrFlash.Interval = 1000
            If Portrait Then
                If lblStatus.Top > netline Then
                    lblStatus.Top = baselinefar + (servelinefar - baselinefar) / 2 - lblStatus.Height / 2
                Else
                    lblStatus.Top = servelinenear + (baselinenear - servelinenear) / 2 - lblStatus.Height / 2
                End If
            Else
                If lblStatus.Left > netline Then
                    lblStatus.Left = baselinefar + (servelinefar - baselinefar) / 2 - lblStatus.Width / 2
                Else
                    lblStatus.Left = servelinenear + (baselinenear - servelinenear) / 2 - lblStatus.Width / 2
                End If
            End If
        Else
            ' In other phases the prompt blinks: the text shows for 1500 ms and is blank for 500
            ' ms, so one cycle takes two seconds.
            If lblStatus.Text = GetResString(NextAction) Then
                lblStatus.Text = ""
                tmrFlash.Interval = 500
            Else
                lblStatus.Text = GetResString(NextAction)
                tmrFlash.Interval = 1500
            End If
        End If
        ' Re-arms orientation detection on every tick, whatever the phase.
        DetectOrientationChange = True
    End Sub

    Private Sub frmGraphical_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Both timers stop first so that neither one fires while the form hands back to the return
        ' form.
        tmrFlash.Enabled = False
        tmrCommentary.Enabled = False

        ' A pending return outcome is rolled back with Undo(1). A pending shot outcome only resets
        ' the phase, which drops the half-built shot line in ps, since ps has not been written.
        If NextAction.Trim = "Return Outcome" Then
            Undo(1)
        ElseIf NextAction = "Shot Outcome" Then
            NextAction = "Shot Position and Type"
        End If
        pnlCommentary.Hide()
        UserClicked = False 'Stop screen rotation etc
        ShowReturnForm(Me, "frmGraphical", Not frmNewMatchM.mnuZoomFullScreen.Checked)
        UserClicked = True  'Re-start different orientations
    End Sub

    ''' <summary>
    ''' Each outcome handler below sets ClickOutcome and stops tmrDefaultMnu. ProcessClick ignores
    ''' taps while that timer is enabled, so stopping it lets the next tap through. Serve and return
    ''' menu items share one handler where they mean the same thing.
    ''' </summary>
    Private Sub mnuServeIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeIn.Click, mnuReturnIn.Click
        ClickOutcome = "In"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuReturnVolleyed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturnVolleyed.Click
        ClickOutcome = "Volleyed"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuReturnInOffNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturnInOffNet.Click
        ClickOutcome = "In Off-Net"
        tmrDefaultMnu.Enabled = False
    End Sub

    ''' <summary>
    ''' "Serve Winner" contains neither Out nor Netted, so as a rally outcome it would give the
    ''' point to the shooter.
    ''' </summary>
    Private Sub mnuServeWinner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeWinner.Click
        ClickOutcome = "Serve Winner"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuServeAce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeAce.Click
        ClickOutcome = "Ace"
        tmrDefaultMnu.Enabled = False
    End Sub

    ''' <summary>
    ''' "Let" is read by ProcessServe, which this handler only feeds.
    ''' </summary>
    Private Sub mnuServeLet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeLet.Click
        ClickOutcome = "Let"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuServeOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeOut.Click
        ClickOutcome = "Out"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuServeOutOffNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeOutOffNet.Click
        ClickOutcome = "Out Off-Net"
        tmrDefaultMnu.Enabled = False
    End Sub

    ''' <summary>
    ''' Every cancel handler empties ClickOutcome. ProcessClick takes an empty value as "no
    ''' outcome", hides the ball and keeps the same phase.
    ''' </summary>
    Private Sub mnuServeOutCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeOutCancel.Click
        ClickOutcome = ""
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuServeNetted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeNetted.Click
        ClickOutcome = "Netted"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuServeCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeCancel.Click, mnuReturnCancel.Click
        ClickOutcome = ""
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuServeNetCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeNetCancel.Click
        ClickOutcome = ""
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuServeFootCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeFootCancel.Click
        ClickOutcome = ""
        tmrDefaultMnu.Enabled = False
    End Sub

    ''' <summary>
    ''' "Foot Fault" is another serve outcome passed on to ProcessServe.
    ''' </summary>
    Private Sub mnuServeFootFault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuServeFootFault.Click
        ClickOutcome = "Foot Fault"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuShotCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShotCancel.Click
        ClickOutcome = ""
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuWonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWonCancel.Click
        ClickOutcome = ""
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOut.Click
        ClickOutcome = "Out"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuOutOffNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOutOffNet.Click
        ClickOutcome = "Out Off-Net"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuOutCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOutCancel.Click
        ClickOutcome = ""
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNet.Click
        ClickOutcome = "Netted"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuNetCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNetCancel.Click
        ClickOutcome = ""
        tmrDefaultMnu.Enabled = False
    End Sub

    ''' <summary>
    ''' Shot-type handlers append instead of replacing. The leading comma is what ProcessClick's
    ''' InStr check looks for before it builds the shot line.
    ''' </summary>
    Private Sub mnuDrive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDrive.Click
        ClickOutcome = ClickOutcome & ",Drive"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuSlice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSlice.Click
        ClickOutcome = ClickOutcome & ",Slice"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuVolley_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVolley.Click
        ClickOutcome = ClickOutcome & ",Volley"
        tmrDefaultMnu.Enabled = False
    End Sub

    ''' <summary>
    ''' The smash item records "Overhead". Only the text written here appears in the record.
    ''' </summary>
    Private Sub mnuSmash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSmash.Click
        ClickOutcome = ClickOutcome & ",Overhead"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuLob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLob.Click
        ClickOutcome = ClickOutcome & ",Lob"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuDropshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDropShot.Click
        ClickOutcome = ClickOutcome & ",Drop Shot"
        tmrDefaultMnu.Enabled = False
    End Sub

    ''' <summary>
    ''' The half-volley item records "Other", not a half-volley label.
    ''' </summary>
    Private Sub mnuHalfVolley_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHalfVolley.Click
        ClickOutcome = ClickOutcome & ",Other"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuWonForcingError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWonForcingError.Click, mnuReturnForcingError.Click
        ClickOutcome = "Forcing Error"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuWonWinner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWonWinner.Click, mnuReturnWinner.Click
        ClickOutcome = "Winner"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuWonPassingShot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWonPassingShot.Click, mnuReturnPassingShot.Click
        ClickOutcome = "Passing Shot"
        tmrDefaultMnu.Enabled = False
    End Sub

    Private Sub mnuWonNetCord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWonNetCord.Click, mnuReturnNetCord.Click
        ClickOutcome = "Net-Cord"
        tmrDefaultMnu.Enabled = False
    End Sub

    ''' <summary>
    ''' "Out Passing Shot" contains "Out", so ProcessClick awards the point to the opponent of the
    ''' shooter.
    ''' </summary>
    Private Sub mnuOutPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOutPass.Click
        ClickOutcome = "Out Passing Shot"
        tmrDefaultMnu.Enabled = False
    End Sub

End Class
