''' <summary>
''' An MDI page designer for printed match reports: score, chart, statistics, shot-diagram, shot-key
''' and text panels are MDI children placed on a paper-sized area, whose top-left and bottom-right
''' corners are marked by two 1-pixel frmReportBackground forms. Layouts live in the settings as one
''' string: "¬" separates panel records and ";" separates fields. LoadLayout parses that string into
''' panels and SaveLayout writes it back, with positions taken relative to the top-left marker and
''' divided by cf. While the page is unlocked, frmReport_MouseEnter selects the panel under the
''' pointer by giving it a sizable border and shifting it, and it undoes both on the panel left
''' behind. Printing goes through DrawPage and DrawControls, which redraw each panel's bitmap,
''' labels and text boxes onto the printer graphics, using the same marker offset.
''' </summary>
Public Class frmReport

    Private SavedFormColourName As String
    ''' <summary>
    ''' Copies of the shared colours taken when the page loads. SetColours derives the working
    ''' colours from them for each colour mode, and closing puts them back.
    ''' </summary>
    Private SavedFormColour, SavedLabelColour, SavedLineColour As Color
    Private LayoutName As String
    Private LastForm As Form
    ''' <summary>
    ''' Holds the panel, page or marker last entered while unlocked. Only a real panel is bordered
    ''' and shifted up by TopAdj and LeftAdj, and that must be undone before another panel is
    ''' selected. ClearLayout resets it to Nothing.
    ''' </summary>
    Private CurrentForm As Form
    ''' <summary>
    ''' Pointer position at the moment of the last selection. frmReport_MouseEnter ignores enter
    ''' events while the pointer has not moved from it.
    ''' </summary>
    Private SelectedAt As Point
    Private StartMove As Boolean
    ''' <summary>
    ''' Number of saved layouts, as counted by LoadOpenMenu. Saving while it is at most 1 makes the
    ''' saved layout the default.
    ''' </summary>
    Private PageCount As Short
    ''' <summary>
    ''' Fields of the record being parsed, split on ";". frmReport_Load fills it from the page
    ''' defaults record, and LoadLayout fills it from each panel record in turn.
    ''' </summary>
    Private sb() As String
    ''' <summary>
    ''' Amount a selected panel is moved up so its content stays in place once a caption and sizable
    ''' border are added. With a caption height of 23 and a border height of 1, this is 23 + 3 + 1 =
    ''' 27.
    ''' </summary>
    Private TopAdj As Short = SystemInformation.CaptionHeight + 3 * SystemInformation.BorderSize.Height + 1
    ''' <summary>
    ''' Horizontal counterpart of TopAdj. With a border width of 1, this is 3 + 1 = 4.
    ''' </summary>
    Private LeftAdj As Short = 3 * SystemInformation.BorderSize.Width + 1
    ''' <summary>
    ''' Marker at the top-left corner of the paper. It moves with the client's scrolling, so
    ''' negating its Top and Left gives the offsets that turn panel positions into page positions.
    ''' </summary>
    Private frmPlaceTL As New frmReportBackground
    ''' <summary>
    ''' Marker placed at the paper's far corner by RepositionForm, so the MDI client's scroll range
    ''' covers the whole page.
    ''' </summary>
    Private frmPlaceBR As New frmReportBackground
    ''' <summary>
    ''' The form's MdiClient, found by ChangeBackColor during load. The Invalidate calls in the
    ''' menus depend on it having been set.
    ''' </summary>
    Private ctlMDI As MdiClient
    Private ShowGrid, ShowMargins As Boolean
    ''' <summary>
    ''' Paper size, orientation and margins. They size the drawn page, the window and the printed
    ''' output.
    ''' </summary>
    Private ReportPageSettings As New System.Drawing.Printing.PageSettings
    ''' <summary>
    ''' Spacing of the grid dots and of grid snapping, in pixels. It is set to 10 or 20 by mnuSmall
    ''' and mnuLarge.
    ''' </summary>
    Private ReportGridSize As Short = 10
    Private PageSetupInfoLoaded As Boolean = False
    ''' <summary>
    ''' Page margins, already multiplied by cf. They are drawn as lines on the page, and
    ''' frmReport_Closing stores them divided by cf.
    ''' </summary>
    Private MarginL, MarginR, MarginT, MarginB As Short
    ''' <summary>
    ''' Name of the layout loaded when the page opens; "" means none. It is persisted by
    ''' frmReport_Closing in the defaults record.
    ''' </summary>
    Private CurrentDefault As String
    ''' <summary>
    ''' Gates LayoutChanged. It is set when the page is unlocked or cleared, and it is cleared when
    ''' a layout loads locked.
    ''' </summary>
    Private LayoutPossibleChange As Boolean = False
    ''' <summary>
    ''' Set when frmReport_Closing asks for a save, so mnuSaveLayoutAs_Click skips reloading the
    ''' layout onto a page that is closing.
    ''' </summary>
    Private FormIsClosing As Boolean = False

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Checks the entries whose text equals LayoutName in both layout menus. Previous is disabled
    ''' when the first View entry is checked and Next when the last one is. Indexing the first and
    ''' last entries requires mnuView to hold at least one layout.
    ''' </summary>
    Private Sub SetPageMenus()
        Dim mnu As MenuItem

        For Each mnu In mnuView.MenuItems
            If mnu.Text = LayoutName Then
                mnu.Checked = True
            Else
                mnu.Checked = False
            End If
        Next mnu

        For Each mnu In mnuLoadLayout.MenuItems
            If mnu.Text = LayoutName Then
                mnu.Checked = True
            Else
                mnu.Checked = False
            End If
        Next mnu

        If mnuView.MenuItems(0).Checked Then
            mnuPreviousPage.Enabled = False
        Else
            mnuPreviousPage.Enabled = True
        End If

        If mnuView.MenuItems(mnuView.MenuItems.Count - 1).Checked Then
            mnuNextPage.Enabled = False
        Else
            mnuNextPage.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Redraws the visible labels and text boxes of a panel onto the print graphics, with nested
    ''' panels drawn through recursion. Page position is marker offset + panel position + control
    ''' position. For example, with the marker scrolled to Top -40, a panel at Top 60 and a label at
    ''' Top 10, the label lands at y = 40 + 60 + 10 = 110.
    ''' </summary>
    Private Sub DrawControls(ByVal frm As Control, ByVal OffsetLeft As Short, ByVal OffsetTop As Short, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim ctl As Control
        Dim FinalLeft As Short
        Dim DeltaY As Short
        Dim StrFormat As New StringFormat
        ' Unclipped, as Mono's printer graphics otherwise drop text drawn into a rectangle.
        StrFormat.FormatFlags = StringFormatFlags.NoClip
        Dim OffsetY As Short = frmPlaceTL.Top * -1
        Dim OffsetX As Short = frmPlaceTL.Left * -1

        For Each ctl In frm.Controls
            If ctl.Visible Then
                ' Controls that start beyond the panel's client area are cut off on screen, so
                ' they are left off the page too.
                If ctl.Top >= frm.ClientSize.Height Then Continue For
                If ctl.Left >= frm.ClientSize.Width Then Continue For

                FinalLeft = 0

                ' A brush is made per control in its fore colour and disposed at the end of the
                ' loop body.
                Dim BrushERB As New SolidBrush(ctl.ForeColor)

                If TypeOf (ctl) Is Label Then
                    Dim lbl As Label = CType(ctl, Label)
                    ' Labels display "&&" as one ampersand. DrawString treats text literally, so
                    ' the text is reduced before drawing and doubled again after it is drawn.
                    lbl.Text = Replace(lbl.Text, "&&", "&")
                    Dim LabWidth As Short = e.Graphics.MeasureString(lbl.Text, lbl.Font).Width
                    ' Only the height is needed, to place the text vertically within the label.
                    Dim LabHeight As Short = e.Graphics.MeasureString(lbl.Text, lbl.Font).Height

                    Select Case lbl.TextAlign
                        Case ContentAlignment.MiddleCenter, ContentAlignment.TopCenter, ContentAlignment.BottomCenter
                            StrFormat.Alignment = StringAlignment.Center
                        Case ContentAlignment.MiddleRight, ContentAlignment.TopRight, ContentAlignment.BottomRight
                            StrFormat.Alignment = StringAlignment.Far
                        Case Else
                            StrFormat.Alignment = StringAlignment.Near
                    End Select

                    ' The vertical offset copies the label's alignment. With a label 30 high and
                    ' text 14 high, middle alignment gives (30 - 14) / 2 = 8 and bottom alignment
                    ' gives 16.
                    Select Case lbl.TextAlign
                        Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                            DeltaY = lbl.Height - LabHeight
                        Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                            DeltaY = (lbl.Height - LabHeight) / 2
                        Case Else
                            DeltaY = 0
                    End Select

                    ' The rectangle is widened by 5 and heightened by 2 beyond the label, giving
                    ' measured text a little slack before it wraps.
                    Dim flr As New RectangleF(OffsetX + OffsetLeft + frm.Left + ctl.Left + FinalLeft, OffsetY + OffsetTop _
                                              + frm.Top + ctl.Top + DeltaY, ctl.Width + 5, ctl.Height + 2)
                    e.Graphics.DrawString(lbl.Text, lbl.Font, BrushERB, flr, StrFormat)

                    lbl.Text = Replace(lbl.Text, "&", "&&")
                ElseIf TypeOf (ctl) Is TextBox Then
                    Dim txt As TextBox = CType(ctl, TextBox)
                    Dim TextWidth As Short = e.Graphics.MeasureString(txt.Text, txt.Font).Width

                    ' Text in a text box sits a fixed 2 pixels below the box's top edge.
                    DeltaY = 2

                    Select Case txt.TextAlign
                        Case HorizontalAlignment.Right
                            StrFormat.Alignment = StringAlignment.Far
                        Case HorizontalAlignment.Center
                            StrFormat.Alignment = StringAlignment.Center
                        Case Else
                            StrFormat.Alignment = StringAlignment.Near
                    End Select
                    Dim RecTxt As New Rectangle(OffsetX + OffsetLeft + frm.Left + ctl.Left, OffsetY + OffsetTop + frm.Top + ctl.Top, ctl.Width + 1, ctl.Height)
                    ' A border is drawn only for bordered boxes. The white fill is applied only
                    ' when the box's back colour is white, so other boxes show the page colour
                    ' behind them.
                    If txt.BorderStyle = BorderStyle.FixedSingle Or txt.BorderStyle = BorderStyle.Fixed3D Then
                        If txt.BackColor.Equals(Color.White) Then
                            e.Graphics.FillRectangle(Brushes.White, RecTxt)
                        End If
                        e.Graphics.DrawRectangle(New Pen(Color.Black, 1), RecTxt)
                    End If
                    Dim flr As New RectangleF(RecTxt.X + FinalLeft, RecTxt.Y + DeltaY, ctl.Width + 5, ctl.Height + 2)
                    e.Graphics.DrawString(txt.Text, txt.Font, BrushERB, flr, StrFormat)
                ElseIf TypeOf (ctl) Is Panel Then
                    ' A panel's children are drawn by the same routine, with the current form's
                    ' position passed as extra offset.
                    DrawControls(ctl, frm.Left, frm.Top, e)
                End If

                BrushERB.Dispose()
            End If
        Next ctl

        StrFormat.Dispose()

    End Sub

    ''' <summary>
    ''' Snaps a form to the grid, but only while the page is unlocked. The remainder test uses the
    ''' offset from the marker, while the rounding uses the raw position. With grid 10 and Top 47,
    ''' 47 mod 10 is 7, so Top becomes CInt(4.7) * 10 = 50. CInt rounds halves to even, so 45
    ''' becomes 40.
    ''' </summary>
    Private Sub AlignFormToGrid(ByVal frm As Form)
        If mnuUnlock.Checked Then
            With frm
                Dim TL, TT As Integer

                TT = .Top + -frmPlaceTL.Top
                TL = frm.Left + -frmPlaceTL.Left
                If TT Mod ReportGridSize <> 0 Then
                    .Top = CInt(.Top / ReportGridSize) * ReportGridSize
                End If
                If TL Mod ReportGridSize <> 0 Then
                    frm.Left = CInt(frm.Left / ReportGridSize) * ReportGridSize
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Sets the shared colours from the checked colour mode. Full colour restores the saved
    ''' colours. Courts mode keeps the saved form colour for courts on a white page with black
    ''' labels. Minimal mode uses white and black for everything except courts, which follow the
    ''' white page. With no mode checked, the colours stay as they are.
    ''' </summary>
    Private Sub SetColours()
        If mnuFullColor.Checked Then
            FormColour = SavedFormColour
            CourtColour = FormColour
            LabelColour = SavedLabelColour
            LineColour = SavedLineColour
        ElseIf mnuColorCourts.Checked Then
            CourtColour = SavedFormColour
            FormColour = Color.White
            LabelColour = Color.Black
            LineColour = SavedLineColour
        ElseIf mnuMinimalColor.Checked Then
            FormColour = Color.White
            CourtColour = FormColour
            LabelColour = Color.Black
            LineColour = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Hooks MouseEnter on a form and on its direct children, so moving onto any part of a panel
    ''' selects it through frmReport_MouseEnter.
    ''' </summary>
    Private Sub SetUpFormMouseHandelers(ByVal frm As Form)
        Dim ctl As Control

        AddHandler frm.MouseEnter, AddressOf frmReport_MouseEnter
        For Each ctl In frm.Controls
            AddHandler ctl.MouseEnter, AddressOf frmReport_MouseEnter
            If TypeOf (ctl) Is Panel Then
                For Each ctl3 As Control In ctl.Controls
                    AddHandler ctl.MouseEnter, AddressOf frmReport_MouseEnter
                Next ctl3
            End If
        Next ctl
    End Sub

    ''' <summary>
    ''' Applies the current colour mode and reloads every panel's content by form name. Text panels
    ''' expand their keywords first, and the shot key gets the page colour around a white key panel.
    ''' It then rereads the smoothing and ball-size settings into their menus and repaints the page.
    ''' </summary>
    Private Sub RefreshFormsData()
        Dim frm As Form

        Hglass()

        SetColours()
        StatusBar1.Text = "Refreshing "

        For Each frm In Me.MdiChildren
            StatusBar1.Text &= " > "
            Select Case frm.Name
                Case "frmReportScore"
                    ColourForm(frm)
                    CType(frm, frmReportScore).LoadFormData()
                Case "frmShotAnalyse"
                    ColourForm(frm)
                    CType(frm, frmShotAnalyse).LoadFormData()
                Case "frmChart"
                    ColourForm(frm)
                    CType(frm, frmChart).LoadFormData()
                Case "frmStats"
                    ColourForm(frm)
                    CType(frm, frmStats).LoadFormData()
                Case "frmReportText"
                    ColourForm(frm)
                    Dim frmX As frmReportText = CType(frm, frmReportText)
                    frmX.ProcessKeyWords(frmX, True, LayoutName)
                    frmX.LoadFormData()
                Case "frmShotKey"
                    frm.BackColor = FormColour
                    CType(frm, frmShotKey).pnlKey.BackColor = Color.White
                Case "frmReportBackground"
                    ColourForm(frm)
            End Select
        Next

        ' Smoothing is on only when the first comma-separated field of the setting is "On".
        sa = Split(ReadSetting("Graphics Smoothing", ""), ",")
        If sa(0) = "On" Then
            mnuLineGraphicsSmoothing.Checked = True
        Else
            mnuLineGraphicsSmoothing.Checked = False
        End If

        mnuSmallBallSize.Checked = GetBallSize()

        ctlMDI.Invalidate()
        StatusBar1.Text = ""
        frmPlaceTL.txtFocusHold.Focus()
    End Sub

    ''' <summary>
    ''' Closes and disposes every child except the two corner markers (both are
    ''' frmReportBackground). It also forgets the selection, unchecks both layout menus and leaves
    ''' the page unlocked and nameless. Refresh and DoEvents let the removed panels disappear before
    ''' anything new is loaded.
    ''' </summary>
    Private Sub ClearLayout()
        Dim frm As Form

        For Each frm In Me.MdiChildren
            If frm.Name <> "frmReportBackground" Then
                frm.Close()
                frm.Dispose()
                frm = Nothing
            End If
        Next
        CurrentForm = Nothing

        UncheckMenus(mnuView.MenuItems)
        UncheckMenus(mnuLoadLayout.MenuItems)
        mnuUnlock.Checked = True
        LayoutPossibleChange = True
        StatusBar1.Text = ""
        LayoutName = ""
        Me.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Puts the markers at the paper's corners, using the paper size as given. Width and height are
    ''' swapped in landscape, so 850 by 1100 paper puts the bottom-right marker at (850, 1100) in
    ''' portrait and (1100, 850) in landscape.
    ''' </summary>
    Private Sub RepositionForm()
        frmPlaceTL.Left = 0
        frmPlaceTL.Top = 0
        If ReportPageSettings.Landscape Then
            frmPlaceBR.Left = ReportPageSettings.PaperSize.Height
            frmPlaceBR.Top = ReportPageSettings.PaperSize.Width
        Else
            frmPlaceBR.Left = ReportPageSettings.PaperSize.Width
            frmPlaceBR.Top = ReportPageSettings.PaperSize.Height

        End If
    End Sub

    ''' <summary>
    ''' Sizes the window to the page times cf, plus 13 times cf of slack and the caption, menu and
    ''' status bar heights. The window is maximized instead when that size reaches the screen's
    ''' working area. For example, with cf 1 and 850-wide portrait paper, the width is 863.
    ''' </summary>
    Private Sub ResizeForm()
        WindowState = FormWindowState.Normal
        If ReportPageSettings.Landscape Then
            Width = (ReportPageSettings.PaperSize.Height + 13) * cf
            Height = ReportPageSettings.PaperSize.Width * cf + SystemInformation.CaptionHeight + SystemInformation.MenuHeight + StatusBar1.Height + 13 * cf
            If (ReportPageSettings.PaperSize.Height + 13) * cf >= Screen.PrimaryScreen.WorkingArea.Width Or _
                (ReportPageSettings.PaperSize.Width + SystemInformation.CaptionHeight + SystemInformation.MenuHeight + StatusBar1.Height) + 13 * cf >= Screen.PrimaryScreen.WorkingArea.Height Then
                WindowState = FormWindowState.Maximized
            End If
        Else
            Width = (ReportPageSettings.PaperSize.Width + 13) * cf
            Height = ReportPageSettings.PaperSize.Height * cf + SystemInformation.CaptionHeight + SystemInformation.MenuHeight + StatusBar1.Height + 13 * cf
            If ReportPageSettings.PaperSize.Height * cf + SystemInformation.CaptionHeight + SystemInformation.MenuHeight + StatusBar1.Height + 13 * cf >= Screen.PrimaryScreen.WorkingArea.Height Or _
               (ReportPageSettings.PaperSize.Width + 13) * cf >= Screen.PrimaryScreen.WorkingArea.Width Then
                WindowState = FormWindowState.Maximized
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the page from a stored layout. Records start at index 5, after the "Locked" header
    ''' and four empty fields that SaveLayout writes, and the last element is skipped because the
    ''' string ends with "¬". Each panel is created through LoadForm in print mode, so it is
    ''' borderless and parked 5000 pixels to the left. Its checked options are restored next, then
    ''' its stored bounds times cf. The panels are moved onto the page only after all of them are
    ''' loaded and refreshed.
    ''' </summary>
    Private Sub LoadLayout(ByVal PageName As String)
        Dim LayoutLines() As String
        Dim Item1 As Short
        Dim n As Short
        Dim n2 As Short
        Dim Frm As Form
        Dim frmScore As frmReportScore = Nothing
        Dim frmShotAnalyse As frmShotAnalyse = Nothing
        Dim frmChart As frmChart = Nothing
        Dim frmStats As frmStats = Nothing
        Dim frmText As frmReportText = Nothing
        Dim frmShotKey As frmShotKey = Nothing
        Dim frmHelp As frmHelp = Nothing
        Dim SingleNode() As String

        Hglass()

        ' The marker is reset to the origin before loading, because stored positions are relative
        ' to it.
        If frmPlaceTL.Top <> 0 Or frmPlaceTL.Left <> 0 Then RepositionForm()

        ReportLayoutForm = True

        ' A setting value with no comma is treated as a layout that is not in the settings.
        ' Otherwise the layout is the text before the first comma.
        sa = Split(ReadSetting("Report Page Layout", PageName), ",")
        If sa.GetUpperBound(0) = 0 Then
            Arrow(Nothing)
            MessageBox.Show("Report Page Layout '" & PageName & "' not in Settings File.", AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        SetPageMenus()

        LayoutLines = Split(sa(0), "¬")
        ' A loaded layout starts locked. This keeps frmReport_MouseEnter from bordering panels and
        ' leaves LayoutPossibleChange false below.
        mnuUnlock.Checked = False
        StatusBar1.Text = "Loading "

        For n = 5 To LayoutLines.GetUpperBound(0) - 1
            sb = Split(LayoutLines(n), ";")
            StatusBar1.Text &= " > "
            Select Case sb(0)

                ' Panels whose options are restored from the record have all their check boxes and
                ' menu items cleared first, so only the stored ones end up checked.
                Case "frmReportScore"
                    frmScore = New frmReportScore
                    LoadForm(frmScore, True)
                    UnCheckCheckBoxes(frmScore)
                    UncheckMenus(frmScore.cxmOptions.MenuItems)
                    Frm = frmScore
                Case "frmShotAnalyse"
                    frmShotAnalyse = New frmShotAnalyse
                    LoadForm(frmShotAnalyse, True)
                    UnCheckCheckBoxes(frmShotAnalyse)
                    UncheckMenus(frmShotAnalyse.cxmOptions.MenuItems)
                    Frm = frmShotAnalyse
                Case "frmChart"
                    frmChart = New frmChart
                    LoadForm(frmChart, True)
                    UnCheckCheckBoxes(frmChart)
                    UncheckMenus(frmChart.cxmOptions.MenuItems)
                    Frm = frmChart
                Case "frmStats"
                    frmStats = New frmStats
                    LoadForm(frmStats, True)
                    UnCheckCheckBoxes(frmStats)
                    UncheckMenus(frmStats.cxmOptions.MenuItems)
                    Frm = frmStats
                Case "frmReportText"
                    frmText = New frmReportText()
                    ' Text records carry the raw text in field 7 and the font fields from 8
                    ' onward, which ProcessFormat reads.
                    frmText.txtText.Text = sb(7)
                    frmText.ProcessFormat(sb, 8)
                    frmText.txtText.BackColor = FormColour
                    frmText.TextFormData = ""
                    LoadForm(frmText, True)
                    frmText.btnOptions.Hide()
                    UnCheckCheckBoxes(frmText)
                    UncheckMenus(frmText.cxmOptions.MenuItems)
                    Frm = frmText
                Case "frmShotKey"
                    frmShotKey = New frmShotKey
                    LoadForm(frmShotKey, True)
                    Frm = frmShotKey
                Case "frmHelp"
                    frmHelp = New frmHelp
                    frmHelp.TextFormData = ""
                    LoadForm(frmHelp, True)
                    Frm = frmHelp
                Case Else
                    Frm = Nothing
            End Select
            If Frm Is Nothing Then
                MessageBox.Show("Invalid form found on Report Page Layout " & LayoutName & " - Form: " & Str(n) & "," & vbNewLine & vbNewLine & s, AppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Hglass()
            SetUpFormMouseHandelers(Frm)

            ' Option tokens start at field 7, or at field 14 for text panels, after their text,
            ' font, colour and two empty fields. The last field is skipped because each record
            ' ends with ";".
            Item1 = 7
            If Frm.Name = "frmReportText" Then Item1 = 14

            ' A token starting with "chk" checks a box and one starting with "mnu" checks a menu
            ' item. A "com" token sets the score filter from its untranslated key: for example,
            ' "comGameScoreFilter-Break Point" shows GetResString("Break Point"). Empty tokens are
            ' ignored, and any other token stops the load with an error message.
            For n2 = Item1 To sb.GetUpperBound(0) - 1
                If sb(n2).StartsWith("chk") Then
                    FindAndCheckCheckBox(Frm, sb(n2))
                ElseIf sb(n2).StartsWith("mnu") Then
                    Select Case Frm.Name
                        Case "frmReportScore"
                            FindAndCheckMenu(frmScore.cxmOptions.MenuItems, sb(n2))
                        Case "frmShotAnalyse"
                            FindAndCheckMenu(frmShotAnalyse.cxmOptions.MenuItems, sb(n2))
                        Case "frmChart"
                            FindAndCheckMenu(frmChart.cxmOptions.MenuItems, sb(n2))
                        Case "frmStats"
                            FindAndCheckMenu(frmStats.cxmOptions.MenuItems, sb(n2))
                        Case "frmReportText"
                            FindAndCheckMenu(frmText.cxmOptions.MenuItems, sb(n2))
                        Case "frmShotKey"
                        Case "frmHelp"
                            FindAndCheckMenu(frmHelp.MainMenu1.MenuItems, sb(n2))
                    End Select
                ElseIf sb(n2).StartsWith("com") Then
                    SingleNode = sb(n2).Split("-"c)
                    If SingleNode(0) = "comGameScoreFilter" Then
                        frmShotAnalyse.comGameScoreFilter.Text = GetResString(SingleNode(1))
                    End If
                ElseIf sb(n2) = "" Then
                Else
                    MessageBox.Show("Error found in Report Layout: " & LayoutName & " - node: " & Str(n) & "," & Str(n2) & vbNewLine & vbNewLine & s, AppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next n2

            ' Left keeps the -5000 park, and that is removed by the loop after the panels are
            ' refreshed.
            Frm.Top = sb(1) * cf
            Frm.Left = sb(2) * cf - 5000
            Frm.Height = sb(3) * cf
            Frm.Width = sb(4) * cf
        Next
        ReportLayoutForm = False

        RefreshFormsData()

        StatusBar1.Text = GetResString("Page Layout") & ": " & LayoutName

        If LayoutName = CurrentDefault Then StatusBar1.Text &= " (Default)"

        If mnuUnlock.Checked Then
            LayoutPossibleChange = True
        Else
            LayoutPossibleChange = False
        End If

        For Each Frm In Me.MdiChildren
            If Frm.Name <> "frmReportBackground" Then
                Frm.Left += 5000
            End If
        Next

        Arrow(Nothing)
    End Sub


    ''' <summary>
    ''' Serialises the visible panels, except the corner markers, into s, in the format LoadLayout
    ''' reads. Fields are name, top, left, height and width divided by cf, two empty fields,
    ''' type-specific data, then tokens for checked boxes and menus, with "¬" closing each record.
    ''' With DoSave false, the string is only built, which is how LayoutChanged compares it.
    ''' </summary>
    Private Sub SaveLayout(ByVal DoSave As Boolean)
        Dim frm As Form
        Dim OffsetY As Short = frmPlaceTL.Top * -1
        Dim OffsetX As Short = frmPlaceTL.Left * -1

        s = ""
        s &= "Locked¬"
        s &= "¬¬¬¬"
        For Each frm In Me.MdiChildren
            If frm.Visible Then
                If frm.Name <> "frmReportBackground" Then
                    s &= frm.Name & ";"
                    ' Positions are stored relative to frmPlaceTL, so they do not depend on how
                    ' far the client is scrolled, and divided by cf, as LoadLayout multiplies them by it.
                    s &= CInt((frm.Top + OffsetY) / cf) & ";"
                    s &= CInt((frm.Left + OffsetX) / cf) & ";"
                    s &= CInt(frm.Height / cf) & ";"
                    s &= CInt(frm.Width / cf) & ";"
                    s &= ";;"
                    Select Case frm.Name
                        Case "frmReportScore"
                            SaveCheckedCheckBoxes(frm)
                            SaveCheckedMenus(CType(frm, frmReportScore).cxmOptions.MenuItems)
                        Case "frmShotAnalyse"
                            SaveCheckedCheckBoxes(frm)
                            Dim frmX As frmShotAnalyse = CType(frm, frmShotAnalyse)
                            SaveCheckedMenus(frmX.cxmOptions.MenuItems)
                            ' The filter is stored as its untranslated key, so the layout loads
                            ' under another language. LoadLayout translates it back with
                            ' GetResString. Text matching none of the cases leaves an empty key.
                            s &= "comGameScoreFilter-"
                            Select Case frmX.comGameScoreFilter.Text
                                Case GetResString("Any")
                                    s &= "Any"
                                Case GetResString("First Point")
                                    s &= "First Point"
                                Case GetResString("Game Point")
                                    s &= "Game Point"
                                Case GetResString("Break Point")
                                    s &= "Break Point"
                                Case GetResString("Double") & " " & GetResString("Game Point")
                                    s &= "Double Game Point"
                                Case GetResString("Double") & " " & GetResString("Break Point")
                                    s &= "Double Break Point"
                                Case GetResString("Triple") & " " & GetResString("Game Point")
                                    s &= "Triple Game Point"
                                Case GetResString("Triple") & " " & GetResString("Break Point")
                                    s &= "Triple Break Point"
                            End Select
                            s &= ";"
                        Case "frmChart"
                            SaveCheckedCheckBoxes(frm)
                            SaveCheckedMenus(CType(frm, frmChart).cxmOptions.MenuItems)
                        Case "frmStats"
                            SaveCheckedCheckBoxes(frm)
                            SaveCheckedMenus(CType(frm, frmStats).cxmOptions.MenuItems)
                        Case "frmReportText"
                            SaveCheckedCheckBoxes(frm)
                            Dim frmT As frmReportText = CType(frm, frmReportText)
                            s &= EncodeKeyChars(frmT.UnProcessedText) & ";"
                            '<Font face, size, style, colour>
                            ' The size is divided by cs twice, as a load multiplies it by cs in
                            ' ProcessFormat and again when LoadForm scales the panel, and is written
                            ' with "." for its decimal sign, which Val reads back.
                            s &= frmT.txtText.Font.Name & ";" & (frmT.txtText.Font.Size / cs / cs).ToString.Replace(DecimalSeparator, ".") & ";"
                            ' Style flags come joined by commas, as in "Bold, Italic". Commas are
                            ' replaced with "-" because a comma would cut the record when it is
                            ' read back and split on ",".
                            s &= Replace(frmT.txtText.Font.Style.ToString, ",", "-") & ";"
                            s &= frmT.txtText.ForeColor.ToArgb & ";"
                            s &= ";;"
                            SaveCheckedMenus(frmT.cxmOptions.MenuItems)
                        Case "frmHelp"
                            SaveCheckedCheckBoxes(frm)
                            SaveCheckedMenus(CType(frm, frmHelp).MainMenu1.MenuItems)
                        Case "frmShotKey"
                    End Select
                    s &= "¬"
                End If
            End If
        Next

        ' Writing stores the string under the layout's name. The status text then shows the name,
        ' with the default mark when it applies.
        If DoSave Then
            If s <> "" Then
                UpdateSetting("Report Page Layout", LayoutName, s, False)
                StatusBar1.Text = "Page Layout: " & LayoutName
                If LayoutName = CurrentDefault Then StatusBar1.Text &= "(Default)"
            Else
                DeleteSetting("Report Page Layout", LayoutName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reports unsaved edits by rebuilding the layout string and comparing it. With no name, any
    ''' panel on the page counts as a change. With a name, the rebuilt string is compared with the
    ''' stored one. When LayoutPossibleChange is false, the answer is false without any comparison.
    ''' </summary>
    Private Function LayoutChanged() As Boolean
        Dim sl As String
        If LayoutPossibleChange Then
            SaveLayout(False)
            sl = s
            If LayoutName = "" Then
                If InStr(sl, "frm") <> 0 Then
                    LayoutChanged = True
                Else
                    LayoutChanged = False
                End If
            Else
                sa = Split(ReadSetting("Report Page Layout", LayoutName), ",")
                If sl = sa(0) Then
                    LayoutChanged = False
                Else
                    LayoutChanged = True
                End If
            End If
        Else
            LayoutChanged = False
        End If
    End Function

    ''' <summary>
    ''' Finds the form's MDI client, colours it and hooks the handlers that paint the page. It must
    ''' run before anything calls ctlMDI.Invalidate.
    ''' </summary>
    Private Sub ChangeBackColor(ByVal NewColor As Color)
        Dim c As Control
        For Each c In Controls
            If TypeOf c Is MdiClient Then
                ctlMDI = CType(c, MdiClient)
                ctlMDI.BackColor = NewColor
                AddHandler ctlMDI.MouseEnter, AddressOf frmReport_MouseEnter
                AddHandler c.Paint, AddressOf PaintMDIBack
                AddHandler c.SizeChanged, AddressOf SizeMDIBack
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The page drawing depends on the whole client area, so any resize repaints all of it.
    ''' </summary>
    Protected Sub SizeMDIBack(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctl As MdiClient = CType(sender, MdiClient)

        ctl.Invalidate()
    End Sub

    ''' <summary>
    ''' Paints the page onto the MDI client: a paper-sized rectangle at the marker's position,
    ''' filled with the form colour, then the optional grid dots and margin lines. Grid example:
    ''' with width 850 and grid 10, n1 = (850 - 9) / 10 = 84.1, stored as 84, giving 85 columns of
    ''' dots at 0 to 840.
    ''' </summary>
    Protected Sub PaintMDIBack(ByVal sender As Object, ByVal e As PaintEventArgs)
        'Clip the graphics to the paint area
        Dim ctl As MdiClient = CType(sender, MdiClient)
        e.Graphics.Clip = New Region(ctl.ClientRectangle)

        Dim Rec As Rectangle
        Dim bmapDot As Bitmap
        Dim n1, n2 As Short

        Rec = New Rectangle()

        If ReportPageSettings.Landscape Then
            Rec.Width = ReportPageSettings.PaperSize.Height * cf
            Rec.Height = ReportPageSettings.PaperSize.Width * cf
        Else
            Rec.Width = ReportPageSettings.PaperSize.Width * cf
            Rec.Height = ReportPageSettings.PaperSize.Height * cf
        End If

        Rec.X = frmPlaceTL.Left
        Rec.Y = frmPlaceTL.Top
        e.Graphics.FillRectangle(New SolidBrush(FormColour), Rec)

        If ShowGrid Then
            bmapDot = New Bitmap(1, 1)
            bmapDot.SetPixel(0, 0, Color.Black)
            ' The column and row counts are truncated to the grid lines that fit on the page.
            n1 = (Rec.Width - (ReportGridSize - 1)) / ReportGridSize
            For n = 0 To n1
                n2 = (Rec.Height - (ReportGridSize - 1)) / ReportGridSize
                For n3 As Short = 0 To n2
                    e.Graphics.DrawImageUnscaled(bmapDot, Rec.X + n * ReportGridSize, Rec.Y + n3 * ReportGridSize)
                Next n3
            Next n
        End If

        ' Margin positions are measured from the page's top-left corner.
        If ShowMargins Then
            Dim MarginPen As New Pen(Color.DarkGray)
            Dim XL, XR, YT, YB As Short
            XL = Rec.X + MarginL
            XR = Rec.X + Rec.Width - MarginR
            YT = Rec.Y + MarginT
            YB = Rec.Y + Rec.Height - MarginB
            e.Graphics.DrawLine(MarginPen, XL, 0, XL, Rec.Height)
            e.Graphics.DrawLine(MarginPen, XR, 0, XR, Rec.Height)
            e.Graphics.DrawLine(MarginPen, 0, YT, Rec.Width, YT)
            e.Graphics.DrawLine(MarginPen, 0, YB, Rec.Width, YB)
        End If
    End Sub

    ''' <summary>
    ''' Makes a panel an MDI child of the page, colours it and scales it by cs. In print mode, used
    ''' by LoadLayout, the panel is borderless, its options button is hidden and it is parked at
    ''' -5000. Otherwise it is coloured and centred, it becomes CurrentForm with a sizable border,
    ''' and the pointer is moved over its caption. Either way it snaps to the grid when alignment is
    ''' on. UserClicked is cleared only while Show runs.
    ''' </summary>
    Private Sub LoadForm(ByRef frm As Form, ByVal ShowForPrint As Boolean)
        Dim ctl As Control

        frm.MdiParent = Me
        frm.AllowDrop = True
        frm.MinimizeBox = False
        frm.MaximizeBox = False

        frm.StartPosition = FormStartPosition.Manual

        frm.BackColor = FormColour

        frm.AutoScaleMode = Windows.Forms.AutoScaleMode.Dpi
        ScaleForm(frm, cs, 0)
        SetFormSize(frm, False)

        If ShowForPrint Then
            frm.FormBorderStyle = FormBorderStyle.None
            For Each ctl In frm.Controls
                If ctl.Name = "btnOptions" Then ctl.Hide() : Exit For
            Next
            frm.Left = -5000
        Else
            If frm.Name <> "frmShotKey" Then
                ColourForm(frm)
            End If
            frm.Top = Me.Height / 2 - frm.Height / 2
            frm.Left = Me.Width / 2 - frm.Width / 2
            CurrentForm = frm
            Cursor.Position = New Point(Me.Left + frm.Left + frm.Width / 2, Me.Top + SystemInformation.CaptionHeight + SystemInformation.MenuHeight + frm.Top + SystemInformation.CaptionHeight + 6)
            SetUpFormMouseHandelers(frm)
            frm.FormBorderStyle = FormBorderStyle.Sizable
        End If
        If mnuAlignToGrid.Checked Then
            If frm.Name <> "frmReportBackground" Then AlignFormToGrid(frm)
        End If

        UserClicked = False
        frm.Show()
        UserClicked = True
    End Sub

    Private Sub LoadOpenMenu()
        Dim MenuList As New ArrayList

        ' The setting with an empty name is a comma-separated list of layout names. The element
        ' after the last comma is not used.
        sa = Split(ReadSetting("Report Page Layout", ""), ",")

        For n = 0 To sa.GetUpperBound(0) - 1
            MenuList.Add(sa(n))
        Next

        ' Both layout menus are rebuilt from the sorted names and share one click handler, which
        ' loads the layout named by the clicked item.
        MenuList.Sort()
        mnuLoadLayout.MenuItems.Clear()
        mnuView.MenuItems.Clear()
        For n = 0 To MenuList.Count - 1
            mnuLoadLayout.MenuItems.Add(MenuList(n))
            mnuView.MenuItems.Add(MenuList(n))
            AddHandler mnuLoadLayout.MenuItems(n).Click, AddressOf mnuLoadLayout_Click
            AddHandler mnuView.MenuItems(n).Click, AddressOf mnuLoadLayout_Click
        Next
        PageCount = MenuList.Count
    End Sub

    ''' <summary>
    ''' Entry point that resets the page and loads the default layout. When there is no default, it
    ''' only refreshes colours and data for the empty page.
    ''' </summary>
    Friend Sub LoadFormData()
        Hglass()

        ClearLayout()
        LayoutName = CurrentDefault
        If LayoutName <> "" Then
            LoadLayout(LayoutName)
        Else
            RefreshFormsData()
            Arrow(Nothing)
        End If
    End Sub

    Private Sub EnableDoubleBuffering()
        ' Set the value of the double-buffering style bits to true.
        Me.SetStyle(ControlStyles.DoubleBuffer Or _
           ControlStyles.UserPaint Or _
           ControlStyles.AllPaintingInWmPaint, _
           True)
        Me.UpdateStyles()
    End Sub

    Private Sub frmReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        EnableDoubleBuffering()
        SetScale(Me, "Revert", False)
        ScaleForm(Me, cs, 0)

        SetScale(Me, "240x320", False)
        ScaleForm(Me, cs, 0)

        ' The shared colours are saved before SetColours changes them, so closing can restore
        ' them.
        SavedFormColour = FormColour
        SavedLabelColour = LabelColour
        SavedLineColour = LineColour
        ChangeBackColor(Color.LightGray)

        sa = Split(ReadSetting("Graphics Smoothing", ""), ",")
        If sa(0) = "On" Then
            mnuLineGraphicsSmoothing.Checked = True
        Else
            mnuLineGraphicsSmoothing.Checked = False
        End If

        mnuSmallBallSize.Checked = GetBallSize()

        ' The defaults record fields are: window left, top, width and height (divided by cf);
        ' paper name; paper width and height; landscape; four margins (divided by cf); default
        ' layout; window state; then checked menu tokens. An empty first field means no record, so
        ' the printer's page settings are used.
        sa = Split(ReadSetting("Report Form Defaults", ""), ",")
        sb = Split(sa(0), ";")
        If sb(0) = "" Then '<No Setting, so load defaults from printer>
            ReportPageSettings = PrintDocument1.DefaultPageSettings
            CurrentDefault = ""
        Else
            '<Setup default values from Setting>
            Me.Left = sb(0) * cf
            Me.Top = sb(1) * cf
            Me.Width = sb(2) * cf
            Me.Height = sb(3) * cf
            '<Set up PagePageSettings>
            ReportPageSettings = PrintDocument1.DefaultPageSettings
            ReportPageSettings.PrinterSettings = PrintDocument1.PrinterSettings
            Dim SavedPageSize As System.Drawing.Printing.PaperSize
            ' The stored paper size is tried first, with 850 by 1100 as a fallback if it cannot be
            ' converted. A printer paper whose name matches the stored one then replaces it.
            ' Commas in paper names are stored as dots, so they are compared that way.
            Try
                ReportPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("custom size", sb(5), sb(6))
            Catch ex As Exception
                ReportPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("custom size", 850, 1100)
            End Try
            For Each SavedPageSize In ReportPageSettings.PrinterSettings.PaperSizes
                If Replace(SavedPageSize.PaperName, ",", ".") = sb(4) Then '<Found match>
                    ReportPageSettings.PaperSize = SavedPageSize
                    Exit For
                End If
            Next
            ReportPageSettings.Landscape = sb(7)
            MarginL = sb(8) * cf
            MarginR = sb(9) * cf
            MarginT = sb(10) * cf
            MarginB = sb(11) * cf
            ReportPageSettings.Margins.Left = sb(8) * cf
            ReportPageSettings.Margins.Right = sb(9) * cf
            ReportPageSettings.Margins.Top = sb(10) * cf
            ReportPageSettings.Margins.Bottom = sb(11) * cf
            CurrentDefault = sb(12)
            Select Case sb(13)
                Case "Maximized"
                    Me.WindowState = FormWindowState.Maximized
                Case "Normal"
                    Me.WindowState = FormWindowState.Normal
                Case Else
                    ' A window state that is neither word is inferred from the stored size against
                    ' the screen's working area.
                    If sb(2) >= Screen.PrimaryScreen.WorkingArea.Width Or sb(3) >= Screen.PrimaryScreen.WorkingArea.Height Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
            End Select
            If frmNewMatchM.mnuZoomFullScreen.Checked Then Me.WindowState = FormWindowState.Maximized
            UncheckMenus(MainMenu1.MenuItems)
            ' The menu loop starts at the window-state field. That field never starts with "mnu",
            ' so only the trailing tokens are applied.
            For n = 13 To sb.GetUpperBound(0) - 1
                If sb(n).StartsWith("mnu") Then FindAndCheckMenu(MainMenu1.MenuItems, sb(n))
            Next
        End If

        ' Grid and margin display and the grid size are read from the menus after the stored menu
        ' state has been applied.
        ShowMargins = mnuShowMargins.Checked
        ShowGrid = mnuShowGrid.Checked
        If mnuSmall.Checked Then
            ReportGridSize = 10
        ElseIf mnuLarge.Checked Then
            ReportGridSize = 20
        End If

        SetColours()

        ' The two markers are white 1-by-1 MDI children. Only their positions matter, set by
        ' RepositionForm.
        frmPlaceTL.MdiParent = Me
        frmPlaceBR.MdiParent = Me
        AddHandler frmPlaceTL.MouseEnter, AddressOf frmReport_MouseEnter
        AddHandler frmPlaceBR.MouseEnter, AddressOf frmReport_MouseEnter
        frmPlaceTL.BackColor = Color.White
        frmPlaceBR.BackColor = Color.White
        frmPlaceTL.Show()
        frmPlaceBR.Show()
        frmPlaceTL.Width = 1
        frmPlaceTL.Height = 1
        frmPlaceBR.Width = 1
        frmPlaceBR.Height = 1
        RepositionForm()

        LoadOpenMenu()

    End Sub

    Private Sub frmReport_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Passing the page itself always deselects the current panel, undoing its border and
        ' shift, before the layout is compared and saved.
        frmReport_MouseEnter(Me, e)

        If LayoutChanged() Then
            If MessageBox.Show(GetResString("Save changes to Page Layout") & " '" & LayoutName & "'?", AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                = DialogResult.Yes Then
                FormIsClosing = True
                mnuSaveLayout_Click(sender, e)
            End If
        End If

        '<Save Form defaults>
        s = Int(Me.Left / cf).ToString & ";" & Int(Me.Top / cf).ToString & ";" & Int(Me.Width / cf).ToString & ";" & Int(Me.Height / cf).ToString & ";"
        s &= Replace(ReportPageSettings.PaperSize.PaperName, ",", ".") & ";"
        s &= ReportPageSettings.PaperSize.Width & ";" & ReportPageSettings.PaperSize.Height & ";"
        s &= ReportPageSettings.Landscape & ";"
        ' Margins are stored divided by cf, matching the multiplication on load, and rounded, so
        ' no decimal comma splits the record.
        s &= CInt(MarginL / cf).ToString & ";" & CInt(MarginR / cf).ToString & ";" & CInt(MarginT / cf).ToString & ";" & CInt(MarginB / cf).ToString & ";"
        s &= CurrentDefault & ";"
        If Me.WindowState = FormWindowState.Maximized Then
            s &= "Maximized" & ";"
        Else
            s &= "Normal" & ";"
        End If
        ' The checked main-menu tokens are appended to s after the window state, where the load
        ' loop picks them up.
        SaveCheckedMenus(MainMenu1.MenuItems)
        UpdateSetting("Report Form Defaults", s, "", False)

        ' The shared colours go back to what they were before this page changed them for its
        ' colour modes.
        FormColour = SavedFormColour
        LabelColour = SavedLabelColour
        LineColour = SavedLineColour
        CourtColour = FormColour

        If frmNewMatchM.mnuZoomSmall.Checked Then
            SetScale(Me, "240x320", False)
        ElseIf frmNewMatchM.mnuZoomLarge.Checked Then
            SetScale(Me, "480x640", False)
        ElseIf frmNewMatchM.mnuZoomFullScreen.Checked Then
            SetScale(Me, "Full Screen", False)
        Else
            SetScale(Me, "360x480", False)
        End If
        ScaleForm(frmTTM, 1, cs)
        ScaleForm(frmNewMatchM, 1, cs)
        ' The panels are disposed before the window itself, so none is left to close after it.
        For Each frm As Form In Me.MdiChildren
            frm.Dispose()
        Next
        ShowReturnForm(Me, "frmReport", False)
    End Sub

    ''' <summary>
    ''' Selection while unlocked. Nothing happens during a wait cursor or while the page is locked.
    ''' The previous panel loses its options button, shift and border, keeping its outer size;
    ''' charts also hide their scroll bars and stretch button, and text panels re-expand their
    ''' keywords. The newly entered panel is shifted up and left, given a sizable border and shows
    ''' its options button; text panels show raw keywords. For example, a panel at Top 100 with
    ''' TopAdj 27 moves to 73 when selected and back to 100 when left.
    ''' </summary>
    Private Sub frmReport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        Dim frm As Form
        Dim ctl As Control

        If Cursor.Current Is Cursors.WaitCursor Then Exit Sub
        If Not mnuUnlock.Checked Then Exit Sub

        ' An event from a child control is taken to mean its parent form.
        If TypeOf (sender) Is Form Then
            frm = CType(sender, Form)
        Else
            ctl = CType(sender, Control)
            frm = CType(ctl.Parent, Form)
        End If
        ' Borders and shifts made under a still pointer raise enter events on what lies beneath it,
        ' so nothing changes until the pointer has moved since the last selection. Closing and the
        ' menus pass the page or its marker to deselect, which always runs.
        If sender IsNot Me AndAlso sender IsNot frmPlaceTL AndAlso Cursor.Position = SelectedAt Then Exit Sub

        If Not CurrentForm Is Nothing Then
            If CurrentForm Is frm Then Exit Sub
            If CurrentForm.Name = "frmReport" Or CurrentForm.Name = "frmReportBackground" Then
            Else
                For Each ctl In CurrentForm.Controls
                    If ctl.Name = "btnOptions" Then ctl.Hide() : Exit For
                Next
                ' Reverses the shift made when this panel was selected, before its border is
                ' removed, and then snaps it to the grid.
                CurrentForm.Top += TopAdj
                CurrentForm.Left += LeftAdj
                If mnuAlignToGrid.Checked Then AlignFormToGrid(CurrentForm)
                Dim OuterSize As Size = CurrentForm.Size
                If CurrentForm.Name = "frmChart" Or CurrentForm.Name = "frmReportText" Or CurrentForm.Name = "frmReportScore" Then
                    CurrentForm.SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
                    CurrentForm.FormBorderStyle = FormBorderStyle.None
                    If CurrentForm.Name = "frmChart" Then
                        For Each ctl In CurrentForm.Controls
                            If ctl.Name = "HScrollBar" Then ctl.Hide()
                            If ctl.Name = "VScrollBar" Then ctl.Hide()
                            If ctl.Name = "picStretchBtn" Then ctl.Hide()
                        Next
                    ElseIf CurrentForm.Name = "frmReportText" Then
                        CType(CurrentForm, frmReportText).ProcessKeyWords(CurrentForm, True, LayoutName)
                        CType(CurrentForm, frmReportText).LoadFormData()
                        StatusBar1.Focus()
                    End If
                ElseIf CurrentForm.Name = "frmStats" Then
                    For Each ctl In CurrentForm.Controls
                        If ctl.Name = "VScrollBar" Then ctl.Hide()
                    Next
                    CurrentForm.FormBorderStyle = FormBorderStyle.None
                Else
                    CurrentForm.FormBorderStyle = FormBorderStyle.None
                End If
                ' Putting the border on keeps the outer size, so taking it off keeps it too (Mono
                ' adds the border to it), or the panel grows with every hover.
                CurrentForm.Size = OuterSize
            End If
        End If

        ' The page and the markers are never bordered, so entering them only deselects.
        If CurrentForm Is Nothing OrElse CurrentForm IsNot frm Then
            If frm.Name <> "frmReport" AndAlso frm.Name <> "frmReportBackground" Then
                frm.Top -= TopAdj
                frm.Left -= LeftAdj
                If frm.Name = "frmChart" Or frm.Name = "frmReportText" Or frm.Name = "frmReportScore" Then
                    frm.FormBorderStyle = FormBorderStyle.Sizable
                    frm.SizeGripStyle = Windows.Forms.SizeGripStyle.Show
                    If frm.Name = "frmReportText" Then
                        Dim frmText As frmReportText = CType(frm, frmReportText)
                        frmText.ProcessKeyWords(frm, False, LayoutName)
                    End If
                Else
                    If frm.Name = "frmStats" Then
                        CType(frm, frmStats).SetCaptions(True)
                        CType(frm, frmStats).lblStatus.Show()
                    End If
                    frm.FormBorderStyle = FormBorderStyle.Sizable
                End If

                For Each ctl In frm.Controls
                    If ctl.Name = "btnOptions" Then ctl.Show() : Exit For
                Next

                frm.Activate()
                SelectedAt = Cursor.Position
            Else
                ' The page forgets where the last panel was selected, so a pointer back on that
                ' spot selects it again.
                SelectedAt = Nothing
            End If
        End If

        CurrentForm = frm

    End Sub

    Private Sub frmReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    ''' <summary>
    ''' DrawPage gets a new event args wrapping whatever Graphics PrintOnBitmap supplies, with the
    ''' original margin bounds, page bounds and page settings.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        PrintOnBitmap(e, Sub(g) DrawPage(New System.Drawing.Printing.PrintPageEventArgs(g, e.MarginBounds, e.PageBounds, e.PageSettings)))
    End Sub

    ''' <summary>
    ''' Draws the page for printing or preview, child by child in MdiChildren order. Bitmap panels
    ''' and shot keys are drawn first, then the labels and text boxes of every panel except the
    ''' markers. Positions use the same negated marker offset as DrawControls.
    ''' </summary>
    Private Sub DrawPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim frm As Form
        Dim OffsetY As Short = frmPlaceTL.Top * -1
        Dim OffsetX As Short = frmPlaceTL.Left * -1
        Dim CourtRect As New Rectangle(0, 0, CourtWidth, CourtHeight)
        Dim TL As Point


        ' Only full-colour mode paints the page background; the other modes leave the paper as it
        ' is.
        If mnuFullColor.Checked Then e.Graphics.Clear(FormColour)

        For Each frm In Me.MdiChildren
            Select Case frm.Name
                Case "frmShotAnalyse"
                    Dim shot As frmShotAnalyse = CType(frm, frmShotAnalyse)
                    TL.X = OffsetX + frm.Left
                    TL.Y = OffsetY + frm.Top
                    ' The court area of the bitmap is drawn at CourtWidth by CourtHeight, into a
                    ' rectangle, as libgdiplus leaves the page's scale out of the corner-points
                    ' overload.
                    e.Graphics.DrawImage(shot.DrawBmap, New Rectangle(TL.X, TL.Y, CourtWidth, CourtHeight), CourtRect, GraphicsUnit.Pixel)
                    If shot.mnuDisplayShotKey.Checked Then
                        With shot
                            ' Each key ball is drawn a third of the way across its sample control.
                            ' With p1 at Left 10 and Width 30, the ball's x is panel x + key x +
                            ' 10 + 10.
                            DrawBall(e.Graphics, "In", OffsetX + frm.Left + .pnlKey.Left + .p1.Left + .p1.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p1.Top, 0)
                            DrawBall(e.Graphics, "Serve Winner", OffsetX + frm.Left + .pnlKey.Left + .p2.Left + .p2.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p2.Top, 0)
                            DrawBall(e.Graphics, "Ace", OffsetX + frm.Left + .pnlKey.Left + .p3.Left + .p3.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p3.Top, 0)
                            DrawBall(e.Graphics, "Out", OffsetX + frm.Left + .pnlKey.Left + .p4.Left + .p4.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p4.Top, 0)
                            DrawBall(e.Graphics, "Let", OffsetX + frm.Left + .pnlKey.Left + .p5.Left + .p5.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p5.Top, 0)
                            DrawBall(e.Graphics, "Out Pressing", OffsetX + frm.Left + .pnlKey.Left + .p6.Left + .p6.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p6.Top, 0)
                        End With
                    End If
                Case "frmChart"
                    Dim Mch As frmChart = CType(frm, frmChart)
                    TL.X = OffsetX + frm.Left
                    TL.Y = OffsetY + frm.Top

                    ' The visible part of the chart bitmap is stretched to the panel's current
                    ' size.
                    e.Graphics.DrawImage(Mch.DrawBmap, New Rectangle(TL, frm.Size), Mch.DrawBmapVisible, GraphicsUnit.Pixel)
                    If Mch.mnuDisplayShotKey.Checked Then
                        With Mch
                            DrawBall(e.Graphics, "In", OffsetX + frm.Left + .pnlKey.Left + .p1.Left + .p1.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p1.Top, 0)
                            DrawBall(e.Graphics, "Serve Winner", OffsetX + frm.Left + .pnlKey.Left + .p2.Left + .p2.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p2.Top, 0)
                            DrawBall(e.Graphics, "Ace", OffsetX + frm.Left + .pnlKey.Left + .p3.Left + .p3.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p3.Top, 0)
                            DrawBall(e.Graphics, "Out", OffsetX + frm.Left + .pnlKey.Left + .p4.Left + .p4.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p4.Top, 0)
                            DrawBall(e.Graphics, "Let", OffsetX + frm.Left + .pnlKey.Left + .p5.Left + .p5.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p5.Top, 0)
                            DrawBall(e.Graphics, "Out Pressing", OffsetX + frm.Left + .pnlKey.Left + .p6.Left + .p6.Width / 3, OffsetY + frm.Top + .pnlKey.Top + .p6.Top, 0)
                        End With
                    End If
                Case "frmShotKey"
                    Dim Key As frmShotKey = CType(frm, frmShotKey)
                    With Key
                        DrawBall(e.Graphics, "In", OffsetX + frm.Left + .p1.Left + .p1.Width / 3, OffsetY + frm.Top + .p1.Top, 0)
                        DrawBall(e.Graphics, "Serve Winner", OffsetX + frm.Left + .p2.Left + .p2.Width / 3, OffsetY + frm.Top + .p2.Top, 0)
                        DrawBall(e.Graphics, "Ace", OffsetX + frm.Left + .p3.Left + .p3.Width / 3, OffsetY + frm.Top + .p3.Top, 0)
                        DrawBall(e.Graphics, "Out", OffsetX + frm.Left + .p4.Left + .p4.Width / 3, OffsetY + frm.Top + .p4.Top, 0)
                        DrawBall(e.Graphics, "Let", OffsetX + frm.Left + .p5.Left + .p5.Width / 3, OffsetY + frm.Top + .p5.Top, 0)
                        DrawBall(e.Graphics, "Out Pressing", OffsetX + frm.Left + .p6.Left + .p6.Width / 3, OffsetY + frm.Top + .p6.Top, 0)
                    End With
            End Select
            If frm.Name <> "frmReportBackground" Then
                DrawControls(frm, 0, 0, e)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Asks about unsaved edits before clearing the page. Cancel leaves everything as it was.
    ''' </summary>
    Private Sub mnuNewLayout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNewLayout.Click
        If LayoutChanged() Then
            Select Case MessageBox.Show(GetResString("Save changes to Page Layout") & " '" & LayoutName & "'?", AppName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Yes
                    mnuSaveLayout_Click(sender, e)
            End Select
        End If

        ClearLayout()

    End Sub

    ''' <summary>
    ''' Shared by both layout menus, and also called by the page-stepping and print-report handlers
    ''' with a View item as the sender. The clicked item's text is the layout name.
    ''' </summary>
    Private Sub mnuLoadLayout_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If LayoutChanged() Then
            Select Case MessageBox.Show(GetResString("Save changes to Page Layout") & " '" & LayoutName & "'?", AppName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Yes
                    mnuSaveLayout_Click(sender, e)
            End Select
        End If

        ClearLayout()
        ' ClearLayout empties LayoutName, so the name is taken from the menu item afterwards.
        LayoutName = CType(sender, MenuItem).Text
        If LayoutName <> "" Then LoadLayout(LayoutName)

    End Sub

    ''' <summary>
    ''' With no name yet, saving becomes Save As. Checking Unlock and then running its click handler
    ''' toggles it off, so the page ends up locked with its add items disabled.
    ''' </summary>
    Private Sub mnuSaveLayout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveLayout.Click 'Save current 
        If LayoutName = "" Then
            mnuSaveLayoutAs_Click(sender, e)
            Exit Sub
        Else
            If PageCount <= 1 Then CurrentDefault = LayoutName
            SaveLayout(True)
            mnuUnlock.Checked = True
            mnuUnlock_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Layout names are rejected if they contain a comma or a line break, because names are stored
    ''' as a comma-separated list. An empty answer, which is also what InputBox returns on Cancel,
    ''' restores the old name. For a new name, PageCount is raised before the default test, so the
    ''' very first layout, taking the count from 0 to 1, becomes the default.
    ''' </summary>
    Private Sub mnuSaveLayoutAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveLayoutAs.Click
        Dim Current As String = LayoutName

        LayoutName = InputBox("Page Layout Name: ", AppName, LayoutName, Me.Left + 20, Me.Top + 20)

        If InStr(LayoutName, ",") <> 0 Or InStr(LayoutName, vbNewLine) <> 0 Then
            MessageBox.Show("Report Layout Names cannot contain ',' or NewLine characters", AppName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            LayoutName = Current
            Exit Sub
        End If
        If LayoutName <> "" Then
            If LayoutName = Current Then
                If PageCount <= 1 Then CurrentDefault = LayoutName
            Else
                PageCount += 1
                If PageCount <= 1 Then CurrentDefault = LayoutName
            End If
            SaveLayout(True)
            mnuUnlock.Checked = True
            mnuUnlock_Click(sender, e)
            LoadOpenMenu()
            SetPageMenus()
            ' Reloads the layout so its panels take their locked, borderless form, in place of the
            ' panels on the page, which would otherwise stay beside them and be saved twice.
            If Not FormIsClosing Then
                Current = LayoutName
                ClearLayout()
                LayoutName = Current
                LoadLayout(LayoutName)
            End If
        Else
            LayoutName = Current
        End If
    End Sub

    ''' <summary>
    ''' Removes the stored layout and, if it was the default, the default too, then empties the page
    ''' and rebuilds the layout menus.
    ''' </summary>
    Private Sub mnuDeletLayout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeletLayout.Click
        Dim ans As DialogResult

        ans = MessageBox.Show(GetResString("Delete Page Layout") & " '" & LayoutName & "'?", AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If ans <> Windows.Forms.DialogResult.Yes Then Exit Sub
        DeleteSetting("Report Page Layout", LayoutName)
        If LayoutName = CurrentDefault Then
            CurrentDefault = ""
        End If

        ClearLayout()
        LoadOpenMenu()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    Private Sub mnuAddMatchChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddMatchChart.Click
        Dim frm As Form

        Hglass()

        frm = New frmChart
        ' The chart starts 200 pixels taller and twice as wide as its designed size before
        ' LoadForm scales it.
        CType(frm, frmChart).Height += 200
        CType(frm, frmChart).Width *= 2
        LoadForm(frm, False)

        Arrow(Nothing)
    End Sub

    Private Sub mnuAddShotDiag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddShotDiag.Click
        Dim frm As Form

        Hglass()

        frm = New frmShotAnalyse
        LoadForm(frm, False)

        Arrow(Nothing)
    End Sub

    Private Sub mnuAddStats_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddStats.Click
        Dim frm As Form

        Hglass()

        frm = New frmStats()
        LoadForm(frm, False)
        CType(frm, frmStats).SetCaptions(True)

        Arrow(Nothing)
    End Sub

    Private Sub mnuAddScore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddScore.Click
        Dim frm As Form

        Hglass()

        frm = New frmReportScore()
        With CType(frm, frmReportScore)
            ' The score panel is sized to end 20 pixels below the lower player box, leaving room
            ' for its bottom border.
            .Height = SystemInformation.CaptionHeight + .txtPlayerO.Top + .txtPlayerO.Height + 20 '<Space for Border at bottom of screen>
            .Width = .pnlScore.Left + .pnlScore.Width + 10
        End With
        LoadForm(frm, False)

        Arrow(Nothing)
    End Sub

    Private Sub mnuAddShotKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddShotKey.Click
        Dim frm As Form

        Hglass()

        frm = New frmShotKey()
        With CType(frm, frmShotKey)
            ' The key panel's form is sized to fit just around its key panel.
            .Height = SystemInformation.CaptionHeight + .pnlKey.Top + .pnlKey.Height + 8
            .Width = .pnlKey.Left + .pnlKey.Width + SystemInformation.BorderSize.Width + 7
        End With
        LoadForm(frm, False)

        Arrow(Nothing)

    End Sub

    Private Sub mnuAddFreeText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddFreeText.Click
        Dim frm As Form

        Hglass()

        frm = New frmReportText()
        ' A blank text panel takes the page's label and form colours.
        CType(frm, frmReportText).btnOptions.Hide()
        CType(frm, frmReportText).txtText.ForeColor = LabelColour
        CType(frm, frmReportText).txtText.BackColor = FormColour
        CType(frm, frmReportText).TextFormData = ""
        LoadForm(frm, False)

        Arrow(Nothing)
    End Sub

    Private Sub mnuView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFile.Select, mnuEdit.Select, mnuView.Select, mnuColor.Select

        ' Selecting any top menu passes the marker to frmReport_MouseEnter. This deselects the
        ' current panel and clears SelectedAt, and the marker is exempt from the pointer-position
        ' check.
        frmReport_MouseEnter(frmPlaceTL, e)

    End Sub

    Private Sub mnuPageSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPageSetup.Click

        Dim dlg As New PageSetupDialog
        Dim rslt As DialogResult
        Dim sa As String

        dlg.Document = PrintDocument1
        dlg.PrinterSettings = PrintDocument1.PrinterSettings
        ' The dialog edits ReportPageSettings itself, with the stored Short margins copied in
        ' first.
        dlg.PageSettings = ReportPageSettings
        dlg.PageSettings.Margins.Left = MarginL
        dlg.PageSettings.Margins.Right = MarginR
        dlg.PageSettings.Margins.Top = MarginT
        dlg.PageSettings.Margins.Bottom = MarginB

        ' The margins are divided by this factor before the dialog and, after a unit conversion,
        ' multiplied by it again afterwards. The two steps must stay paired for metric regions,
        ' and are left out under Mono, whose dialog converts the margins itself.
        If System.Globalization.RegionInfo.CurrentRegion.IsMetric() AndAlso Type.GetType("Mono.Runtime") Is Nothing Then
            dlg.PageSettings.Margins.Left /= 0.39380952380952383
            dlg.PageSettings.Margins.Right /= 0.39380952380952383
            dlg.PageSettings.Margins.Top /= 0.39380952380952383
            dlg.PageSettings.Margins.Bottom /= 0.39380952380952383
        End If

        rslt = dlg.ShowDialog
        Select Case rslt
            Case DialogResult.OK
                '<Page Size has been confirmed>
                If frmPlaceTL.Top <> 0 Or frmPlaceTL.Left <> 0 Then
                    sa = LayoutName
                    ClearLayout()
                    LoadLayout(sa)
                    LayoutName = sa
                End If
                ' The page, markers and window are then resized to the newly chosen paper.
                RepositionForm()
                ResizeForm()
                If System.Globalization.RegionInfo.CurrentRegion.IsMetric() AndAlso Type.GetType("Mono.Runtime") Is Nothing Then
                    dlg.PageSettings.Margins = System.Drawing.Printing.PrinterUnitConvert.Convert(dlg.PageSettings.Margins, System.Drawing.Printing.PrinterUnit.ThousandthsOfAnInch, System.Drawing.Printing.PrinterUnit.HundredthsOfAMillimeter)
                    dlg.PageSettings.Margins.Left *= 0.39380952380952383
                    dlg.PageSettings.Margins.Right *= 0.39380952380952383
                    dlg.PageSettings.Margins.Top *= 0.39380952380952383
                    dlg.PageSettings.Margins.Bottom *= 0.39380952380952383
                End If
                ' The confirmed settings replace the page settings, and the margins are copied
                ' into the Short fields used for drawing and saving.
                ReportPageSettings = dlg.PageSettings
                MarginL = ReportPageSettings.Margins.Left
                MarginR = ReportPageSettings.Margins.Right
                MarginT = ReportPageSettings.Margins.Top
                MarginB = ReportPageSettings.Margins.Bottom
            Case DialogResult.Cancel
        End Select

        ctlMDI.Invalidate()

        dlg.Dispose()
        dlg = Nothing
    End Sub

    Private Sub mnuPrintPreviewPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintPreviewPage.Click
        Dim dlg As PrintPreviewDialog
        Try
            ' The designer's paper, orientation and margins are copied onto the document, so the
            ' preview matches the page.
            PrintDocument1.DefaultPageSettings = (ReportPageSettings)
            dlg = New PrintPreviewDialog()
            dlg.Document = PrintDocument1
            ' Mono's preview prints through a controller left on the document by a print dialog
            ' (a real job) or an earlier preview (a blank page), so it is given none, and the
            ' controller is put back afterwards.
            Dim Controller As System.Drawing.Printing.PrintController = PrintDocument1.PrintController
            PrintDocument1.PrintController = Nothing
            dlg.ShowDialog()
            PrintDocument1.PrintController = Controller
        Catch ex As Exception
            MessageBox.Show(GetResString("Failed to Print") & " Preview: " & ex.Message, AppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnuPrintPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintPage.Click
        Dim LockForm As Boolean
        Dim DlgPrint As PrintDialog

        ' Printing runs with the page locked, so frmReport_MouseEnter changes nothing while
        ' dialogs and printing move the pointer. The earlier lock state is restored afterwards.
        LockForm = mnuUnlock.Checked
        mnuUnlock.Checked = False
        Try
            DlgPrint = New PrintDialog()
            DlgPrint.UseEXDialog = True
            DlgPrint.Document = PrintDocument1
            DlgPrint.PrinterSettings = PrintDocument1.PrinterSettings
            If DlgPrint.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PrintDocument1.DefaultPageSettings = ReportPageSettings
                PrintDocument1.Print()
            End If
            DlgPrint.Dispose()
        Catch ex As Exception
            MessageBox.Show(GetResString("Failed to Print") & " Page: " & ex.Message, AppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        mnuUnlock.Checked = LockForm

    End Sub

    ''' <summary>
    ''' Prints every layout in View-menu order as separate jobs, loading each one, letting it settle
    ''' with DoEvents and printing it. The last layout stays on screen, and the first load may ask
    ''' to save changes to the page that was showing.
    ''' </summary>
    Private Sub mnuPrintReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintReport.Click
        Dim LockForm As Boolean
        Dim DlgPrint As PrintDialog
        Dim mnu As MenuItem

        LockForm = mnuUnlock.Checked
        mnuUnlock.Checked = False
        Try
            DlgPrint = New PrintDialog()
            DlgPrint.UseEXDialog = True
            DlgPrint.Document = PrintDocument1
            DlgPrint.PrinterSettings = PrintDocument1.PrinterSettings
            If DlgPrint.ShowDialog() = Windows.Forms.DialogResult.OK Then
                PrintDocument1.DefaultPageSettings = ReportPageSettings
                For Each mnu In mnuView.MenuItems
                    mnuLoadLayout_Click(mnu, e)
                    Application.DoEvents()
                    PrintDocument1.Print()
                Next mnu
            End If
            DlgPrint.Dispose()
            DlgPrint = Nothing
        Catch ex As Exception
            MessageBox.Show(GetResString("Failed to Print") & " Report: " & ex.Message, AppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        mnuUnlock.Checked = LockForm

    End Sub

    ''' <summary>
    ''' The three colour modes act as a radio group. Choosing one recolours and reloads every panel.
    ''' </summary>
    Private Sub mnuMinimalColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMinimalColor.Click
        mnuFullColor.Checked = False
        mnuColorCourts.Checked = False
        mnuMinimalColor.Checked = True
        RefreshFormsData()
        Arrow(Nothing)
    End Sub

    Private Sub mnuColorCourts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuColorCourts.Click
        mnuFullColor.Checked = False
        mnuColorCourts.Checked = True
        mnuMinimalColor.Checked = False
        RefreshFormsData()
        Arrow(Nothing)
    End Sub

    Private Sub mnuFullColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFullColor.Click
        mnuFullColor.Checked = True
        mnuColorCourts.Checked = False
        mnuMinimalColor.Checked = False
        RefreshFormsData()
        Arrow(Nothing)
    End Sub

    ''' <summary>
    ''' The new default is kept in memory and written by frmReport_Closing into the defaults record.
    ''' </summary>
    Private Sub mnuSetAsDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetAsDefault.Click
        CurrentDefault = LayoutName
        StatusBar1.Text = "Page Layout: " & LayoutName & " (Default)"
    End Sub

    Private Sub mnuShowGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowGrid.Click
        ' Toggling only repaints the page background, so the panels are untouched.
        mnuShowGrid.Checked = Not mnuShowGrid.Checked
        ShowGrid = mnuShowGrid.Checked
        ctlMDI.Invalidate()
    End Sub

    Private Sub mnuShowMargins_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowMargins.Click
        mnuShowMargins.Checked = Not mnuShowMargins.Checked
        ShowMargins = mnuShowMargins.Checked
        ctlMDI.Invalidate()
    End Sub

    Private Sub mnuAlignToGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAlignToGrid.Click
        Dim frm As Form

        ' Turning alignment on snaps every panel except the markers. AlignFormToGrid itself does
        ' nothing while the page is locked.
        mnuAlignToGrid.Checked = Not mnuAlignToGrid.Checked

        If mnuAlignToGrid.Checked = True Then
            For Each frm In Me.MdiChildren
                If frm.Name <> "frmReportBackground" Then AlignFormToGrid(frm)
            Next
        End If
    End Sub

    Private Sub mnuLarge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLarge.Click
        mnuLarge.Checked = True
        mnuSmall.Checked = False
        ' The new spacing applies to the painted dots at once and to later snapping.
        ReportGridSize = 20
        ctlMDI.Invalidate()
    End Sub

    Private Sub mnuSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSmall.Click
        mnuSmall.Checked = True
        mnuLarge.Checked = False
        ReportGridSize = 10
        ctlMDI.Invalidate()
    End Sub

    Private Sub mnuFile_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFile.Popup
        ' Deleting or defaulting needs a named layout.
        If LayoutName = "" Then
            mnuDeletLayout.Enabled = False
            mnuSetAsDefault.Enabled = False
        Else
            mnuDeletLayout.Enabled = True
            mnuSetAsDefault.Enabled = True

        End If

    End Sub

    Private Sub mnuEdit_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdit.Popup
        ' Panels can be added only while the page is unlocked.
        If Not mnuUnlock.Checked Then
            mnuAddScore.Enabled = False
            mnuAddStats.Enabled = False
            mnuAddShotDiag.Enabled = False
            mnuAddMatchChart.Enabled = False
            mnuAddSummary.Enabled = False
            mnuAddPlayerProfileText.Enabled = False
            mnuAddShotKey.Enabled = False
            mnuAddFreeText.Enabled = False
        Else
            mnuAddScore.Enabled = True
            mnuAddStats.Enabled = True
            mnuAddShotDiag.Enabled = True
            mnuAddSummary.Enabled = True
            mnuAddPlayerProfileText.Enabled = True
            mnuAddMatchChart.Enabled = True
            mnuAddShotKey.Enabled = True
            mnuAddFreeText.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Besides the menu, the save handlers call this after forcing Checked to True, so it acts as a
    ''' lock. Unlocking marks the layout as possibly changed, while locking leaves that flag as it
    ''' was.
    ''' </summary>
    Private Sub mnuUnlock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUnlock.Click
        mnuUnlock.Checked = Not mnuUnlock.Checked
        mnuEdit_Popup(sender, e)
        If mnuUnlock.Checked Then LayoutPossibleChange = True
    End Sub


    Private Sub mnuSmallBallSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSmallBallSize.Click
        mnuSmallBallSize.Checked = Not mnuSmallBallSize.Checked
        ' The ball size is stored, and then every panel is reloaded so diagrams and keys redraw
        ' with it.
        SetBallSize(mnuSmallBallSize.Checked, True)
        RefreshFormsData()
        Arrow(Nothing)
    End Sub

    Private Sub mnuLineGraphicsSmoothing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLineGraphicsSmoothing.Click
        mnuLineGraphicsSmoothing.Checked = Not mnuLineGraphicsSmoothing.Checked
        If mnuLineGraphicsSmoothing.Checked Then
            ' The setting holds "On" or "Off", which RefreshFormsData reads back into the menu.
            UpdateSetting("Graphics Smoothing", "On", "", False)
        Else
            UpdateSetting("Graphics Smoothing", "Off", "", False)
        End If
        RefreshFormsData()
        Arrow(Nothing)
    End Sub

    Private Sub mnuAddSummary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddSummary.Click
        Dim frm As Form

        Hglass()

        frm = New frmReportText
        ' TextFormData is set only while LoadForm shows the panel, and is cleared after that.
        CType(frm, frmReportText).TextFormData = "Match Summary"
        CType(frm, frmReportText).txtText.Text = "<Match Summary>"
        LoadForm(frm, False)
        CType(frm, frmReportText).TextFormData = ""

        Arrow(Nothing)
    End Sub

    Private Sub mnuAddPlayerTProfileText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddPlayerTProfileText.Click
        Dim frm As Form

        Hglass()

        frm = New frmReportText
        ' The profile file name is cleared before the profile panel is created.
        PlayerProfileFileName = ""
        CType(frm, frmReportText).TextFormData = "PlayerT Profile"
        CType(frm, frmReportText).txtText.Text = "<Player1 Profile>"
        LoadForm(frm, False)
        CType(frm, frmReportText).TextFormData = ""

        Arrow(Nothing)
    End Sub

    Private Sub mnuAddPlayerOProfileText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddPlayerOProfileText.Click
        Dim frm As Form

        Hglass()

        frm = New frmReportText
        PlayerProfileFileName = ""
        CType(frm, frmReportText).TextFormData = "PlayerO Profile"
        CType(frm, frmReportText).txtText.Text = "<Player2 Profile>"
        LoadForm(frm, False)
        CType(frm, frmReportText).TextFormData = ""

        Arrow(Nothing)
    End Sub

    ''' <summary>
    ''' Loads the View entry after the checked one. With the last entry checked, or none checked,
    ''' the last entry is loaded. With pages A, B and C: B checked loads C, and C checked reloads C.
    ''' </summary>
    Private Sub mnuNextPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNextPage.Click
        Dim mnu As MenuItem
        Dim FoundChecked As Boolean = False

        For Each mnu In mnuView.MenuItems
            If FoundChecked Then
                mnuLoadLayout_Click(mnu, e)
                Exit Sub
            End If
            If mnu.Checked Then FoundChecked = True
        Next
        mnuLoadLayout_Click(mnuView.MenuItems(mnuView.MenuItems.Count - 1), e)
    End Sub

    ''' <summary>
    ''' Loads the View entry before the checked one, tracking the previous item while walking the
    ''' list. With the first entry checked, or none checked, the first entry is loaded. With pages
    ''' A, B and C, B checked loads A.
    ''' </summary>
    Private Sub mnuPreviousPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreviousPage.Click
        Dim mnuLast As MenuItem = mnuView.MenuItems(0)
        Dim mnu As MenuItem

        For Each mnu In mnuView.MenuItems
            If mnu.Checked And mnu IsNot mnuLast Then
                mnuLoadLayout_Click(mnuLast, e)
                Exit Sub
            End If
            mnuLast = mnu
        Next
        mnuLoadLayout_Click(mnuView.MenuItems(0), e)
    End Sub
End Class
