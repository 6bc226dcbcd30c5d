' Drives navigation between the app's forms and applies the shared colour theme and box sizing to
' them, plus helpers for messages, centred panels, embedded resources and the racket image.
' CallShowForm records the calling form and the target's name in FromForm and FromFormName at a
' new FormDepth, creates the target form once and hands both forms to ShowForm. ShowReturnForm
' reverses this: it re-shows the recorded caller, clears that slot, lowers FormDepth, then
' disposes the returning form and reloads whatever the revealed form shows. UserClicked is held
' False while forms switch. frmNewMatchM must already exist, because its zoom menu item is read on
' every switch.
Partial Module [Global]

    ''' <summary>
    ''' Player and surface names entered elsewhere; when returning from settings to frmNewMatch they
    ''' are written back into its text boxes.
    ''' </summary>
    Friend PlayerT As String
    Friend PlayerO As String
    Friend CourtSurface As String
    Friend AppName As String

    ''' <summary>
    ''' FormColour becomes the back colour of every themed form; LabelColour replaces label text
    ''' colours that are still default, white or black.
    ''' </summary>
    Friend FormColour As Color
    Friend LabelColour As Color

    ''' <summary>
    ''' One instance per form type, created by CallShowForm when Nothing. ShowReturnForm disposes
    ''' most of them and sets them back to Nothing, so the next visit builds a fresh form; frmTTM
    ''' and frmSplashM are not disposed here.
    ''' </summary>
    Friend frmChartM As frmChart
    Friend frmColoursM As frmColours
    Friend frmGraphicalM As frmGraphical
    Friend frmHelpM As frmHelp
    Friend frmReportTextM As frmReportText
    Friend frmNewMatchM As frmNewMatch
    Friend frmSettingsM As frmSettings
    Friend frmShotAnalyseM As frmShotAnalyse
    Friend frmSplashM As frmSplash
    Friend frmStatsM As frmStats
    Friend frmTTM As frmTT
    Friend frmReportM As frmReport
    Friend frmReplayM As frmReplay

    ''' <summary>
    ''' When True, showing frmTT immediately chains on to frmSettings, with frmTT recorded as the
    ''' caller.
    ''' </summary>
    Friend ShowSettings As Boolean
    ''' <summary>
    ''' Copied into frmHelp or frmReportText just before either is shown.
    ''' </summary>
    Friend TextFormData As String
    ''' <summary>
    ''' Taken from the revealed form's WindowState after zoom and sizing have been applied in
    ''' ShowReturnForm.
    ''' </summary>
    Friend SavedWindowState As Short



    ''' <summary>
    ''' Themes a form by walking its top-level controls, the pages of any TabControl, the children
    ''' of those pages and panels nested inside them. Labels still showing a default colour get
    ''' LabelColour, and text and combo boxes get a common font and height. Controls nested deeper
    ''' are not visited.
    ''' </summary>
    Friend Sub ColourForm(frm As Form)

        Dim ctl As Control
        Dim SubCtl As Control
        Dim FormBoxHeight As Short
        Dim FormFont As Font

        ' For example, cf = 1.5 gives a box height of 39.
        FormBoxHeight = cf * 26
        FormFont = TextBoxFont9

        frm.BackColor = FormColour

        For Each ctl In frm.Controls
            If TypeOf ctl Is Label Then
                ' The ToString test matches the system colour ControlText; labels with any other
                ' custom colour keep it. Top-level labels change only their fore colour, while
                ' nested ones also take FormColour as their back colour.
                If InStr(ctl.ForeColor.ToString, "ControlText") <> 0 Or ctl.ForeColor.Equals(Color.White) Or ctl.ForeColor.Equals(Color.Black) Then
                    ctl.ForeColor = LabelColour
                End If
            ElseIf TypeOf ctl Is TabControl Then
                For Each SubCtl In ctl.Controls
                    ' Only tab pages take the form colour; the loop below still visits every child
                    ' of each tab page.
                    If TypeOf SubCtl Is TabPage Then SubCtl.BackColor = FormColour
                    Dim lab As New Control
                    For Each lab In SubCtl.Controls
                        If TypeOf lab Is Label Or TypeOf lab Is Panel Or TypeOf lab Is CheckBox Or TypeOf lab Is GroupBox Or TypeOf lab Is RadioButton Then
                            If InStr(lab.ForeColor.ToString, "ControlText") <> 0 Or lab.ForeColor.Equals(Color.White) Or lab.ForeColor.Equals(Color.Black) Then
                                lab.ForeColor = LabelColour
                                lab.BackColor = FormColour
                            End If
                            ' A panel sitting on a tab page matches the type list above, so its
                            ' own children are handled here, one level down.
                            If TypeOf lab Is Panel Then
                                For Each sublab As Control In lab.Controls
                                    If TypeOf sublab Is Label Or TypeOf sublab Is Panel Or TypeOf sublab Is CheckBox Or TypeOf sublab Is GroupBox Or TypeOf sublab Is RadioButton Then
                                        If InStr(sublab.ForeColor.ToString, "ControlText") <> 0 Or sublab.ForeColor.Equals(Color.White) Or sublab.ForeColor.Equals(Color.Black) Then
                                            sublab.ForeColor = LabelColour
                                            sublab.BackColor = FormColour
                                        End If
                                    ElseIf TypeOf sublab Is TextBox Or TypeOf sublab Is ComboBox Then
                                        sublab.Font = FormFont
                                        sublab.Height = FormBoxHeight

                                    End If
                                Next
                            End If
                        ElseIf TypeOf lab Is TextBox Or TypeOf lab Is ComboBox Then
                            lab.Font = FormFont
                            lab.Height = FormBoxHeight
                        ElseIf TypeOf lab Is Panel Then
                            For Each sublab As Control In lab.Controls
                                If TypeOf sublab Is Label Or TypeOf sublab Is Panel Or TypeOf sublab Is CheckBox Or TypeOf sublab Is GroupBox Or TypeOf sublab Is RadioButton Then
                                    If InStr(sublab.ForeColor.ToString, "ControlText") <> 0 Or sublab.ForeColor.Equals(Color.White) Or sublab.ForeColor.Equals(Color.Black) Then
                                        sublab.ForeColor = LabelColour
                                        sublab.BackColor = FormColour
                                    End If
                                ElseIf TypeOf sublab Is TextBox Or TypeOf sublab Is ComboBox Then
                                    sublab.Font = FormFont
                                    sublab.Height = FormBoxHeight
                                End If
                            Next
                        End If
                    Next
                    lab.Update()
                Next
            ElseIf TypeOf ctl Is TextBox Or TypeOf ctl Is ComboBox Then
                ' On these forms, top-level text and combo boxes keep their designed font and
                ' height.
                If TypeOf frm Is frmTT Or TypeOf frm Is frmReplay Or TypeOf frm Is frmReportText Or TypeOf frm Is frmReportScore Then
                Else
                    ctl.Font = FormFont
                    ctl.Height = FormBoxHeight
                End If
            ElseIf TypeOf ctl Is Panel Then
                ' On these forms, boxes inside top-level panels keep their designed font and
                ' height.
                If TypeOf frm Is frmReportScore Or TypeOf frm Is frmReplay Then
                Else
                    For Each SubCtl In ctl.Controls
                        If TypeOf SubCtl Is TextBox Or TypeOf SubCtl Is ComboBox Then
                            SubCtl.Font = FormFont
                            SubCtl.Height = FormBoxHeight
                        End If
                    Next
                End If
            End If
            ctl.Update()
        Next ctl
        frm.Refresh()
    End Sub
    ''' <summary>
    ''' Opens a form by name. It pushes the caller and the name, builds the form on first use,
    ''' scales it and sizes it, then shows it. The matching ShowReturnForm pops the same slot.
    ''' </summary>
    Friend Sub CallShowForm(frmFrom As Form, frmName As String)

        Hglass()    ' Prevent user from Clicking on another form

        ' Held False while forms switch, and set back to True at the end.
        UserClicked = False

        FormDepth += 1
        FromForm(FormDepth) = frmFrom   ' Stores from form in FormDepth
        FromFormName(FormDepth) = frmName


        Dim ZoomFullScreen As Boolean
        ' Read once here, so every form built in this call uses the same zoom choice.
        ZoomFullScreen = frmNewMatchM.mnuZoomFullScreen.Checked

        Select Case frmName
            Case "frmSplash"
                If frmSplashM Is Nothing Then
                    frmSplashM = New frmSplash
                    ' The splash screen is sized before scaling and never fills the screen, unlike
                    ' the other forms.
                    SetFormSize(frmSplashM, False)
                    ScaleForm(frmSplashM, cs, 0)
                End If
                ShowForm(frmFrom, frmSplashM)
            Case "frmChart"
                If frmChartM Is Nothing Then
                    frmChartM = New frmChart
                    ScaleForm(frmChartM, cs, 0)
                    SetFormSize(frmChartM, ZoomFullScreen)
                End If
                ShowForm(frmFrom, frmChartM)
            Case "frmColours"
                If frmColoursM Is Nothing Then
                    frmColoursM = New frmColours
                    ScaleForm(frmColoursM, cs, 0)
                    SetFormSize(frmColoursM, ZoomFullScreen)
                End If
                ShowForm(frmFrom, frmColoursM)
            Case "frmGraphical"
                If frmGraphicalM Is Nothing Then
                    frmGraphicalM = New frmGraphical
                    ScaleForm(frmGraphicalM, cs, 0)
                    SetFormSize(frmGraphicalM, ZoomFullScreen)
                End If
                ShowForm(frmFrom, frmGraphicalM)
            Case "frmHelp"
                If frmHelpM Is Nothing Then
                    frmHelpM = New frmHelp
                    ScaleForm(frmHelpM, cs, 0)
                    SetFormSize(frmHelpM, ZoomFullScreen)
                End If
                frmHelpM.TextFormData = TextFormData
                ShowForm(frmFrom, frmHelpM)
            ' The report text form is rescaled and resized on every call, not only when it is
            ' created, and it always takes the non-zoomed size.
            Case "frmReportText"
                If frmReportTextM Is Nothing Then
                    frmReportTextM = New frmReportText
                End If
                frmReportTextM.TextFormData = TextFormData
                ScaleForm(frmReportTextM, cs, 0)
                SetFormSize(frmReportTextM, False)
                ShowForm(frmFrom, frmReportTextM)
            Case "frmSettings"
                If frmSettingsM Is Nothing Then
                    frmSettingsM = New frmSettings
                    ScaleForm(frmSettingsM, cs, 0)
                    SetFormSize(frmSettingsM, ZoomFullScreen)
                End If
                ShowForm(frmFrom, frmSettingsM)
            Case "frmShotAnalyse"
                If frmShotAnalyseM Is Nothing Then
                    frmShotAnalyseM = New frmShotAnalyse
                    ScaleForm(frmShotAnalyseM, cs, 0)
                    SetFormSize(frmShotAnalyseM, ZoomFullScreen)
                End If
                ShowForm(frmFrom, frmShotAnalyseM)
            Case "frmStats"
                If frmStatsM Is Nothing Then
                    frmStatsM = New frmStats
                    ScaleForm(frmStatsM, cs, 0)
                    SetFormSize(frmStatsM, ZoomFullScreen)
                End If
                ShowForm(frmFrom, frmStatsM)
            Case "frmReplay"
                If frmReplayM Is Nothing Then
                    frmReplayM = New frmReplay
                    ScaleForm(frmReplayM, cs, 0)
                    SetFormSize(frmReplayM, ZoomFullScreen)
                End If
                ShowForm(frmFrom, frmReplayM)
            Case "frmTT"
                If frmTTM Is Nothing Then
                    ' frmTT is not scaled here, and it is sized only when full-screen zoom is off.
                    frmTTM = New frmTT
                End If
                If ZoomFullScreen = False Then SetFormSize(frmTTM, False)
                ShowForm(frmFrom, frmTTM)

                ' If user wanted to see the  Settings and start from Tip Toss then we need to turn around now
                If ShowSettings Then
                    ' This recursive call pushes a second level onto the stack, so one call raises
                    ' FormDepth by two. Returning from settings then lands on frmTT.
                    CallShowForm(frmTTM, "frmSettings")
                End If
            Case "frmReport"
                If frmReportM Is Nothing Then
                    frmReportM = New frmReport
                    ScaleForm(frmReportM, cs, 0)
                    SetFormSize(frmReportM, ZoomFullScreen)
                End If
                ShowForm(frmFrom, frmReportM)
                ' The report loads its data after it is shown.
                frmReportM.LoadFormData()

            Case Else
                ' For an unknown name, the depth has already been raised and the caller recorded,
                ' but no form is shown.
                MsgBox("System error - unknown form: " & frmName & ". Please contact support@scoreapp.example", MsgBoxStyle.Critical)
        End Select

        UserClicked = True

    End Sub
    Friend Sub ShowMessage(MessageText As String)
        MessageBox.Show(MessageText, AppName, MessageBoxButtons.OK, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
    End Sub
    ''' <summary>
    ''' Centres a panel on the form. If the panel is larger than the client area, the client area is
    ''' first grown to fit it. For example, a 300x200 client area and a 400x150 panel make the
    ''' client area 400x200 and place the panel at left 0, top 25.
    ''' </summary>
    Friend Sub ShowPanel(frm As Form, pnl As Panel, BW As Boolean, Optional AllowForSIP As Boolean = False)
        With pnl
            ' A black-and-white request or the WhiteSmoke theme gives a Gainsboro panel; otherwise
            ' the panel is white.
            If BW Or FormColour.Equals(Color.WhiteSmoke) Then pnl.BackColor = Color.Gainsboro Else pnl.BackColor = Color.White

            Dim NewSize As Size
            If .Width > frm.ClientSize.Width Or .Height > frm.ClientSize.Height Then
                NewSize.Width = Math.Max(.Width, frm.ClientSize.Width)
                NewSize.Height = Math.Max(.Height, frm.ClientSize.Height)
                frm.ClientSize = NewSize
            End If
            ' The division gives a Double, which rounds when assigned to Left. For example, a
            ' client width of 301 and a panel width of 100 give 100.5, which becomes 100.
            .Left = frm.ClientSize.Width / 2 - .Width / 2
            If TypeOf frm Is frmShotAnalyse Or TypeOf frm Is frmReplay Then
                ' On shot analysis and replay, the panel is centred on the court height rather
                ' than the whole client area.
                .Top = CourtHeight / 2 - .Height / 2
            Else
                .Top = frm.ClientSize.Height / 2 - .Height / 2
            End If


            ' Clamping keeps the panel's top-left corner on the form when the panel is taller or
            ' wider than the area it was centred in.
            If .Left < 0 Then .Left = 0
            If .Top < 0 Then .Top = 0
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Shows the target at the caller's location with the theme and zoom state applied, then hides
    ''' the caller.
    ''' </summary>
    Friend Sub ShowForm(frmFrom As Form, frmTo As Form)

        UserClicked = False ' To prevent Activate event looping

        ' Manual start position lets the Location copied below take effect.
        frmFrom.StartPosition = FormStartPosition.Manual
        frmTo.StartPosition = FormStartPosition.Manual
        frmTo.Location = frmFrom.Location

        ColourForm(frmTo)

        If frmNewMatchM.mnuZoomFullScreen.Checked Then
            frmTo.WindowState = FormWindowState.Maximized
        Else
            frmTo.WindowState = FormWindowState.Normal
        End If

        ' Sets a 96 dpi base for DPI auto-scaling before the form is first shown.
        frmTo.AutoScaleDimensions = New SizeF(96, 96)
        frmTo.AutoScaleMode = AutoScaleMode.Dpi

        frmTo.Show()    ' Show ShowForm must come after ColourForm else Touch screen keyboard text box height gets messed up


        ' Only a form lying wholly off the left edge is pulled back to 0.
        If frmTo.Left + frmTo.Width < 0 Then
            frmTo.Left = 0
        End If

        UserClicked = True

        frmFrom.Hide()

        Arrow(Nothing)  ' Restore mouse to normal

    End Sub
    ''' <summary>
    ''' Returns from frmName to the form recorded at the current FormDepth. ReturnForm supplies the
    ''' position to copy, and frmName selects which instance to dispose and what to reload
    ''' afterwards.
    ''' </summary>
    Friend Sub ShowReturnForm(ReturnForm As Form, frmName As String, Optional RePositionPreviousForm As Boolean = True)

        ' Any failing statement below, such as disposing a form field that is Nothing, is skipped
        ' and the method carries on.
        On Error Resume Next

        ' MDI children return here without touching the stack, so FormDepth is unchanged.
        If ReturnForm.IsMdiChild Then Exit Sub

        UserClicked = False ' To prevent Activate event looping

        ' The previous form is shown early only when it is wider than the returning form.
        If FromForm(FormDepth).Width > ReturnForm.Width Then FromForm(FormDepth).Show()
        ' The previous form takes the returning form's position only outside full-screen zoom. An
        ' edge lying wholly off-screen is reset to 0 instead.
        If RePositionPreviousForm And frmNewMatchM.mnuZoomFullScreen.Checked = False Then
            If ReturnForm.Left + ReturnForm.Width < 0 Then
                FromForm(FormDepth).Left = 0
            Else
                FromForm(FormDepth).Left = ReturnForm.Left
            End If
            If ReturnForm.Top + ReturnForm.Height < 0 Then
                FromForm(FormDepth).Top = 0
            Else
                FromForm(FormDepth).Top = ReturnForm.Top
            End If
        End If
        If frmNewMatchM.mnuZoomFullScreen.Checked Then
            ' Going from replay back to the chart only re-maximises the chart; outside full
            ' screen, the chart also keeps its current size.
            If ReturnForm.Name = "frmReplay" And FromForm(FormDepth).Name = "frmChart" Then
                UserClicked = True
                FromForm(FormDepth).Show()
                FromForm(FormDepth).WindowState = FormWindowState.Maximized
            Else
                SetZoom("Full Screen", FromForm(FormDepth))
            End If
        Else
            If ReturnForm.Name = "frmReplay" And FromForm(FormDepth).Name = "frmChart" Then
            Else
                SetFormSize(FromForm(FormDepth), False)
            End If
        End If

        ' Save current state so that we can restore to this setting when we activate the From form
        SavedWindowState = FromForm(FormDepth).WindowState

        ' Recolouring runs again because zoom may have changed the size of boxes.
        ColourForm(FromForm(FormDepth)) ' Need ro resize buttons and boxes according to zoom level

        ' Display old form
        FromForm(FormDepth).Show()
        ' After the decrement, FromFormName(FormDepth) holds the name recorded when the revealed
        ' form was itself opened. For example, frmNewMatch opens frmTT (depth 1, "frmTT"), which
        ' opens frmSettings (depth 2). Returning from settings shows frmTT, drops to depth 1 and
        ' reads "frmTT".
        FromForm(FormDepth) = Nothing
        FormDepth = FormDepth - 1


        Select Case frmName
            Case "frmColours"
                ' The court surface is saved only when the colours form was opened from settings.
                If FromFormName(FormDepth) = "frmSettings" Then SaveCourtSurface()
                frmColoursM.Dispose()
                frmColoursM = Nothing

            Case "frmChart"
                frmChartM.Dispose()
                frmChartM = Nothing

            Case "frmGraphical"
                With frmTTM
                    ' Returning from the graphical form refreshes two of frmTT's combo lists.
                    LoadSettingCombo(.comComment, "Comment")
                    LoadSettingCombo(.comCustomStat, "Custom Stat")
                End With

                frmGraphicalM.Dispose()
                frmGraphicalM = Nothing

            Case "frmHelp"
                frmHelpM.Dispose()
                frmHelpM = Nothing

            Case "frmReportText"
                frmReportTextM.Dispose()
                frmReportTextM = Nothing

            Case "frmSettings"
                frmSettingsM.Dispose()
                frmSettingsM = Nothing

                Select Case FromFormName(FormDepth)
                    Case "frmNewMatch"
                        With frmNewMatchM
                            ' Collapses doubled ampersands into one before they go into the text
                            ' boxes.
                            If PlayerT IsNot Nothing Then .txtPlayerT.Text = Replace(PlayerT, "&&", "&")
                            If PlayerO IsNot Nothing Then .txtPlayerO.Text = Replace(PlayerO, "&&", "&")
                            If CourtSurface IsNot Nothing Then .txtCourtSurface.Text = CourtSurface

                            If .comPlayerT IsNot Nothing Then LoadSettingCombo(.comPlayerT, "Player1")
                            If .comPlayerO IsNot Nothing Then LoadSettingCombo(.comPlayerO, "Player2")
                            If .comTournament IsNot Nothing Then LoadSettingCombo(.comTournament, "Event")
                            If .comOtherInfo IsNot Nothing Then LoadSettingCombo(.comOtherInfo, "Other Info")
                            If .cmbCourtSurface IsNot Nothing Then LoadSettingCombo(.cmbCourtSurface, "Court Surface")
                        End With
                    Case "frmGraphical"
                        frmGraphicalM.LoadSettingValues()
                    Case "frmTT"
                        With frmTTM
                            LoadSettingCombo(.comComment, "Comment") 'Trying to reload speeds up loading
                            LoadSettingCombo(.comCustomStat, "Custom Stat")
                            frmTTM.Refresh()
                        End With
                End Select

            Case "frmShotAnalyse"
                frmShotAnalyseM.Dispose()
                frmShotAnalyseM = Nothing
            Case "frmStats"
                frmStatsM.Dispose()
                frmStatsM = Nothing
            Case "frmReport"
                frmReportM.Dispose()
                frmReportM = Nothing
            Case "frmReplay"
                frmReplayM.Dispose()
                frmReplayM = Nothing

            Case "frmTT"
                ' Leaving frmTT does not dispose it; it calls ResetNewMatch instead.
                ResetNewMatch()
        End Select

        UserClicked = True

        ' Turns off the Resume Next handling set at the start of the method.
        On Error GoTo 0

    End Sub
    Friend Sub EnableSIP()

    End Sub
    ''' <summary>
    ''' Loads an embedded image named after the assembly, with spaces turned into underscores, then
    ''' a dot and the resource name. For example, an assembly called "My App" and "x.png" give
    ''' "My_App.x.png". Any failure shows a message and returns Nothing.
    ''' </summary>
    Friend Function GetResImage(ByVal ResourceName As String) As Drawing.Image

        Try
            Dim AssemblyName As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name.Replace(" ", "_")
            Dim Stream As IO.Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(AssemblyName & "." & ResourceName)
            GetResImage = Image.FromStream(Stream)
        Catch
            MessageBox.Show("Failure accessing resource: " & ResourceName, AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            GetResImage = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Looks up a string in the resGeneral resources, keeping a single-entry cache of the last name
    ''' and value. A lookup that fails in any way returns the name itself, and that fallback is
    ''' cached too.
    ''' </summary>
    Public Function GetResString(ResourceName As String) As String

        ' Speed up as we are accessing the same resource many times
        If LastResourceName <> "" And LastResourceValue <> "" Then
            If ResourceName = LastResourceName Then
                GetResString = LastResourceValue
                Exit Function
            End If
        End If

        Dim AssemblyName As String = Reflection.Assembly.GetExecutingAssembly().GetName().Name.Replace(" ", "_")
        Dim ResManager = New Resources.ResourceManager(AssemblyName & ".resGeneral", Reflection.Assembly.GetExecutingAssembly())
        Try
            Dim ResStr As String
            ' A missing key gives Nothing here, so Trim throws and the Catch returns the name.
            ResStr = ResManager.GetString(ResourceName.Trim).Trim
            If ResStr Is Nothing Then
                GetResString = ResourceName
            Else
                GetResString = ResStr
            End If
        Catch
            GetResString = ResourceName
        End Try

        LastResourceValue = GetResString
        LastResourceName = ResourceName

    End Function
    ''' <summary>
    ''' Draws the racket image at the top-left of the paint surface, scaled to 19 by 32 times cs
    ''' times cf; for example, a product of 2 draws it at 38 by 64. The image is reloaded on every
    ''' call and disposed after drawing.
    ''' </summary>
    Public Sub DrawRacket(e As System.Windows.Forms.PaintEventArgs)

        Dim ResImage As Image = GetResImage("racket70@2x.png")
        Dim Racket As New Bitmap(ResImage)
        Dim Dest As New Rectangle(0, 0, 19 * cs * cf, 32 * cs * cf)
        e.Graphics.DrawImage(Racket, Dest, 0, 0, Racket.Width, Racket.Height, GraphicsUnit.Pixel, imageAttr)
        Racket.Dispose()
        ResImage.Dispose()
        Racket = Nothing
        Dest = Nothing
    End Sub

End Module
