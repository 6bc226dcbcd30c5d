' Handles the replay form's colour menus, mouse clicks, extra navigation buttons and resizing. The
' mouse and the point buttons forward to the existing next, previous, set and fast-move handlers.
' Each handler that changes appearance or layout sets DoLoad and invalidates the form, so the next
' paint redraws from the updated fields. The black-and-white option shares colour fields with the
' rest of the program and keeps its check mark in step on frmTTM and frmNewMatchM.
Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form

    Private Sub mnuBW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBW.Click

        mnuBW.Checked = Not mnuBW.Checked
        If mnuBW.Checked Then
            ' The three colours are saved so that unchecking can restore them. Only the form
            ' colour is replaced here.
            SavedFormColour = FormColour : SavedLabelColour = LabelColour : SavedLineColour = LineColour
            FormColour = Color.WhiteSmoke : SetFormColourName(False)
            ' The same option on the other two forms is checked to match this one.
            frmTTM.mnuBW.Checked = True : frmNewMatchM.mnuBW.Checked = True
        Else
            FormColour = SavedFormColour : SetFormColourName(False)
            LabelColour = SavedLabelColour : LineColour = SavedLineColour
            frmTTM.mnuBW.Checked = False : frmNewMatchM.mnuBW.Checked = False
        End If

        ColourForm(Me)
        ' Only direct children of pnlScore are recoloured. Text boxes get both colours, panels
        ' only the back colour and labels only the fore colour.
        For Each cont As Control In pnlScore.Controls
            If TypeOf (cont) Is TextBox Or TypeOf (cont) Is Panel Then cont.BackColor = FormColour
            If TypeOf (cont) Is Label Or TypeOf (cont) Is TextBox Then cont.ForeColor = LabelColour
        Next
        ' Court and shot-line drawing take the form and label colours so the replay picture
        ' matches the new scheme.
        CourtColour = FormColour : ShotLineColour = LabelColour
        SetPlayerCaption()
        DoLoad = True : Me.Invalidate()

    End Sub

    Private Sub mnuShowComments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowComments.Click

        mnuShowComments.Checked = Not mnuShowComments.Checked : DoLoad = True : Invalidate()

    End Sub

    Private Sub frmReplay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' A click while the replay timer runs only stops the timer and takes no step.
        If tmrReplay.Enabled Then tmrReplay.Enabled = False : Exit Sub
        ' The left button steps forward; any other button steps back.
        If e.Button = Windows.Forms.MouseButtons.Left Then btnNext_Click(sender, e) Else btnPrevious_Click(sender, e)

    End Sub

    Private Sub btnNextPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextPoint.Click

        btnNext_Click(sender, e)

    End Sub

    Private Sub btnPreviousPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousPoint.Click

        btnPrevious_Click(sender, e)

    End Sub

    ''' <summary>
    ''' First and last point map onto the set navigation handlers.
    ''' </summary>
    Private Sub btnFirstPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirstPoint.Click

        btnPreviousSet_Click(sender, e)

    End Sub

    Private Sub btnLastPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastPoint.Click

        btnNextSet_Click(sender, e)

    End Sub

    Private Sub btnAutoReplayForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoReplayForward.Click

        btnFastForward_Click(sender, e)

    End Sub

    Private Sub btnAutoReplayBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoReplayBack.Click

        btnFastBack_Click(sender, e)

    End Sub

    Private Sub frmReplay_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Nothing is re-laid out when HandleResize returns False.
        If HandleResize(Me, True) Then
            If LaidOutMaximised(Me) Then
                ' The form is scaled by ScaleReduceFactor or its inverse, and the narrative labels
                ' move to cs or co to match.
                ScaleForm(Me, ScaleReduceFactor, ScaleReduceFactor * cs)
                lblServeNarrative.Left = cs : lblReturnNarrative.Left = cs : lblShotNarrative.Left = cs
                lblComment.Left = cs
            Else
                ScaleForm(Me, 1 / ScaleReduceFactor, cs)
                lblServeNarrative.Left = co : lblReturnNarrative.Left = co : lblShotNarrative.Left = co
                lblComment.Left = co
            End If
            lblServeNarrative.Height = CInt(Fix(FontRHeight)) : lblReturnNarrative.Height = CInt(Fix(FontRHeight))
            lblShotNarrative.Height = CInt(Fix(FontRHeight))
            SetFormSize(Me, LaidOutMaximised(Me))
            ' The old bitmap is disposed before it is replaced, so its resources are released. The
            ' new one is CourtWidth plus 2*co wide and is created compatible with the form's
            ' Graphics.
            If DrawBmap IsNot Nothing Then DrawBmap.Dispose()
            Using g As Graphics = Me.CreateGraphics
                DrawBmap = New Bitmap(CInt(CourtWidth + 2 * co), CInt(Fix(CourtHeight)), g)
            End Using
            ' Height / 2 * ch evaluates left to right: with CourtHeight 400, Height 30 and ch 1,
            ' Top is 200 - 15 = 185.
            btnOptions.Top = CourtHeight / 2 - btnOptions.Height / 2 * ch
            btnOptions.Left = (5 * cs + co) * cw
            DoLoad = True : Me.Invalidate()
        End If

    End Sub

    Private Sub mnuLineWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLineWhite.Click

        ' SavedLineColour is also set, so turning black-and-white off later keeps this choice
        ' instead of the earlier colour.
        LineColour = Color.White : SavedLineColour = LineColour : UpdateLine("Line Color", "White", "", False, "")
        DoLoad = True : Invalidate()

    End Sub

    Private Sub mnuLineBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLineBlack.Click

        LineColour = Color.Black : SavedLineColour = LineColour : UpdateLine("Line Color", "Black", "", False, "")
        DoLoad = True : Invalidate()

    End Sub

End Class
