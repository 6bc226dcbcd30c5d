''' <summary>
''' Settings form that copies stored preferences into its controls when it opens and writes them
''' back when it closes. It also lets the user keep named lists of players, events, other info,
''' court surfaces, comments and custom stats. Load reads each value with ReadSetting, takes the
''' first comma field and often splits that on semicolons, and keeps UserClicked False while it
''' fills controls so some change handlers ignore those updates. Closing does the reverse, packing
''' control states into semicolon strings for UpdateSetting. Restore defaults, add defaults, restore
''' backup and profile changes rewrite storage and then call frmSettings_Load again to refill the
''' controls.
''' </summary>
Public Class frmSettings
    ''' <summary>
    ''' Each Old* field holds the list entry last picked from the matching combo. A non-empty value
    ''' makes the Save handler replace or rename that entry instead of adding a new one, and the
    ''' TextChanged handler clears it when its box is emptied.
    ''' </summary>
    Dim OldPlayerNameT As String
    Dim OldPlayerNameO As String
    Dim OldComment As String
    Dim OldCustomStat As String
    Dim OldTournament As String
    Dim OldOtherInfo As String

    Private Sub btnGetSyncFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetSyncFolder.Click
        ' An empty device name is treated as no partnership, so the per-device key is never built
        ' from it.
        Dim SelectedDevice As String = GetKey("Software\Microsoft\Windows CE Services", "Last Device")

        If SelectedDevice <> "" Then
            ' The per-device path is built by inserting the device name between the fixed partner
            ' and service parts of the key.
            Dim s As String = GetKey("Software\Microsoft\Windows CE Services\Partners\" & SelectedDevice & "\Services\Synchronization", "Briefcase Path")

            If s <> "" Then
                Hglass()
                txtDirectory.Text = ""
                Pause(300)
                ' The parts are joined directly with no separator added, so any backslashes come
                ' from the registry value itself.
                txtDirectory.Text = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & s & AppName
                Arrow(Nothing)
            Else
                MessageBox.Show("ActiveSync Synchronization Folder not defind.", AppName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
        Else
            MessageBox.Show("ActiveSync Partnership not established.", AppName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four OK buttons, and the Exit menu also routes here. Closing raises
    ''' frmSettings_Closing, which is where every setting is saved.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK1.Click, btnOK2.Click, btnOK3.Click, btnOK5.Click
        Me.Close()
    End Sub

    Private Sub frmSettings_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Commas become dots so a decimal comma is accepted, and a bare integer gets ".0", so "3"
        ' becomes "3.0".
        Dim Temp As String = Trim(Replace(Me.txtAutoTapDelay.Text, ",", "."))
        If InStr(Temp, ".") = 0 Then Temp = Temp & ".0"
        ' The range test drops the dot and reads the digits as tenths. "9.5" gives 95 and passes,
        ' "12.0" gives 120 and "-1.0" gives -10, and both of those fall back to "3.0".
        If Val(Replace(Temp, ".", "")) < 0 Or Val(Replace(Temp, ".", "")) > 99 Then Temp = "3.0"

        ' The folder is saved first so that FolderName and CreateMatchFolder below see the new
        ' value.
        UpdateSetting("Match Folder", Trim(txtDirectory.Text), "", False)

        ' ReadSetting returns a comma-separated record, and field 0 is the value. The same pattern
        ' is used throughout this form.
        FolderName = Split(ReadSetting("Match Folder", ""), ",")(0)
        CreateMatchFolder()

        ' The delay is stored as "delay;flag;flag;flag", with the flags for serves and returns,
        ' key shot outcome, and hold. A checked box writes "Fix" and an unchecked one writes
        ' "Use", for example "3.0;Fix;Use;Use".
        s = Temp
        If Me.chkAutoTapOffServesAndReturns.Checked Then
            s = s & ";Fix"
        Else
            s = s & ";Use"
        End If

        If Me.chkAutoTapOffKeyShotOutcome.Checked Then
            s = s & ";Fix"
        Else
            s = s & ";Use"
        End If

        If Me.chkAutoTapOffHold.Checked Then
            s = s & ";Fix"
        Else
            s = s & ";Use"
        End If
        UpdateSetting("Auto Tap Delay", s, "", False)

        ' Commentary is stored as "delay;Yes|No;Yes|No": shots and points first, then games.
        s = Me.txtCommentaryDelay.Text
        If Me.chkCommentaryShotsPoints.Checked = True Then
            s = s & ";Yes"
        Else
            s = s & ";No"
        End If
        If Me.chkCommentaryGames.Checked = True Then
            s = s & ";Yes"
        Else
            s = s & ";No"
        End If
        UpdateSetting("Commentary", s, "", False)

        ' The timer interval is the delay in seconds times 1000 plus 1, so 5 gives 5001 ms. The +1
        ' keeps the interval positive when the delay is 0, because a Windows Forms Timer rejects
        ' an interval of 0. The update happens only when the main form exists.
        If frmTTM IsNot Nothing Then frmTTM.tmrCommentary.Interval = Val(txtCommentaryDelay.Text) * 1000 + 1


        ' Commas are turned into dots, and the value is stored with no range check.
        UpdateSetting("Video Roll Times", Replace(txtVideoServeRollTime.Text, ",", "."), "", False)

        If Me.radShowScoreBreaks.Checked = True Then
            UpdateSetting("Show Score", "At Change-Of-End Breaks", "", False)
        Else
            UpdateSetting("Show Score", "After Each Game", "", False)
        End If

        If Me.chkShowPrompt.Checked = True Then
            UpdateSetting("File Prompt", "Yes", "", False)
        Else
            UpdateSetting("File Prompt", "No", "", False)
        End If

        If Me.chkGraphicsSmoothing.Checked = True Then
            UpdateSetting("Graphics Smoothing", "On", "", False)
        Else
            UpdateSetting("Graphics Smoothing", "Off", "", False)
        End If

        ' The index maps to the dimension strings that Load also accepts. An index of -1 matches
        ' no case, and then nothing is written.
        Select Case Me.comCourtWindowSize.SelectedIndex
            Case 0
                UpdateSetting("Court Window Size", "240x320", "", False)
            Case 1
                UpdateSetting("Court Window Size", "360x480", "", False)
            Case 2
                UpdateSetting("Court Window Size", "480x640", "", False)
            Case 3
                UpdateSetting("Court Window Size", "Full Screen", "", False)
        End Select

        SetBallSize(chkSmallBallSize.Checked, True)

        If Me.chkDisplayShotKey.Checked = True Then
            UpdateSetting("Display Shot Key", "Yes", "", False)
        Else
            UpdateSetting("Display Shot Key", "No", "", False)
        End If

        ' Tracking is stored as eight semicolon fields. Only fields 3 and 4 change here, following
        ' the two return checkboxes, and Load reads exactly those two back.
        If chkTrackReturnsT.Checked And chkTrackReturnsO.Checked Then
            UpdateSetting("Tracking", "Manual;Manual;Auto;Auto;Off;Off;Manual;Manual", "", False)
        ElseIf chkTrackReturnsT.Checked Then
            UpdateSetting("Tracking", "Manual;Manual;Auto;Off;Off;Off;Manual;Manual", "", False)
        ElseIf chkTrackReturnsO.Checked Then
            UpdateSetting("Tracking", "Manual;Manual;Off;Auto;Off;Off;Manual;Manual", "", False)
        Else
            UpdateSetting("Tracking", "Manual;Manual;Off;Off;Off;Off;Manual;Manual", "", False)
        End If

        s = ""
        ' Each checked box in the panel adds its name without "chkTrack", plus ";". For example,
        ' chkTrackStandard gives "Standard;". If no box is checked the stored list is empty, and
        ' Load then checks every box.
        For Each Ctr As Control In pnlProfileShotMenuDetails.Controls
            If TypeOf Ctr Is CheckBox Then
                Dim chk As CheckBox = CType(Ctr, CheckBox)
                If chk.Checked Then s = s & chk.Name.Replace("chkTrack", "") & ";"
            End If
        Next
        UpdateSetting("Tracking Shot Menus", s, "", False)

        If Me.chkShowSettings.Checked = True Then
            UpdateSetting("Show Settings", "Yes", "", False)
        Else
            UpdateSetting("Show Settings", "No", "", False)
        End If

        If Me.chkSounds.Checked = True Then
            UpdateSetting("Sounds", "Yes", "", False)
        Else
            UpdateSetting("Sounds", "No", "", False)
        End If

        ' The Save and Delete handlers set this path themselves each time they run, so it is
        ' cleared rather than carried over.
        PlayerProfileFileName = ""

        ' This runs last, after every setting has been written.
        ShowReturnForm(Me, "frmSettings", True)
    End Sub

    Private Sub imgLogo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgLogo1.Paint, imgLogo2.Paint, imgLogo3.Paint, imgLogo5.Paint
        DrawRacket(e)
    End Sub

    Private Sub frmSettings_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ctr As Control
        ' While this is False, the handlers for chkTrackStandard, comCourtWindowSize and the
        ' language menus ignore the programmatic changes made below. It is set back to True at the
        ' end of Load.
        UserClicked = False

        Dim t As String
        t = PlayerT
        ' Stored names have "&&" collapsed to "&" for display, and the old-name field captures the
        ' collapsed form.
        txtPlayerT.Text = Replace(t, "&&", "&")
        OldPlayerNameT = txtPlayerT.Text

        Dim tt As String
        tt = PlayerO
        txtPlayerO.Text = Replace(tt, "&&", "&")
        OldPlayerNameO = txtPlayerO.Text

        txtTournament.Text = Tournament
        OldTournament = Tournament

        txtOtherInfo.Text = OtherInfo
        OldOtherInfo = OtherInfo

        txtCourtSurface.Text = CourtSurface
        OldCourtSurface = CourtSurface

        tabSettings.Height = Me.Height

        ' An empty stored profile becomes "Player".
        sa = Split(ReadSetting("Tracking Profile", ""), ",")
        If sa(0) = "" Then sa(0) = "Player"

        Profile = sa(0)

        ' The four localized items are added in a fixed order, and indexes 0 to 3 are what Closing
        ' and comCourtWindowSize_SelectedIndexChanged rely on.
        comCourtWindowSize.Items.Clear()
        comCourtWindowSize.Items.Add(GetResString("Small"))
        comCourtWindowSize.Items.Add(GetResString("Medium"))
        comCourtWindowSize.Items.Add(GetResString("Large"))
        comCourtWindowSize.Items.Add(GetResString("Full Screen"))

        LoadSettingCombo(comPlayerT, "Player1")
        LoadSettingCombo(comPlayerO, "Player2")
        LoadSettingCombo(comTournament, "Event")
        LoadSettingCombo(comOtherInfo, "Other Info")
        LoadSettingCombo(cmbCourtSurface, "Court Surface")
        LoadSettingCombo(comComment, "Comment")
        LoadSettingCombo(comCustomStat, "Custom Stat")

        txtDirectory.Text = FolderName

        ' The first comma field holds "delay;flags", so it is split again on semicolons.
        sa = Split(ReadSetting("Auto Tap Delay", ""), ","c)
        sa = Split(sa(0), ";")
        txtAutoTapDelay.SelectedIndex = -1 : txtAutoTapDelay.Items.Clear()
        ' The list runs from 9.5 down to 0 in steps of 0.5, which gives 20 items. Item 0 is "9.5"
        ' and item 19 is "0".
        For n = 95 To 0 Step -5
            If (n <> 0) Then
                txtAutoTapDelay.Items.Add(Format(n / 10, "0.0"))
            Else
                txtAutoTapDelay.Items.Add("0")
            End If
        Next
        sa(0) = Replace(sa(0), ".", "")
        ' The index is (95 − tenths) / 5. "3.0" becomes "30", giving (95 − 30) / 5 = 13, which is
        ' item "3.0". "0.0" becomes 0, giving 19, which is item "0".
        txtAutoTapDelay.SelectedIndex = (95 - Val(sa(0))) / 5

        ' The boxes are cleared first so that missing fields leave them unchecked. The Try absorbs
        ' the index error when fewer than four fields are stored, and any flags already read stay
        ' set.
        chkAutoTapOffServesAndReturns.Checked = False
        chkAutoTapOffKeyShotOutcome.Checked = False
        chkAutoTapOffHold.Checked = False

        Try
            If sa(1) = "Fix" Then
                Me.chkAutoTapOffServesAndReturns.Checked = True
            End If
            If sa(2) = "Fix" Then
                Me.chkAutoTapOffKeyShotOutcome.Checked = True
            End If
            If sa(3) = "Fix" Then
                Me.chkAutoTapOffHold.Checked = True
            End If
        Catch
        End Try

        sa = Split(ReadSetting("Commentary", ""), ","c)
        sa = Split(sa(0), ";")
        Me.txtCommentaryDelay.SelectedIndex = -1 : Me.txtCommentaryDelay.Items.Clear()
        ' The list holds 21 whole seconds from 20 down to 0, so the index is 20 minus the value.
        ' For example, 5 gives index 15, which is item "5".
        For n = 20 To 0 Step -1
            Me.txtCommentaryDelay.Items.Add(CStr(n))
        Next
        sa(0) = Replace(sa(0), ".", "")
        Me.txtCommentaryDelay.SelectedIndex = 20 - Val(sa(0))
        ' Both boxes default to checked, and only an explicit "No" clears one. The Try covers
        ' records with missing fields.
        Me.chkCommentaryShotsPoints.Checked = True
        Me.chkCommentaryGames.Checked = True
        Try
            If sa(1) = "No" Then
                Me.chkCommentaryShotsPoints.Checked = False
            End If
            If sa(2) = "No" Then
                Me.chkCommentaryGames.Checked = False
            End If
        Catch
        End Try

        sa = Split(ReadSetting("Video Roll Times", ""), ","c)
        sa = Split(sa(0), ";")
        Me.txtVideoServeRollTime.SelectedIndex = -1 : Me.txtVideoServeRollTime.Items.Clear()
        ' The list runs from 20.0 down to 0 in steps of 0.5, which gives 41 items. The index is
        ' (200 − tenths) / 5, so "5.0" becomes "50", giving (200 − 50) / 5 = 30.
        For n = 200 To 0 Step -5
            If (n <> 0) Then
                Me.txtVideoServeRollTime.Items.Add(Format(n / 10, "0.0"))
            Else
                Me.txtVideoServeRollTime.Items.Add("0")
            End If
        Next
        If sa(0) Is "" Then sa(0) = "5.0"
        sa(0) = Replace(sa(0), ".", "")
        Me.txtVideoServeRollTime.SelectedIndex = (200 - Val(sa(0))) / 5

        sa = Split(ReadSetting("Show Score", ""), ","c)
        ' Any value other than the exact breaks text, including an empty one, selects showing the
        ' score after each game.
        If sa(0) = "At Change-Of-End Breaks" Then
            Me.radShowScoreBreaks.Checked = True
            Me.radShowScoreGames.Checked = False
        Else
            Me.radShowScoreGames.Checked = True
            Me.radShowScoreBreaks.Checked = False
        End If

        sa = Split(ReadSetting("File Prompt", ""), ","c)
        ' The prompt is on unless the stored value is exactly "No".
        If sa(0) = "No" Then
            Me.chkShowPrompt.Checked = False
        Else
            Me.chkShowPrompt.Checked = True
        End If

        ' Either the display names or the dimension strings written by Closing are accepted, and
        ' an empty value selects Medium. An unrecognized value leaves the selection as it was.
        ' Setting SelectedIndex raises the change handler, but UserClicked is False, so no zoom is
        ' applied.
        Select Case Split(ReadSetting("Court Window Size", ""), ",")(0)
            Case "Small", "240x320"
                Me.comCourtWindowSize.SelectedIndex = 0
            Case "Medium", "360x480", ""
                Me.comCourtWindowSize.Text = "Medium"
                Me.comCourtWindowSize.SelectedIndex = 1
            Case "Large", "480x640"
                Me.comCourtWindowSize.SelectedIndex = 2
            Case "Full Screen"
                Me.comCourtWindowSize.SelectedIndex = 3
        End Select

        ' Smoothing is on unless the stored value is "Off".
        If Split(ReadSetting("Graphics Smoothing", ""), ","c)(0) = "Off" Then
            Me.chkGraphicsSmoothing.Checked = False
        Else
            Me.chkGraphicsSmoothing.Checked = True
        End If

        Me.chkSmallBallSize.Checked = GetBallSize()

        ' This is a substring test, so any value that contains "Yes" turns the shot key on.
        If InStr(Split(ReadSetting("Display Shot Key", ""), ","c)(0), "Yes") <> 0 Then
            Me.chkDisplayShotKey.Checked = True
        Else
            Me.chkDisplayShotKey.Checked = False
        End If

        sa = Split(ReadSetting("Tracking", ""), ",")
        ' These two single-token values are translated into the eight-field form before splitting.
        If sa(0) = "Serves&Returns&KeyShots" Then sa(0) = "Manual;Manual;Auto;Auto;Off;Off;Manual;Manual"
        If sa(0) = "Serves&KeyShots" Then sa(0) = "Manual;Manual;Off;Off;Off;Off;Manual;Manual"
        sa = Split(sa(0), ";")

        Me.chkTrackReturnsT.Checked = False
        Me.chkTrackReturnsO.Checked = False

        ' Anything other than "Off" in fields 3 and 4, whether "Manual" or "Auto", checks the
        ' matching box.
        If sa(2) <> "Off" Then
            Me.chkTrackReturnsT.Checked = True
        End If
        If sa(3) <> "Off" Then
            Me.chkTrackReturnsO.Checked = True
        End If

        sa = Split(ReadSetting("Tracking Shot Menus", ""), ",")
        Try
            For Each ctr In pnlProfileShotMenuDetails.Controls
                If TypeOf ctr Is CheckBox Then
                    Dim chk As CheckBox = CType(ctr, CheckBox)
                    ' A box is checked when its name suffix followed by ";" appears in the stored
                    ' list, or when the list is empty.
                    If InStr(sa(0), chk.Name.Replace("chkTrack", "") & ";") <> 0 Or sa(0) = "" Then
                        chk.Checked = True
                    Else
                        chk.Checked = False
                    End If
                    ' Under the Umpire profile, every shot-menu box except chkTrackStandard is
                    ' disabled.
                    If Profile = "Umpire" AndAlso chk.Name <> "chkTrackStandard" Then
                        chk.Enabled = False
                    Else
                        chk.Enabled = True
                    End If
                End If
            Next
        Catch
        End Try

        ' This runs while UserClicked is still False, so unchecking Standard here does not switch
        ' the profile through its CheckStateChanged handler.
        If Profile = "Umpire" Then chkTrackStandard.Checked = False

        ' All menu ticks are cleared first so that exactly the matched item ends up ticked.
        mnuLanguageDefault.Checked = False
        mnuLanguageEnglish.Checked = False
        mnuLanguageFrench.Checked = False
        mnuLanguageItalian.Checked = False
        mnuLanguageSpanish.Checked = False

        sa = Split(ReadSetting("Language", ""), ",")
        If sa(0) <> "" Then
            ' Only the first two characters are compared, so "en-GB" ticks English. "de", "pt" and
            ' "ru" have empty cases and leave every item unticked.
            Select Case sa(0).Substring(0, 2)
                Case "en"
                    mnuLanguageEnglish.Checked = True
                Case "fr"
                    mnuLanguageFrench.Checked = True
                Case "de"
                Case "it"
                    mnuLanguageItalian.Checked = True
                Case "es"
                    mnuLanguageSpanish.Checked = True
                Case "pt"
                Case "ru"
                Case Else
                    mnuLanguageDefault.Checked = True
            End Select
        Else
            mnuLanguageDefault.Checked = True
        End If

        ' Unlike most flags here, this one defaults to off and needs an explicit "Yes".
        If Split(ReadSetting("Show Settings", ""), ",")(0) = "Yes" Then
            Me.chkShowSettings.Checked = True
        Else
            Me.chkShowSettings.Checked = False
        End If

        ' Sounds default to on and are off only when the stored value is "No".
        If Split(ReadSetting("Sounds", ""), ",")(0) = "No" Then
            Me.chkSounds.Checked = False
        Else
            Me.chkSounds.Checked = True
        End If

        ' When the form is opened from frmTT or frmGraphical, the match folder and the player,
        ' event, other-info and court-surface fields are locked and greyed.
        If FromFormName(1) = "frmTT" Or FromFormName(1) = "frmGraphical" Then
            Me.txtDirectory.Enabled = False
            Me.txtDirectory.BackColor = Color.Gainsboro
            Me.btnBrowseMatchFileFolder.Enabled = False
            Me.btnGetSyncFolder.Enabled = False
            Me.txtPlayerT.Enabled = False
            Me.txtPlayerT.BackColor = Color.Gainsboro
            Me.comPlayerT.Enabled = False
            Me.btnSaveT.Enabled = False
            Me.btnDeleteT.Enabled = False
            Me.txtPlayerO.Enabled = False
            Me.txtPlayerO.BackColor = Color.Gainsboro
            Me.comPlayerO.Enabled = False
            Me.btnSaveO.Enabled = False
            Me.btnDeleteO.Enabled = False
            Me.txtTournament.Enabled = False
            Me.txtTournament.BackColor = Color.Gainsboro
            Me.comTournament.Enabled = False
            Me.btnTournamentSave.Enabled = False
            Me.btnTournamentDelete.Enabled = False
            Me.txtOtherInfo.Enabled = False
            Me.txtOtherInfo.BackColor = Color.Gainsboro
            Me.comOtherInfo.Enabled = False
            Me.btnOtherInfoSave.Enabled = False
            Me.btntOtherInfoDelete.Enabled = False
            Me.txtCourtSurface.Enabled = False
            Me.txtCourtSurface.BackColor = Color.Gainsboro
            Me.cmbCourtSurface.Enabled = False
            Me.btnCourtSurfaceSave.Enabled = False
            Me.btnCourtSurfaceDelete.Enabled = False
        End If
        ' The form always opens on the first tab.
        tabSettings.SelectTab(0)

        UserClicked = True
    End Sub

    Private Sub comPlayerT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comPlayerT.SelectedIndexChanged
        ' Assigning the text raises txtPlayerT_TextChanged. The picked name is then kept as the
        ' old name, so that Save renames this entry instead of adding a new one.
        txtPlayerT.Text = (comPlayerT.SelectedItem)
        OldPlayerNameT = txtPlayerT.Text
        txtPlayerT.Focus()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveT.Click
        If ValidText(txtPlayerT.Text, "Name") = True Then
            ' The profile path is computed from the old name before the list changes, ahead of the
            ' ReNamePlayerProfileFile call below.
            PlayerProfileFileName = FolderName & "\" & Replace(OldPlayerNameT, "&&", "&") & ".ptp"

            SetPlayerNames(txtPlayerT.Text, "")

            ' There are three cases. With no old name, the new name is added. With a different old
            ' name, the old entry is deleted, the new one added and the profile file renamed. With
            ' the same name, the list is left unchanged.
            If OldPlayerNameT <> "" Then
                If OldPlayerNameT <> Trim(txtPlayerT.Text) Then
                    DeleteSetting("Player1", OldPlayerNameT)
                    AddSetting("Player1", Trim(txtPlayerT.Text), "")
                    ReNamePlayerProfileFile("T")
                End If
            Else
                AddSetting("Player1", Trim(txtPlayerT.Text), "")
            End If

            LoadSettingCombo(comPlayerT, "Player1")

            ' Clearing the box raises TextChanged, which also clears OldPlayerNameT ready for the
            ' next entry.
            txtPlayerT.Text = ""
        End If
    End Sub

    Private Sub txtPlayerT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlayerT.TextChanged
        ' Pasted line breaks are stripped. Reassigning Text raises TextChanged again, and the
        ' second pass finds nothing left to strip.
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
        If Trim(txtPlayerT.Text) = "" Then OldPlayerNameT = ""

        SetPlayerNames(txtPlayerT.Text, "")
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteT.Click
        If txtPlayerT.Text.Trim() <> "" Then
            ' The list entry is always deleted. The profile file with the same name is deleted
            ' only if the user confirms. Afterwards PlayerT, PlayerT1 and PlayerT2 are all
            ' cleared.
            PlayerT = Replace(txtPlayerT.Text.Trim, "&&", "&")
            DeleteSetting("Player1", PlayerT)
            PlayerProfileFileName = FolderName & "\" & PlayerT & ".ptp"
            If IO.File.Exists(PlayerProfileFileName) Then
                If MsgBox("Do you want to delete the player profile for " & PlayerT & "?" & vbCrLf & vbCrLf & """" & PlayerProfileFileName & """", vbYesNo + vbCritical + vbQuestion, Nothing) = vbYes Then
                    IO.File.Delete(PlayerProfileFileName)
                End If
            End If
            txtPlayerT.Text = ""
            PlayerT = ""
            PlayerT1 = ""
            PlayerT2 = ""

            LoadSettingCombo(comPlayerT, "Player1")
        End If
    End Sub

    Private Sub comPlayerO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comPlayerO.SelectedIndexChanged
        ' This and the handlers below mirror the T-side player logic, using the "Player2" list and
        ' the O-side fields and globals.
        txtPlayerO.Text = (comPlayerO.SelectedItem)
        OldPlayerNameO = txtPlayerO.Text
        txtPlayerO.Focus()
    End Sub

    Private Sub btnSaveO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveO.Click
        If ValidText(txtPlayerO.Text, "Name") = True Then
            ' The path is built from the old name before any rename, as on the T side.
            PlayerProfileFileName = FolderName & "\" & Replace(OldPlayerNameO, "&&", "&") & ".ptp"

            SetPlayerNames("", txtPlayerO.Text)

            ' This applies the same add, rename or no-change choice as the T side.
            If OldPlayerNameO <> "" Then
                If OldPlayerNameO <> Trim(txtPlayerO.Text) Then
                    DeleteSetting("Player2", OldPlayerNameO)
                    AddSetting("Player2", Trim(txtPlayerO.Text), "")
                    ReNamePlayerProfileFile("O")
                End If
            Else
                AddSetting("Player2", Trim(txtPlayerO.Text), "")
            End If
            LoadSettingCombo(comPlayerO, "Player2")

            txtPlayerO.Text = ""
        End If
    End Sub

    Private Sub txtPlayerO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlayerO.TextChanged
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
        If Trim(txtPlayerO.Text) = "" Then OldPlayerNameO = ""

        SetPlayerNames("", txtPlayerO.Text)
    End Sub

    Private Sub btnDeleteO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteO.Click
        If txtPlayerO.Text.Trim() <> "" Then
            ' The name is trimmed and has "&&" collapsed before it becomes the list key and the
            ' file name.
            PlayerO = Replace(txtPlayerO.Text.Trim, "&&", "&")

            DeleteSetting("Player2", PlayerO)

            PlayerProfileFileName = FolderName & "\" & PlayerO & ".ptp"
            If IO.File.Exists(PlayerProfileFileName) Then
                If MsgBox("Do you want to delete the player profile for " & PlayerO & "?" & vbCrLf & vbCrLf & """" & PlayerProfileFileName & """", vbYesNo + vbCritical + vbQuestion, Nothing) = vbYes Then
                    IO.File.Delete(PlayerProfileFileName)
                End If
            End If
            txtPlayerO.Text = ""
            PlayerO = ""
            PlayerO1 = ""
            PlayerO2 = ""

            LoadSettingCombo(comPlayerO, "Player2")
        End If
    End Sub

    Private Sub cmbCourtSurface_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCourtSurface.SelectedIndexChanged
        ' The setting entry for the chosen surface is read, and its first field is trimmed and
        ' taken as the colour name. SetFormColour and ColourForm then recolour this form to match.
        txtCourtSurface.Text = cmbCourtSurface.SelectedItem
        OldCourtSurface = txtCourtSurface.Text
        sa = Split(ReadSetting("Court Surface", cmbCourtSurface.Text), ",")
        FormColourName = Trim(sa(0))
        SetFormColour()
        ColourForm(Me)
        txtCourtSurface.Focus()
    End Sub

    Private Sub txtCourtSurface_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCourtSurface.TextChanged
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
        ' Emptying the box clears the remembered surface, so the next save is treated as new.
        If Trim(txtCourtSurface.Text) = "" Then OldCourtSurface = ""
    End Sub

    Private Sub btnCourtSurfaceDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCourtSurfaceDelete.Click
        If txtCourtSurface.Text.Trim() <> "" Then
            ' The surface name is trimmed before deletion, and the global CourtSurface is cleared
            ' as well.
            DeleteSetting("Court Surface", Trim(txtCourtSurface.Text))
            txtCourtSurface.Text = ""
            CourtSurface = ""
            LoadSettingCombo(cmbCourtSurface, "Court Surface")
        End If
    End Sub

    Private Sub comComment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comComment.SelectedIndexChanged
        ' The text is taken via ToString and recorded as the old comment, so the next save
        ' replaces this entry.
        txtComment.Text = (comComment.SelectedItem).ToString
        OldComment = txtComment.Text
        txtComment.Focus()
    End Sub

    Private Sub comCustomStat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comCustomStat.SelectedIndexChanged
        txtCustomStat.Text = (comCustomStat.SelectedItem).ToString
        OldCustomStat = txtCustomStat.Text
        txtCustomStat.Focus()
    End Sub

    ''' <summary>
    ''' This and the next handler strip line breaks and clear the old-value field when their box is
    ''' emptied.
    ''' </summary>
    Private Sub txtComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
        If Trim(txtComment.Text) = "" Then OldComment = ""
    End Sub

    Private Sub txtCustomStat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomStat.TextChanged
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
        If Trim(txtCustomStat.Text) = "" Then OldCustomStat = ""
    End Sub

    Private Sub btnCommentSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommentSave.Click
        If ValidText(txtComment.Text, "Setting") = True Then
            If OldComment <> "" Then
                ' With an old value, UpdateSetting is called with the old entry, the new text and
                ' True, which differs from the key, value, "", False form used for single-value
                ' settings. Without an old value, AddSetting appends a new entry.
                UpdateSetting("Comment", OldComment, txtComment.Text, True)
            Else
                AddSetting("Comment", txtComment.Text, "")
            End If
            txtComment.Text = ""

            LoadSettingCombo(comComment, "Comment")
        End If
    End Sub

    Private Sub btnCommentDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommentDelete.Click
        If txtComment.Text.Trim() <> "" Then
            ' Comment and Custom Stat deletions pass the text untrimmed. The Event, Other Info and
            ' Court Surface deletions trim it first.
            DeleteSetting("Comment", txtComment.Text)
            txtComment.Text = ""
            LoadSettingCombo(comComment, "Comment")
        End If
    End Sub

    Private Sub btnCustomStatSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomStatSave.Click
        If ValidText(txtCustomStat.Text, "Setting") = True Then
            If OldCustomStat <> "" Then
                ' The Custom Stat list follows the same replace-or-add rule as comments.
                UpdateSetting("Custom Stat", OldCustomStat, txtCustomStat.Text, True)
            Else
                AddSetting("Custom Stat", txtCustomStat.Text, "")
            End If
            txtCustomStat.Text = ""

            LoadSettingCombo(comCustomStat, "Custom Stat")
        End If
    End Sub

    Private Sub btnCustomStatDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomStatDelete.Click
        If txtCustomStat.Text.Trim() <> "" Then
            DeleteSetting("Custom Stat", txtCustomStat.Text)
            txtCustomStat.Text = ""
            LoadSettingCombo(comCustomStat, "Custom Stat")
        End If
    End Sub

    Private Sub mnuExitSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExitSettings.Click
        ' Reusing the OK handler closes the form, so the Closing handler still saves everything.
        btnOK_Click(sender, e)
    End Sub

    Private Sub mnuRestoreDefaultSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestoreDefaultSettings.Click
        ' Before the defaults file overwrites the settings file, seven values are read so they can
        ' be written back afterwards. Current Version is then set to VersionNumber.
        If MsgBox(GetResString("All custom settings, including player names, comments and report page layouts will be lost, continue?"), vbCritical + vbYesNo + vbQuestion, AppName) = vbYes Then
            If IO.File.Exists(SettingsDefaultFileName) Then
                Dim fr As String = Split(ReadSetting("First Run", ""), ",")(0)
                Dim k As String = Split(ReadSetting("Key", ""), ",")(0)
                Dim r As String = Split(ReadSetting("Registered Name", ""), ",")(0)
                Dim iv As String = Split(ReadSetting("Initial Version", ""), ",")(0)
                Dim kv As String = Split(ReadSetting("Key Changes", ""), ",")(0)
                Dim il As String = Split(ReadSetting("Initial Language", ""), ",")(0)
                Dim l As String = Split(ReadSetting("Language", ""), ",")(0)

                ' The whole defaults file is read into memory and written over the settings file.
                ' The reader and writer are both closed before any setting is read again.
                sr = IO.File.OpenText(SettingsDefaultFileName)
                Dim s As String = sr.ReadToEnd
                sw = IO.File.CreateText(SettingsFileName)
                sw.AutoFlush = True
                sw.Write(s)
                sr.Close()
                sw.Close()

                ' The profile is re-read from the freshly copied file, with an empty value
                ' defaulting to "Player".
                sa = Split(ReadSetting("Tracking Profile", ""), ",")
                If sa(0) = "" Then sa(0) = "Player"
                Profile = sa(0)

                SetDefaultMatchFileFolder()
                UpdateSetting("Key", k, "", False)
                UpdateSetting("Registered Name", r, "", False)
                UpdateSetting("First Run", fr, "", False)
                UpdateSetting("Initial Version", iv, "", False)
                UpdateSetting("Current Version", VersionNumber, "", False)
                UpdateSetting("Key Changes", kv, "", False)
                UpdateSetting("Initial Language", il, "", False)
                UpdateSetting("Language", l, "", False)
                ' The form is reloaded so its controls reflect the restored file.
                frmSettings_Load(sender, e)
            Else
                MsgBox("There is no Default Settings file", vbCritical, Nothing)
            End If
        End If
    End Sub

    Private Sub mnuAddDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddDefaults.Click
        If MsgBox(GetResString("Default Settings not already in your custom settings will be added, continue?"), vbCritical + vbYesNo + vbQuestion, AppName) = vbYes Then
            If IO.File.Exists(SettingsDefaultFileName) Then
                ' After the merge, the form is reloaded so any added entries appear in the combos.
                AddDefaultSettings()
                frmSettings_Load(sender, e)
            Else
                MsgBox("There is no Default Settings file", vbCritical, Nothing)
            End If
        End If
    End Sub

    Private Sub mnuChangeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeColor.Click, btnCourtSurfaceSave.Click
        ' This handler serves both Change Colour and Court Surface Save, so a valid surface name
        ' is required before frmColours opens. A failure on the frmTTM line is ignored, but the
        ' frmNewMatchM line has no such guard.
        If ValidText(txtCourtSurface.Text, "Setting") = True Then
            Try
                frmTTM.mnuBW.Checked = False
            Catch
            End Try
            frmNewMatchM.mnuBW.Checked = False
            CallShowForm(Me, "frmColours")
        End If
    End Sub

    Private Sub txtTournament_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTournament.TextChanged
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
        If Trim(txtTournament.Text) = "" Then OldTournament = ""
    End Sub

    Private Sub txtOtherInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherInfo.TextChanged
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
        If Trim(txtOtherInfo.Text) = "" Then OldOtherInfo = ""
    End Sub

    Private Sub btnTournamentSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTournamentSave.Click
        If ValidText(txtTournament.Text, "Setting") = True Then
            If OldTournament <> "" Then
                ' Renaming passes the trimmed new text, and a fresh entry is added trimmed too.
                UpdateSetting("Event", OldTournament, Trim(txtTournament.Text), True)
            Else
                AddSetting("Event", Trim(txtTournament.Text), "")
            End If
            txtTournament.Text = ""

            LoadSettingCombo(comTournament, "Event")
        End If
    End Sub

    Private Sub btnOtherInfoSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtherInfoSave.Click
        If ValidText(txtOtherInfo.Text, "Setting") = True Then
            If OldOtherInfo <> "" Then
                ' Other Info follows the same rename-or-add rule as events.
                UpdateSetting("Other Info", OldOtherInfo, Trim(txtOtherInfo.Text), True)
            Else
                AddSetting("Other Info", Trim(txtOtherInfo.Text), "")
            End If
            txtOtherInfo.Text = ""

            LoadSettingCombo(comOtherInfo, "Other Info")
        End If
    End Sub

    Private Sub comTournament_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comTournament.SelectedIndexChanged
        ' The picked entry is recorded as the old value so the next save replaces it.
        txtTournament.Text = comTournament.SelectedItem
        OldTournament = txtTournament.Text
        txtTournament.Focus()
    End Sub

    Private Sub comOtherInfo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comOtherInfo.SelectedIndexChanged
        txtOtherInfo.Text = comOtherInfo.SelectedItem
        OldOtherInfo = txtOtherInfo.Text
        txtOtherInfo.Focus()
    End Sub

    Private Sub btnTournamentDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTournamentDelete.Click
        If txtTournament.Text.Trim() <> "" Then
            ' Event and Other Info entries are deleted by their trimmed text.
            DeleteSetting("Event", Trim(txtTournament.Text))
            txtTournament.Text = ""
            LoadSettingCombo(comTournament, "Event")
        End If
    End Sub

    Private Sub btntOtherInfoDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntOtherInfoDelete.Click
        If txtOtherInfo.Text.Trim() <> "" Then
            DeleteSetting("Other Info", Trim(txtOtherInfo.Text))
            txtOtherInfo.Text = ""
            LoadSettingCombo(comOtherInfo, "Other Info")
        End If
    End Sub

    Private Sub mnuBackupSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackupSettings.Click
        ' BackupSettings runs and there is a 350 ms pause before the confirmation is shown.
        BackupSettings()
        Pause(350)
        MessageBox.Show("Settings backed-up.", AppName, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub mnuRestoreSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestoreSettings.Click
        If MsgBox("Settings will be reset to the last backup, continue?", vbCritical + vbYesNo + vbQuestion, AppName) = vbYes Then
            ' After the backup is restored, the form is reloaded from it.
            RestoreSettings()
            frmSettings_Load(sender, e)
        End If
    End Sub

    Private Sub btnBrowseMatchFileFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseMatchFileFolder.Click
        Dim fd As New FolderBrowserDialog
        ' The dialog starts at the current folder, and only an OK result replaces the text.
        fd.SelectedPath = txtDirectory.Text
        fd.Description = "Select or create folder for saving Match Files"
        If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtDirectory.Text = fd.SelectedPath
        End If
    End Sub

    Private Sub txtAutoTapDelay_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAutoTapDelay.GotFocus
        ' Focus is passed straight to txtFocusHold, so these three lists never keep keyboard
        ' focus. Together with the next two handlers, values can only be picked from the list.
        txtFocusHold.Focus()
    End Sub

    Private Sub txtCommentaryDelay_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCommentaryDelay.GotFocus
        txtFocusHold.Focus()
    End Sub

    Private Sub txtVideoServeRollTime_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVideoServeRollTime.GotFocus
        txtFocusHold.Focus()
    End Sub

    Private Sub mnuTrackingProfile_Click(sender As Object, e As EventArgs) Handles mnuTrackingProfileUmpire.Click, mnuTrackingProfileParent.Click, mnuTrackingProfilePlayer.Click, mnuTrackingProfileCoach.Click

        ' The sender's caption is compared with the localized names, and any unmatched caption
        ' falls back to "Player". Score-only mode on the main form is switched off first, and
        ' frmTTM is used here without a Nothing check.
        frmTTM.mnuScoreOnly.Checked = False
        Select Case CType(sender, MenuItem).Text
            Case GetResString("Umpire")
                Profile = "Umpire"
            Case GetResString("Parent")
                Profile = "Parent"
            Case GetResString("Player")
                Profile = "Player"
            Case GetResString("Coach")
                Profile = "Coach"
            Case Else
                Profile = "Player"
        End Select

        ' The profile's settings are applied before the reload, so Load reads the updated
        ' shot-menu and tracking values.
        UpdateSettingsForProfile()

        frmSettings_Load(sender, e)
    End Sub

    Private Sub btnEditMatchSummaryTemplate_Click(sender As Object, e As EventArgs) Handles btnEditMatchSummaryTemplate.Click
        ' TextFormData tells frmReportText which template to edit.
        TextFormData = "Match Summary Template"
        CallShowForm(Me, "frmReportText")
    End Sub

    Private Sub btnEditPlayerProfileTemplate_Click(sender As Object, e As EventArgs) Handles btnEditPlayerProfileTemplate.Click
        TextFormData = "Player Profile Template"
        CallShowForm(Me, "frmReportText")
    End Sub

    Private Sub btnShowMenuOptions_Click(sender As Object, e As EventArgs) Handles btnShowMenuOptions.Click
        ' The button caption is compared with its localized text to decide whether to show or
        ' hide. When shown, the shot-option panel is placed at pnlAutoTap's position, covering it.
        If btnShowMenuOptions.Text = GetResString("Select Shot Options") Then
            btnShowMenuOptions.Text = GetResString("Hide Shot Options")
            pnlProfileShotMenuDetails.Top = pnlAutoTap.Top
            pnlProfileShotMenuDetails.Left = pnlAutoTap.Left
            pnlProfileShotMenuDetails.Show()
        Else
            btnShowMenuOptions.Text = GetResString("Select Shot Options")
            pnlProfileShotMenuDetails.Hide()
        End If
    End Sub

    Private Sub frmSettings_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.ControlKey

            Case Keys.Add

            Case Keys.Subtract

            Case Keys.F5

            Case Keys.C

        End Select
    End Sub

    Private Sub chkAutoTapOffServesAndReturns_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAutoTapOffServesAndReturns.CheckStateChanged, chkAutoTapOffKeyShotOutcome.CheckStateChanged
        ' The delay list is disabled only when both serves and returns and key shot outcome are
        ' off. The Hold box does not affect it.
        If chkAutoTapOffServesAndReturns.Checked And chkAutoTapOffKeyShotOutcome.Checked Then
            txtAutoTapDelay.Enabled = False
        Else
            txtAutoTapDelay.Enabled = True
        End If
    End Sub

    Private Sub chkCommentaryShotsPoints_CheckStateChanged(sender As Object, e As EventArgs) Handles chkCommentaryShotsPoints.CheckStateChanged, chkCommentaryGames.CheckStateChanged
        ' The commentary delay stays enabled while either commentary option is checked.
        If chkCommentaryShotsPoints.Checked Or chkCommentaryGames.Checked Then
            txtCommentaryDelay.Enabled = True
        Else
            txtCommentaryDelay.Enabled = False
        End If

    End Sub

    Private Sub chkTrackStandard_CheckStateChanged(sender As Object, e As EventArgs) Handles chkTrackStandard.CheckStateChanged
        ' This reacts only to user changes. Unchecking Standard switches to the Umpire profile and
        ' checking it switches to Player, and then the same enable rule used in Load is applied
        ' again.
        If UserClicked Then
            If chkTrackStandard.Checked = False Then
                Profile = "Umpire"
            Else
                Profile = "Player"
            End If
            UpdateSettingsForProfile()
            For Each Ctr As Control In pnlProfileShotMenuDetails.Controls
                If TypeOf Ctr Is CheckBox Then
                    Dim chk As CheckBox = CType(Ctr, CheckBox)
                    If Profile = "Umpire" AndAlso chk.Name <> "chkTrackStandard" Then
                        chk.Enabled = False
                    Else
                        chk.Enabled = True
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub mnuTextWhite_Click(sender As Object, e As EventArgs) Handles mnuTextWhite.Click
        ' Setting the label colour needs ColourForm to repaint this form's labels.
        LabelColour = Color.White
        ColourForm(Me)
    End Sub

    Private Sub mnuTextBlack_Click(sender As Object, e As EventArgs) Handles mnuTextBlack.Click
        LabelColour = Color.Black
        ColourForm(Me)
    End Sub

    Private Sub comCourtWindowSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comCourtWindowSize.SelectedIndexChanged
        ' Zoom is applied only for user changes. The height then grows by one menu height, and the
        ' tab control is resized to match the form.
        If UserClicked Then
            Select Case Me.comCourtWindowSize.SelectedIndex
                Case 0
                    SetZoom("240x320", Me)
                Case 1
                    SetZoom("360x480", Me)
                Case 2
                    SetZoom("480x640", Me)
                Case 3
                    SetZoom("Full Screen", Me)
            End Select

            Me.Height = Me.Height + SystemInformation.MenuHeight
            tabSettings.Height = Me.Height
        End If
    End Sub

    Private Sub frmSettings_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Every resize is handed to HandleResize.
        HandleResize(Me, True)
    End Sub

    Private Sub TellUserHowToChangeLanguage(ByVal Language As String)

        ' The restart notice is shown first. Closing the form then saves all settings through the
        ' Closing handler, before ExitProgram runs.
        MessageBox.Show("You must now restart " & AppName & " to change language.", AppName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)

        Me.Close()

        ExitProgram()

    End Sub

    ''' <summary>
    ''' Despite their names, these handlers are wired to Click events. Default deletes the Language
    ''' setting instead of storing a code, so on the next load the code finds an empty value and
    ''' ticks Default.
    ''' </summary>
    Private Sub mnuLanguageDefault_CheckedChanged(sender As Object, e As EventArgs) Handles mnuLanguageDefault.Click
        If UserClicked Then
            mnuLanguageDefault.Checked = True
            mnuLanguageEnglish.Checked = False
            mnuLanguageFrench.Checked = False
            mnuLanguageItalian.Checked = False
            mnuLanguageSpanish.Checked = False
            DeleteSetting("Language", "")
            TellUserHowToChangeLanguage("")
        End If
    End Sub

    Private Sub mnuLanguageEnglish_CheckedChanged(sender As Object, e As EventArgs) Handles mnuLanguageEnglish.Click
        ' Each language handler ticks only its own item, stores its two-letter code and then
        ' closes the program.
        If UserClicked Then
            mnuLanguageDefault.Checked = False
            mnuLanguageEnglish.Checked = True
            mnuLanguageFrench.Checked = False
            mnuLanguageItalian.Checked = False
            mnuLanguageSpanish.Checked = False
            UpdateSetting("Language", "en", "", False)
            TellUserHowToChangeLanguage("en")
        End If
    End Sub

    Private Sub mnuLanguageFrench_CheckedChanged(sender As Object, e As EventArgs) Handles mnuLanguageFrench.Click
        If UserClicked Then
            mnuLanguageDefault.Checked = False
            mnuLanguageEnglish.Checked = False
            mnuLanguageFrench.Checked = True
            mnuLanguageItalian.Checked = False
            mnuLanguageSpanish.Checked = False
            UpdateSetting("Language", "fr", "", False)
            TellUserHowToChangeLanguage("fr")
        End If
    End Sub

    Private Sub mnuLanguageGerman_CheckedChanged(sender As Object, e As EventArgs)
        ' This stores "de", a code for which Load ticks no menu item.
        If UserClicked Then
            mnuLanguageDefault.Checked = False
            mnuLanguageEnglish.Checked = False
            mnuLanguageFrench.Checked = False
            mnuLanguageItalian.Checked = False
            mnuLanguageSpanish.Checked = False
            UpdateSetting("Language", "de", "", False)
            TellUserHowToChangeLanguage("de")
        End If
    End Sub

    Private Sub mnuLanguageItalian_Click(sender As Object, e As EventArgs) Handles mnuLanguageItalian.Click
        If UserClicked Then
            mnuLanguageDefault.Checked = False
            mnuLanguageEnglish.Checked = False
            mnuLanguageFrench.Checked = False
            mnuLanguageItalian.Checked = True
            mnuLanguageSpanish.Checked = False
            UpdateSetting("Language", "it", "", False)
            TellUserHowToChangeLanguage("it")
        End If
    End Sub

    Private Sub mnuLanguagePortuguese_CheckedChanged(sender As Object, e As EventArgs)
        ' This stores "pt", which Load also leaves unticked.
        If UserClicked Then
            mnuLanguageDefault.Checked = False
            mnuLanguageEnglish.Checked = False
            mnuLanguageFrench.Checked = False
            mnuLanguageItalian.Checked = False
            mnuLanguageSpanish.Checked = False
            UpdateSetting("Language", "pt", "", False)
            TellUserHowToChangeLanguage("pt")
        End If
    End Sub

    Private Sub mnuLanguageRussian_CheckedChanged(sender As Object, e As EventArgs)
        ' This stores "ru", which Load also leaves unticked.
        If UserClicked Then
            mnuLanguageDefault.Checked = False
            mnuLanguageEnglish.Checked = False
            mnuLanguageFrench.Checked = False
            mnuLanguageItalian.Checked = False
            mnuLanguageSpanish.Checked = False
            UpdateSetting("Language", "ru", "", False)
            TellUserHowToChangeLanguage("ru")
        End If
    End Sub

    Private Sub mnuLanguageSpanish_CheckedChanged(sender As Object, e As EventArgs) Handles mnuLanguageSpanish.Click
        If UserClicked Then
            mnuLanguageDefault.Checked = False
            mnuLanguageEnglish.Checked = False
            mnuLanguageFrench.Checked = False
            mnuLanguageItalian.Checked = False
            mnuLanguageSpanish.Checked = True
            ' This stores "es", which Load ticks as Spanish on the next run.
            UpdateSetting("Language", "es", "", False)
            TellUserHowToChangeLanguage("es")
        End If
    End Sub
End Class
