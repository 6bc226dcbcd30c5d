' Builds a running text commentary of a tennis match, displays it in pop-up panels, and handles
' profile presets, registry lookups and the match-file folder. AddToCommentary appends entries to
' the shared Commentary string and keeps CommentaryLines in step. ShowCommentary then displays
' that text on the graphical form, if it exists, and on frmTTM. InitialiseCommentary clears both
' values. The "Commentary" setting links the routines: UpdateSettingsForProfile writes it, and the
' other two parse it as "number;aces flag;stats flag". The match folder routines resolve
' FolderName from the registry and settings, then create the directory.
Imports Microsoft.Win32
Imports System.Drawing.Imaging

Partial Module [Global]
    '[in Form_Load] "sa" contains the appropriate default values in the ini file
    '[in SaveMatchFile] a temporary variable containing the persistent field value that will stored in the Match File

    Friend Sub AddToCommentary(ByVal CommentaryPlayer As String, ByVal CommentaryType As String, ByVal CommentaryValue As Short)
        ' Two independent switches from the Commentary setting: the first gates point-by-point
        ' entries (aces, double faults, deuces, set and match points), the second gates game
        ' summaries and missed-game notes.
        Dim CommentaryAces As Boolean, CommentaryStats As Boolean

        ' Nothing is recorded while auto-run is active; ShowCommentary also skips frmTTM in that
        ' state.
        If frmTTM.tmrAutoRun.Enabled Then Exit Sub

        ' Only the first comma-separated field is used, then split on semicolons, e.g. "4;Yes;Yes"
        ' gives sa(0)="4", sa(1)="Yes", sa(2)="Yes". The shared sa array is overwritten here.
        sa = Split(ReadSetting("Commentary", ""), ",")
        sa = Split(sa(0), ";")

        ' Any value other than exactly "Yes" turns the flag off; the "0;No;No" preset therefore
        ' disables both.
        CommentaryAces = sa(1) = "Yes"
        CommentaryStats = sa(2) = "Yes"

        Select Case CommentaryType
            Case "Ace"
                If CommentaryAces Then
                    ' PlayerT's entry opens a two-line block with the heading, and the other
                    ' player's entry closes it with a blank line. A PlayerT call with 3 adds
                    ' "Aces", then "<PlayerT>: 3". Each branch counts two lines.
                    If CommentaryPlayer = PlayerT Then
                        Commentary &= GetResString("Aces") & vbCrLf
                        Commentary &= CommentaryPlayer & ": " & CommentaryValue & vbCrLf
                        CommentaryLines += 2S
                    Else
                        Commentary &= CommentaryPlayer & ": " & CommentaryValue & vbCrLf & vbCrLf
                        CommentaryLines += 2S
                    End If
                End If

            ' Uses the same block layout as aces, and is also gated by the aces flag rather than a
            ' separate switch.
            Case "DoubleFault"
                If CommentaryAces Then
                    If CommentaryPlayer = PlayerT Then
                        Commentary &= GetResString("Double Faults") & vbCrLf
                        Commentary &= CommentaryPlayer & ": " & CommentaryValue & vbCrLf
                        CommentaryLines += 2S
                    Else
                        Commentary &= CommentaryPlayer & ": " & CommentaryValue & vbCrLf & vbCrLf
                        CommentaryLines += 2S
                    End If
                End If

            ' The deuce count is passed through ConvertNumberForText as a string rather than
            ' written as digits.
            Case "Deuce"
                If CommentaryAces Then
                    ' A single line break is appended, so the next entry starts on a new line.
                    ' Only one line is counted.
                    Commentary &= ConvertNumberForText(CStr(CommentaryValue)) & " " & GetResString("Deuce this game") & vbCrLf
                    CommentaryLines += 1S
                End If

            ' A single set point reads "Set Point <player>". A count above one puts the digits
            ' first, e.g. 2 gives "2 Set Points <player>".
            Case "FirstSetPoint"
                If CommentaryAces Then
                    If CommentaryValue = 1 Then
                        Commentary &= GetResString("Set Point") & " " & CommentaryPlayer & vbCrLf & vbCrLf
                    Else
                        Commentary &= CommentaryValue & " " & GetResString("Set Points") & " " & CommentaryPlayer & vbCrLf & vbCrLf
                    End If
                    CommentaryLines += 2S
                End If

            ' Unlike FirstSetPoint, a count above one puts the player first, with the count in
            ' text form and the singular label.
            Case "SetPoint"
                If CommentaryAces Then
                    If CommentaryValue = 1 Then
                        Commentary &= GetResString("Set Point") & " " & CommentaryPlayer & vbCrLf & vbCrLf
                    Else
                        Commentary &= CommentaryPlayer & " " & ConvertNumberForText(CStr(CommentaryValue)) & " " & GetResString("Set Point") & vbCrLf & vbCrLf
                    End If
                    CommentaryLines += 2S
                End If

            ' Same wording rules as FirstSetPoint, using the match-point labels.
            Case "FirstMatchPoint"
                If CommentaryAces Then
                    If CommentaryValue = 1 Then
                        Commentary &= GetResString("Match Point") & " " & CommentaryPlayer & vbCrLf & vbCrLf
                    Else
                        Commentary &= CommentaryValue & " " & GetResString("Match Points") & " " & CommentaryPlayer & vbCrLf & vbCrLf
                    End If
                    CommentaryLines += 2S
                End If

            ' Same wording rules as SetPoint, using the match-point labels.
            Case "MatchPoint"
                If CommentaryAces Then
                    If CommentaryValue = 1 Then
                        Commentary &= GetResString("Match Point") & " " & CommentaryPlayer & vbCrLf & vbCrLf
                    Else
                        Commentary &= CommentaryPlayer & " " & ConvertNumberForText(CStr(CommentaryValue)) & " " & GetResString("Match Point") & vbCrLf & vbCrLf
                    End If
                    CommentaryLines += 2S
                End If

            Case "Game Summary"
                ' Game summaries depend only on the stats flag, not on the aces flag.
                If Not CommentaryStats Then Exit Sub

                Try
                    ' If the last entry was "Missed Game", the text is cleared and no summary is
                    ' written for this game. Substring throws when Commentary is shorter than 11
                    ' characters, e.g. when it is empty; the empty Catch then lets the summary
                    ' proceed.
                    If Commentary.Substring(0, 11) = "Missed Game" Then
                        InitialiseCommentary()
                        Exit Sub
                    End If
                Catch
                End Try
                ' Clearing here means the summary replaces every entry accumulated since the last
                ' reset. InitialiseCommentary sets the count to 2, and the next line raises it to
                ' 4.
                InitialiseCommentary()

                CommentaryLines += 2S
                ' Three-space indent applied to every statistic line.
                Dim s As String = Space(3)
                Commentary &= GetResString("Game Summary") & ":" & vbCrLf
                CommentaryLines += 1S

                ' CommentaryPlayer picks which side gets serve statistics: when it is PlayerT,
                ' only PlayerT's block shows first serves, aces and double faults, otherwise only
                ' PlayerO's does. PlayerT is listed first in both cases. CommentaryValue is used
                ' as the game index into the per-game arrays.
                If CommentaryPlayer = PlayerT Then
                    Commentary &= vbCrLf & PlayerT & vbCrLf
                    CommentaryLines += 2S

                    'T
                    Commentary &= s & GetResString("First Serves") & ": " & Str(FirstServesInGameT(CommentaryValue)).Trim & " " & _
                        GetResString("from") & " " & Str(CShort(FirstServesInGameT(CommentaryValue) + SecondServesInGameT(CommentaryValue))).Trim & vbCrLf
                    CommentaryLines += 1S

                    ' The aces and double-fault lines are omitted when the count is zero, so they
                    ' add a line only when written.
                    If AcesInGameT(CommentaryValue) = 1 Then
                        Commentary &= s & Str(AcesInGameT(CommentaryValue)).Trim & " " & GetResString("Ace") & vbCrLf
                        CommentaryLines += 1S
                    ElseIf AcesInGameT(CommentaryValue) > 1 Then
                        Commentary &= s & Str(AcesInGameT(CommentaryValue)).Trim & " " & GetResString("Aces") & vbCrLf
                        CommentaryLines += 1S
                    End If

                    If DoubleFaultsInGameT(CommentaryValue) = 1 Then
                        Commentary &= s & Str(DoubleFaultsInGameT(CommentaryValue)).Trim & " " & GetResString("Double Fault") & vbCrLf
                        CommentaryLines += 1S
                    ElseIf DoubleFaultsInGameT(CommentaryValue) > 1 Then
                        Commentary &= s & Str(DoubleFaultsInGameT(CommentaryValue)).Trim & " " & GetResString("Double Faults") & vbCrLf
                        CommentaryLines += 1S
                    End If

                    ' Unforced errors and winners are always written. Any count other than 1,
                    ' including 0, takes the plural label, e.g. "0 Unforced Errors".
                    If UnforcedErrorsInGameT(CommentaryValue) = 1 Then
                        Commentary &= s & Str(UnforcedErrorsInGameT(CommentaryValue)).Trim & " " & GetResString("Unforced Error") & vbCrLf
                        CommentaryLines += 1S
                    Else
                        Commentary &= s & Str(UnforcedErrorsInGameT(CommentaryValue)).Trim & " " & GetResString("Unforced Errors") & vbCrLf
                        CommentaryLines += 1S
                    End If

                    If WinnersInGameT(CommentaryValue) = 1 Then
                        Commentary &= s & Str(WinnersInGameT(CommentaryValue)).Trim & " " & GetResString("Winner") & vbCrLf
                        CommentaryLines += 1S
                    Else
                        Commentary &= s & Str(WinnersInGameT(CommentaryValue)).Trim & " " & GetResString("Winners") & vbCrLf
                        CommentaryLines += 1S
                    End If

                    ' The opponent's block in this branch has only errors and winners.
                    Commentary &= vbCrLf & PlayerO & vbCrLf
                    CommentaryLines += 2S

                    'O
                    If UnforcedErrorsInGameO(CommentaryValue) = 1 Then
                        Commentary &= s & Str(UnforcedErrorsInGameO(CommentaryValue)).Trim & " " & GetResString("Unforced Error") & vbCrLf
                        CommentaryLines += 1S
                    Else
                        Commentary &= s & Str(UnforcedErrorsInGameO(CommentaryValue)).Trim & " " & GetResString("Unforced Errors") & vbCrLf
                        CommentaryLines += 1S
                    End If

                    If WinnersInGameO(CommentaryValue) = 1 Then
                        Commentary &= s & Str(WinnersInGameO(CommentaryValue)).Trim & " " & GetResString("Winner") & vbCrLf
                        CommentaryLines += 1S
                    Else
                        Commentary &= s & Str(WinnersInGameO(CommentaryValue)).Trim & " " & GetResString("Winners") & vbCrLf
                        CommentaryLines += 1S
                    End If

                Else
                    ' PlayerT is the receiver here, so its block has only errors and winners.
                    Commentary &= vbCrLf & PlayerT & vbCrLf
                    CommentaryLines += 2S

                    'T
                    If UnforcedErrorsInGameT(CommentaryValue) = 1 Then
                        Commentary &= s & Str(UnforcedErrorsInGameT(CommentaryValue)).Trim & " " & GetResString("Unforced Error") & vbCrLf
                        CommentaryLines += 1S
                    Else
                        Commentary &= s & Str(UnforcedErrorsInGameT(CommentaryValue)).Trim & " " & GetResString("Unforced Errors") & vbCrLf
                        CommentaryLines += 1S
                    End If

                    If WinnersInGameT(CommentaryValue) = 1 Then
                        Commentary &= s & Str(WinnersInGameT(CommentaryValue)).Trim & " " & GetResString("Winner") & vbCrLf
                        CommentaryLines += 1S
                    Else
                        Commentary &= s & Str(WinnersInGameT(CommentaryValue)).Trim & " " & GetResString("Winners") & vbCrLf
                        CommentaryLines += 1S
                    End If



                    Commentary &= vbCrLf & PlayerO & vbCrLf
                    CommentaryLines += 2S

                    'O
                    Commentary &= s & GetResString("First Serves") & ": " & Str(FirstServesInGameO(CommentaryValue)).Trim & " " & _
                        GetResString("from") & " " & Str(CShort(FirstServesInGameO(CommentaryValue) + SecondServesInGameO(CommentaryValue))).Trim & vbCrLf
                    CommentaryLines += 1S

                    If AcesInGameO(CommentaryValue) = 1 Then
                        Commentary &= s & Str(AcesInGameO(CommentaryValue)).Trim & " " & GetResString("Ace") & vbCrLf
                        CommentaryLines += 1S
                    ElseIf AcesInGameO(CommentaryValue) > 1 Then
                        Commentary &= s & Str(AcesInGameO(CommentaryValue)).Trim & " " & GetResString("Aces") & vbCrLf
                        CommentaryLines += 1S
                    End If

                    If DoubleFaultsInGameO(CommentaryValue) = 1 Then
                        Commentary &= s & Str(DoubleFaultsInGameO(CommentaryValue)).Trim & " " & GetResString("Double Fault") & vbCrLf
                        CommentaryLines += 1S
                    ElseIf DoubleFaultsInGameO(CommentaryValue) > 1 Then
                        Commentary &= s & Str(DoubleFaultsInGameO(CommentaryValue)).Trim & " " & GetResString("Double Faults") & vbCrLf
                        CommentaryLines += 1S
                    End If

                    If UnforcedErrorsInGameO(CommentaryValue) = 1 Then
                        Commentary &= s & Str(UnforcedErrorsInGameO(CommentaryValue)).Trim & " " & GetResString("Unforced Error") & vbCrLf
                        CommentaryLines += 1S
                    Else
                        Commentary &= s & Str(UnforcedErrorsInGameO(CommentaryValue)).Trim & " " & GetResString("Unforced Errors") & vbCrLf
                        CommentaryLines += 1S
                    End If

                    If WinnersInGameO(CommentaryValue) = 1 Then
                        Commentary &= s & Str(WinnersInGameO(CommentaryValue)).Trim & " " & GetResString("Winner") & vbCrLf
                        CommentaryLines += 1S
                    Else
                        Commentary &= s & Str(WinnersInGameO(CommentaryValue)).Trim & " " & GetResString("Winners") & vbCrLf
                        CommentaryLines += 1S
                    End If
                End If

                ' Trailing blank line separates this summary from whatever is appended next.
                Commentary &= vbCrLf
                CommentaryLines += 1S

            Case "Missed Game"
                If Not CommentaryStats Then Exit Sub

                ' Writes the literal type text. This is the 11-character prefix the next "Game
                ' Summary" call looks for, so the two must stay identical.
                Commentary &= CommentaryType & vbCrLf
                CommentaryLines += 1S

            Case Else
                ' Unknown types append nothing and leave the line count unchanged.
                MessageBox.Show("Invalid commentry type: " & CommentaryType & " Please report this to help@vendor-site.example", AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

        End Select

    End Sub

    Friend Sub ShowCommentary()
        Dim PanelWidth As Short

        ' Same parsing as AddToCommentary. A first field of "0" turns the panel off entirely while
        ' leaving the other flags in effect.
        sa = Split(ReadSetting("Commentary", ""), ",")
        sa = Split(sa(0), ";")
        If sa(0) = "0" Then Exit Sub

        If Commentary = "" Then Exit Sub

        If Not Doubles Then
            ' Example: with cs = 1 and cf = 1, the width is 180 for singles and 200 for doubles.
            ' The result is truncated to Short.
            PanelWidth = 20 * 9 * cs * cf ' Formula: Width = no. of chars * 9 (a generous 3's average) * scaling factor 
        Else
            PanelWidth = 20 * 10 * cs * cf
        End If


        ' Runs only when the graphical form exists, and only if its panel is not already visible.
        ' A width capped here stays capped for frmTTM below.
        If Not frmGraphicalM Is Nothing Then   'used for Zoom
            With frmGraphicalM
                If Not .pnlCommentary.Visible Then
                    If PanelWidth > frmGraphicalM.Width Then PanelWidth = frmGraphicalM.Width
                    .pnlCommentary.Width = PanelWidth

                    ' Text is assigned before the label height is read, so the panel height
                    ' follows the new text, padded by FontRHeight.
                    .lblCommentary.Text = Commentary
                    .pnlCommentary.Height = .lblCommentary.Height + FontRHeight

                    .lblCommentary.Width = .pnlCommentary.Width

                    ' Places the close label at the panel's right edge, shifted right by one
                    ' scaled unit.
                    .lblClose.Left = PanelWidth - .lblClose.Width + (1 * cs)

                    ' In landscape the court dimensions swap roles, and the co offset moves from
                    ' the horizontal coordinate to the vertical one.
                    If Portrait Then
                        .pnlCommentary.Location = New Point((CourtWidth - .pnlCommentary.Width) / 2 + co, (CourtHeight - .pnlCommentary.Height) / 2)
                    Else
                        .pnlCommentary.Location = New Point((CourtHeight - .pnlCommentary.Width) / 2, (CourtWidth - .pnlCommentary.Height) / 2 + co)
                    End If

                    ' Gainsboro is used on black-and-white or WhiteSmoke forms, so the panel still
                    ' stands apart from the background; the label copies the panel colour.
                    If .mnuBW.Checked Or FormColour.Equals(Color.WhiteSmoke) Then
                        .pnlCommentary.BackColor = Color.Gainsboro
                    Else
                        .pnlCommentary.BackColor = Color.White
                    End If
                    .lblCommentary.BackColor = .pnlCommentary.BackColor

                    ShowPanel(frmGraphicalM, .pnlCommentary, .mnuBW.Checked, False)

                    ' Copies frmTTM's timer interval so that both panels use the same timing.
                    .tmrCommentary.Interval = frmTTM.tmrCommentary.Interval
                    .tmrCommentary.Enabled = True
                End If
            End With
        End If


        With frmTTM
            ' The main form shows its panel only when it is hidden and auto-run is off.
            If Not .pnlCommentary.Visible And Not .tmrAutoRun.Enabled Then
                If PanelWidth > frmTTM.Width Then PanelWidth = frmTTM.Width

                .pnlCommentary.Width = PanelWidth

                .lblCommentary.Text = Commentary
                .pnlCommentary.Height = .lblCommentary.Height + FontRHeight
                .lblCommentary.Height = .pnlCommentary.Height
                .lblCommentary.Width = .pnlCommentary.Width

                .lblClose.Left = PanelWidth - .lblClose.Width + (1 * cs)
                ' Centres on the form, subtracting the menu height from the vertical space.
                .pnlCommentary.Location = New Point((.Width - .pnlCommentary.Width) / 2 + co, (.Height - SystemInformation.MenuHeight - .pnlCommentary.Height) / 2)

                If .mnuBW.Checked Or FormColour.Equals(Color.WhiteSmoke) Then
                    .pnlCommentary.BackColor = Color.Gainsboro
                Else
                    .pnlCommentary.BackColor = Color.White
                End If
                .lblCommentary.BackColor = .pnlCommentary.BackColor

                ShowPanel(frmTTM, .pnlCommentary, .mnuBW.Checked, False)
                .tmrCommentary.Enabled = True
            End If
        End With

    End Sub

    Friend Sub InitialiseCommentary()
        Commentary = ""
        ' Every reset starts the count at 2, so callers must not assume zero.
        CommentaryLines = 2 '2 for spacing below Commentary panel title
    End Sub

    Friend Sub SetWhiteTransparant()
        Try
            ' On "CE 4.1" or "CE 3" OS strings, the key colour is an off-white instead of pure
            ' white. Both bounds of SetColorKey are equal, so only that exact colour is keyed.
            If InStr(Environment.OSVersion.ToString, "CE 4.1") <> 0 Or InStr(Environment.OSVersion.ToString, "CE 3") <> 0 Then
                imageAttr.SetColorKey(Color.FromArgb(255, 250, 255), Color.FromArgb(255, 250, 255)) 'Change the transparant colour (White) so it can be used on the scoreboard 
            Else
                imageAttr.SetColorKey(Color.White, Color.White)
            End If
        Catch 'in case fmGraphical is closed before this is called
        End Try
    End Sub

    Friend Sub UpdateSettingsForProfile()
        ' Stores the profile name first; the Select then overwrites only the settings each preset
        ' lists.
        UpdateSetting("Tracking Profile", Profile, "", False)

        ' Cleared for every profile; only Umpire sets it again.
        frmTTM.mnuScoreOnly.Checked = False

        Select Case Profile
            Case "Umpire"
                frmTTM.mnuScoreOnly.Checked = True

                ' The Umpire commentary preset "0;No;No" both hides the panel and disables all
                ' entries.
                UpdateSetting("Auto Tap Delay", "0;Use;Use;Use", "", False)
                UpdateSetting("Commentary", "0;No;No", "", False)
                UpdateSetting("Tracking", "Manual;Manual;Off;Off;Off;Off;Manual;Manual", "", False)

            Case "Parent"

                UpdateSetting("Auto Tap Delay", "3.0;Use;Fix;Use", "", False)
                UpdateSetting("Commentary", "5;Yes;No", "", False)
                UpdateSetting("Tracking", "Manual;Manual;Off;Off;Off;Off;Manual;Manual", "", False)
                UpdateSetting("Tracking Shot Menus", "Standard;", "", False)

            ' An empty profile gets the Player presets. Any other unlisted name only saves the
            ' name and clears score-only mode.
            Case "Player", ""

                UpdateSetting("Auto Tap Delay", "2.5;Use;Use;Fix", "", False)
                UpdateSetting("Commentary", "4;Yes;Yes", "", False)
                UpdateSetting("Tracking", "Manual;Manual;Auto;Auto;Off;Off;Manual;Manual", "", False)

                UpdateSetting("Tracking Shot Menus", "Standard;ReturnsInOffNet;ShotType;PassingShots;WinnersForcingError;ShotsOutOffNet;ServeWinners;ServeLets;VolleyedReturns;", "", False)

            Case "Coach"

                UpdateSetting("Auto Tap Delay", "0;Use;Use;Fix", "", False)
                UpdateSetting("Commentary", "4;Yes;Yes", "", False)
                UpdateSetting("Tracking", "Manual;Manual;Auto;Auto;Off;Off;Manual;Manual", "", False)

                UpdateSetting("Tracking Shot Menus", "Standard;ReturnsInOffNet;PutAway;ShotType;PassingShots;ErrorsPressing;WinnersForcingError;ShotsOutOffNet;ServeWinners;ServeLets;VolleyedReturns;", "", False)

        End Select

        ' Refreshes frmTTM's buttons after the settings change.
        frmTTM.SetButtons()

    End Sub

    Friend Function GetKey(ByVal SubKey As String, ByVal KeyName As String) As String
        'Validate the existence of the key
        Dim thisKey As RegistryKey = Registry.CurrentUser.OpenSubKey(SubKey, False)

        If Not thisKey Is Nothing Then
            ' Does exist... retrieve the requested value
            GetKey = CStr(thisKey.GetValue(KeyName))
            thisKey.Close()
        Else
            ' The key does not exist, return zero-length string
            GetKey = ""
        End If
    End Function

    Friend Sub SetDefaultMatchFileFolder()
        ' An empty device name, or an empty briefcase path, falls back to "<Personal>\<AppName>".
        Dim ActiveSyncFolder As String = GetKey("Software\Microsoft\Windows CE Services", "Last Device")
        Dim BriefcasePath As String

        If ActiveSyncFolder <> "" Then
            BriefcasePath = GetKey("Software\Microsoft\Windows CE Services\Partners\" & ActiveSyncFolder & "\Services\Synchronization", "Briefcase Path")
            If BriefcasePath <> "" Then
                ' The briefcase path is joined directly, with no separator added, unlike the
                ' fallback paths that insert "\".
                UpdateSetting("Match Folder", Environment.GetFolderPath(Environment.SpecialFolder.Personal) & BriefcasePath & AppName, "", False)
            Else
                UpdateSetting("Match Folder", Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\" & AppName, "", False)
            End If
        Else
            UpdateSetting("Match Folder", Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\" & AppName, "", False)
        End If

        ' FolderName is re-read from the stored setting, taking its first comma field, so it
        ' matches what was saved rather than the local value.
        FolderName = Split(ReadSetting("Match Folder", ""), ",")(0)

        CreateMatchFolder()
    End Sub

    Friend Sub CreateMatchFolder()

        Try
            ' An empty FolderName is skipped without creating anything or raising an error.
            If Not System.IO.Directory.Exists(FolderName) AndAlso FolderName <> "" Then
                System.IO.Directory.CreateDirectory(FolderName)
            End If
        Catch
            ' Any failure while checking or creating the folder shows this message instead of
            ' propagating.
            MessageBox.Show("Invalid folder name for Match files: '" & FolderName & "' - please amend it in Options > Settings > Advanced.", AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try

    End Sub
End Module
