Option Strict Off
Option Explicit On
Public Class frmReportText
    Inherits System.Windows.Forms.Form

    'The properties saved on frmReportText:
    '   Color
    '   Font
    '   Textbox text
    '   Show Border
    '   Text Alignment
    'Whereas, on the find summary form, they are color, font, and window size only.

    Dim prpTextFormData As String
    ''' <summary>
    ''' Selects the load and save source: "", the two template names, "Match Summary", "PlayerT
    ''' Profile", "PlayerO Profile", or else a text file path.
    ''' </summary>
    Property TextFormData() As String
        Get
            Return prpTextFormData
        End Get
        Set(ByVal value As String)
            prpTextFormData = value
        End Set
    End Property

    Dim SavedText As String 'Textbox content loaded/saved to the db.
    ''' <summary>
    ''' Restored by ProcessKeyWords when KeysToText is False.
    ''' </summary>
    Friend UnProcessedText As String 'Textbox content prior to replacement of keywords.
    Dim DirectClose As Boolean = False

    'Load/save from text file:
    Dim TitleFont As String
    Dim TitleSize As Single
    Dim TitleStyleString As String
    Dim TitleStyle As System.Drawing.FontStyle

    Dim MaximisedOnThisForm As Boolean = False

    ''' <summary>
    ''' Returns True when the profile file exists or was created with its header lines, and False
    ''' after reporting an error.
    ''' </summary>
    Private Function CheckProfileFile(ByVal Player As String) As Boolean

        Try
            ' As an MDI child the form only shows data, so no file is checked or created.
            If IsMdiChild Then
                CheckProfileFile = True
                Exit Function
            Else
                If System.IO.File.Exists(PlayerProfileFileName) = False Then

                    'Profiles cannot be written to HandHeld or Symbian, but it could be written to directly to a PC from SD Card. 
                    'This function now brings the file back up to the standard format.
                    fw = System.IO.File.CreateText(PlayerProfileFileName)
                    fw.AutoFlush = True
                    fw.Close()

                    ' The header's language is the first comma field of the Language setting,
                    ' trimmed.
                    WriteLine("Header," & AppName & "," & VersionNumber & ",PC,Player Profile,," & OwnerVal & "," & Split(ReadSetting("Language", ""), ",")(0).Trim, PlayerProfileFileName)
                    If Player = "T" Then
                        ' "&&" in the player name becomes "&", e.g. "A && B" is written as "A &
                        ' B".
                        WriteLine("Player Name," & Replace(PlayerT, "&&", "&"), PlayerProfileFileName)
                    Else
                        WriteLine("Player Name," & Replace(PlayerO, "&&", "&"), PlayerProfileFileName)
                    End If
                    WriteLine("Last Update," & Now, PlayerProfileFileName)

                End If
            End If
            CheckProfileFile = True
        Catch excep As System.Exception
            MsgBox("Error with Player Profile file : " & excep.Message & vbNewLine & vbNewLine & """" & MatchFileName & """", MsgBoxStyle.Critical)
            CheckProfileFile = False
        End Try
    End Function

    ''' <summary>
    ''' Inserts txt at the caret. Any selected text is kept, not replaced.
    ''' </summary>
    Private Sub InsertKeyWord(ByVal txt As String)

        Dim p As Short

        ' The caret is held in a Short, so this assumes a caret position of at most 32767.
        p = CType(txtText.SelectionStart, Short)
        txtText.Text = txtText.Text.Substring(0, p) & txt & txtText.Text.Substring(p, txtText.TextLength - p)

        'Replace the keyword immediately. If loaded from text file, it must be processed immediately to KeyChars.
        If prpTextFormData = "Match Summary" Then
            ' UnProcessedText stores the text with the new keyword, and then every keyword in the
            ' window is replaced.
            ProcessKeyWords(Me, True)
            txt = "" 'as the keyword is replaced by processkeywords anyway.
        ElseIf prpTextFormData = "PlayerT Profile" Then
            ProcessKeyWords(Me, True, "T")
            txt = ""
        ElseIf prpTextFormData = "PlayerO Profile" Then
            ProcessKeyWords(Me, True, "O")
            txt = ""
        End If

        txtText.Focus()
        txtText.SelectionLength = 0
        ' After a keyword is processed, txt is "" and the caret goes back to where the keyword
        ' went in, since the length of its replacement is not known here. Otherwise the caret sits
        ' just after the keyword.
        txtText.SelectionStart = p + txt.Length
    End Sub
    Private Sub SetInsertMenu(ByVal FormUsage As String)

        ' Cleared first so repeated calls do not add the same items twice. Only the items listed
        ' for the usage are shown.
        mnuInsertAutoText.MenuItems.Clear()

        Select Case FormUsage
            Case "Summary"
                mnuInsertAutoText.MenuItems.Add(mnuTextPlayer1)
                mnuInsertAutoText.MenuItems.Add(mnuTextPlayer2)
                mnuInsertAutoText.MenuItems.Add(mnuTextEvent)
                mnuInsertAutoText.MenuItems.Add(mnuTextCourtType)
                mnuInsertAutoText.MenuItems.Add(mnuTextMatchDate)
                mnuInsertAutoText.MenuItems.Add(mnuTextMatchDuration)
                mnuInsertAutoText.MenuItems.Add(mnuTracker)
            Case "Profile"
                mnuInsertAutoText.MenuItems.Add(mnuTextPlayer)
                mnuInsertAutoText.MenuItems.Add(mnuTracker)
            Case "Text"
                mnuInsertAutoText.MenuItems.Add(mnuTextPlayer)     'used in new player profiles.
                mnuInsertAutoText.MenuItems.Add(mnuTextPlayer1)
                mnuInsertAutoText.MenuItems.Add(mnuTextPlayer2)
                mnuInsertAutoText.MenuItems.Add(mnuTextEvent)
                mnuInsertAutoText.MenuItems.Add(mnuTextCourtType)
                mnuInsertAutoText.MenuItems.Add(mnuTextMatchDate)
                mnuInsertAutoText.MenuItems.Add(mnuTextMatchDuration)
                mnuInsertAutoText.MenuItems.Add(mnuTracker)
                mnuInsertAutoText.MenuItems.Add(mnuPageLayoutTitle)
        End Select
    End Sub

    ''' <summary>
    ''' With KeysToText set, saves the raw text to UnProcessedText and fills the placeholders.
    ''' Without it, restores UnProcessedText. Both paths finish by decoding.
    ''' </summary>
    Friend Sub ProcessKeyWords(ByRef frm As frmReportText, ByVal KeysToText As Boolean, Optional ByVal ExtraData As String = "")

        If KeysToText Then
            frm.UnProcessedText = frm.txtText.Text
            'I need to know the type of text so as to replace the insert text keywords:
            With frm
                If InStr(.txtText.Text, "<Match Summary>") <> 0 Then
                    sa = Split(ReadLine("Match Summary", "", ""), ",")
                    sa = Split(sa(0), ";")
                    .txtText.Text = .txtText.Text.Replace("<Match Summary>", sa(0))
                    ' The insert menu is set from the keywords found. A later SetInsertMenu call
                    ' in LoadFormData overrides it.
                    SetInsertMenu("Summary")
                End If
                If InStr(.txtText.Text, "<Player1 Profile>") <> 0 Then
                    ' This overwrites the shared PlayerProfileFileName, which SaveText and
                    ' CheckProfileFile later use for this form.
                    PlayerProfileFileName = FolderName & "\" & Replace(PlayerT, "&&", "&") & ".ptp"
                    If System.IO.File.Exists(PlayerProfileFileName) Then
                        sa = Split(ReadLine("Text", "", PlayerProfileFileName), ",")
                        sa = Split(sa(0), ";")
                    Else
                        sa(0) = ""
                    End If
                    .txtText.Text = .txtText.Text.Replace("<Player1 Profile>", sa(0))
                    SetInsertMenu("Profile")
                End If
                If InStr(.txtText.Text, "<Player2 Profile>") <> 0 Then
                    PlayerProfileFileName = FolderName & "\" & Replace(PlayerO, "&&", "&") & ".ptp"
                    If System.IO.File.Exists(PlayerProfileFileName) Then
                        sa = Split(ReadLine("Text", "", PlayerProfileFileName), ",")
                        sa = Split(sa(0), ";")
                    Else
                        sa(0) = ""
                    End If
                    .txtText.Text = .txtText.Text.Replace("<Player2 Profile>", sa(0))
                    SetInsertMenu("Profile")
                End If
                If Not frmTTM Is Nothing Then
                    ' With no frmTTM, or an empty first player box, these placeholders stay in the
                    ' text unchanged.
                    If Not frmTTM.txtPlayerT.Text = "" Then
                        .txtText.Text = .txtText.Text.Replace("<Player1>", frmTTM.txtPlayerT.Text)
                        .txtText.Text = .txtText.Text.Replace("<Player2>", frmTTM.txtPlayerO.Text)
                        .txtText.Text = .txtText.Text.Replace("<Event Info>", frmTTM.lblEvent.Text)
                        .txtText.Text = .txtText.Text.Replace("<Court Type>", frmTTM.lblCourtSurface.Text)
                        .txtText.Text = .txtText.Text.Replace("<Match Date>", frmTTM.lblMatchDate.Text)
                        ' Keeps the last five characters of the clock label, e.g. "01:23:45" gives
                        ' "23:45".
                        .txtText.Text = .txtText.Text.Replace("<Match Duration>", Strings.Right(frmTTM.lblTimeNow.Text, 5))
                    End If
                End If
                If TrackingOwner <> "" Then
                    .txtText.Text = .txtText.Text.Replace("<Tracker>", TrackingOwner)
                Else
                    .txtText.Text = .txtText.Text.Replace("<Tracker>", OwnerVal)
                End If
                ' Replaced with ExtraData, which callers in this form pass as "", "T" or "O".
                .txtText.Text = .txtText.Text.Replace("<Page Layout Title>", ExtraData)
                'This keyword only applies to a player profile and needs to be replaced from extra data passed so as to avoid the user having to provide the player's name when inserting.
                If ExtraData = "T" Then
                    .txtText.Text = .txtText.Text.Replace("<Player>", Replace(PlayerT, "&&", "&"))
                Else
                    .txtText.Text = .txtText.Text.Replace("<Player>", Replace(PlayerO, "&&", "&"))
                End If

            End With
        Else
            frm.txtText.Text = frm.UnProcessedText
        End If

        'Last Edit. Screen out non-compatible characters.
        frm.txtText.Text = DecodeKeyChars(frm.txtText.Text)
        ' Focus moves off txtText. InsertKeyWord and LoadFormData focus it again afterwards.
        frm.txtFocusHold.Focus()
    End Sub

    Friend Sub ProcessMenus(ByVal MnuParams() As String, ByVal ArrayStart As Short)

        'Set all menus (or checkboxes) to the unchecked state:
        UnCheckCheckBoxes(Me)
        UncheckMenus(cxmOptions.MenuItems)

        ' Field layout from SaveTextAndFont is 0 text, 1 font, 2 size, 3 style, 4 colour, 5 and 6
        ' reserved, and 7 onward menu names. The last element is never read, and fields not
        ' starting with "mnu" are skipped.
        For n = ArrayStart To MnuParams.GetUpperBound(0) - 1 'so long as it is called with Items(7) as the start point.
            If MnuParams(n).StartsWith("mnu") Then
                FindAndCheckMenu(cxmOptions.MenuItems, MnuParams(n))
            End If
        Next n
    End Sub
    Friend Sub ProcessFormat(ByVal FormatParams() As String, ByVal ArrayStart As Short)
        ' Any failure is swallowed. Assignments made before it stay in place and the rest are left
        ' unchanged.
        Try
            'Ignore formatting changes for an empty window.
            If txtText.Text = "" Then Exit Sub
            TitleFont = FormatParams(ArrayStart)
            ' Size is stored divided by cs and multiplied back here, e.g. a stored 10 with cs 1.5
            ' shows as 15 point.
            TitleSize = CSng(Val(FormatParams(ArrayStart + 1)))
            ' Style is stored with "-" in place of "," because commas separate fields. "Bold-
            ' Italic" becomes "Bold, Italic", which Enum.Parse reads as combined flags.
            TitleStyleString = Replace(FormatParams(ArrayStart + 2), "-", ",")
            TitleStyle = CType([Enum].Parse(GetType(System.Drawing.FontStyle), TitleStyleString, True), System.Drawing.FontStyle)
            txtText.Font = New Font(TitleFont, TitleSize * cs, TitleStyle)
            txtText.ForeColor = System.Drawing.Color.FromArgb(CInt(Val(FormatParams(ArrayStart + 3))))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Builds "text;font;size;style;argb;;;", the layout read back by ProcessFormat from index 1
    ''' and ProcessMenus from index 7. Empty text gives "", which SaveText treats as a delete for
    ''' profiles.
    ''' </summary>
    Private Function SaveTextAndFont() As String
        If txtText.Text = "" Then
            s = ""
        Else

            s = EncodeKeyChars(txtText.Text) & ";"

            ' The local decimal separator is written as ".", e.g. "10,5" becomes "10.5". Size is
            ' divided by cs so the stored value does not depend on scaling.
            s &= txtText.Font.Name & ";" & (txtText.Font.Size / cs).ToString.Replace(DecimalSeparator, ".") & ";"
            s &= Replace(txtText.Font.Style.ToString, ",", "-") & ";"
            s &= txtText.ForeColor.ToArgb & ";"

            ' These two empty fields keep the menu names starting at index 7.
            s &= ";;" 'gap for any further parameter.

            'The following codes to on/off status of the menu options for the add-text form:
            SaveCheckedMenus(cxmOptions.MenuItems)
        End If
        Return s
    End Function

    Private Sub SetTextAttributes()

        ' The border only shows when there is visible text, so an empty window has none.
        If mnuShowBorder.Checked And txtText.Text.Trim <> "" Then
            txtText.BorderStyle = BorderStyle.FixedSingle
        Else
            txtText.BorderStyle = BorderStyle.None
        End If
        If mnuRight.Checked Then
            txtText.TextAlign = HorizontalAlignment.Right
        ElseIf mnuCenter.Checked Then
            txtText.TextAlign = HorizontalAlignment.Center
        Else
            txtText.TextAlign = HorizontalAlignment.Left
        End If

        txtText.WordWrap = mnuWordWrap.Checked
        If mnuWordWrap.Checked Then
            txtText.ScrollBars = ScrollBars.Vertical
        Else
            txtText.ScrollBars = ScrollBars.Both
        End If

        ' As an MDI child there are no scroll bars, the text fills the form beside the options
        ' button and the background uses the form colour.
        If IsMdiChild Then
            txtText.ScrollBars = ScrollBars.None
            txtText.Height = Me.Height - 2
            txtText.Width = Me.Width - txtText.Left - btnOptions.Width - 2
            txtText.BackColor = FormColour

        End If
        txtText.Focus()
        txtText.Select(Len(txtText.Text), 0)
    End Sub
    ''' <summary>
    ''' Reads text, format and menu states for the usage held in TextFormData and sets the insert
    ''' menu to match.
    ''' </summary>
    Friend Sub LoadFormData()

        'NOTE: 'Match Summary Template' and 'Player Profile Template' do not play well when new key words are introduced, and hence are replaced by empty strings in the setting recorded on the database.

        'Assumes that the data to load relates to the Form.Tag passed, and that all other parameters are processed (for example, the colour) are set on the database. Normal operation is to show the text, hence the default option.
        Select Case prpTextFormData
            Case ""       '-Simply for testing a text form. Will not contain an FT entry.
                SetTextAttributes()
                SetInsertMenu("Text")

            Case "Match Summary Template" 'Template entry on database only.

                sa = Split(ReadSetting(prpTextFormData), ",")
                sa = Split(sa(0), ";")
                ' Templates are decoded but their keywords are kept, so the placeholders stay for
                ' later filling.
                txtText.Text = DecodeKeyChars(sa(0)).Trim
                ProcessFormat(sa, 1)
                ProcessMenus(sa, 7)
                SetTextAttributes()
                SetInsertMenu("Summary")

            Case "Player Profile Template"  'Template text entry on database only.

                sa = Split(ReadSetting(prpTextFormData), ",")
                sa = Split(sa(0), ";")
                txtText.Text = DecodeKeyChars(sa(0)).Trim
                ProcessFormat(sa, 1)
                ProcessMenus(sa, 7)
                SetTextAttributes()
                SetInsertMenu("Profile")

            Case "Match Summary" 'Template entry applies if not in db.

                sa = Split(ReadLine(prpTextFormData, "", ""), ",")
                ' sa(0) is the first comma field of the match file line. If it is empty, the
                ' template setting is used.
                If sa(0) = "" Then
                    'Not in the match file, so load template style from the DB.
                    sa = Split(ReadSetting("Match Summary Template"), ",")
                End If
                sa = Split(sa(0), ";")
                ' As an MDI child the text is not loaded here, so ProcessFormat leaves the font
                ' alone unless txtText already holds text.
                If Not IsMdiChild Then
                    ' Not decoded here, because ProcessKeyWords decodes after substitution.
                    txtText.Text = sa(0)
                    ProcessKeyWords(Me, True)   'For Match Summary.
                End If
                ProcessFormat(sa, 1)
                ProcessMenus(sa, 7)
                SetTextAttributes()
                SetInsertMenu("Summary")

            Case "PlayerT Profile"

                ' Only set when blank, so a file name chosen by the caller is kept. For example,
                ' PlayerT "A && B" gives FolderName\A & B.ptp.
                If PlayerProfileFileName.Trim = "" Then 'For creation of a new profile.
                    PlayerProfileFileName = FolderName & "\" & Replace(PlayerT, "&&", "&") & ".ptp"
                End If

                ' On failure CheckProfileFile has already shown a message. The text is left as it
                ' is and only the insert menu is set.
                If CheckProfileFile("T") Then
                    sa = Split(ReadLine("Text", "", PlayerProfileFileName), ",")
                    If sa(0) = "" Then
                        'Not in the player profile, so get default template from db.
                        sa = Split(ReadSetting("Player Profile Template"), ",")
                    End If
                    sa = Split(sa(0), ";")
                    If Not IsMdiChild Then
                        txtText.Text = sa(0)
                        ProcessKeyWords(Me, True, "T") 'playerT
                    End If
                    ProcessFormat(sa, 1)
                    ProcessMenus(sa, 7)
                    SetTextAttributes()
                End If
                SetInsertMenu("Profile")

            Case "PlayerO Profile"

                'PlayerProfileFileName variable set by the requesting menu item.

                If PlayerProfileFileName.Trim = "" Then
                    PlayerProfileFileName = FolderName & "\" & Replace(PlayerO, "&&", "&") & ".ptp"
                End If

                If CheckProfileFile("O") Then

                    sa = Split(ReadLine("Text", "", PlayerProfileFileName), ",")
                    If sa(0) = "" Then
                        'Not in the player profile, so get default template from db.
                        sa = Split(ReadSetting("Player Profile Template"), ",")
                    End If
                    sa = Split(sa(0), ";")
                    If Not IsMdiChild Then
                        txtText.Text = sa(0)
                        ProcessKeyWords(Me, True, "O") 'playerO
                    End If
                    ProcessFormat(sa, 1)
                    ProcessMenus(sa, 7)
                    SetTextAttributes()
                End If
                SetInsertMenu("Profile")

            Case Else 'Supposed to be a text file.
                Try
                    'Simply add a file name to load text from a file. Text properties cannot be controlled, and also key words will not be replaced.
                    txtText.Text = System.IO.File.ReadAllText(prpTextFormData)
                    SetInsertMenu("Text")
                Catch excep As System.Exception
                    MessageBox.Show("System Error - invalid frmReportText Load type: " & prpTextFormData, AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.Close()
                    Exit Sub
                End Try
        End Select

        ' For example, a form 480 high with a caption of 24 gives a text box 448 high.
        If btnOptions.Visible Then 'adjust the size of the txtText to suit the form.
            txtText.Height = Me.Height - SystemInformation.CaptionHeight - 8
            txtText.Width = Me.Width - txtText.Left - btnOptions.Width - 8
        End If

        SavedText = txtText.Text 'Record for detection of change.
        txtText.Focus()
        txtText.Select(Len(txtText.Text), 0)
    End Sub

    ''' <summary>
    ''' Writes the window back to the store that matches TextFormData.
    ''' </summary>
    Private Sub SaveText()

        'Exit without saving if the form is only being shown.
        If IsMdiChild Then Exit Sub

        '2 save options, both in the db as opposed to the text file:
        '1. "selected text file" from the Find Summary facility. 
        '       - For the form, however, only the size of the window is saved and restored in memory.
        '2. Template levels - the setting from this point is saved immediately.

        'No msgbox is called, as the content is saved automatically on change (if applicable).
        Select Case prpTextFormData
            Case ""             'No entry anyway.

            Case "Match Summary Template", "Player Profile Template"
                UpdateSetting(prpTextFormData, SaveTextAndFont)

            Case "Match Summary"
                UpdateLine(prpTextFormData, SaveTextAndFont)

            Case "PlayerT Profile"
                If PlayerProfileFileName.Trim = "" Then
                    PlayerProfileFileName = FolderName & "\" & Replace(PlayerT, "&&", "&") & ".ptp"
                End If
                If CheckProfileFile("T") Then 'should never fail though.
                    s = SaveTextAndFont()
                    ' Empty text deletes the profile file, even though CheckProfileFile has just
                    ' created it if it was missing.
                    If s = "" Then
                        System.IO.File.Delete(PlayerProfileFileName)
                    Else
                        UpdateLine("Text", s, "", False, PlayerProfileFileName)
                        UpdateLine("Last Update", Now, "", False, PlayerProfileFileName)
                    End If
                End If

            Case "PlayerO Profile"
                'Just like playerT..........
                If PlayerProfileFileName.Trim = "" Then
                    PlayerProfileFileName = FolderName & "\" & Replace(PlayerO, "&&", "&") & ".ptp"
                End If
                If CheckProfileFile("O") Then
                    s = SaveTextAndFont()
                    If s = "" Then
                        System.IO.File.Delete(PlayerProfileFileName)
                    Else
                        UpdateLine("Text", s, "", False, PlayerProfileFileName)
                        UpdateLine("Last Update", Now, "", False, PlayerProfileFileName)
                    End If
                End If

            Case Else       'this is supposed to be a text file.

                ' Only the text is written. Font, colour and menu states are not kept for text
                ' files.
                System.IO.File.WriteAllText(prpTextFormData, txtText.Text)
        End Select
        SavedText = txtText.Text 'Record new saved condition.
    End Sub

    Private Sub frmReportText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not IsMdiChild And frmNewMatchM.mnuZoomFullScreen.Checked Then
            SetZoom("360x480", Me) 'Place in window mode. Returns True if corrected.
            UserClicked = False
            Me.WindowState = FormWindowState.Maximized
            UserClicked = True '(if still connected to a match, or used to resize main menu subsequently).
        End If

        btnOptions.Show()
        Select Case prpTextFormData
            Case "Match Summary"
                mnuDelete.Text &= " " & GetResString("Match Summary")
            Case "PlayerT Profile", "PlayerO Profile"
                mnuDelete.Text &= " " & GetResString("Player Profile")
            Case Else
                'Also for standard templates which cannot be deleted.
                mnuDelete.Enabled = False
        End Select
        LoadFormData()
        If IsMdiChild Then
            mnuSave.Text = GetResString("Save")
        End If

    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        cxmOptions.Show(Me, New Point(btnOptions.Left, btnOptions.Top))
    End Sub
    Private Sub frmReportText_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SaveText()
        PlayerProfileFileName = "" 'To avoid any future corruption of data when player profile is called from a match form.
        ' MaximisedOnThisForm is set by Resize when HandleResize reports a handled resize while
        ' maximised. If it stayed False, frmTTM is put back to full screen.
        If Me.WindowState = FormWindowState.Maximized Then
            If Not MaximisedOnThisForm Then
                'If it was minimised to start with, return to windows mode. The procedure compensates an MDI form when required to do so, or a regular form.
                SetZoom("Full Screen", frmTTM)
            End If
            ShowReturnForm(Me, "frmReportText", False)
        Else
            ShowReturnForm(Me, "frmReportText", True)
        End If
    End Sub

    Private Sub mnuFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFont.Click

        'Set the font of the text box:
        Dim fd As New FontDialog
        fd.ShowColor = True

        fd.Font = New Font(txtText.Font.FontFamily, txtText.Font.Size / cs, txtText.Font.Style)
        fd.Color = txtText.ForeColor
        If fd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            'Do nothing, but user has cancelled.
        Else
            txtText.Font = New Font(fd.Font.FontFamily, fd.Font.Size * cs, fd.Font.Style)
            txtText.ForeColor = fd.Color
        End If
    End Sub
    Private Sub mnuWordWrap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWordWrap.Click
        mnuWordWrap.Checked = Not mnuWordWrap.Checked
        txtText.WordWrap = mnuWordWrap.Checked
        If mnuWordWrap.Checked Then
            txtText.ScrollBars = ScrollBars.Vertical
        Else
            txtText.ScrollBars = ScrollBars.Both
        End If

        If IsMdiChild Then
            txtText.ScrollBars = ScrollBars.None 'Don't show scroll bars on an embedded form as the form size cannot be altered.

        End If
    End Sub
    Private Sub mnuShowBorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowBorder.Click
        mnuShowBorder.Checked = Not mnuShowBorder.Checked
        If mnuShowBorder.Checked Then
            txtText.BorderStyle = BorderStyle.FixedSingle
        Else
            txtText.BorderStyle = BorderStyle.None
        End If
    End Sub
    Private Sub frmReportText_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If HandleResize(Me) Then
            If Me.WindowState = FormWindowState.Maximized Then
                MaximisedOnThisForm = True
            ElseIf SavedWindowSize = "Full Screen" Then
                SetZoom("360x480", Me)
            End If
        End If
        If btnOptions.Visible Then 'resize the content.
            txtText.Height = Me.Height - SystemInformation.CaptionHeight - 8
            txtText.Width = Me.Width - txtText.Left - btnOptions.Width - 8
        End If

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        btnOptions.Hide()
        Me.SizeGripStyle = SizeGripStyle.Hide 'hides the bottom corner for dragging.

        Me.BackColor = Color.White 'allows a standard white border for all pages of output on the printed page, regardless of the screen colour.
        txtText.Top = txtText.Left 'place the text at the same margin as for left.
        ' Adds a bottom margin equal to the new top margin, which equals the left margin.
        Me.Height = Me.Height + (txtText.Top * 2) 'make the form larger to allow for margin at bottom for printing too.
        Me.ControlBox = False

        Try
            Dim prtdlg As New PrintDialog
            prtdlg.UseEXDialog = True
            If prtdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                PrintForm1.PrinterSettings = prtdlg.PrinterSettings
                ' Repaints before printing so the capture shows the white background and no
                ' options button.
                Me.Refresh()
                PrintForm1.Print()
            End If
            prtdlg.Dispose()
        Catch
            MsgBox(GetResString("Failed to Print") & ": " & Err.Description, MsgBoxStyle.Exclamation)
        End Try
        btnOptions.Show()
        Me.BackColor = FormColour
        Me.SizeGripStyle = SizeGripStyle.Show
        ' Height is restored before Top goes back to 0 because the amount taken off must be the
        ' same txtText.Top that was added before printing.
        Me.Height = Me.Height - (txtText.Top * 2)
        txtText.Top = 0      'back to where it was.
        Me.ControlBox = True

    End Sub
    Private Sub mnuRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRight.Click
        mnuRight.Checked = True
        mnuCenter.Checked = False
        mnuLeft.Checked = False
        txtText.TextAlign = HorizontalAlignment.Right
    End Sub
    Private Sub mnuCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCenter.Click
        mnuRight.Checked = False
        mnuCenter.Checked = True
        mnuLeft.Checked = False
        txtText.TextAlign = HorizontalAlignment.Center
    End Sub
    Private Sub mnuLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLeft.Click
        mnuRight.Checked = False
        mnuCenter.Checked = False
        mnuLeft.Checked = True
        txtText.TextAlign = HorizontalAlignment.Left
    End Sub

    Private Sub mnuTextPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextPlayer.Click
        'Only when adding a player profile the key word can be <player>. 
        'However, without reference to the form name, you don't know what file (T or O) to read the text from. Ambiguities, and so as to avoid the user having to name the player who the profile is for, just swap the key work for the proper player name from the intended tag.
        InsertKeyWord("<Player>")
    End Sub
    Private Sub mnuTextPlayer1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextPlayer1.Click
        InsertKeyWord("<Player1>")
    End Sub
    Private Sub mnuTextPlayer2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextPlayer2.Click
        InsertKeyWord("<Player2>")
    End Sub
    Private Sub mnuTextEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextEvent.Click
        InsertKeyWord("<Event Info>")
    End Sub
    Private Sub mnuTextCourtType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextCourtType.Click
        InsertKeyWord("<Court Type>")
    End Sub
    Private Sub mnuTextMatchDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextMatchDate.Click
        InsertKeyWord("<Match Date>")
    End Sub
    Private Sub mnuTextMatchDuration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextMatchDuration.Click
        InsertKeyWord("<Match Duration>")
    End Sub
    Private Sub mnuTracker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTracker.Click
        InsertKeyWord("<Tracker>")
    End Sub
    Private Sub mnuPageLayoutTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPageLayoutTitle.Click
        InsertKeyWord("<Page Layout Title>")
    End Sub

    Private Sub txtText_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtText.KeyUp
        ValidText(txtText.Text, "Multi-Line Setting")

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        'Treated as an exit only if invoked from the main function. 'IsMdiChild' is true only if the main menu calls this form to present the data.
        If Not IsMdiChild Then Me.Close()
    End Sub
    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        ' Reloads from the stored source, discarding unsaved edits.
        LoadFormData()
        txtText.Invalidate()
    End Sub

    Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCut.Click
        If txtText.SelectedText <> "" Then
            txtText.Cut()
        End If
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        If txtText.SelectionLength > 0 Then
            txtText.Copy()
        End If
    End Sub

    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        If Clipboard.GetDataObject.GetDataPresent(DataFormats.Text) Then
            txtText.Paste()
        End If
    End Sub

    Private Sub frmReportText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
            Case Keys.F5
            Case Keys.F6
            Case Keys.F7
            Case Keys.F8
        End Select
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Select Case prpTextFormData
            Case "Match Summary"
                If MsgBox("Are you sure you want to delete the match summary?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    ' Closing still runs SaveText. Empty text makes SaveTextAndFont return "", so
                    ' a profile file is deleted and the match summary line is updated with an
                    ' empty string.
                    txtText.Text = "" 'To avoid an autosave on close.
                    Me.Close()
                End If
            Case "PlayerT Profile", "PlayerO Profile"
                If MsgBox("Are you sure you want to delete this player profile?" & vbNewLine & vbNewLine & """" & PlayerProfileFileName & """", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    txtText.Text = "" 'To avoid an autosave on close.
                    Me.Close()
                End If
        End Select
    End Sub


End Class
