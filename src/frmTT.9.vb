' Event handlers for the main form react to menus, timers and text boxes by updating shared
' settings and module-level state, then call helpers such as ColourForm, SetZoom, CallShowForm and
' the export loaders to do the work. Rename mode is a two-step flow: a rename menu sets a
' per-player flag and unlocks the name box, and the matching TextChanged handler mirrors the typed
' name onto the label and button only while that flag is set. The commentary panel is closed by
' one routine shared by the close label and the auto-dismiss timer. Two string-only structures
' hold per-point data for export.
Partial Public Class frmTT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control field here carries a CA1811 suppression so code analysis does not report it as
    ''' uncalled private code, and WithEvents lets the Handles clauses in this class bind to it.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend WithEvents mnuAnalyse As System.Windows.Forms.MenuItem
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend WithEvents mnuExceptions As System.Windows.Forms.MenuItem
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend WithEvents lblPlayerT As System.Windows.Forms.Label
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend WithEvents lblPlayerO As System.Windows.Forms.Label
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend WithEvents btnPlayerT As System.Windows.Forms.Button
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend WithEvents btnPlayerO As System.Windows.Forms.Button
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend WithEvents mnuBW As System.Windows.Forms.MenuItem
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend WithEvents txtFocusHold As System.Windows.Forms.TextBox
    Private Sub mnuBW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBW.Click
        ' The menu check mark is the only record of which mode is active, so it is flipped first
        ' and then read to choose a branch.
        mnuBW.Checked = Not mnuBW.Checked
        If mnuBW.Checked = True Then
            ' All three colours are saved before FormColour is overwritten; unchecking restores
            ' whatever these variables last held.
            SavedFormColour = FormColour
            SavedLabelColour = LabelColour
            SavedLineColour = LineColour
            FormColour = Color.WhiteSmoke
            SetFormColourName(False)
        Else
            FormColour = SavedFormColour
            SetFormColourName(False)
            LabelColour = SavedLabelColour
            LineColour = SavedLineColour
        End If
        ' ColourForm runs after either branch, and CourtColour is copied afterwards so it follows
        ' the form colour just chosen.
        ColourForm(Me)
        CourtColour = FormColour
    End Sub

    Private Sub mnu7Point_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu7Point.Click
        ' Both tie-break menus share one helper and differ only in the point target passed, 7 here
        ' and 10 below.
        SetGameToTieBreak(7, True)
    End Sub

    Private Sub mnu10Point_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu10Point.Click
        SetGameToTieBreak(10, True)
    End Sub

    ''' <summary>
    ''' Shared close routine for the commentary panel, reused by the timer tick and by the close
    ''' label.
    ''' </summary>
    Private Sub lblClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClose.Click
        pnlCommentary.Hide()
        lblCommentary.Text = ""
        ' Invalidate asks the form to repaint the area the hidden panel covered.
        Me.Invalidate()
        ' Disabling the timer stops a later tick from running this close routine again.
        tmrCommentary.Enabled = False
    End Sub

    Private Sub tmrCommentary_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCommentary.Tick
        ' When the timer fires, the panel dismisses itself through the same path as a manual
        ' close.
        lblClose_Click(sender, e)
    End Sub

    Private Sub mnuReShowCommentary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReShowCommentary.Click
        ' The timer is enabled before the panel is shown, so the redisplayed commentary closes
        ' itself again on the next tick.
        tmrCommentary.Enabled = True
        ShowCommentary()
    End Sub

    Private Sub pnlCommentary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlCommentary.Click, lblCommentary.Click
        ' Clicking the panel or its text stops the timer, so the commentary stays up until the
        ' close label is clicked.
        tmrCommentary.Enabled = False
    End Sub

    Private Sub txtComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        ' Removes CR+LF pairs whenever the text changes, so "a" & vbCrLf & "b" becomes "ab"; a
        ' lone LF is left as is, and the nested change finds nothing more to remove.
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
    End Sub

    Private Sub txtCustomStat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomStat.TextChanged
        CType(sender, TextBox).Text = CType(sender, TextBox).Text.Replace(vbCrLf, "")
    End Sub

    Private Sub frmTT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'NOTE: remember to set KeyPreview to TRUE on the form.
        Select Case e.KeyCode
            Case Keys.D

            Case Keys.T

            Case Keys.W

            Case Keys.P

            Case Keys.N

        End Select
    End Sub

    ''' <summary>
    ''' One handler serves all ten set-score boxes, and a change in any one of them can restyle
    ''' every box.
    ''' </summary>
    Private Sub txtSetT1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSetO5.TextChanged, txtSetO4.TextChanged, txtSetO3.TextChanged, txtSetO2.TextChanged, txtSetO1.TextChanged, txtSetT5.TextChanged, txtSetT4.TextChanged, txtSetT3.TextChanged, txtSetT2.TextChanged, txtSetT1.TextChanged
        ' Val reads the leading number in the text, so "10" gives 10 and switches the fonts while
        ' "9" or "" (0) does not; nothing here changes the fonts back.
        If Val(CType(sender, TextBox).Text) > 9 Then
            txtSetT1.Font = StringFont
            txtSetT2.Font = StringFont
            txtSetT3.Font = StringFont
            txtSetT4.Font = StringFont
            txtSetT5.Font = StringFont
            txtSetO1.Font = StringFont
            txtSetO2.Font = StringFont
            txtSetO3.Font = StringFont
            txtSetO4.Font = StringFont
            txtSetO5.Font = StringFont
        End If
    End Sub

    Private Sub mnuEditProfileT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditProfileT.Click, mnuEditPlayerTProfile.Click
        ' Focus moves to the holding text box before the other form opens.
        txtFocusHold.Focus()
        ' The profile file name is cleared and TextFormData set before the call, so both are in
        ' place when frmReportText is shown; the string passed picks the player.
        PlayerProfileFileName = ""
        TextFormData = "PlayerT Profile"
        CallShowForm(Me, "frmReportText")
    End Sub

    Private Sub mnuEditProfileO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditProfileO.Click, mnuEditPlayerOProfile.Click
        txtFocusHold.Focus()
        PlayerProfileFileName = ""
        TextFormData = "PlayerO Profile"
        CallShowForm(Me, "frmReportText")
    End Sub

    Private Sub mnuEditMatchFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditMatchFile.Click
        ' The file name goes through TextFormData, which frmHelp is opened with below.
        TextFormData = MatchFileName
        CallShowForm(Me, "frmHelp")
    End Sub

    Private Sub mnuEditSettingsFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditSettingsFile.Click
        TextFormData = SettingsFileName
        CallShowForm(Me, "frmHelp")
    End Sub

    Private Sub mnuRenameT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRenameT.Click, mnuRenamePlayerT.Click
        ' Setting the flag first means each keystroke in txtPlayerT is then copied by
        ' txtPlayerT_TextChanged.
        ReNameModeT = True
        txtPlayerT.Enabled = True
        txtPlayerT.SelectAll()
        txtPlayerT.Focus()
        ' The four top-level menus stay disabled while rename mode is active.
        mnuFile.Enabled = False
        mnuOptions.Enabled = False
        mnuExceptions.Enabled = False
        mnuAnalyse.Enabled = False
    End Sub

    Private Sub mnuRenameO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRenameO.Click, mnuRenamePlayerO.Click
        ReNameModeO = True
        txtPlayerO.Enabled = True
        txtPlayerO.SelectAll()
        txtPlayerO.Focus()
        mnuFile.Enabled = False
        mnuOptions.Enabled = False
        mnuExceptions.Enabled = False
        mnuAnalyse.Enabled = False
    End Sub

    Private Sub txtPlayerT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlayerT.TextChanged
        If ReNameModeT Then
            ' The label gets each "&" doubled so it shows literally rather than as a mnemonic
            ' prefix, e.g. "Smith & Jones" becomes "Smith && Jones"; the button gets the trimmed
            ' text unchanged.
            lblPlayerT.Text = Replace(txtPlayerT.Text.Trim, "&", "&&")
            btnPlayerT.Text = txtPlayerT.Text.Trim
        End If
    End Sub

    Private Sub txtPlayerO_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlayerO.TextChanged
        If ReNameModeO Then
            ' Same mirroring as for player T, with the same "&" doubling on the label only.
            lblPlayerO.Text = Replace(txtPlayerO.Text.Trim, "&", "&&")
            btnPlayerO.Text = txtPlayerO.Text.Trim
        End If
    End Sub

    Private Sub tmrMatchTime_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMatchTime.Tick
        ' The clock label is refreshed on each tick only while ReasonEnded is an empty string;
        ' once it holds any text the displayed time stays as it was.
        If ReasonEnded = "" Then
            lblTimeNow.Text = CalculateMatchTime(TimeOfDay, True, False)
        End If
    End Sub

    Private Sub mnuCancelPlayerMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCancelPlayerT.Click, mnuCancelPlayerO.Click
        ' Both flags are cleared whichever player's cancel item was used, so neither name box goes
        ' on mirroring into the label and button.
        ReNameModeT = False
        ReNameModeO = False
        txtFocusHold.Focus()
    End Sub

    Private Sub mnuZoomSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuZoomSmall.Click
        ' Each zoom item passes SetZoom a size string of the form width x height, or "Full
        ' Screen".
        SetZoom("240x320", Me)
    End Sub

    Private Sub mnuZoomMedium_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuZoomMedium.Click
        SetZoom("360x480", Me)
    End Sub

    Private Sub mnuZoomLarge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuZoomLarge.Click
        SetZoom("480x640", Me)
    End Sub

    Private Sub mnuZoomFullScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuZoomFullScreen.Click
        SetZoom("Full Screen", Me)
    End Sub

    Private Sub frmTT_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Every resize of the form is passed to HandleResize with this form and True.
        HandleResize(Me, True)
    End Sub

    Private Sub mnuExportForVideo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExportForVideo.Click, mnuExportForVideo2.Click
        ' Each export handler is wired to two menu items, so both menus run the same loader.
        LoadExportFile()
    End Sub

    Private Sub mnuExportSubtitles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExportSubtitles.Click, mnuExportSubtitles2.Click
        ' The subtitle loaders share one routine and differ only in the format string, "srt" here
        ' and "vtt" below.
        LoadExportSubtitleFile("srt")
    End Sub

    Private Sub mnuExportVTTSubtitles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExportVTTSubtitles.Click, mnuExportVTTSubtitles2.Click
        LoadExportSubtitleFile("vtt")
    End Sub

    Private Sub mnuGSMAnalysis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGSMAnalysis.Click, mnuGSMAnalysis2.Click
        LoadGSMExportFile()
    End Sub

    ''' <summary>
    ''' Holds one point per record with every field as a string, so scores, counts and point numbers
    ''' are kept as text; rally shots are carried in a single field as JSON text.
    ''' </summary>
    Public Structure GSMRecord
        Friend PointNumber As String
        Friend MatchScore As String
        Friend GameScore As String
        Friend BreakPoint As String
        Friend PointWonBy As String
        Friend PointOutcome As String
        Friend Server As String
        Friend ServeCourt As String
        Friend FirstServeShotPosition As String
        Friend FirstServeBouncePoint As String
        Friend FirstServeOutcome As String
        Friend SecondServeShotPosition As String
        Friend SecondServeBouncePoint As String
        Friend SecondServeOutcome As String
        Friend Returner As String
        Friend ReturnType As String
        Friend ReturnShotPosition As String
        Friend ReturnBouncePoint As String
        Friend ReturnOutcome As String
        Friend KeyShotPlayer As String
        Friend KeyShotType As String
        Friend KeyShotPosition As String
        Friend KeyShotBouncePoint As String
        Friend KeyShotOutcome As String
        Friend NetApproach As String
        Friend RallyLength As String
        Friend RallyShotsJSON As String
    End Structure

    ''' <summary>
    ''' Holds one point per record for video export, with every field a string, including the point,
    ''' game and set numbers and the rally length.
    ''' </summary>
    Public Structure VideoRecord
        Friend Name As String               '00:00:00
        Friend Position As String           'referred to in JSON as 'time_code_in'
        Friend Duration As String           '0:00: (approx.)
        Friend MatchScore As String         'player score - player score
        Friend GameScore As String          'player score - player score
        Friend BreakPoint As String         'Yes | No
        Friend PointWonBy As String         'Player | Opponent
        Friend PointOutcome As String       'Winner | Error | Penalty | Timeout
        Friend Server As String             'player name
        Friend FirstServeOutcome As String  'Good | Good + SA | Fault | Timeout | Crosscourt | Down the line 
        Friend SecondServeOutcome As String 'Good | Good + SA | Fault | Timeout | Crosscourt | Down the line
        Friend Returner As String           'player name
        Friend ReturnType As String         'Serve | GroundStroke | Volley
        Friend ReturnOutcome As String      'Winner | Error | Penalty | Timeout
        Friend KeyShot As String            'Serve | Volley | Return | Groundstroke | overhead | lob
        Friend KeyShotOutcome As String     'Winner | Error | Penalty | Timeout
        Friend NetApproach As String        'Yes | No
        Friend Comment As String
        Friend CustomStat As String
        Friend PointNumber As String
        Friend GameNumber As String         'game number within a set
        Friend SetNumber As String          'set number within the match
        Friend RallyLength As String
    End Structure

End Class
