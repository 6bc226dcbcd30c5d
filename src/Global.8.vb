' Helpers for the match-tracking forms. They reset the new-match form, save a renamed court
' surface, and turn checked menu items and panel check boxes into a semicolon-separated string in
' s. They also re-check items by those saved names and clear every check. Because saved menu
' tokens carry a "mnu" prefix, FindAndCheckMenu strips the first three characters before matching
' an item's Text or Tag. The remaining routines work out the deuce court from the score labels,
' test which court a serve position lies in, and apply the smoothing setting to a Graphics object.
Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing

Partial Module [Global]

    '****************Globals**********************************************

    'Main User details

    'Court surface

    'General variables

    'In case user changes court surface from settings form

    'Who is the current tracker tracking, Them or Us or English

    'How many missed or unknown points have there been in current game?
    'This is needed to calculate the deuce court correctly

    'Court width/height/ratio

    '********************************************************************

    'Resets New match form back to base settings apart from player combo box entries
    Friend Sub ResetNewMatch()


        ' Both global names and the text boxes are cleared; the player combo entries are kept and
        ' reloaded from settings.
        PlayerT = ""
        PlayerO = ""

        With frmNewMatchM
            .txtPlayerT.Text = ""
            .txtPlayerO.Text = ""
            ' Each player gets five set boxes, all reset to "0".
            .txtSetT1.Text = "0"
            .txtSetT2.Text = "0"
            .txtSetT3.Text = "0"
            .txtSetT4.Text = "0"
            .txtSetT5.Text = "0"
            .txtSetO1.Text = "0"
            .txtSetO2.Text = "0"
            .txtSetO3.Text = "0"
            .txtSetO4.Text = "0"
            .txtSetO5.Text = "0"

            LoadSettingCombo(.comPlayerT, "Player1")
            LoadSettingCombo(.comPlayerO, "Player2")
            LoadSettingCombo(.comTournament, "Event")
            LoadSettingCombo(.comOtherInfo, "Other Info")
            LoadSettingCombo(.cmbCourtSurface, "Court Surface")


            TrackingOwner = ""

            ' Errors from assigning today's date to the picker are swallowed so the reset can
            ' still finish.
            Try
                .DTPicker.Value = DateAndTime.Now.ToShortDateString
            Catch

            End Try
            .txtPlayerT.Focus()
            .tmrCheckForFile.Enabled = True
        End With

    End Sub
    Friend Sub SaveCourtSurface()

        With frmSettingsM

            ' An empty OldCourtSurface means there is no earlier name to remove; otherwise the old
            ' entry is deleted so a rename replaces it rather than adding a second one.
            If OldCourtSurface <> "" Then
                DeleteSetting("Court Surface", OldCourtSurface)
            End If

            AddSetting("Court Surface", Trim(.txtCourtSurface.Text), FormColourName)


            CourtSurface = .txtCourtSurface.Text

            ' The combo is reloaded so it lists the entry just saved.
            LoadSettingCombo(.cmbCourtSurface, "Court Surface")
        End With

    End Sub


    Friend Sub SaveCheckedMenus(mnu As Menu.MenuItemCollection)

        Dim myMenuItem As New MenuItem

        ' Each checked item adds "mnu" plus its Tag, or its Text if Tag is empty; items with
        ' children are walked recursively.
        For Each myMenuItem In mnu

            If myMenuItem.Checked Then
                If myMenuItem.Tag <> "" Then
                    s &= "mnu" & myMenuItem.Tag & ";"
                Else
                    s &= "mnu" & myMenuItem.Text & ";"
                End If
            End If

            If myMenuItem.MenuItems.Count > 0 Then

                SaveCheckedSubMenus(myMenuItem)

            End If
        Next
    End Sub
    Friend Sub SaveCheckedSubMenus(mnu As MenuItem)

        Dim myMenuItem As New MenuItem


        For Each myMenuItem In mnu.MenuItems

            If myMenuItem.Checked Then
                If myMenuItem.Tag <> "" Then
                    s &= "mnu" & myMenuItem.Tag & ";"
                Else
                    s &= "mnu" & myMenuItem.Text & ";"
                End If
            End If

            If myMenuItem.MenuItems.Count > 0 Then

                SaveCheckedSubMenus(myMenuItem)

            End If
        Next
    End Sub
    Friend Sub SaveCheckedCheckBoxes(ByRef frm As Form)
        ' Only check boxes placed directly on a Panel at the form's top level are saved, each as
        ' its Name followed by ";".
        For Each ctr As Control In frm.Controls
            If TypeOf ctr Is Panel Then
                For Each ctr2 As Control In DirectCast(ctr, Panel).Controls
                    If TypeOf ctr2 Is CheckBox Then
                        Dim chk As CheckBox = DirectCast(ctr2, CheckBox)
                        If chk.Checked Then
                            s &= chk.Name & ";"
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    Friend Sub FindAndCheckMenu(mnuColl As Menu.MenuItemCollection, mnuName As String)

        Dim myMenuItem As New MenuItem

        ' The name must have at least three characters, or Substring throws.
        mnuName = mnuName.Substring(3) 'Remove mnu from start of control name

        ' Only a match at the top level ends the search; every other item is searched recursively.
        For Each myMenuItem In mnuColl
            If myMenuItem.Text = mnuName Or myMenuItem.Tag = mnuName Then
                myMenuItem.Checked = True
                Exit Sub
            Else
                FindAndCheckSubMenu(myMenuItem, mnuName)
            End If
        Next
    End Sub
    Friend Sub FindAndCheckSubMenu(mnu As MenuItem, mnuName As String)

        Dim myMenuItem As New MenuItem

        For Each myMenuItem In mnu.MenuItems
            If myMenuItem.Text = mnuName Or myMenuItem.Tag = mnuName Then
                myMenuItem.Checked = True
                Exit Sub
            Else
                If myMenuItem.MenuItems.Count > 0 Then

                    FindAndCheckSubMenu(myMenuItem, mnuName)

                End If
            End If
        Next
    End Sub

    Friend Sub FindAndCheckCheckBox(frm As Form, chkName As String)

        Dim bo As Boolean = False

        ' The bo flag stops the outer loop after the first box whose Name matches; only boxes
        ' directly inside top-level panels are searched.
        For Each ctr1 As Control In frm.Controls
            If TypeOf ctr1 Is Panel Then
                For Each ctr2 As Control In DirectCast(ctr1, Panel).Controls
                    If TypeOf ctr2 Is CheckBox Then
                        Dim chk As CheckBox = DirectCast(ctr2, CheckBox)
                        If chk.Name = chkName Then
                            chk.Checked = True
                            bo = True
                            Exit For
                        End If
                    End If
                Next
            End If
            If bo Then Exit For
        Next

    End Sub

    Friend Sub UncheckMenus(mnuColl As Menu.MenuItemCollection)
        Dim mnu As MenuItem

        For Each mnu In mnuColl

            ' A failure to clear one item is ignored so the walk still reaches its submenus.
            Try
                mnu.Checked = False
            Catch

            End Try

            UncheckSubMenus(mnu)
        Next
    End Sub
    Friend Sub UncheckSubMenus(ByRef mnu As MenuItem)
        Dim myMenuItem As New MenuItem

        For Each myMenuItem In mnu.MenuItems

            Try
                myMenuItem.Checked = False
            Catch

            End Try
            If myMenuItem.MenuItems.Count > 0 Then

                UncheckSubMenus(myMenuItem)

            End If
        Next
    End Sub

    Friend Sub UnCheckCheckBoxes(ByRef frm As Form)
        For Each ctr As Control In frm.Controls
            If TypeOf ctr Is Panel Then
                For Each ctr2 As Control In DirectCast(ctr, Panel).Controls
                    If TypeOf ctr2 Is CheckBox Then
                        Dim chk As CheckBox = DirectCast(ctr2, CheckBox)
                        chk.Checked = False
                    End If
                Next
            End If
        Next
    End Sub

    'Is current game on a deuce court (ad court)
    Friend Function SetDeuceCourt() As Boolean


        ' A score of "A" gives n = 40, an odd-point total that puts the server on the ad court.
        With frmTTM

            If .lblPtsT.Text = "A" Or .lblPtsO.Text = "A" Then
                n = 40

            Else
                n = Val(.lblPtsT.Text) + Val(.lblPtsO.Text)
            End If

        End With


        ' Without a tiebreak, totals 0, 30 (15-15 or 30-0), 55 (40-15), 60 (30-30) and 80 (40-40)
        ' select the deuce court, while 15, 45 and 70 do not. In a tiebreak, any even total
        ' selects it. For example, 30-15 gives n = 45, so DeuceCourt is False; one missed point in
        ' the game then flips it to True.
        DeuceCourt = (n = 0 Or n = 30 Or n = 55 Or n = 60 Or (n = 80 And (Not TieBreak)) Or (TieBreak And (n Mod 2 = 0)))

        'Every odd missed point swaps deuce court order
        If MissedUnknownPointsInGame Mod 2 = 1 Then DeuceCourt = Not DeuceCourt

    End Function
    Friend Function ServeFromDeuceCourt() As Boolean
        ' True when the point lies in the lower-left or upper-right quarter of the court. For
        ' example, with CourtWidth 400 and CourtHeight 200, sa(4) - co = 100 and sa(5) = 50 gives
        ' True.
        ServeFromDeuceCourt = (sa(4) - co < CourtWidth / 2 And sa(5) < CourtHeight / 2) Or (sa(4) - co > CourtWidth / 2 And sa(5) > CourtHeight / 2)
    End Function

    Friend Sub SetGraphicsQuality(ByRef e As Graphics)
        ' Only the first comma-separated field of the setting is checked; any value other than
        ' "Off", including an empty one, turns on antialiasing.
        If Split(ReadSetting("Graphics Smoothing", ""), ",")(0) = "Off" Then
            e.SmoothingMode = Drawing2D.SmoothingMode.Default
        Else
            e.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        End If
    End Sub

End Module
