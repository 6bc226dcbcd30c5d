''' <summary>
''' Drives the Settings screen through its handlers and checks the settings file after each step.
''' The steps cover saving, renaming and deleting list entries, surface colours, backup and restore,
''' a roll time under a comma-decimal culture, adding defaults and text lookup by UI culture.
''' Settings reads the file again on every call, so each assertion sees what the last handler wrote.
''' Tests that change a culture or a setting put it back, so later tests start from the same state.
''' </summary>
Public Class SettingsTests

    Private Shared Function Settings() As String()
        Return File.ReadAllLines(SettingsFileName)
    End Function

    ''' <summary>
    ''' Opens Settings from the scoreboard: the new-match screen's first show would put up the
    ''' licence message on the way back.
    ''' </summary>
    Private Shared Sub OpenSettings()
        CallShowForm(frmTTM, "frmSettings")
    End Sub

    ''' <summary>Types an entry and saves it, picks it from the list, renames and saves it, then deletes it.</summary>
    Private Shared Sub SaveRenameDelete(RecType As String, Box As TextBox, List As ComboBox, Save As String, Delete As String)
        ' With nothing selected in the list, saving adds a new record of the form "Type,First
        ' Type".
        Box.Text = "First " & RecType
        Handle(frmSettingsM, Save)
        Assert.Contains(RecType & ",First " & RecType, Settings())
        ' Selecting the saved entry first makes the next save replace that entry rather than add a
        ' second one, which is why the first name is gone afterwards.
        List.SelectedItem = "First " & RecType
        Box.Text = "Second " & RecType
        Handle(frmSettingsM, Save)
        Assert.DoesNotContain(RecType & ",First " & RecType, Settings())
        ' The entry is selected again before Delete, so Delete knows which record to remove.
        List.SelectedItem = "Second " & RecType
        Handle(frmSettingsM, Delete)
        Assert.DoesNotContain(RecType & ",Second " & RecType, Settings())
    End Sub

    <Fact>
    Sub ListEntriesAreSavedRenamedAndDeleted()
        UI(Sub()
               OpenSettings()
               With frmSettingsM
                   ' The first argument is the record type as written in the file, for example
                   ' Player2 for O's name box.
                   SaveRenameDelete("Player1", .txtPlayerT, .comPlayerT, "btnSave_Click", "btnDelete_Click")
                   SaveRenameDelete("Player2", .txtPlayerO, .comPlayerO, "btnSaveO_Click", "btnDeleteO_Click")
                   SaveRenameDelete("Event", .txtTournament, .comTournament, "btnTournamentSave_Click", "btnTournamentDelete_Click")
                   SaveRenameDelete("Other Info", .txtOtherInfo, .comOtherInfo, "btnOtherInfoSave_Click", "btntOtherInfoDelete_Click")
                   SaveRenameDelete("Comment", .txtComment, .comComment, "btnCommentSave_Click", "btnCommentDelete_Click")
                   SaveRenameDelete("Custom Stat", .txtCustomStat, .comCustomStat, "btnCustomStatSave_Click", "btnCustomStatDelete_Click")
                   ' Delete with the box empty after a save removes nothing.
                   .txtPlayerT.Text = "Kept"
                   Handle(frmSettingsM, "btnSave_Click")
                   Handle(frmSettingsM, "btnDelete_Click")
               End With
               ' The Delete called with the box empty left the saved entry in place.
               Assert.Contains("Player1,Kept", Settings())
               ' OK closes Settings, so the next test can open it again.
               Handle(frmSettingsM, "btnOK_Click")
           End Sub)
    End Sub

    <Fact>
    Sub ASurfaceIsStoredWithTheColourPickedForIt()
        UI(Sub()
               OpenSettings()
               frmSettingsM.txtCourtSurface.Text = "Carpet"
               ' Picking a colour stores the surface together with the colour. Panel36 is saved as
               ' RoyalBlue.
               Handle(frmSettingsM, "mnuChangeColor_Click")
               Handle(frmColoursM, "Panel36_Click")
               Assert.Contains("Court Surface,Carpet,RoyalBlue", Settings())
               ' With Carpet selected, the new text and colour rename that record instead of
               ' adding a second surface.
               frmSettingsM.cmbCourtSurface.SelectedItem = "Carpet"
               frmSettingsM.txtCourtSurface.Text = "Green Carpet"
               Handle(frmSettingsM, "mnuChangeColor_Click")
               Handle(frmColoursM, "Panel18_Click")
               Assert.DoesNotContain(Settings(), Function(Line) Line.StartsWith("Court Surface,Carpet,"))
               Assert.Contains("Court Surface,Green Carpet,Green", Settings())
               ' Deletes the selected surface, which is now Green Carpet.
               Handle(frmSettingsM, "btnCourtSurfaceDelete_Click")
               Assert.DoesNotContain(Settings(), Function(Line) Line.StartsWith("Court Surface,Green Carpet,"))
               Handle(frmSettingsM, "btnOK_Click")
           End Sub)
    End Sub

    <Fact>
    Sub RestoringTheBackupBringsBackTheSettingsBackedUp()
        UI(Sub()
               OpenSettings()
               ' What File > Backup Settings and File > Restore Settings run, less their messages.
               BackupSettings()
               ' This comment is saved after the backup was taken, so the restore must remove it.
               frmSettingsM.txtComment.Text = "Watch the toss"
               Handle(frmSettingsM, "btnCommentSave_Click")
               RestoreSettings()
               ' Load runs again so the screen's lists are rebuilt from the restored file.
               Handle(frmSettingsM, "frmSettings_Load")
               Assert.DoesNotContain("Comment,Watch the toss", Settings())
               Assert.False(frmSettingsM.comComment.Items.Contains("Watch the toss"))
               Assert.Equal(20, frmSettingsM.txtAutoTapDelay.Items.Count)
               Handle(frmSettingsM, "btnOK_Click")
           End Sub)
    End Sub

    <Fact>
    Sub ARollTimePickedWhereTheDecimalSignIsACommaIsShownAgainAsPicked()
        UI(Sub()
               Dim Before = Threading.Thread.CurrentThread.CurrentCulture
               ' German formatting uses a comma as the decimal sign, so the roll time is picked as
               ' "4,5".
               Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
               Try
                   OpenSettings()
                   frmSettingsM.txtVideoServeRollTime.SelectedItem = "4,5"
                   ' OK saves the pick, and opening Settings again shows what was stored.
                   Handle(frmSettingsM, "btnOK_Click")
                   OpenSettings()
                   Assert.Equal("4,5", frmSettingsM.txtVideoServeRollTime.Text)
                   Handle(frmSettingsM, "btnOK_Click")
               Finally
                   ' Restored in Finally, so a failed assertion cannot leave later tests running
                   ' in German formatting.
                   Threading.Thread.CurrentThread.CurrentCulture = Before
               End Try
               ' Puts the roll time back to 5.0 for later tests.
               UpdateSetting("Video Roll Times", "5.0", "", False)
           End Sub)
    End Sub

    <Fact>
    Sub AddingDefaultsKeepsTheKeyAndRegisteredName()
        UI(Sub()
               ' Gives the key and the registered name values that AddDefaultSettings must not
               ' overwrite.
               UpdateSetting("Registered Name", "Test Owner", "", False)
               ' Removes a default comment so that adding the defaults has something to restore.
               DeleteSetting("Comment", "Good depth")
               ' What File > Add Default Settings runs once the user says Yes.
               AddDefaultSettings()
               Assert.Contains("Key," & KVal, Settings())
               Assert.Contains("Registered Name,Test Owner", Settings())
               Assert.Contains("Comment,Good depth", Settings())
               ' Clears the registered name again for later tests.
               UpdateSetting("Registered Name", "", "", False)
           End Sub)
    End Sub

    <Fact>
    Sub TextsComeFromTheResourceOfTheLanguageChosen()
        UI(Sub()
               ' What Main does with the setting Language,fr: the UI culture picks the resGeneral.
               Dim Before = Threading.Thread.CurrentThread.CurrentUICulture
               ' A French UI culture makes the resource lookup pick the French texts.
               Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("fr")
               Try
                   Assert.Equal("Garder ce match ?", GetResString("Keep this Match?"))
               Finally
                   ' Restored in Finally, so later tests read English texts even if the assertion
                   ' fails.
                   Threading.Thread.CurrentThread.CurrentUICulture = Before
               End Try
           End Sub)
    End Sub

End Class
