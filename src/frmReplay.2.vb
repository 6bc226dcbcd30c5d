' Steps a replay through its points and places controls on the form. ShowServeMarker moves the
' Ball control beside a team's name row according to the server code, and PositionButtons places
' the button panel according to the layout. NextShot and PreviousShot keep PointNumber between 0
' and PointsT + PointsO and stop tmrReplay at either end, then set DoLoad and invalidate the form
' to request a repaint.
Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub ShowServeMarker(ByVal Server As String)
        ' An unmatched code leaves Ball where it was, but it is still shown.
        Select Case Server
            Case "T", "T1"
                ' The ball sits 1.5 widths left of the panel, leaving a half-width gap, and is
                ' centred vertically; with Left = 100 and width 20, X = 70.
                Ball.Location = New Point(pnlNames1.Left - Ball.Width * 1.5, pnlNames1.Top + (pnlNames1.Height - Ball.Height) / 2)
            Case "T2"
                Ball.Location = New Point(pnlNames1.Left + pnlNames1.Width + Ball.Width * 0.5, pnlNames1.Top + (pnlNames1.Height - Ball.Height) / 2)
            Case "O", "O1"
                ' O rows keep pnlNames1's horizontal position but centre on pnlNames2.
                Ball.Location = New Point(pnlNames1.Left - Ball.Width * 1.5, pnlNames2.Top + (pnlNames2.Height - Ball.Height) / 2)
            Case "O2"
                Ball.Location = New Point(pnlNames1.Left + pnlNames1.Width + Ball.Width * 0.5, pnlNames2.Top + (pnlNames2.Height - Ball.Height) / 2)
        End Select
        Ball.Show()
    End Sub

    Private Sub PositionButtons()
        If Not LaidOutMaximised(Me) Then
            If mnuShowName.Checked Then
                pnlButtons.Top = pnlScore.Top + pnlScore.Height + 5 * cs
            ElseIf mnuShowComments.Checked Then
                pnlButtons.Top = lblComment.Top + lblComment.Height + 5 * cs
            Else
                pnlButtons.Top = lblComment.Top + 5 * cs
            End If
            pnlButtons.Left = CourtWidth / 2 - pnlButtons.Width / 2 + co
        Else
            pnlButtons.Top = btnOptions.Top - (pnlButtons.Height - btnOptions.Height) / 2 + cs * 5
            pnlButtons.Left = 6 * cs
        End If
    End Sub

    Private Sub NextShot()
        ' The upper bound is the total points played, and the timer stops only on the call made
        ' after reaching it.
        If PointNumber < (PointsT + PointsO) Then
            PointNumber = PointNumber + 1
        Else
            tmrReplay.Enabled = False
        End If
        txtFocusHold.Focus()
        DoLoad = True
        Me.Invalidate()
    End Sub

    Private Sub PreviousShot()
        If PointNumber > 0 Then
            PointNumber = PointNumber - 1
        Else
            tmrReplay.Enabled = False
        End If
        txtFocusHold.Focus()
        DoLoad = True
        Me.Invalidate()
    End Sub

End Class
