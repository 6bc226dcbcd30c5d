''' <summary>
''' Exercises the report page, an MDI form whose panels are child forms. The tests cover saving and
''' loading named layouts, Page Setup margins, where panels stand after the pointer enters them,
''' full-screen behaviour, and the text editor used for match summaries and player profiles. The
''' helpers pick menu items as the mouse does, raise MouseEnter through reflection, open a blank
''' page with panels, and drive the modal Page Setup dialog with a timer. Layouts saved under a
''' test's own name are deleted at its end, and when closing asks about unsaved changes it is
''' answered No.
''' </summary>
Public Class ReportTests

    ''' <summary>The report page's panels by form name, its two page markers left out.</summary>
    Private Shared Function Panels() As String()
        ' The background forms are skipped and the names sorted, so the comparison does not depend
        ' on the order in which the children were created.
        Dim Names As New List(Of String)
        For Each Panel As Form In frmReportM.MdiChildren
            If Panel.Name <> "frmReportBackground" Then Names.Add(Panel.Name)
        Next
        Names.Sort()
        Return Names.ToArray()
    End Function

    ''' <summary>Opens a top menu, as the mouse does, and clicks its item.</summary>
    Private Shared Sub Pick(Menu As MenuItem, Item As MenuItem)
        ' PerformSelect raises the top menu's Select event, as opening it does, before the item's
        ' Click.
        Menu.PerformSelect()
        Item.PerformClick()
    End Sub

    ''' <summary>Picks a page from the View menu.</summary>
    Private Shared Sub ViewPage(Name As String)
        ' The match is on the item's exact text and stops at the first hit. An unknown name picks
        ' nothing and raises no error.
        For Each Item As MenuItem In frmReportM.mnuView.MenuItems
            If Item.Text = Name Then Pick(frmReportM.mnuView, Item) : Exit Sub
        Next
    End Sub

    <Fact>
    Sub ASavedLayoutLoadsBackWithTheSamePanels()
        UI(Sub()
               ' Read before the test saves over this layout. Its first comma-separated field is
               ' written back at the end.
               Dim Shipped As String = ReadSetting("Report Page Layout", "Score and Stats")
               StartScoring("Ivy", "Jo")
               Score("TT")
               CallShowForm(frmTTM, "frmReport")
               With frmReportM
                   ' The page is unlocked, a shot key added and the layout saved. New Layout then
                   ' empties the page, and viewing the page again has to bring back the saved
                   ' panels, shot key included.
                   ViewPage("Score and Stats")
                   Pick(.mnuEdit, .mnuUnlock)
                   Pick(.mnuEdit, .mnuAddShotKey)
                   Pick(.mnuFile, .mnuSaveLayout)
                   Pick(.mnuFile, .mnuNewLayout)
                   Assert.Empty(Panels())
                   ViewPage("Score and Stats")
                   Assert.Equal({"frmReportScore", "frmShotKey", "frmStats"}, Panels())
                   For Each Panel As Form In .MdiChildren
                       ' The reloaded score panel shows the current match's name rather than blank
                       ' or old text.
                       If TypeOf Panel Is frmReportScore Then Assert.Equal("Ivy", CType(Panel, frmReportScore).txtPlayerT.Text)
                   Next
                   .Close()
               End With
               UpdateSetting("Report Page Layout", "Score and Stats", Split(Shipped, ",")(0))
           End Sub)
    End Sub

    ''' <summary>The pointer entering a panel or the page, as their MouseEnter events report it.</summary>
    Private Shared Sub Enter(Target As Form)
        ' OnMouseEnter is protected, so reflection calls it to raise MouseEnter without a real
        ' pointer crossing the form. Cursor.Position is set separately wherever the position
        ' matters.
        GetType(Control).GetMethod("OnMouseEnter", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Target, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Opens the report on an empty page and adds Count panels with an Edit menu item.</summary>
    Private Shared Function AddPanels(Item As Func(Of frmReport, MenuItem), Count As Integer) As Form()
        StartScoring("Ivy", "Jo")
        CallShowForm(frmTTM, "frmReport")
        ' New Layout clears the page first, so the array returned holds only the panels added
        ' here, without the background forms.
        Pick(frmReportM.mnuFile, frmReportM.mnuNewLayout)
        For n = 1 To Count
            Pick(frmReportM.mnuEdit, Item(frmReportM))
        Next
        Return frmReportM.MdiChildren.Where(Function(Panel) Panel.Name <> "frmReportBackground").ToArray()
    End Function

    <Fact>
    Sub OverlappingPanelsStayAsTheyAreUnderAStillPointer()
        UI(Sub()
               ' The two new score panels start at the same place. Entering one and then the other
               ' while the pointer stays still must move neither.
               Dim Scores = AddPanels(Function(Report) Report.mnuAddScore, 2)
               Cursor.Position = New Point(300, 300)
               Enter(Scores(0))
               Dim Placed = {Scores(0).Bounds, Scores(1).Bounds}
               Enter(Scores(1))
               Assert.Equal(Placed, {Scores(0).Bounds, Scores(1).Bounds})
               ' Once the pointer has moved one pixel, entering the second panel leaves it with a
               ' sizable border.
               Cursor.Position = New Point(301, 300)
               Enter(Scores(1))
               Assert.Equal(FormBorderStyle.Sizable, Scores(1).FormBorderStyle)
               ' Closing asks whether to save the changed page, and No discards it.
               ScoreboardTests.Answering("No", Sub() frmReportM.Close())
           End Sub)
    End Sub

    <Fact>
    Sub APanelKeepsItsSizeOverRepeatedHovers()
        UI(Sub()
               Dim Score As Form = AddPanels(Function(Report) Report.mnuAddScore, 1)(0)
               Enter(frmReportM)
               Dim Placed As Size = Score.Size
               ' The pointer stands at 300 and then at 301, and each time the panel and then the
               ' page are entered. The size must stay as first placed.
               For x = 300 To 301
                   Cursor.Position = New Point(x, 300)
                   Enter(Score)
                   Enter(frmReportM)
               Next
               Assert.Equal(Placed, Score.Size)
               ScoreboardTests.Answering("No", Sub() frmReportM.Close())
           End Sub)
    End Sub

    <Fact>
    Sub APanelLeftAfterAHoverStandsOnTheGrid()
        UI(Sub()
               Dim Score As Form = AddPanels(Function(Report) Report.mnuAddScore, 1)(0)
               Cursor.Position = New Point(300, 300)
               Enter(frmReportM)
               Enter(Score)
               Enter(frmReportM)
               ' Both Left and Top are multiples of 10, so the panel sits on a 10-pixel grid once
               ' the pointer leaves it.
               Assert.Equal(New Point(0, 0), New Point(Score.Left Mod 10, Score.Top Mod 10))
               ScoreboardTests.Answering("No", Sub() frmReportM.Close())
           End Sub)
    End Sub

    <Fact>
    Sub AShotDiagramKeepsItsSizeOverLayoutLoads()
        UI(Sub()
               AddPanels(Function(Report) Report.mnuAddShotDiag, 1)
               ' Save As loads the layout back.
               ScoreboardTests.Answering("OK", Sub() Pick(frmReportM.mnuFile, frmReportM.mnuSaveLayoutAs), "Sizes")
               ' Save As loads the layout back, so this size is the loaded one. Saving, clearing
               ' and viewing Sizes again must give the same size.
               Dim Loaded As Size = frmReportM.MdiChildren.Single(Function(Panel) Panel.Name = "frmShotAnalyse").Size
               Pick(frmReportM.mnuFile, frmReportM.mnuSaveLayout)
               Pick(frmReportM.mnuFile, frmReportM.mnuNewLayout)
               ViewPage("Sizes")
               Assert.Equal(Loaded, frmReportM.MdiChildren.Single(Function(Panel) Panel.Name = "frmShotAnalyse").Size)
               ' The layout was written under this test's own name, so it is removed and the
               ' settings are left as they were.
               DeleteSetting("Report Page Layout", "Sizes")
               frmReportM.Close()
           End Sub)
    End Sub

    <Fact>
    Sub AtAFontScaleWithADecimalCommaALayoutAndThePageMarginsComeBackAsSaved()
        UI(Sub()
               ' What Main takes from a screen at 125% scaling, where the decimal sign is a comma.
               cf = 1.25
               ' The thread culture is set to de-DE so that numbers format with a comma, and
               ' DecimalSeparator is set to match.
               Dim Before = Threading.Thread.CurrentThread.CurrentCulture
               Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
               DecimalSeparator = ","
               Try
                   AddPanels(Function(Report) Report.mnuAddScore, 1)
                   Pick(frmReportM.mnuEdit, frmReportM.mnuAddFreeText)
                   ' Text and Placed are functions, so each call looks up the panels present at
                   ' that moment, after each reload.
                   Dim Text = Function() CType(frmReportM.MdiChildren.Single(Function(Panel) Panel.Name = "frmReportText"), frmReportText).txtText
                   Text().Text = "Notes"
                   ScoreboardTests.Answering("OK", Sub() Pick(frmReportM.mnuFile, frmReportM.mnuSaveLayoutAs), "Scaled")
                   Dim Placed = Function() frmReportM.MdiChildren.Select(Function(Panel) Panel.Name & Panel.Bounds.ToString()).ToArray()
                   Dim Loaded = Placed()
                   ' The font size is compared as well as the bounds, since a font saved at a
                   ' scale other than 1 could grow on each load.
                   Dim Size As Single = Text().Font.Size
                   Pick(frmReportM.mnuFile, frmReportM.mnuSaveLayout)
                   Pick(frmReportM.mnuFile, frmReportM.mnuNewLayout)
                   ViewPage("Scaled")
                   Assert.Equal(Loaded, Placed())
                   Assert.Equal(Size, Text().Font.Size)
                   ' A left margin of 10 is typed once the layout has made its round trip, and it
                   ' has to survive the report being reopened.
                   PageSetupLeftMargin("10")
                   ' Unlocked but unmoved, the page closes without asking to save it.
                   Pick(frmReportM.mnuEdit, frmReportM.mnuUnlock)
                   Assert.Equal(0, ScoreboardTests.Answering("No", Sub() frmReportM.Close()))
                   CallShowForm(frmTTM, "frmReport")
                   Assert.Equal("10", PageSetupLeftMargin())
                   frmReportM.Close()
               Finally
                   cf = 1
                   Threading.Thread.CurrentThread.CurrentCulture = Before
                   DecimalSeparator = "."
               End Try
               DeleteSetting("Report Page Layout", "Scaled")
           End Sub)
    End Sub

    <Fact>
    Sub AtFullScreenChartAndShotPanelsAreNormalPanelsAndTheScoreboardKeepsItsSize()
        Dim States As FormWindowState() = Nothing, Kept, Scoreboard As Size
        UI(Sub()
               StartScoring("Ivy", "Jo")
               ' The scoreboard is put in full screen before the report opens, and its size is
               ' noted there.
               Handle(frmTTM, "mnuZoomFullScreen_Click")
               Kept = frmTTM.Size
               CallShowForm(frmTTM, "frmReport")
               Pick(frmReportM.mnuFile, frmReportM.mnuNewLayout)
               Pick(frmReportM.mnuEdit, frmReportM.mnuAddMatchChart)
               Pick(frmReportM.mnuEdit, frmReportM.mnuAddShotDiag)
               ' DoEvents lets pending messages run, so the panels' window states have settled
               ' before they are read.
               Application.DoEvents()
               States = frmReportM.MdiChildren.Where(Function(Panel) Panel.Name <> "frmReportBackground").Select(Function(Panel) Panel.WindowState).ToArray()
               ScoreboardTests.Answering("No", Sub() frmReportM.Close())
               Scoreboard = frmTTM.Size
               Handle(frmTTM, "mnuZoomMedium_Click")
           End Sub)
        Assert.Equal({FormWindowState.Normal, FormWindowState.Normal}, States)
        Assert.Equal(Kept, Scoreboard)
    End Sub

    <Fact>
    Sub AReportHoldingAChartClosesWithoutAFaultWhenItsChangesAreNotSaved()
        UI(Sub()
               AddPanels(Function(Report) Report.mnuAddMatchChart, 1)
               Application.DoEvents()
               ' frmReportM ends as Nothing once the page closes without saving, and the chart
               ' raises no exception on the way.
               ScoreboardTests.Answering("No", Sub() frmReportM.Close())
               Assert.Null(frmReportM)
           End Sub)
    End Sub

    <Fact>
    Sub SaveAsThenSaveStoresEachPanelOnce()
        UI(Sub()
               AddPanels(Function(Report) Report.mnuAddScore, 1)
               ' Save As under the name Once, then a plain Save over it.
               ScoreboardTests.Answering("OK", Sub() Pick(frmReportM.mnuFile, frmReportM.mnuSaveLayoutAs), "Once")
               Pick(frmReportM.mnuFile, frmReportM.mnuSaveLayout)
               ' Splitting on the panel's form name gives one more piece than there are
               ' occurrences, so 2 means the score panel is stored exactly once.
               Assert.Equal(2, Split(ReadSetting("Report Page Layout", "Once"), "frmReportScore").Length)
               DeleteSetting("Report Page Layout", "Once")
               frmReportM.Close()
           End Sub)
    End Sub

    ''' <summary>
    ''' Opens Page Setup and clicks its OK button, as the user would, after reading the left margin
    ''' box and typing Typed into it if given. Returns the box's text as the dialog showed it.
    ''' </summary>
    Private Shared Function PageSetupLeftMargin(Optional Typed As String = Nothing) As String
        Dim Shown As String = Nothing
        ' The Page Setup dialog is modal, so Pick does not return until the dialog closes. A
        ' Windows Forms timer ticks on the UI thread's message loop while the dialog runs, so its
        ' handler can work the dialog from inside.
        Dim Clicker As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Clicker.Tick, Sub()
                                     For Each Box As Form In Application.OpenForms
                                         ' Only the modal dialog is worked. Find searches nested
                                         ' controls, and (0) throws if the box or the button is
                                         ' missing.
                                         If Not Box.Modal Then Continue For
                                         Dim Margin As Control = Box.Controls.Find("textbox_left", True)(0)
                                         Shown = Margin.Text
                                         If Typed IsNot Nothing Then Margin.Text = Typed
                                         ' OnClick is protected, so reflection raises the OK
                                         ' button's click, which closes the dialog. Exit Sub stops
                                         ' after the one dialog, and a tick that finds none does
                                         ' nothing.
                                         GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Box.Controls.Find("button_ok", True)(0), New Object() {EventArgs.Empty})
                                         Exit Sub
                                     Next
                                 End Sub
        ' Started before the menu pick, since that pick blocks inside the dialog's own loop.
        Clicker.Start()
        Try
            Pick(frmReportM.mnuFile, frmReportM.mnuPageSetup)
        Finally
            ' Disposed in Finally so that it can never tick into a later test. Shown stays Nothing
            ' if no dialog was found.
            Clicker.Dispose()
        End Try
        Return Shown
    End Function

    <Fact>
    Sub PageSetupMarginsStayAsSetOverRepeatedOpens()
        UI(Sub()
               AddPanels(Function(Report) Report.mnuAddScore, 1)
               PageSetupLeftMargin("10")
               ' Two more opens without typing must both show 10, so each open reads back what the
               ' last OK set.
               Assert.Equal({"10", "10"}, {PageSetupLeftMargin(), PageSetupLeftMargin()})
               ScoreboardTests.Answering("No", Sub() frmReportM.Close())
           End Sub)
    End Sub

    <Fact>
    Sub TheMatchSummaryAndAPlayerProfileAreSavedWithTheirKeywordsReplaced()
        UI(Sub()
               StartScoring("Kim", "Lea")
               ' Templates with keywords in angle brackets. The saved summary line has the
               ' players' names in their place, and the test's added text is written before a
               ' semicolon.
               UpdateSetting("Match Summary Template", "<Player1> beat <Player2>")
               UpdateSetting("Player Profile Template", "Notes on <Player>")
               Handle(frmTTM, "mnuSummary_Click")
               frmReportTextM.txtText.AppendText(" easily")
               Handle(frmReportTextM, "mnuSave_Click")
               Assert.Contains(File.ReadAllLines(MatchFileName), Function(Line) Line.StartsWith("Match Summary,Kim beat Lea easily;"))
               ' Reopening the summary shows the saved text, not the template again.
               Handle(frmTTM, "mnuSummary_Click")
               Assert.Equal("Kim beat Lea easily", frmReportTextM.txtText.Text)
               Handle(frmReportTextM, "mnuSave_Click")

               Handle(frmTTM, "mnuEditProfileT_Click")
               Handle(frmReportTextM, "mnuSave_Click")
               Assert.Contains("Text,Notes on Kim;", File.ReadAllText(FolderName & "\Kim.ptp"))
               ' After the template changes, the saved profile still opens with its own text, so
               ' an existing profile is read from its file rather than rebuilt from the template.
               UpdateSetting("Player Profile Template", "Changed template")
               Handle(frmTTM, "mnuEditProfileT_Click")
               Assert.Equal("Notes on Kim", frmReportTextM.txtText.Text)
               Handle(frmReportTextM, "mnuSave_Click")
           End Sub)
    End Sub

    <Fact>
    Sub AMatchSummaryOfTwoLinesIsSavedOnOneLineAndReadBack()
        UI(Sub()
               StartScoring("Kim", "Lea")
               Handle(frmTTM, "mnuSummary_Click")
               ' A Mono text box gives line feeds alone.
               frmReportTextM.txtText.Text = "First line" & vbLf & "Second line"
               Handle(frmReportTextM, "mnuSave_Click")
               Handle(frmTTM, "mnuSummary_Click")
               ' Reading back gives two lines, so the line feed came through being stored on a
               ' single file line.
               Assert.Equal({"First line", "Second line"}, frmReportTextM.txtText.Lines)
               Handle(frmReportTextM, "mnuSave_Click")
           End Sub)
    End Sub

End Class
