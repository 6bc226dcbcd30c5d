Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Class frmChart
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Each Point line moves the trace Zoom pixels right and Zoom pixels up for T or down for O.
	''' Example: Zoom 5 and three T points from y 1000 end at x + 15, y 985.
	''' </summary>
	Private Zoom As Single 'how many pixels to increment x per shot
    ''' <summary>
    ''' Set to true before invalidating pnlChart to ask the next Paint to redraw the bitmap.
    ''' </summary>
    Private ReLoad As Boolean
    Private LinePen As New System.Drawing.Pen(Color.Black, 2)
    Private CentrePen As New System.Drawing.Pen(Color.Brown)
    Private ServePen As New System.Drawing.Pen(Color.Gray)
    Private FillBrush As New System.Drawing.SolidBrush(Color.Black)
    Private PlayerT1Colour, PlayerT2Colour, PlayerO1Colour, PlayerO2Colour As System.Drawing.Color 'writing colours
    Private ScoreBrush As System.Drawing.SolidBrush 'brush to draw score with
    Private SetBrush As System.Drawing.SolidBrush
    Private StartPoint As New System.Drawing.Point(0, 0)
    Private EndPoint As New System.Drawing.Point(0, 0)
    ''' <summary>
    ''' Set by Server, Switch Server and Change Server lines and by serve shots. It picks the colour
    ''' for frames and lines.
    ''' </summary>
    Private ServerTmp As String 'used to keep track of which player served on first serve.
    Private LastCommentT As System.Drawing.Point   'holds the x and y of the last comment
    Private LastCommentO As System.Drawing.Point   'holds the x and y of the last comment
    ''' <summary>
    ''' Rightmost x reached. It sets the bitmap width and decides whether the horizontal bar shows.
    ''' </summary>
    Private pxMax As Short 'used for working out the max and min x and y
    ''' <summary>
    ''' pyDiff is half the final bitmap height, the larger distance from the centre line to pyMax or
    ''' pyMin.
    ''' </summary>
    Private pyMax, pyMin, pyDiff As Short 'USED for working out the max and min y
    Private AllowResize As Boolean = False
    Private drawRect As New System.Drawing.RectangleF
    Private drawFormat As New System.Drawing.StringFormat
    ''' <summary>
    ''' The client area's position in bitmap coordinates, updated at the end of AdjustScrollBars.
    ''' </summary>
    Friend DrawBmapVisible As New System.Drawing.Rectangle
    ''' <summary>
    ''' Once maximised from this form, serves are placed as in normal size.
    ''' </summary>
    Private MaximisedOnThisForm As Boolean = False
    Private Const ScaleReduceFactor As Single = 0.6 'reduction factor
    Friend DrawBmap As System.Drawing.Bitmap 'bit map to draw image
    Private ShotHeight As Short
    Private StartOffset As Short
    ''' <summary>
    ''' A new comment is stacked against the previous one on its side when they are within this many
    ''' comment heights of each other.
    ''' </summary>
    Private Const CommentDepthNumber As Short = 7  '#of comments to detect overlap
    Private Const CommentDepthLines As Short = 2 'how many lines to show in a comment
    Private Const CommentWidthChars As Short = 16 'how wide to make a comment in chars
    Private LastPointToT As Boolean  'this is used to determine if the last shot was to T
    'if it is false then the last shot went to O
    Private PointCount As Short = 0
    Private isMouseDown As Boolean

