Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text

Partial Module [Global]

    Friend Sub DrawBall(g As Graphics, ShotOutcome As String, Left As Short, Top As Short, Optional BallSizeFixed As Short = 0) 'should output the ball slightly small (no useful diff below brush size 9 unless zoom)

        Dim d As Rectangle = New Rectangle(Left, Top, BallSize, BallSize)
        ' A non-zero BallSizeFixed overrides the scaled size for every outcome except the two
        ' volley cases, which rebuild d below.
        If BallSizeFixed <> 0 Then
            d.Width = BallSizeFixed
            d.Height = BallSizeFixed
        End If

        Dim im As Bitmap

        Select Case ShotOutcome
            ' An empty outcome is drawn as a plain in ball.
            Case "In", ""
                If BallSize = 5 * cs * cf Then im = New Bitmap(GetResImage("ballYellow22@3x.png"))
                im = New Bitmap(GetResImage("ballYellow22@3x.png"))
            Case "Serve Winner", "Forcing Error"
                If BallSize = 5 * cs * cf Then im = New Bitmap(GetResImage("ballDarkGreen22@3x.png"))
                im = New Bitmap(GetResImage("ballDarkGreen22@3x.png"))
            Case "Forcing Volley Error"
                im = New Bitmap(GetResImage("ballDarkGreen22@3x.png"))
                ' The volley outcome draws a half-size ball inset inside the full ball's cell,
                ' e.g. BallSize 12 gives a 6-pixel ball offset by 3; at the base size the inset is
                ' a fixed 1 pixel. This replaces d, so BallSizeFixed has no effect here.
                If BallSize = Int(5 * cs * cf) Then
                    d = New Rectangle(Left + 1, Top + 1, BallSize / 2, BallSize / 2)       'for zoom factor less than 2.0 used on Full Screen mode
                Else
                    d = New Rectangle(Left + BallSize / 4, Top + BallSize / 4, BallSize / 2, BallSize / 2)
                End If
            Case "Out", "Out Passing Shot", "Netted", "Netted Passing Shot", "DoubleFault", "DoubleFaultOffNet"
                If BallSize = 5 * cs * cf Then im = New Bitmap(GetResImage("ballRed22@3x.png"))
                im = New Bitmap(GetResImage("ballRed22@3x.png"))
            Case "Out Pressing", "Netted Pressing", "Put-Away", "Foot Fault"
                If BallSize = 5 * cs * cf Then im = New Bitmap(GetResImage("ballDarkRed22@3x.png"))
                im = New Bitmap(GetResImage("ballDarkRed22@3x.png"))
            Case "Ace", "Winner", "Passing Shot"
                If BallSize = 5 * cs * cf Then im = New Bitmap(GetResImage("ballGreen22@3x.png"))
                im = New Bitmap(GetResImage("ballGreen22@3x.png"))
            Case "Net-Cord", "Net Cord", "Out Off-Net", "Let", "Let Winner", "In Off-Net"
                If BallSize = 5 * cs * cf Then im = New Bitmap(GetResImage("ballGrey22@3x.png"))
                im = New Bitmap(GetResImage("ballGrey22@3x.png"))
            Case "Volleyed"
                im = New Bitmap(GetResImage("ballGrey.bmp"))
                ' Same half-size inset as the forcing volley error, with a different image.
                If BallSize = Int(5 * cs * cf) Then
                    d = New Rectangle(Left + 1, Top + 1, BallSize / 2, BallSize / 2)
                Else
                    d = New Rectangle(Left + BallSize / 4, Top + BallSize / 4, BallSize / 2, BallSize / 2)
                End If
            Case Else
                ' Unknown outcomes draw nothing, and the message box appears on each such call.
                MessageBox.Show("System error - invalid shot outcome: " & ShotOutcome, AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
        End Select

        If Not im Is Nothing Then
            g.DrawImage(im, d, 0, 0, im.Width, im.Height, GraphicsUnit.Pixel, imageAttr)
            im.Dispose()
            im = Nothing
            d = Nothing
        End If
    End Sub

    Friend Sub SetScale(frm As Form, WindowSize As String, Optional DoUpdateSetting As Boolean = True)

        If WindowSize = "" Then WindowSize = "Default"
        If WindowSize = "Standard" Then
            If Not SquareScreen Then
                WindowSize = "Default"
            Else
                WindowSize = Screen.PrimaryScreen.Bounds.Width.ToString & "x" & Screen.PrimaryScreen.Bounds.Height.ToString
            End If
        End If

        If WindowSize = "Default" Then WindowSize = "360x480"
        ' The resolved size is what gets stored, so "Default" and "Standard" are saved as a "WxH"
        ' string, while "Revert" and "Full Screen" are saved as given.
        If DoUpdateSetting Then Call UpdateSetting("Court Window Size", WindowSize)

        If WindowSize = "Revert" Then
            ' Revert only inverts the current scale factor and returns before any position is
            ' recomputed, e.g. cs 1.5 becomes about 0.667; calling it again gives 1.5 back.
            cs = 1 / cs
            Exit Sub

        ElseIf Not WindowSize = "Full Screen" Then

            ' Any other value must have the form "WxH" with a numeric height. For "360x480" with
            ' cf 1, cs is 480/320 = 1.5 and co is 0.5*(360 - 360) = 0; for "800x480", co is 220,
            ' which centres the 4:3 court.
            sa = Split(WindowSize, "x")
            cs = sa(1) / 320 * cf 'court dimensioned at 320 units high and 240 units wide
            co = 0.5 * (sa(0) - 0.75 * sa(1)) * cf 'for centred screen

            cw = 1 * cf
            ch = 1 * cf

        ElseIf frm.Name = "frmGraphical" Then

            If Portrait Then
                If My.Computer.Screen.WorkingArea.Height < My.Computer.Screen.WorkingArea.Width Then
                    cs = (My.Computer.Screen.WorkingArea.Height - SystemInformation.CaptionHeight) / (320 * cf) 'court dimensioned at 320 units high and 240 units wide
                Else
                    cs = (My.Computer.Screen.WorkingArea.Width - SystemInformation.CaptionHeight) / (320 * cf) 'court dimensioned at 320 units high and 240 units wide
                End If
                co = (My.Computer.Screen.WorkingArea.Width - (cs * 240 * cf)) / 2 'for centred screen 
                cw = 1
                ch = 1
            Else
                If My.Computer.Screen.WorkingArea.Height < My.Computer.Screen.WorkingArea.Width Then
                    cs = (My.Computer.Screen.WorkingArea.Width) / (320 * cf) 'court dimensioned at 320 units long
                Else
                    cs = (My.Computer.Screen.WorkingArea.Height) / (320 * cf) 'court dimensioned at 320 units long
                End If
                ' Landscape draws the 240-unit court width down the screen, so cw squeezes it to
                ' the usable height. E.g. working area 1920x1040, caption 23, cf 1: cs = 6 and cw
                ' = 1017/1440, about 0.71.
                cw = (My.Computer.Screen.WorkingArea.Height - SystemInformation.CaptionHeight) / (240 * cs * cf)
                co = 0
                ch = 1
            End If

        ElseIf frm.Name = "frmReplay" Or frm.Name = "frmShotAnalyse" Then

            'must spread vertically to 320 for the player movements to line up but maybe get distorted horizontally for far right messages, but corrected by reducing the width and cutting some off in real time expanded messages
            If My.Computer.Screen.WorkingArea.Height < My.Computer.Screen.WorkingArea.Width Then
                ' This form applies cf twice, giving (height - caption) * cf * cf / 320, and co
                ' takes 90% of the spare width, so the court sits towards the right rather than
                ' centred.
                cs = ((My.Computer.Screen.WorkingArea.Height - SystemInformation.CaptionHeight) / 320 * cf) * (cf)
            Else
                cs = ((My.Computer.Screen.WorkingArea.Width - SystemInformation.CaptionHeight) / 320 * cf) * (cf)
            End If
            co = (My.Computer.Screen.WorkingArea.Width - (cs * 240)) * 0.9
            cw = 1
            ch = 1

        Else

            'must spread vertically to 320 for the player movements to line up but maybe get distorted horizontally for far right messages, but corrected by reducing the width and cutting some off in real time expanded messages
            If My.Computer.Screen.WorkingArea.Height < My.Computer.Screen.WorkingArea.Width Then
                cs = ((My.Computer.Screen.WorkingArea.Height - SystemInformation.CaptionHeight) / 320 * cf)
            Else
                cs = ((My.Computer.Screen.WorkingArea.Width - SystemInformation.CaptionHeight) / 320 * cf)
            End If
            co = (My.Computer.Screen.WorkingArea.Width - (cs * 240)) / 2
            cw = 1
            ch = 1

        End If

        ' frmReport never changes SavedWindowSize, and a Full Screen call with DoUpdateSetting
        ' False keeps the previous value.
        If Not frm.Name = "frmReport" And (Not WindowSize = "Full Screen" Or DoUpdateSetting) Then SavedWindowSize = WindowSize

        CourtWidth = 240 * cs * cw
        CourtHeight = 320 * cs * ch

        ' co is added before cw is applied, so the centring offset is scaled by cw as well. With
        ' cs 1.5, co 0 and cw 1: sidelineleft 60, centreline 180, tramlineright 336.
        netpoleleft = (8 * cs + co) * cw
        tramlineleft = (16 * cs + co) * cw
        sidelineleft = (40 * cs + co) * cw
        centreline = (120 * cs + co) * cw
        sidelineright = (200 * cs + co) * cw
        tramlineright = (224 * cs + co) * cw
        netpoleright = (232 * cs + co) * cw

        ' Vertical positions take no offset. With cs 1.5 and ch 1: baselinefar 30, netline 240,
        ' baselinenear 450. Results are rounded on assignment to Short.
        baselinefar = 20 * cs * ch
        servelinefar = 90 * cs * ch
        netline = 160 * cs * ch
        servelinenear = 230 * cs * ch
        baselinenear = 300 * cs * ch

        GetBallSize()                           'calls getBallSize as part of the scaling process
        ' Must follow GetBallSize because it reads the new BallSize; an odd size rounds up, e.g. 9
        ' gives 5.
        BallHalf = (BallSize + 1) / 2
        ' Scaled by cs only, not by cw or ch.
        netarea = 20 * cs

        ' Court units for the sideways shift of a serving player: 13 in singles, 60 in doubles.
        If Not Doubles Then
            PlayerTServeOffset = 13 * cs * cw
            PlayerOServeOffset = 13 * cs * cw
        Else
            PlayerTServeOffset = 60 * cs * cw
            PlayerOServeOffset = 60 * cs * cw
        End If

    End Sub

    ''' <summary>
    ''' The Portrait parameter hides the module field of the same name, so the caller's value
    ''' decides the layout.
    ''' </summary>
    Friend Sub DrawCourt(g As Graphics, Portrait As Boolean)

        Dim w As Single
        ' Line width is 2*cs*cf with a floor of 2 pixels; e.g. cs 1.5, cf 1 gives 3 and
        ' LineWidthHalf 1.
        If cs * cf * 2 < 2 Then w = 2 Else w = cs * cf * 2

        LineWidthHalf = Int(w / 2)                                      'line width
        Dim p As New Pen(LineColour, w)
        Dim sb As New SolidBrush(CourtColour)                           'court colour

        ' The width includes 2*co so the margins on both sides of a centred court are filled too.
        g.FillRectangle(sb, 0.0F, 0.0F, CourtWidth + 2 * co, CourtHeight)

        'portrait
        If Portrait Then
            ' Baselines run LineWidthHalf past each tramline so the corners cover the outer edge
            ' of the side line strokes.
            g.DrawLine(p, tramlineleft - LineWidthHalf, baselinefar, tramlineright + LineWidthHalf, baselinefar)        'baseline far
            g.DrawLine(p, tramlineleft - LineWidthHalf, baselinenear, tramlineright + LineWidthHalf, baselinenear)      'baseline near

            g.DrawLine(p, tramlineleft, baselinefar, tramlineleft, baselinenear)          'tramline left
            g.DrawLine(p, sidelineleft, baselinefar, sidelineleft, baselinenear)          'sideline left
            g.DrawLine(p, tramlineright, baselinefar, tramlineright, baselinenear)        'tramline right
            g.DrawLine(p, sidelineright, baselinefar, sidelineright, baselinenear)           'sideline right

            g.DrawLine(p, sidelineleft, servelinefar, sidelineright, servelinefar)        ' serveline far
            g.DrawLine(p, sidelineleft, servelinenear, sidelineright, servelinenear)      'serveline near
            g.DrawLine(p, centreline, servelinefar, centreline, servelinenear)            'centreline

            ' Centre marks point into the court from each baseline, 5 units at the far end and 4
            ' at the near end.
            g.DrawLine(p, centreline, baselinefar, centreline, baselinefar + 5 * cs)      'centremark far
            g.DrawLine(p, centreline, baselinenear, centreline, baselinenear - 4 * cs)      'centremark near

            ' The pen is recoloured and widened only after all court lines are drawn; on a brown
            ' court the net is dark grey so it stays visible.
            If CourtColour.Equals(Color.Brown) Then p.Color = Color.DarkGray Else p.Color = Color.Brown
            p.Width = cs * 3
            g.DrawLine(p, netpoleleft, netline, netpoleright, netline)

            'landscape
        Else
            g.DrawLine(p, baselinenear, tramlineleft - LineWidthHalf, baselinenear, tramlineright + LineWidthHalf)     'baseline
            g.DrawLine(p, baselinefar, tramlineleft - LineWidthHalf, baselinefar, tramlineright + LineWidthHalf)

            g.DrawLine(p, baselinefar, tramlineleft, baselinenear, tramlineleft)          'tramline left
            g.DrawLine(p, baselinefar, sidelineleft, baselinenear, sidelineleft)          'sideline left
            g.DrawLine(p, baselinefar, tramlineright, baselinenear, tramlineright)     'tramline right
            g.DrawLine(p, baselinefar, sidelineright, baselinenear, sidelineright)           'sideline right

            g.DrawLine(p, servelinefar, sidelineleft, servelinefar, sidelineright)          ' serveline far
            g.DrawLine(p, servelinenear, sidelineleft, servelinenear, sidelineright)          'serveline near
            g.DrawLine(p, servelinefar, centreline, servelinenear, centreline)            'centreline

            g.DrawLine(p, baselinefar, centreline, baselinefar + 5 * cs, centreline)            'centremark far
            g.DrawLine(p, baselinenear, centreline, baselinenear - 4 * cs, centreline)            'centremark near

            If CourtColour.Equals(Color.Brown) Then p.Color = Color.DarkGray Else p.Color = Color.Brown
            p.Width = cs * 3
            g.DrawLine(p, netline, netpoleleft, netline, netpoleright)

        End If

        p.Dispose()
        sb.Dispose()

    End Sub

    Friend Sub ExitProgram()

        ' Any exception skips the rest of the block, including the keep prompt, but Finally still
        ' ends the application.
        Try

            ' Timers are stopped before any message box so none fires while the exit prompts are
            ' open.
            frmNewMatchM.tmrCheckForFile.Enabled = False        'disable incase the screen saver wipes the task bar and hides the dialog box window
            frmTTM.tmrFlash.Enabled = False
            frmTTM.tmrAutoRun.Enabled = False                   'disable incase the screen saver wipes the task bar and hides the dialog box window
            frmTTM.tmrMatchTime.Enabled = False
            frmNewMatchM.tmrDelay.Enabled = False

            CloseSplash()

            ' Only "No" as the first field skips the prompt; a missing setting reads as "" and the
            ' prompt is shown.
            sa = Split(ReadSetting("File Prompt"), ",")
            If Not sa(0) = "No" AndAlso File.Exists(MatchFileName) Then
                If MsgBox("Keep this Match?" & vbLf & vbCr & vbLf & vbCr & """" & MatchFileName & """", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    ' Deletion needs two answers: No to keeping, then Yes to deleting.
                    If MsgBox("Are you sure you want to delete this match file?" & vbLf & vbCr & vbLf & vbCr & """" & MatchFileName & """", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                        File.Delete(MatchFileName)
                    End If
                End If
            End If

            frmTTM.Dispose()
            frmTTM = Nothing
            frmNewMatchM.Dispose()
            frmNewMatchM = Nothing

        Catch
            'do nothing
        Finally
            ' ExitThread ends the message loop without raising Closing again: frmTT's Dispose only
            ' hides it, so Application.Exit would run frmTT_Closing after the forms are gone.
            Application.ExitThread()
        End Try

    End Sub

    ''' <summary>
    ''' Each matching line adds its value and a trailing comma, so the result is a list like "No,"
    ''' and callers split on commas. Stored values therefore cannot contain commas.
    ''' </summary>
    Friend Function ReadSetting(RecType1 As String, Optional RecType2 As String = "") As String

        'returns values for RecTypeValue1 & RecTypeValue2 for existing settings or "" if not found
        'RecType2 should be used when appending value like when reading playing name (one line for each player name)

        Try

            ReadSetting = ""
            sr = File.OpenText(SettingsFileName)                    'just opens for REading

            Do While sr.Peek <> -1

                s = sr.ReadLine
                ' Reading stops at the first blank line; settings after it are not seen.
                If s = "" Then Exit Do                              'if error reading end of file
                Dim parts() As String = Split(s, ",")
                If Trim(RecType2) = "" Then
                    If parts(0) = RecType1 Then ReadSetting &= parts(1) & ","
                Else
                    ' With RecType2 the first two fields form the key and the third is returned; a
                    ' matching line without exactly three fields clears the result and stops.
                    If parts(0) = RecType1 And parts(1) = RecType2 Then
                        If parts.GetUpperBound(0) = 2 Then
                            ReadSetting &= parts(2) & ","
                        Else
                            ReadSetting = ""
                            Exit Do
                        End If
                    End If
                End If
            Loop

            sr.Close()

        Catch                                                       'if error reading file then return "" to avoid lockup
            ' A missing file or a line with no comma ends here with "".
            ReadSetting = ""
        End Try

    End Function

    ''' <summary>
    ''' Needs the settings file to exist and has no error handling, so read or write failures reach
    ''' the caller.
    ''' </summary>
    Friend Sub UpdateSetting(RecType As String, RecValue1 As String, Optional RecValue2 As String = "", Optional Replace As Boolean = False)

        'updates or adds a Setting based upon RecType & RecValue

        If (Trim(RecType) = "" Or Trim(RecValue1) = "") And RecType <> "Registered Name" Then Exit Sub

        'strip out line feeds and carriage returns
        RecValue1 = RecValue1.Replace(vbCrLf, "")
        RecValue2 = RecValue2.Replace(vbCrLf, "")

        Dim nData As New StringBuilder
        Dim ExistsAlready As Boolean = False                    'will become true if a setting is already on the file (and just updated)


        sr = File.OpenText(SettingsFileName)                    'just opens for Reading
        Do While sr.Peek <> -1
            s = sr.ReadLine
            ' Blank lines are dropped when the file is rewritten.
            If Not s = "" Then
                Dim parts() As String = Split(s, ",")
                ' Without RecValue2 every line of that type is overwritten, duplicates included.
                ' With RecValue2 the key is type plus RecValue1; Replace writes "type,RecValue2",
                ' dropping RecValue1 from that line.
                If Trim(RecValue2) = "" Then                        ' if update then compare just record type, else if add then compare type and value
                    If parts(0) = RecType Then
                        nData.Append(RecType & "," & RecValue1 & vbCrLf)       'update
                        ExistsAlready = True                                            'indicate that record was originally on the file
                    Else
                        nData.Append(s & vbCrLf)                               'replacing whole line to maintain order of records
                    End If
                ElseIf parts(0) = RecType And parts(1) = RecValue1 Then
                    If Not Replace Then
                        nData.Append(RecType & "," & RecValue1 & "," & RecValue2 & vbCrLf)       'update
                    Else
                        nData.Append(RecType & "," & RecValue2 & vbCrLf)       'update
                    End If
                    ExistsAlready = True                                                'indicate that setting was originally on the file
                Else
                    nData.Append(s & vbCrLf)                               'do not update so add existing record on the file to the new unchanged
                End If
            End If
        Loop

        sr.Close()

        GC.Collect()                                                        'release resources incase not done automatically

        ' CreateText truncates the file, so the whole contents are rewritten from nData; a new
        ' setting is appended afterwards at the end.
        sw = File.CreateText(SettingsFileName)                  'create new file with same name and new values/records
        sw.AutoFlush = True
        sw.Write(nData.ToString)
        sw.Close()

        GC.Collect()                                                        'release resources incase not done automatically

        If Not ExistsAlready Then                                           'if setting not already on the file then append
            sw = File.AppendText(SettingsFileName)                          'add the new record because it wasn't already on the file
            sw.AutoFlush = True
            If Trim(RecValue2) = "" Then
                sw.WriteLine(RecType & "," & RecValue1)
            Else
                sw.WriteLine(RecType & "," & RecValue1 & "," & RecValue2)
            End If
            sw.Close()
        End If

    End Sub

    Friend Sub DeleteSetting(RecType As String, Optional RecValue1 As String = "")

        'deletes a Setting based upon RecType & RecValue1
        'all records of the type are deleted when RecValue1 = ""

        Dim nData As New StringBuilder
        sr = File.OpenText(SettingsFileName)                    'just opens for Reading
        Do While sr.Peek <> -1
            s = sr.ReadLine
            Dim parts() As String = Split(s, ",")
            ' An empty RecValue1 removes every line of the type; otherwise only lines whose first
            ' two fields match are removed.
            If RecValue1 = "" Then
                If parts(0) <> RecType Then
                    nData.Append(s & vbCrLf)                               'delete by not re-adding whole line to maintain order of records
                End If
            ElseIf Not (parts(0) = RecType And parts(1) = RecValue1) Then
                nData.Append(s & vbCrLf)                               'delete by not re-adding whole line to maintain order of records
            End If
        Loop
        sr.Close()

        GC.Collect()                                                        'release resources incase not done automatically

        sw = File.CreateText(SettingsFileName)                  'create new file with same name and new values/records
        sw.AutoFlush = True
        sw.Write(nData.ToString)
        sw.Close()

    End Sub

    ''' <summary>
    ''' Mono's printer graphics place text in points, whatever the page unit, so Draw draws the
    ''' page on a bitmap of it, three pixels a unit, and the bitmap is printed.
    ''' </summary>
    Friend Sub PrintOnBitmap(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal Draw As Action(Of Graphics))
        Using Page As New Bitmap(e.PageBounds.Width * 3, e.PageBounds.Height * 3)
            Page.SetResolution(100, 100)
            Using g As Graphics = Graphics.FromImage(Page)
                g.ScaleTransform(3, 3)
                Draw(g)
            End Using
            e.Graphics.DrawImage(Page, 0, 0, e.PageBounds.Width, e.PageBounds.Height)
        End Using
    End Sub

    ''' <summary>
    ''' True when a court form takes its maximised layout: the window is maximised, or the Full
    ''' Screen zoom is on outside a report page, as Mono reads that window's state back as Normal.
    ''' </summary>
    Friend Function LaidOutMaximised(ByVal frm As Form) As Boolean
        Return frm.WindowState = FormWindowState.Maximized Or (frmNewMatchM.mnuZoomFullScreen.Checked And Not frm.IsMdiChild)
    End Function

End Module