#Region "CLASS CODE"

    ''' <summary>
    ''' Lays out the scroll bars, name labels, key and options button for the current client size.
    ''' It uses pxMax and pyDiff from MearsureChart.
    ''' </summary>
    Private Sub AdjustScrollBars()
        'resize stuff are visible
        Dim tmpPicture As System.Windows.Forms.PictureBox

        ' AllowResize only becomes true at the end of LoadChart. Before that the chart sizes are
        ' not known.
        If AllowResize = False Then Exit Sub

        '-Set it to the form size
        'First set the scroll bars and space things up
        HScrollBar.Width = Me.ClientSize.Width - picStretchBtn.Width
        HScrollBar.Top = Me.ClientSize.Height - HScrollBar.Height
        VScrollBar.Height = HScrollBar.Top + 1
        VScrollBar.Left = Me.ClientSize.Width - VScrollBar.Width
        tmpPicture = pnlChart

        If pxMax > Me.ClientSize.Width Then
            HScrollBar.Show()
            HScrollBar.LargeChange = Me.ClientSize.Width
            lblPlayerO1.Top = HScrollBar.Top - lblPlayerO1.Height
        Else
            lblPlayerO1.Top = Me.ClientSize.Height - lblPlayerO1.Height
            HScrollBar.Hide()
        End If
        lblPlayerO2.Top = lblPlayerO1.Top

        'set the STARTing point of the vertical scroll bar to the centre of screen
        'only do this if it keeps looking at the screen
        If (tmpPicture.Height) / 2 - Me.ClientSize.Height / 2 <= VScrollBar.Maximum Then
            If (tmpPicture.Height) / 2 - Me.ClientSize.Height / 2 >= VScrollBar.Minimum Then
                VScrollBar.Value = CInt(tmpPicture.Height / 2 - Me.ClientSize.Height / 2)
            End If
        End If

        'If the horizontal scroll bar is visible then we have wasted space
        'To try and fix that we need to adjust the scroll bar heights and move
        'the picture down a bit
        If HScrollBar.Visible = True Then
            ' With the horizontal bar showing, the chart is lifted by half the bar's height, so
            ' the centre line stays in the middle of the area above the bar.
            tmpPicture.Top = CInt(Me.ClientSize.Height / 2 - HScrollBar.Height / 2 - tmpPicture.Height / 2)
            'set the max value of the vertical scroll bar
            VScrollBar.Maximum = CInt(tmpPicture.Height / 2 + pyDiff + HScrollBar.Height)
        Else
            'to centre the vertical image allong the horizontal
            tmpPicture.Top = CInt(Me.ClientSize.Height / 2 - tmpPicture.Height / 2)
            'set the max value of the vertical scroll bar
            VScrollBar.Maximum = CInt(tmpPicture.Height / 2 + pyDiff)
        End If

        ' The vertical bar appears only when its range is taller than the client area.
        If VScrollBar.Maximum - VScrollBar.Minimum > Me.ClientSize.Height Then
            'the vscroll-bar shouldnt be visible if the entire vertical image
            'can be displayed in the client height
            VScrollBar.Show()
            VScrollBar.LargeChange = Me.ClientSize.Height
        Else
            VScrollBar.Hide()
        End If

        btnOptions.Top = CInt(tmpPicture.Top + tmpPicture.Height / 2 - btnOptions.Height / 2)

        ' The key stands above O's serve and return row, drawn at the foot of pnlChart, or at
        ' Full Screen above lblPlayerO1.
        If pnlKey.Visible = True Then
            pnlKey.Top = CInt(Math.Min(pnlChart.Bottom, lblPlayerO1.Top) - BallSize * 2 - 2 * cs - pnlKey.Height - 5 * cs)
            pnlKey.Left = CInt(Me.ClientSize.Width / 2 - pnlKey.Width / 2)
        End If

        Try
            If HScrollBar.Visible = True AndAlso pxMax <> 0 Then
                'need to scroll the bmap leftwards so it fills the document
                If Me.ClientSize.Width + (pnlChart.Left * -1) > pxMax Then
                    If pxMax >= Me.ClientSize.Width Then
                        HScrollBar.Value = pxMax - Me.ClientSize.Width
                    Else 'move the result bar up where it should be
                        lblPlayerO1.Top = Me.ClientSize.Height - lblPlayerO1.Height
                        HScrollBar.Hide()
                    End If
                End If
            End If
        Catch
        End Try
        ' In Fit mode the whole chart is visible, so scrolling and the stretch handle are hidden.
        If mnuFit.Checked = True Then
            HScrollBar.Hide()
            VScrollBar.Hide()
            picStretchBtn.Hide()
        Else
            If HScrollBar.Visible Or VScrollBar.Visible Then
                picStretchBtn.Show()
                picStretchBtn.Left = Me.ClientSize.Width - picStretchBtn.Width
                picStretchBtn.Top = Me.ClientSize.Height - picStretchBtn.Height + 1
            Else
                picStretchBtn.Hide()
            End If
        End If

        'set the visible picture parameters so that overlays can be added correctly
        With DrawBmapVisible
            ' pnlChart is moved to negative offsets when scrolled. Negating them gives the bitmap
            ' coordinates of the client area's top-left corner.
            .X = 0 - pnlChart.Left
            .Y = 0 - pnlChart.Top
            .Width = Me.ClientSize.Width
            .Height = Me.ClientSize.Height
        End With
        Arrow(Me)
    End Sub

    ''' <summary>
    ''' Draws a serve ball and, with Frame Serves on, a box in the server's colour. The box is one
    ''' ball wide and two tall. A second serve is drawn one ball lower, and its box starts one ball
    ''' higher, so both serves of a point share the same box.
    ''' </summary>
    Private Sub DrawServe(ByVal FirstServe As Boolean, ByVal ServeOutcome As String, ByVal destRect As System.Drawing.Rectangle, ByVal g As System.Drawing.Graphics) 'draw the ball ina certain station
        If mnuFrameServes.Checked Then
            If mnuDifferentiateServer.Checked = True Then
                Select Case ServerTmp
                    Case "T", "T1" : ServePen.Color = PlayerT1Colour
                    Case "T2" : ServePen.Color = PlayerT2Colour
                    Case "O", "O1" : ServePen.Color = PlayerO1Colour
                    Case "O2" : ServePen.Color = PlayerO2Colour
                    Case Else : ServePen.Color = Color.Gray
                End Select
            Else
                ServePen.Color = LabelColour
            End If
            If FirstServe = True Then
                g.DrawRectangle(ServePen, destRect.X - 1, destRect.Y - 1, BallSize + 1, BallSize * 2 + 1)
            Else
                g.DrawRectangle(ServePen, destRect.X - 1, destRect.Y - 1 - BallSize, BallSize + 1, BallSize * 2 + 1)
            End If
        End If

        'draw the serve ball
        DrawBall(g, ServeOutcome, CShort(destRect.Left), CShort(destRect.Top), 0)
    End Sub

    ''' <summary>
    ''' Draws the segment from StartPoint to EndPoint in the server's colour. An unknown server
    ''' keeps the pen's previous colour.
    ''' </summary>
    Private Sub DrawLine(ByVal g As System.Drawing.Graphics)
        'draw the line
        'Find out which player it was and set the lines foreground to that colour
        If mnuDifferentiateServer.Checked = True Then
            Select Case ServerTmp
                Case "T", "T1" : LinePen.Color = PlayerT1Colour
                Case "T2" : LinePen.Color = PlayerT2Colour
                Case "O", "O1" : LinePen.Color = PlayerO1Colour
                Case "O2" : LinePen.Color = PlayerO2Colour
            End Select
        Else
            LinePen.Color = LabelColour
        End If
        'this ensures the cs factor isnt <1 or very small
        If cs * 2 < 2 Then
            LinePen.Width = 2
        Else
            LinePen.Width = cs * 2
        End If
        g.DrawLine(LinePen, StartPoint.X, StartPoint.Y, EndPoint.X, EndPoint.Y)
    End Sub

    Private Sub DrawComment(ByVal g As System.Drawing.Graphics)
        Dim ty, CommentHeight, CommentWidth As Short
        Dim a, y1 As Short
        Dim tx As Short
        Dim dy As Short
        Dim LineYDiff As Short 'this is the difference between y of start and comment line
        Dim LineColour As Color = Color.Black

        CommentHeight = CShort(FontRHeight)
        a = CShort(FontRHeight)
        CommentHeight = CShort(FontRHeight * CommentDepthLines)
        CommentWidth = CShort(FontRWidth * CommentWidthChars)

        'WORK out the X co-ord
        'First see if the default position will fit between the top of screen
        'and top of text marker
        'get the Y co-ord if x co-ord is default x
        'If it does not fit then move the Y to below the bottom +1 character
        If EndPoint.X < CommentWidth / 3 Then
            tx = 0
        Else
            tx = CShort(EndPoint.X - CommentWidth / 3)
        End If
        'Now work out the Y co-ord
        LineYDiff = 0

        'work out if it is a T or an O shot
        If Mid(sa(1), 1, 1) = "T" Then
            ' The comment is stacked one comment height plus Zoom above the previous T comment
            ' when the two would overlap sideways and are within CommentDepthNumber heights of
            ' each other. Otherwise its height depends on where the trace is.
            If LastCommentT.X + CommentWidth + Zoom > tx _
                And (StartPoint.Y - LastCommentT.Y) < CInt(CommentHeight * CommentDepthNumber) Then
                'What to do if there is overlap at the top of the screen
                ty = CShort(LastCommentT.Y - CommentHeight - Zoom)
                LineYDiff = CShort(LineYDiff - dy)

            ElseIf StartPoint.Y > pnlChart.Height / 2 Then
                'What to do if there is overlap at the bottom of screen
                ty = CShort(pnlChart.Height / 2 - CommentHeight - FontRHeight * 3)
                LineYDiff = CShort(LineYDiff - dy)

            ElseIf StartPoint.Y < pnlChart.Height / 2 - CommentHeight - CommentWidth / 3 Then
                'see if there is room to draw it underneath
                'Otherwise just draw it at the top of the screen no matter what
                ty = CShort(StartPoint.Y + CommentWidth / 3)
                LineYDiff = CShort(LineYDiff + dy)

            Else
                ty = CShort(StartPoint.Y - CommentHeight - CommentWidth / 3)
                LineYDiff = CShort(LineYDiff - dy)

            End If

            Select Case sa(1)
                Case "T", "T1" : LineColour = PlayerT1Colour
                Case "T2" : LineColour = PlayerT2Colour
            End Select

            ' MearsureChart places comments with its own copy of these rules to size the bitmap. A
            ' change here that moves comments further out needs the same change there, or the
            ' comments fall off the bitmap.
            LastCommentT = New System.Drawing.Point(tx, ty)

            If mnuShowCommentLines.Checked = True Then
                LinePen.Width = 1
                LinePen.Color = LineColour

                g.DrawLine(LinePen, CInt(tx + CommentWidth / 3) - y1, CShort(ty + CommentHeight), EndPoint.X - y1, EndPoint.Y + LineYDiff)
            End If

        Else
            'This takes care of the O side
            If LastCommentO.X + CommentWidth + Zoom > tx _
                And (LastCommentO.Y - StartPoint.Y) < CInt(CommentHeight * CommentDepthNumber) Then
                'What to do if there is overlap at the top of the screen
                ty = CShort(LastCommentO.Y + CommentHeight + Zoom)
                LineYDiff = CShort(LineYDiff + dy)

            ElseIf StartPoint.Y < pnlChart.Height / 2 Then
                'What to do if there is overlap at the bottom of screen
                ty = CShort(pnlChart.Height / 2 + FontRHeight * 3)
                LineYDiff = CShort(LineYDiff + dy)

            ElseIf StartPoint.Y > pnlChart.Height / 2 + CommentHeight + CommentWidth / 3 Then
                'see if there is room to draw it underneath
                'Otherwise just draw it at the top of the screen no matter what
                ty = CShort(StartPoint.Y - CommentHeight - CommentWidth / 3)
                LineYDiff = CShort(LineYDiff - dy)

            Else
                ty = CShort(StartPoint.Y + CommentWidth / 3)
                LineYDiff = CShort(LineYDiff + dy)

            End If

            Select Case sa(1)
                Case "O", "O1" : LineColour = PlayerO1Colour
                Case "O2" : LineColour = PlayerO2Colour
            End Select

            LastCommentO = New System.Drawing.Point(tx, ty)
            If mnuShowCommentLines.Checked = True Then
                LinePen.Width = 1
                LinePen.Color = LineColour

                g.DrawLine(LinePen, CInt(tx + CommentWidth / 3 - y1), ty, EndPoint.X - y1, EndPoint.Y + LineYDiff + 2)
            End If
        End If

        drawRect.X = tx
        drawRect.Y = ty
        drawRect.Width = CommentWidth
        drawRect.Height = CommentHeight
        drawFormat.Alignment = StringAlignment.Near
        ' Text longer than the two-line box is clipped by the layout rectangle.
        g.DrawString(sa(2), StringFont, New SolidBrush(LineColour), drawRect, drawFormat)
    End Sub

    ''' <summary>
    ''' Writes the game score, one side just above and one just below the centre line, centred on
    ''' the next point's step.
    ''' </summary>
    Private Sub DrawScore(ByVal g As System.Drawing.Graphics)
        Dim ScoreHeight As Short
        Dim x As Short
        Dim ScoreWidth As Short

        ScoreHeight = CShort(FontRHeight)
        ScoreWidth = CShort(FontRWidth)

        If StartPoint.X < ScoreWidth / 2 Then
            x = 0
        Else
            x = CShort(StartPoint.X + Zoom / 2 - ScoreWidth / 2)
        End If

        g.DrawString(sa(2), StringFont, ScoreBrush, CSng(x), CSng(pnlChart.Height / 2 - 1 - ScoreHeight))
        g.DrawString(sa(3), StringFont, ScoreBrush, CSng(x), CSng(pnlChart.Height / 2 - 1))
    End Sub

    ''' <summary>
    ''' Set scores sit one font height further from the centre line than game scores, so the two
    ''' don't overlap.
    ''' </summary>
    Private Sub DrawSet(ByVal g As System.Drawing.Graphics)
        Dim ScoreHeight As Short
        Dim x As Short
        Dim ScoreWidth As Short
        ScoreHeight = CShort(FontRHeight)
        ScoreWidth = CShort(FontRWidth)

        If StartPoint.X < ScoreWidth / 2 Then
            x = 0
        Else
            x = CShort(StartPoint.X + Zoom / 2 - ScoreWidth / 2)
        End If

        g.DrawString(sa(2), StringFont, SetBrush, CSng(x), CSng(pnlChart.Height / 2 - ScoreHeight - ScoreHeight - 1))
        g.DrawString(sa(3), StringFont, SetBrush, CSng(x), CSng(pnlChart.Height / 2 + ScoreHeight))
    End Sub

    ''' <summary>
    ''' Shows elapsed match time as hh:mm, for example 1 hour 5 minutes as "01:05". It goes on the
    ''' opposite side of the centre line from the trace, to keep it clear of the line.
    ''' </summary>
    Private Sub DrawTime(ByVal g As System.Drawing.Graphics)
        Dim ScoreHeight As Short
        Dim ScoreWidth As Short
        Dim x As Short
        Dim Time As String

        ScoreHeight = CShort(FontRHeight)
        ScoreWidth = CShort(FontRWidth)

        If StartPoint.X < ScoreWidth / 2 Then
            x = 0
        Else
            x = CShort(StartPoint.X + Zoom / 2 - ScoreWidth / 2)
        End If

        Time = VB.Right("00" & CStr(MatchDuration.Hours), 2) & ":" & VB.Right("00" & CStr(MatchDuration.Minutes), 2)
        If StartPoint.Y > pnlChart.Height / 2 Then
            g.DrawString(Time, StringFont, SetBrush, CSng(x - ScoreWidth * 1.25), CSng(pnlChart.Height / 2 - ScoreHeight - ScoreHeight - ScoreHeight - 1))
        Else
            g.DrawString(Time, StringFont, SetBrush, CSng(x - ScoreWidth * 1.25), CSng(pnlChart.Height / 2 + ScoreHeight + ScoreHeight - 1))
        End If

    End Sub

    ''' <summary>
    ''' Grows the form to fit the chart, capped by the screen's working area. MDI children,
    ''' maximised forms and the Full Screen zoom keep their size.
    ''' </summary>
    Private Sub SetDefaultSize()
        'dont attempt to resize page when it is an MDI child
        If Me.IsMdiChild = True Or LaidOutMaximised(Me) Then GoTo Jump
        'set h and w accordingly
        If pnlChart.Width + 20 * cs > CourtWidth Then
            If pnlChart.Width < (Screen.GetWorkingArea(Me).Width - Me.Left) - 100 * cs Then
                Me.Width = CInt(pnlChart.Width + 20 * cs)
            Else
                Me.Width = CInt(Screen.GetWorkingArea(Me).Width - Me.Left - 40 * cs)
            End If
        End If
        If pnlChart.Height + lblPlayerT1.Height * 2 + HScrollBar.Height + 40 * cs > CourtHeight Then
            If pnlChart.Height < (Screen.GetWorkingArea(Me).Height) - 100 * cs Then
                Me.Height = CInt(pnlChart.Height + lblPlayerT1.Height * 2 + HScrollBar.Height + 40 * cs)
            Else
                Me.Height = CInt(Screen.GetWorkingArea(Me).Height - 40 * cs)
            End If
        End If
Jump:
        'override mnubw in mdi child view
        If IsMdiChild = True Then
            mnuBW.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Makes a dry run over the match file without drawing, to find how far the trace, comments and
    ''' overlay balls reach. It then trims pnlChart and creates DrawBmap to that size. LoadChart
    ''' depends on this having run first with the same Zoom.
    ''' </summary>
    Private Sub MearsureChart()
        'new code to find out the size of the entire chart
        btnOptions.Enabled = False
        btnOptions.Text = "."
        ' This is a temporary working size. The trace starts on its centre line and can move a
        ' long way up or down before the height is cut to pyDiff * 2 below.
        pnlChart.Height = CInt(2000 * cs)
        pnlChart.Width = CInt(8000 * cs)
        pxMax = StartOffset 'set the x max to the initial width so it is guaranteed to be a bit further
        ' pyMax and pyMin start half a court height (less a label) from the centre, so even a
        ' short match keeps that minimum height.
        pyMax = CShort(pnlChart.Height / 2 + (CourtHeight / 2 - lblPlayerT1.Height))
        pyMin = CShort(pnlChart.Height / 2 - (CourtHeight / 2 - lblPlayerT1.Height))
        ' A far-left X means the first comment on each side never counts as overlapping.
        LastCommentT.X = CInt(-(pnlChart.Height / 2))
        LastCommentO.X = CInt(-(pnlChart.Height / 2)) 'set this to a value so tha it doesnt interfere with the print
        StartPoint.X = StartOffset
        StartPoint.Y = CInt(pnlChart.Height / 2)
        EndPoint.X = StartOffset
        EndPoint.Y = CInt(pnlChart.Height / 2) 'fastest way
        Try
            fr = System.IO.File.OpenText(MatchFileName)
            Do While fr.Peek <> -1
                s = fr.ReadLine
                sa = Split(s, ",")

                Select Case sa(0)
                    ' Only "T" and "O" move the trace. Other player values leave EndPoint
                    ' unchanged.
                    Case "Point"
                        'Get the point made by the function above
                        If sa(1) = "T" Then
                            EndPoint.X = CInt(EndPoint.X + Zoom)
                            EndPoint.Y = CInt(EndPoint.Y - Zoom)
                        ElseIf sa(1) = "O" Then
                            EndPoint.X = CInt(EndPoint.X + Zoom)
                            EndPoint.Y = CInt(EndPoint.Y + Zoom)
                        End If

                        If EndPoint.X > pxMax Then
                            pxMax = CShort(EndPoint.X)
                        End If
                        'determine y max
                        If EndPoint.Y > pyMax Then
                            pyMax = CShort(EndPoint.Y)
                            ' Winner and error balls are drawn beside the segment, so the extreme
                            ' gets four ball heights of extra room.
                            If chkWinners.Checked = True Or chkErrors.Checked = True Then
                                pyMax += BallSize * 4
                            End If
                        End If

                        If EndPoint.Y < pyMin Then
                            pyMin = CShort(EndPoint.Y)
                            If chkWinners.Checked = True Or chkErrors.Checked = True Then
                                pyMin -= BallSize * 4
                            End If
                        End If

                    ' Comments are measured even when mnuShowComments is unticked, so space for
                    ' them is always reserved.
                    Case "Comment"
                        Dim commentheight As Short
                        Dim commentwidth As Short
                        Dim x As Short
                        Dim y As Short
                        commentheight = CShort(FontRHeight * CommentDepthLines)

                        commentwidth = CShort(FontRWidth * CommentWidthChars)
                        'WORK out the X co-ord
                        'First see if the default position will fit between the top of screen
                        'and top of text marker
                        'get the Y co-ord if x co-ord is default x
                        'If it does not fit then move the Y to below the bottom +1 character
                        If EndPoint.X < commentwidth / 3 Then
                            x = 0
                        Else
                            x = CShort(EndPoint.X - commentwidth / 3)
                        End If

                        ' A line with fewer fields than are read here, or an empty player field,
                        ' throws. The Catch reports it, and the chart is sized only from the lines
                        ' read before that one.
                        If sa(1).Substring(0, 1) = "T" Then
                            If LastCommentT.X + commentwidth + Zoom > x _
                                And (StartPoint.Y - LastCommentT.Y) < CInt(commentheight * CommentDepthNumber) Then
                                'What to do if there is overlap at the top of the screen
                                y = CShort(LastCommentT.Y - commentheight - Zoom)

                            ElseIf StartPoint.Y > pnlChart.Height / 2 Then
                                'What to do if there is overlap at the bottom of screen
                                y = CShort(pnlChart.Height / 2 - commentheight - 26 * cs)

                            ElseIf StartPoint.Y < pnlChart.Height / 2 - commentheight - 26 - commentwidth / 2 Then
                                'see if there is room to draw it underneath
                                'Otherwise just draw it at the top of the screen no matter what
                                y = CShort(StartPoint.Y + commentheight + 26 * cs + commentwidth / 3)

                            Else
                                y = CShort(StartPoint.Y - commentheight - commentwidth / 3)

                            End If
                            LastCommentT = New System.Drawing.Point(x, y)
                        Else
                            If LastCommentO.X + commentwidth + Zoom > x _
                                And (LastCommentO.Y - StartPoint.Y) < CInt(commentheight * CommentDepthNumber) Then
                                'What to do if there is overlap at the top of the screen
                                y = CShort(LastCommentO.Y + commentheight + Zoom)

                            ElseIf StartPoint.Y < pnlChart.Height / 2 Then
                                'What to do if there is overlap at the bottom of screen
                                y = CShort(pnlChart.Height / 2 + 25 * cs)

                            ElseIf StartPoint.Y > pnlChart.Height / 2 + commentheight + 25 * cs + commentwidth / 2 Then
                                'see if there is room to draw it underneath
                                'Otherwise just draw it at the top of the screen no matter what
                                y = CShort(StartPoint.Y - commentheight - 25 * cs - commentwidth / 3)

                            Else
                                y = CShort(StartPoint.Y + commentwidth / 3)

                            End If
                            LastCommentO = New System.Drawing.Point(x, y)
                        End If

                        ' Room is kept for the comment box, 80 * cs wide and 42 * cs tall, past
                        ' its start.
                        If x + 80 * cs > pxMax Then
                            pxMax = CShort(x + 80 * cs)
                        End If

                        If y + 42 * cs > pyMax Then
                            pyMax = CShort(y + 42 * cs)
                        End If

                        If y < pyMin Then
                            pyMin = CShort(y)
                        End If

                End Select

                ' StartPoint follows EndPoint after every line here, but only after Point lines in
                ' LoadChart. The two agree because EndPoint moves only on points.
                StartPoint = EndPoint

            Loop
        Catch ex As Exception
            MessageBox.Show(GetResString("Failure loading chart, some points might not be displayed") & " (" & ex.Message & ")", AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
        fr.Close()

        'Fix y for serves
        If chkFirstServes.Checked = True _
            Or chkSecondServes.Checked = True _
            Or chkAces.Checked = True _
            Or chkDoubleFaults.Checked = True Then
            ' Serve balls sit at the top and bottom of the chart, so six ball heights plus a
            ' margin are added on both sides.
            pyMax += CShort(BallSize * 6 + 2 * cs)
            pyMin -= CShort(BallSize * 6 + 2 * cs)
        End If

        'centres the y max and min values
        If pyMax - (pnlChart.Height / 2) > (pnlChart.Height / 2) - pyMin Then
            pyDiff = CShort(pyMax - (pnlChart.Height / 2))
        Else
            pyDiff = CShort((pnlChart.Height / 2) - pyMin)
        End If
        pnlChart.Height = pyDiff * 2

        ' The width adds three zoom steps and one character past the furthest point or comment.
        pnlChart.Width = CInt(pxMax + Zoom * 3 + FontRWidth * 1)
        DrawBmap = New System.Drawing.Bitmap(pnlChart.Width, pnlChart.Height, Me.CreateGraphics)
        btnOptions.Enabled = True
        btnOptions.Text = "?"
    End Sub

    ''' <summary>
    ''' The second pass over the match file, drawing into DrawBmap. It assumes MearsureChart has
    ''' already sized the bitmap for the current Zoom and options. Every position starts from
    ''' pnlChart.Height / 2, which MearsureChart set.
    ''' </summary>
    Private Sub LoadChart(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim DestRect As Rectangle
        Dim LastPlayer As String
        Dim LastStroke As String
        Dim NewYear As Date
        Dim ChartGraphics As Graphics

        Hglass() 'turn mouse to a hourglass
        'these are the points where the lines will be doen from and to respectively
        LastCommentT.X = CInt(-(pnlChart.Height / 2)) 'set this to a value so tha it doesnt interfere with the print
        LastCommentO.X = CInt(-(pnlChart.Height / 2)) 'set this to a value so tha it doesnt interfere with the print
        StartPoint.X = StartOffset
        StartPoint.Y = CInt(pnlChart.Height / 2)
        EndPoint.X = StartOffset
        EndPoint.Y = CInt(pnlChart.Height / 2)

        'set the colour of the score
        If LabelColour.Equals(Color.White) Then
            ScoreBrush = New System.Drawing.SolidBrush(Color.White)
        Else
            ScoreBrush = New System.Drawing.SolidBrush(Color.Black)
        End If

        If LabelColour.Equals(Color.White) Then
            SetBrush = New System.Drawing.SolidBrush(Color.LightGray)
        Else
            SetBrush = New System.Drawing.SolidBrush(Color.DarkSlateGray)
        End If

        ' e is Nothing when called from LoadFormData.
        If Not e Is Nothing Then
            e.Graphics.Clear(FormColour)
        End If
        pnlChart.Image = DrawBmap
        ChartGraphics = System.Drawing.Graphics.FromImage(DrawBmap)
        FillBrush.Color = FormColour
        ChartGraphics.FillRectangle(FillBrush, 0, 0, CInt(pnlChart.Width), CInt(pnlChart.Height))

        'draw the centre line
        If mnuShowScore.Checked = True Then
            ' On a brown background the centre line turns dark gray so it stays visible. It is
            ' drawn only when scores are shown.
            If FormColour.Equals(Color.Brown) Then
                CentrePen.Color = Color.DarkGray
            Else
                CentrePen.Color = Color.Brown
            End If
            ChartGraphics.DrawLine(CentrePen, CInt(StartOffset), StartPoint.Y, pnlChart.Width, StartPoint.Y)
        End If

        btnOptions.Top = CInt(pnlChart.Top + pnlChart.Height / 2 - btnOptions.Height / 2)
        btnOptions.Show()

        'Initialise the sub:
        DestRect = New System.Drawing.Rectangle(0, 0, CInt(BallSize), CInt(BallSize))
        LastPlayer = ""
        LastStroke = ""
        PointCount = 0
        SetPlayerCaption(mnuDifferentiateServer.Checked)

        'Draw everything, including the score
        Try
            fr = System.IO.File.OpenText(MatchFileName)
            While fr.Peek <> -1
                s = fr.ReadLine
                sa = Split(s, ",")

                Select Case sa(0)
                    Case "Shot" 'draw a dot if a shot is made
                        ' The serving player is taken from any shot whose type field contains
                        ' "Serve" or "Point", so frame and line colours follow the player on that
                        ' line.
                        If Not sa(3).IndexOf("Serve") = -1 Or Not sa(3).IndexOf("Point") = -1 Then ServerTmp = sa(1)
                        DestRect.Location = New Point(0, 0)

                        'x and y recalculate
                        DestRect.X = CInt(StartPoint.X + Int(Zoom / 2) - Int(BallSize / 2))

                        Select Case sa(2)
                            Case "Serve", "Return"
                                'sets up the dimentions of the image
                                If (WindowState = System.Windows.Forms.FormWindowState.Normal And Not frmNewMatchM.mnuZoomFullScreen.Checked) Or IsMdiChild Or MaximisedOnThisForm Then
                                    'if the matchscore is in normal size it measures up the matchscore and place it nicely on the screen
                                    If sa(1).Substring(0, 1) = "T" Then
                                        DestRect.Y = 1
                                    Else
                                        DestRect.Y = CInt(pnlChart.Height - BallSize * 2 - 2 * cs)
                                    End If
                                Else
                                    'If the matchscore is in smaller than the normal screen size then it scroll the screen so it first displays the entire green
                                    If sa(1).Substring(0, 1) = "T" Then
                                        'Add in to centre the image vertically on the form
                                        If pnlChart.Height > CourtHeight - 2 * lblPlayerT1.Height Then
                                            DestRect.Y = CInt((pnlChart.Height - CourtHeight) / 2 + 1 + lblPlayerT1.Top + lblPlayerT1.Height)
                                        Else
                                            DestRect.Y = 1
                                        End If
                                        'Need to shift the message down by hscroll.height/2
                                        If pxMax > Me.ClientSize.Width Then DestRect.Y = CInt(DestRect.Y + HScrollBar.Height / 2)
                                    Else
                                        'Add in to centre the image vertically on the form
                                        If pnlChart.Height > CourtHeight - 2 * lblPlayerT1.Height Then
                                            DestRect.Y = CInt(pnlChart.Height - (pnlChart.Height - CourtHeight) / 2 - BallSize * 2 - 2 * cs - lblPlayerO1.Height)
                                        Else
                                            DestRect.Y = CInt(pnlChart.Height - BallSize * 2 - 2 * cs)

                                        End If
                                        'Need to shift the message up by hscroll.height/2
                                        If pxMax > Me.ClientSize.Width Then DestRect.Y = CInt(DestRect.Y - HScrollBar.Height / 2)
                                    End If
                                End If

                                Select Case sa(3)
                                    Case "First Serve"
                                        'put all the options in order of gravity first winners second righthanded outright
                                        Select Case sa(6)
                                            Case "In"
                                                If chkFirstServes.Checked = True Then
                                                    DrawServe(True, sa(6), DestRect, ChartGraphics)
                                                End If
                                            Case "Ace"
                                                If chkFirstServes.Checked = True Then
                                                    DrawServe(True, sa(6), DestRect, ChartGraphics)
                                                End If
                                                ' Aces and serve winners are remembered so a marker
                                                ' is drawn on the point's line. DrawServe draws only
                                                ' the serve ball.
                                                If chkAces.Checked = True Then
                                                    LastPlayer = sa(1)
                                                    LastStroke = sa(6)
                                                End If
                                            Case "Serve Winner"
                                                If chkFirstServes.Checked = True Then
                                                    DrawServe(True, sa(6), DestRect, ChartGraphics)
                                                End If
                                                If chkAces.Checked = True Then
                                                    LastPlayer = sa(1)
                                                    LastStroke = sa(6)
                                                End If
                                            Case "Out Off-Net"
                                                If chkFirstServes.Checked = True Then
                                                    DrawServe(True, sa(6), DestRect, ChartGraphics)
                                                End If
                                            Case "Let"
                                                'do nothing here because the ball is to be played again
                                            Case Else
                                                If chkFirstServes.Checked = True Then
                                                    DrawServe(True, sa(6), DestRect, ChartGraphics)
                                                End If
                                        End Select

                                    Case "Second Serve"
                                        ' The second serve sits one ball below the first, in the
                                        ' lower half of the shared serve frame.
                                        DestRect.Y = CInt(DestRect.Y + BallSize)
                                        Select Case sa(6)
                                            Case "In"
                                                If chkSecondServes.Checked = True Then
                                                    DrawServe(False, sa(6), DestRect, ChartGraphics)
                                                End If
                                            Case "Ace"
                                                If chkSecondServes.Checked = True Then
                                                    DrawServe(False, sa(6), DestRect, ChartGraphics)
                                                End If
                                                If chkAces.Checked = True Then
                                                    LastPlayer = sa(1)
                                                    LastStroke = sa(6)
                                                End If
                                            Case "Serve Winner"
                                                If chkSecondServes.Checked = True Then
                                                    DrawServe(False, sa(6), DestRect, ChartGraphics)
                                                End If
                                                If chkAces.Checked = True Then
                                                    LastPlayer = sa(1)
                                                    LastStroke = sa(6)
                                                End If
                                            Case "Out Off-Net"
                                                If chkSecondServes.Checked = True Then
                                                    DrawServe(False, sa(6), DestRect, ChartGraphics)
                                                End If
                                                If chkDoubleFaults.Checked = True Then
                                                    LastPlayer = sa(1)
                                                    LastStroke = "DoubleFaultOffNet"
                                                End If
                                            Case "Let"
                                                'allow second serve to be played again
                                            Case Else
                                                If chkSecondServes.Checked = True Then
                                                    DrawServe(False, sa(6), DestRect, ChartGraphics)
                                                End If
                                                If chkDoubleFaults.Checked = True Then
                                                    LastPlayer = sa(1)
                                                    LastStroke = "DoubleFault"
                                                End If

                                        End Select
                                    Case "First Return"
                                        If chkFirstReturns.Checked = True Then
                                            DestRect.Y = CInt(DestRect.Y + BallSize / 2)
                                            DrawBall(ChartGraphics, sa(6), CShort(DestRect.Left), CShort(DestRect.Top), 0)
                                        End If
                                        ' A return is remembered even when hidden, so a winner or
                                        ' error it produced still gets its marker.
                                        LastPlayer = sa(1)
                                        LastStroke = sa(6)
                                    Case "Second Return"
                                        If chkSecondReturns.Checked = True Then
                                            DestRect.Y = CInt(DestRect.Y + BallSize / 2)
                                            DrawBall(ChartGraphics, sa(6), CShort(DestRect.Left), CShort(DestRect.Top), 0)
                                        End If
                                        LastPlayer = sa(1)
                                        LastStroke = sa(6)
                                End Select

                            Case "Forehand", "Backhand"
                                LastPlayer = sa(1)
                                LastStroke = sa(6)
                            ' Any other stroke clears the remembered shot, so its point gets no
                            ' marker.
                            Case Else
                                LastPlayer = ""
                                LastStroke = ""
                        End Select

                    Case "Point"
                        ' With a non-zero PointLimit outside a demo match, drawing stops after
                        ' that many points, and the rest of the file is not read.
                        If PointLimit <> 0 And PointCount >= PointLimit And DemoMatch = False Then
                            Exit While
                        End If
                        PointCount += 1
                        'draw the line, this method works out end point if player is T or O
                        If sa(1) = "T" Then
                            EndPoint.X = CInt(EndPoint.X + Zoom)
                            EndPoint.Y = CInt(EndPoint.Y - Zoom)
                            LastPointToT = True
                        ElseIf sa(1) = "O" Then
                            EndPoint.X = CInt(EndPoint.X + Zoom)
                            EndPoint.Y = CInt(EndPoint.Y + Zoom)
                            LastPointToT = False
                        End If
                        DrawLine(ChartGraphics)

                        ' Winner, error and ace markers go at the vertical midpoint of the segment
                        ' just drawn. T markers sit two balls above it, O markers one ball below.
                        ' Example: start 200, end 190, BallSize 6 gives 183 for T and 201 for O.
                        If LastPlayer <> "" Then
                            If LastPlayer.Substring(0, 1) = "T" Then
                                DestRect.Y = CInt(StartPoint.Y + (EndPoint.Y - StartPoint.Y) / 2 - BallSize * 2)
                            ElseIf LastPlayer.Substring(0, 1) = "O" Then
                                DestRect.Y = CInt(StartPoint.Y + (EndPoint.Y - StartPoint.Y) / 2 + BallSize)
                            End If
                            Select Case LastStroke
                                Case "Winner", "Passing Shot", "Forcing Error", "Net-Cord", "Net Cord", "Forcing Volley Error"
                                    If chkWinners.Checked = True Then DrawBall(ChartGraphics, LastStroke, CShort(DestRect.Left), CShort(DestRect.Top), 0)
                                Case "Ace", "Serve Winner"
                                    If chkAces.Checked = True Then DrawBall(ChartGraphics, LastStroke, CShort(DestRect.Left), CShort(DestRect.Top), 0)
                                Case "DoubleFault", "DoubleFaultOffNet"
                                    If chkDoubleFaults.Checked = True Then DrawBall(ChartGraphics, LastStroke, CShort(DestRect.Left), CShort(DestRect.Top), 0)
                                ' In-play or empty outcomes draw no marker.
                                Case "", "In"
                                Case Else
                                    If chkErrors.Checked = True Then DrawBall(ChartGraphics, LastStroke, CShort(DestRect.Left), CShort(DestRect.Top), 0)
                            End Select
                            LastStroke = ""
                            LastPlayer = ""
                        End If
                        ' StartPoint only moves on Point lines. Comments, scores and times read
                        ' between points anchor to the last point drawn.
                        StartPoint = EndPoint


                    Case "Server", "Switch Server", "Change Server"
                        ServerTmp = sa(1)
                    Case "Comment"
                        'SEe if user has turned of comments
                        If mnuShowComments.Checked = True Then DrawComment(ChartGraphics)
                    Case "Game"
                        If mnuShowScore.Checked = True Then DrawScore(ChartGraphics)
                    Case "Set"
                        If mnuShowScore.Checked = True Then DrawSet(ChartGraphics)
                        If mnuShowTime.Checked = True Then
                            ' Negative durations with a non-zero minutes part are skipped instead
                            ' of drawn.
                            NewYear = CDateEx(sa(4))
                            MatchDuration = NewYear.Subtract(MatchStartTime)
                            If MatchDuration.Minutes >= 0 Then
                                DrawTime(ChartGraphics)
                            End If
                        End If
                End Select

            End While

            ' This must come after SetPlayerCaption, which shows the labels again at the start of
            ' every load.
            If mnuShowNames.Checked = False Then
                lblPlayerT1.Hide()
                lblPlayerT2.Hide()
                lblPlayerO1.Hide()
                lblPlayerO2.Hide()
            End If

            'show the shot key if any shots are drawn
            If mnuDisplayShotKey.Checked = True AndAlso (chkAces.Checked = True _
                                                Or chkDoubleFaults.Checked = True _
                                                Or chkErrors.Checked = True _
                                                Or chkFirstServes.Checked = True _
                                                Or chkSecondServes.Checked = True _
                                                Or chkWinners.Checked = True) Then
                pnlKey.Top = CInt(Math.Min(pnlChart.Bottom, lblPlayerO1.Top) - 2 * cs - BallSize * 2 - 4 - pnlKey.Height)
                pnlKey.Left = CInt(Me.ClientSize.Width / 2 - pnlKey.Width / 2)
                pnlKey.Show()
            Else
                pnlKey.Hide()
            End If

        Catch ex As Exception
            ReLoad = False
            MessageBox.Show(GetResString("Failure loading chart, some points might not be displayed") & " (" & ex.Message & ")", AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
        fr.Close()

        ' The scroll range covers pyDiff above and below the centre line, plus a 20 * cf margin
        ' and room for the horizontal bar.
        VScrollBar.Maximum = CInt(pnlChart.Height / 2 + pyDiff + 20 * cf + HScrollBar.Height)
        VScrollBar.Minimum = CInt(pnlChart.Height / 2 - pyDiff - 20 * cf)
        VScrollBar.SmallChange = CInt(Zoom)
        Try
            ' Value outside Minimum..Maximum throws, so the fallback puts the bar in the middle of
            ' its range.
            VScrollBar.Value = CInt(pnlChart.Height / 2 - Me.ClientSize.Height / 2)
        Catch
            VScrollBar.Value = CInt(VScrollBar.Minimum + (VScrollBar.Maximum - VScrollBar.Minimum) / 2)
        End Try
        HScrollBar.Maximum = pxMax + VScrollBar.Width * 2
        ' A minimum of -2 lets the chart sit 2 pixels in from the left edge.
        HScrollBar.Minimum = -2
        HScrollBar.SmallChange = CInt(Zoom)
        ' Setting Value fires HScrollBar_ValueChanged and moves pnlChart. The explicit Left and
        ' Top below then override that position.
        HScrollBar.Value = -2 'make sure the picture stays SET to the top

        pnlChart.Left = 0
        pnlChart.Top = CInt(-(pnlChart.Height) / 2 + Me.ClientSize.Height / 2)
        ChartGraphics.Dispose()
        GC.Collect()
        ReLoad = False

        btnOptions.Enabled = True
        btnOptions.Text = "?"
        AllowResize = True
    End Sub

    ''' <summary>
    ''' With Colours false, every player uses LabelColour. In singles only the T1 and O1 labels are
    ''' shown; the T2 and O2 colours keep their previous values. In doubles each label is half the
    ''' form wide, with the second placed beside the first.
    ''' </summary>
    Private Sub SetPlayerCaption(ByVal Colours As Boolean)
        lblPlayerT1.Hide()
        lblPlayerT2.Hide()
        lblPlayerO1.Hide()
        lblPlayerO2.Hide()
        If Doubles = False Then
            lblPlayerT1.Text = PlayerT
            lblPlayerO1.Text = PlayerO
            If Colours = True Then
                PlayerT1Colour = LabelColour
                PlayerO1Colour = System.Drawing.Color.Blue
            Else
                PlayerT1Colour = LabelColour
                PlayerO1Colour = LabelColour
            End If
            lblPlayerT1.Width = Me.Width
            lblPlayerO1.Width = Me.Width
            lblPlayerT1.Show()
            lblPlayerO1.Show()
        Else
            lblPlayerT1.Text = PlayerT1
            lblPlayerT2.Text = PlayerT2
            lblPlayerO1.Text = PlayerO1
            lblPlayerO2.Text = PlayerO2
            If Colours = True Then
                PlayerT1Colour = LabelColour
                PlayerT2Colour = Color.Gray
                PlayerO1Colour = System.Drawing.Color.Blue
                PlayerO2Colour = System.Drawing.Color.DodgerBlue
            Else
                PlayerT1Colour = LabelColour
                PlayerT2Colour = LabelColour
                PlayerO1Colour = LabelColour
                PlayerO2Colour = LabelColour
            End If
            lblPlayerT1.Width = CInt(Me.Width / 2)
            lblPlayerO1.Width = CInt(Me.Width / 2)
            lblPlayerT2.Width = CInt(Me.Width / 2)
            lblPlayerO2.Width = CInt(Me.Width / 2)
            lblPlayerT2.Left = CInt(lblPlayerT1.Left + lblPlayerT1.Width + 4 * cs)
            lblPlayerO2.Left = CInt(lblPlayerO1.Left + lblPlayerO1.Width + 4 * cs)
            lblPlayerT2.Top = lblPlayerT1.Top
            lblPlayerO2.Top = lblPlayerO1.Top

            lblPlayerT1.Show()
            lblPlayerT2.Show()
            lblPlayerO1.Show()
            lblPlayerO2.Show()

        End If
        lblPlayerT1.ForeColor = PlayerT1Colour
        lblPlayerT2.ForeColor = PlayerT2Colour
        lblPlayerO1.ForeColor = PlayerO1Colour
        lblPlayerO2.ForeColor = PlayerO2Colour
    End Sub

    ''' <summary>
    ''' ZoomVal 0 is the default (BallSize + 1). Values 3 to 12 are tied to mnu1 to mnu10 and scaled
    ''' by cs. 99 fits the width. Any other value leaves Zoom as it was.
    ''' </summary>
    Private Sub SetChartZoom(ByVal ZoomVal As Single)
        mnuDefault.Checked = False
        mnuFit.Checked = False
        mnu1.Checked = False
        mnu2.Checked = False
        mnu3.Checked = False
        mnu4.Checked = False
        mnu5.Checked = False
        mnu6.Checked = False
        mnu7.Checked = False
        mnu8.Checked = False
        mnu9.Checked = False
        mnu10.Checked = False
        'uses the number in the case to work out the starting zoom of the graph
        HScrollBar.Value = 0
        GetBallSize() 'get the matchscore zoom options
        Select Case ZoomVal
            Case 0
                mnuDefault.Checked = True
                Zoom = BallSize + 1
            Case 3
                mnu1.Checked = True
                Zoom = ZoomVal * cs
            Case 4
                mnu2.Checked = True
                Zoom = ZoomVal * cs
            Case 5
                mnu3.Checked = True
                Zoom = ZoomVal * cs
            Case 6
                mnu4.Checked = True
                Zoom = ZoomVal * cs
            Case 7
                mnu5.Checked = True
                Zoom = ZoomVal * cs
            Case 8
                mnu6.Checked = True
                Zoom = ZoomVal * cs
            Case 9
                mnu7.Checked = True
                Zoom = ZoomVal * cs
            Case 10
                mnu8.Checked = True
                Zoom = ZoomVal * cs
            Case 11
                mnu9.Checked = True
                Zoom = ZoomVal * cs
            Case 12
                mnu10.Checked = True
                Zoom = ZoomVal * cs
            Case 99
                mnuFit.Checked = True
                ' Fit divides the width right of the options button, less two characters, among
                ' all points plus two spare steps. Example: (1000 - 60 - 16) / 102 gives 9. A window
                ' too narrow for that still gets 1, the least step that Zoom divides and scrolls by.
                Zoom = Math.Max(1, Int((ClientSize.Width - btnOptions.Left - btnOptions.Width - FontRWidth * 2) / ((PointsT + PointsO) + 2)))
        End Select
        ' Int truncates, so each point advances by whole pixels.
        Zoom = Int(Zoom)
        'If zoom is less than ballsize set smaller balls.
        If Zoom < BallSize Then
            SetBallSize(True, False)
            mnuSmallBallSize.Checked = True
        Else
            SetBallSize(GetBallSize(), False)
            mnuSmallBallSize.Checked = GetBallSize
        End If
    End Sub

    ''' <summary>
    ''' The order matters. SetChartZoom sets Zoom, StartOffset depends on Zoom, MearsureChart uses
    ''' StartOffset, and SetDefaultSize uses the pnlChart size it produces.
    ''' </summary>
    Private Sub frmChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReLoad = False

        If IsMdiChild = True Then
            mnuEnableClicktoPoint.Enabled = False
            mnuEnableClicktoPoint.Checked = False
            lblPointNumber.Hide()
        End If
        If frmTTM.mnuBW.Checked = True Then
            mnuBW.Checked = True
        End If


        lblPointNumber.ForeColor = Color.Black
        mnuSmallBallSize.Checked = GetBallSize()
        ' "Yes" anywhere in the first field of the stored setting ticks the key.
        sa = Split(ReadSetting("Display Shot Key", ""), ",")
        If InStr(sa(0), "Yes") <> 0 Then
            mnuDisplayShotKey.Checked = True
        Else
            mnuDisplayShotKey.Checked = False
        End If
        AllowResize = False
        Me.SizeGripStyle = Windows.Forms.SizeGripStyle.Show
        'Punt the report_Layout_Form procedure if it is the one doing the printing
        If ReportLayoutForm = False Then
            If Not IsMdiChild And frmNewMatchM.mnuZoomFullScreen.Checked = True Then
                SetZoom("Full Screen", Me)
                ScaleForm(Me, ScaleReduceFactor, ScaleReduceFactor * cs)
                ' The Resize handler acts only while UserClicked is true, so the state change here
                ' does not start another rescale.
                UserClicked = False 'stops the form from loading itself again
                Me.WindowState = System.Windows.Forms.FormWindowState.Normal
                UserClicked = True
                SetFormSize(Me, True)
            End If
            SetChartZoom(0)
        End If

        picStretchBtn.Height = HScrollBar.Height
        picStretchBtn.Width = VScrollBar.Width
        ' The trace begins one zoom step to the right of the options button.
        StartOffset = CShort(btnOptions.Left + btnOptions.Width + Zoom)

        'Ready to draw the bitmap
        MearsureChart()
        SetDefaultSize()

        If ReportLayoutForm = False Then
            ' The chart is drawn on the first Paint of pnlChart, not here.
            ReLoad = True
            pnlChart.Invalidate()
        End If
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        cxmOptions.Show(Me, New Point(btnOptions.Left, btnOptions.Top))
    End Sub

    Private Sub mnuDisplayShotKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDisplayShotKey.Click
        mnuDisplayShotKey.Checked = Not mnuDisplayShotKey.Checked
        If mnuDisplayShotKey.Checked = True Then
            UpdateSetting("Display Shot Key", "Yes", "", False)
        Else
            UpdateSetting("Display Shot Key", "No", "", False)
        End If
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub mnuSmallBallSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSmallBallSize.Click
        'Turns smaller balss on or off
        mnuSmallBallSize.Checked = Not mnuSmallBallSize.Checked
        SetBallSize(mnuSmallBallSize.Checked, True)
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub mnuDifferentiateServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDifferentiateServer.Click
        mnuDifferentiateServer.Checked = Not mnuDifferentiateServer.Checked
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub mnuShowNames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowNames.Click
        'Turns player names off or on
        mnuShowNames.Checked = Not mnuShowNames.Checked
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub mnuShowScore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowScore.Click
        mnuShowScore.Checked = Not mnuShowScore.Checked
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub mnuShowTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowTime.Click
        mnuShowTime.Checked = Not mnuShowTime.Checked
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub mnuShowComments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowComments.Click
        mnuShowComments.Checked = Not mnuShowComments.Checked
        MearsureChart()
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub mnuShowCommentLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowCommentLines.Click
        mnuShowCommentLines.Checked = Not mnuShowCommentLines.Checked
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub HScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBar.ValueChanged
        'sets the left of the picturebox to the hscrollbar's value
        pnlChart.Left = 0 - HScrollBar.Value
    End Sub

    Private Sub VScrollBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VScrollBar.ValueChanged
        'sets the top of the picturebox to the vscrollbar's value
        pnlChart.Top = 0 - VScrollBar.Value
    End Sub


    ''' <summary>
    ''' ReLoad is cleared before drawing. LoadChart assigns pnlChart.Image, which raises another
    ''' Paint; with the flag already false, that Paint does not redraw again.
    ''' </summary>
    Private Sub pnlChart_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlChart.Paint
        If ReLoad = True Then
            ReLoad = False
            LoadChart(e)
            AdjustScrollBars()
        End If
    End Sub

    ''' <summary>
    ''' DrawBmap is still Nothing if the chart was never measured, which the Try absorbs.
    ''' </summary>
    Private Sub frmChart_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Save the size position of the form
        Try
            pnlChart.Image = Nothing
            DrawBmap.Dispose()
            DrawBmap = Nothing
        Catch
        End Try
        ShowReturnForm(Me, "frmChart", Me.WindowState <> FormWindowState.Maximized)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        e.Graphics.DrawImage(memoryImage, 0, 0)
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' These controls are hidden so PrintForm captures only the chart and labels. Refresh
        ' repaints the form before the capture.
        btnOptions.Hide()
        HScrollBar.Hide()
        VScrollBar.Hide()
        picStretchBtn.Hide()
        Try
            Dim prt As New PrintDialog()
            prt.UseEXDialog = True
            ' Call the ShowDialog method to show the dialog box.
            Dim userClickedOK As DialogResult = prt.ShowDialog()
            ' Process input if the user clicked OK.
            If (userClickedOK = DialogResult.OK) Then
                ' Put the chosen printer settings in PrintForm's printer settings
                PrintForm1.PrinterSettings = prt.PrinterSettings
                ' Refresh the form so it is drawn before printing
                Me.Refresh()
                ' Call the PrintForm component's Print method to
                ' print the image of the Form.
                PrintForm1.Print()
            End If
            prt.Dispose()
        Catch
            MsgBox(GetResString("Failed to Print") & ": " & Err.Description, MsgBoxStyle.Exclamation)
        End Try
        ' Tidy Up
        btnOptions.Show()
        AdjustScrollBars()
    End Sub

    Private Sub frmChart_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If UserClicked Then
            If HandleResize(Me, False) Then
                If Me.WindowState = FormWindowState.Maximized Then
                    MaximisedOnThisForm = True
                ElseIf SavedWindowSize = "Full Screen" Then
                    SetZoom("360x480", Me)
                ElseIf MaximisedOnThisForm = False Then
                    SetZoom("360x480", Me)
                    ' 0.6 * 1.66666666 is about 1, so this reverses the ScaleReduceFactor scaling
                    ' applied in full screen.
                    ScaleForm(Me, 1.66666666, cs)
                    ' StartOffset is recomputed because scaling moved the options button.
                    StartOffset = CShort(Me.btnOptions.Left + Me.btnOptions.Width + Zoom)
                    If mnuDefault.Checked Then SetChartZoom(0)
                    MearsureChart()
                    SetDefaultSize()
                End If
                ' In Fit mode the redraw is requested after FitGraphToWindow below, not here.
                If mnuFit.Checked = False Then
                    ReLoad = True
                    pnlChart.Invalidate()
                End If
            End If
            If mnuFit.Checked = True Then
                FitGraphToWindow()
                ReLoad = True
                pnlChart.Invalidate()
            Else
                AdjustScrollBars()
            End If

        End If
    End Sub

    Private Sub picStretchBtn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStretchBtn.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            isMouseDown = True
        End If
    End Sub

    Private Sub picStretchBtn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStretchBtn.MouseMove
        If isMouseDown Then
            If Not Me.IsMdiChild Then
                ' The form's corner follows the pointer. Adding two thirds of the handle keeps the
                ' pointer over the handle while dragging.
                Me.Width = CInt(MousePosition.X - Me.Left + picStretchBtn.Width * 2 / 3)
                Me.Height = CInt(MousePosition.Y - Me.Top + picStretchBtn.Height * 2 / 3)
            Else 'adjusts for the position of the MDI parent
                ' For an MDI child, screen coordinates are shifted by the parent's position,
                ' caption and menu heights.
                Me.Width = CInt(MousePosition.X - Me.Left - Me.MdiParent.Left + picStretchBtn.Width * 2 / 3)
                Me.Height = CInt(MousePosition.Y - Me.Top - Me.MdiParent.Top - SystemInformation.CaptionHeight - SystemInformation.MenuHeight + picStretchBtn.Height * 2 / 3)
            End If
        End If
    End Sub

    Private Sub picStretchBtn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStretchBtn.MouseLeave
        ' Moving off the handle ends the drag, even with the button still held.
        isMouseDown = False
    End Sub

    Private Sub picStretchBtn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStretchBtn.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            isMouseDown = False
        End If
    End Sub

    Private Sub p1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p1.Paint
        If WindowState = FormWindowState.Maximized Then
            ' The key balls shrink by ScaleReduceFactor when the form is maximised.
            DrawBall(e.Graphics, "In", 0, CShort(0), CShort(BallSize * ScaleReduceFactor))
        Else
            DrawBall(e.Graphics, "In", 0, CShort(0), CShort(BallSize))
        End If

    End Sub

    Private Sub p2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p2.Paint
        If WindowState = FormWindowState.Maximized Then
            DrawBall(e.Graphics, "Serve Winner", 0, CShort(0), CShort(BallSize * ScaleReduceFactor))
        Else
            DrawBall(e.Graphics, "Serve Winner", 0, CShort(0), CShort(BallSize))
        End If
    End Sub

    Private Sub p3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p3.Paint
        If WindowState = FormWindowState.Maximized Then
            DrawBall(e.Graphics, "Ace", 0, CShort(0), CShort(BallSize * ScaleReduceFactor))
        Else
            DrawBall(e.Graphics, "Ace", 0, CShort(0), CShort(BallSize))
        End If
    End Sub

    Private Sub p4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p4.Paint
        If WindowState = FormWindowState.Maximized Then
            DrawBall(e.Graphics, "Out", 0, CShort(0), CShort(BallSize * ScaleReduceFactor))
        Else
            DrawBall(e.Graphics, "Out", 0, CShort(0), CShort(BallSize))
        End If
    End Sub

    Private Sub p5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p5.Paint
        If WindowState = FormWindowState.Maximized Then
            DrawBall(e.Graphics, "Let", 0, CShort(0), CShort(BallSize * ScaleReduceFactor))
        Else
            DrawBall(e.Graphics, "Let", 0, CShort(0), CShort(BallSize))
        End If
    End Sub

    Private Sub p6_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p6.Paint
        If WindowState = FormWindowState.Maximized Then
            DrawBall(e.Graphics, "Out Pressing", 0, CShort(0), CShort(BallSize * ScaleReduceFactor))
        Else
            DrawBall(e.Graphics, "Out Pressing", 0, CShort(0), CShort(BallSize))
        End If
    End Sub

    Private Sub mnuOverlayShots_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOverlayShots.Click
        ShowPanel(Me, pnlShotOverlay, mnuBW.Checked, False)
    End Sub

    Private Sub btnApplyOverlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyOverlay.Click
        ' The overlay checkboxes change the margins MearsureChart adds for balls, so the chart is
        ' measured again before the redraw.
        MearsureChart()
        ReLoad = True
        pnlChart.Invalidate()
        pnlShotOverlay.Hide()
    End Sub

    ''' <summary>
    ''' Draws the chart straight away, with no Paint event, using the zoom of whichever size item is
    ''' ticked. It then hides the scroll bars, stretch handle and options button, leaving only the
    ''' chart and labels.
    ''' </summary>
    Friend Sub LoadFormData()
        AllowResize = False
        If mnu1.Checked = True Then
            SetChartZoom(3)
            MearsureChart()
        ElseIf mnu2.Checked = True Then
            SetChartZoom(4)
            MearsureChart()
        ElseIf mnu3.Checked = True Then
            SetChartZoom(5)
            MearsureChart()
        ElseIf mnu4.Checked = True Then
            SetChartZoom(6)
            MearsureChart()
        ElseIf mnu5.Checked = True Then
            SetChartZoom(7)
            MearsureChart()
        ElseIf mnu6.Checked = True Then
            SetChartZoom(8)
            MearsureChart()
        ElseIf mnu7.Checked = True Then
            SetChartZoom(9)
            MearsureChart()
        ElseIf mnu8.Checked = True Then
            SetChartZoom(10)
            MearsureChart()
        ElseIf mnu9.Checked = True Then
            SetChartZoom(11)
            MearsureChart()
        ElseIf mnu10.Checked = True Then
            SetChartZoom(12)
            MearsureChart()
        ElseIf mnuFit.Checked = True Then
            FitGraphToWindow()
        Else
            SetChartZoom(0)
            MearsureChart()
        End If
        ReLoad = True
        pnlChart.Invalidate()
        ' ReLoad is cleared here, so the Paint queued by the Invalidate above, and processed by
        ' DoEvents, does not draw the chart a second time.
        If ReLoad = True Then
            ReLoad = False
            LoadChart(Nothing)
            AdjustScrollBars()
        End If
        Application.DoEvents()
        HScrollBar.Visible = False
        VScrollBar.Visible = False
        picStretchBtn.Visible = False
        btnOptions.Hide()
    End Sub

    Private Sub pnlChart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlChart.MouseDown
        If mnuEnableClicktoPoint.Checked = True Then
            ' The point under the cursor is its column of width Zoom right of StartOffset.
            ' Example: StartOffset 60, Zoom 10, x 95 gives Int(3.5) + 1 = 4.
            PointNumber = CShort(Int((e.X - StartOffset) / Zoom) + 1)

            CallShowForm(Me, "frmReplay")
        End If
    End Sub

    Private Sub pnlChart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlChart.MouseMove
        If mnuEnableClicktoPoint.Checked = True Then
            PointNumber = CShort(Int((e.X - StartOffset) / Zoom) + 1)
            ' Only 1 to PointsT + PointsO is shown. Outside that range the label is parked
            ' off-screen.
            If PointNumber > 0 And PointNumber <= PointsT + PointsO Then
                lblPointNumber.ForeColor = Color.Black
                lblPointNumber.Text = GetResString("Point") & ": " & PointNumber.ToString
                lblPointNumber.Location = New Point(e.X + pnlChart.Left, CInt(e.Y + pnlChart.Top - lblPointNumber.Height + 40 * cs))

            Else
                lblPointNumber.Text = ""
                lblPointNumber.Location = New Point(CInt(-(500 * cs)), CInt(-(500 * cs)))
            End If
        End If
    End Sub

    Private Sub pnlChart_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlChart.MouseLeave
        lblPointNumber.Hide()
    End Sub

    Private Sub pnlChart_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlChart.MouseEnter
        If mnuEnableClicktoPoint.Checked = True Then
            lblPointNumber.Show()
        Else
            lblPointNumber.Hide()
        End If
    End Sub

    Private Sub lblClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClose.Click
        ' Hides the key for this form only. The saved "Display Shot Key" setting is not changed.
        mnuDisplayShotKey.Checked = False
        pnlKey.Hide()
        Me.Invalidate()
    End Sub

    Private Sub mnuFrameServes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFrameServes.Click
        mnuFrameServes.Checked = Not mnuFrameServes.Checked
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub mnuEnableClicktoPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnableClicktoPoint.Click
        'toggle enable click
        mnuEnableClicktoPoint.Checked = Not mnuEnableClicktoPoint.Checked
        If mnuEnableClicktoPoint.Checked = True Then
            lblPointNumber.Show()
        Else
            lblPointNumber.Hide()
        End If

    End Sub

    Private Sub lblPlayerT1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPlayerT1.TextChanged

    End Sub

    Private Sub mnuBW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBW.Click
        mnuBW.Checked = Not mnuBW.Checked
        If mnuBW.Checked = True Then
            ' The current colours are saved before switching, so unticking restores them. The same
            ' menu on frmTTM and frmNewMatchM is kept in step.
            SavedFormColour = FormColour
            SavedLabelColour = LabelColour
            SavedLineColour = LineColour
            FormColour = Color.WhiteSmoke
            SetFormColourName(False)
            frmTTM.mnuBW.Checked = True
            frmNewMatchM.mnuBW.Checked = True
        Else
            FormColour = SavedFormColour
            SetFormColourName(False)
            LabelColour = SavedLabelColour
            LineColour = SavedLineColour
            frmTTM.mnuBW.Checked = False
            frmNewMatchM.mnuBW.Checked = False
        End If
        ColourForm(Me)
        lblPointNumber.ForeColor = Color.Black

        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub mnuSizeNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu1.Click, mnu2.Click, mnu3.Click, mnu4.Click, mnu5.Click, mnu6.Click, mnu7.Click, mnu8.Click, mnu9.Click, mnu10.Click
        Dim cntrl As New System.Windows.Forms.MenuItem

        cntrl = CType(sender, System.Windows.Forms.MenuItem)
        ' This relies on the menu item's Text, not its Tag, being a plain number. Text 1 becomes
        ' zoom value 3, the mnu1 case in SetChartZoom. Non-numeric text throws here.
        SetChartZoom(CSng(CDbl(cntrl.Text) + 2))
        MearsureChart()
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    Private Sub mnuDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDefault.Click
        SetChartZoom(0)
        MearsureChart()
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

    ''' <summary>
    ''' First Zoom is lowered until the chart is shorter than the client area, stopping at 1. If it
    ''' is still too tall, the search restarts from the fit zoom and shrinks to the width instead.
    ''' Each step reads the whole match file again through MearsureChart.
    ''' </summary>
    Private Sub FitGraphToWindow()
        SetChartZoom(99)
        MearsureChart()
        Do Until pnlChart.Height < Me.ClientSize.Height Or Zoom <= 1
            Zoom -= 1
            MearsureChart()
        Loop
        'if the bitmap height was too big then it must be too wide too
        'so scale it first by it's height and then by it's width
        If pnlChart.Height > Me.ClientSize.Height Then
            SetChartZoom(99)
            MearsureChart()
            Do Until pnlChart.Width < Me.ClientSize.Width Or Zoom <= 1
                Zoom -= 1
                MearsureChart()
            Loop
        End If
    End Sub

    Private Sub mnuFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFit.Click
        FitGraphToWindow()
        ReLoad = True
        pnlChart.Invalidate()
    End Sub

#End Region
End Class
