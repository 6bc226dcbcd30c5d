' Keeps running serve and shot statistics for the two sides, T and O, and sizes and scales the
' application's forms. CountServe and CountShot each add one to a match total, a per-player total
' where one exists, and a per-game array entry, or take one away when Undo is set, and then
' refresh the statistics labels on frmTTM. Both read NextAction, the game counts and the per-game
' arrays as they stand when called. SetFormSize picks a client size from the form's name, and
' ScaleForm scales a form, recurses through its controls via ScaleControls and rebuilds the shared
' fonts and font metrics.
Imports System.Math
Imports System.Windows.Forms.Control


Partial Module [Global]

    ''' <summary>
    ''' The first letter of Server picks the side: "T" counts for T, and anything else counts for O.
    ''' Undo walks exactly the same branches with the opposite sign, so an undo call reverses an
    ''' earlier call only if it gets the same arguments and the same NextAction.
    ''' </summary>
    Friend Sub CountServe(Server As String, ServeOutcome As String, Optional Undo As Boolean = False)
        ' Index into the per-game arrays: games won by each side plus the missed games in the set.
        ' For example, at 3-2 with none missed the index is 5, the sixth game.
        Dim GamesTotal As Short = GamesT + GamesO + MissedUnknownGamesInSet
        ' On a first serve, only a serve that lands counts. A fault adds nothing here, so the
        ' percentage below is first serves in divided by first serves in plus second serves.
        If NextAction = "First Serve" Then
            Select Case ServeOutcome
                Case "Ace", "Serve Winner", "In"
                If Mid(Server, 1, 1) = "T" Then
                    If Not Undo Then
                        FirstServesT += 1
                        FirstServesInGameT(GamesTotal) += 1
                    Else
                        FirstServesT -= 1
                        FirstServesInGameT(GamesTotal) -= 1
                    End If
                Else
                    If Not Undo Then
                        FirstServesO += 1
                        FirstServesInGameO(GamesTotal) += 1
                    Else
                        FirstServesO -= 1
                        FirstServesInGameO(GamesTotal) -= 1
                    End If
                End If
            End Select
        Else
            ' Every second serve except a let is counted, whether it lands or not.
            If ServeOutcome <> "Let" Then
                If Mid(Server, 1, 1) = "T" Then
                    If Not Undo Then
                        SecondServesT += 1
                        SecondServesInGameT(GamesTotal) += 1
                    Else
                        SecondServesT -= 1
                        SecondServesInGameT(GamesTotal) -= 1
                    End If
                Else
                    If Not Undo Then
                        SecondServesO += 1
                        SecondServesInGameO(GamesTotal) += 1
                    Else
                        SecondServesO -= 1
                        SecondServesInGameO(GamesTotal) -= 1
                    End If
                End If
            End If
            ' A faulted second serve is a double fault and is also credited to the individual
            ' server. Any T server other than "T1" falls to T2, and any O server other than "O1"
            ' falls to O2.
            Select Case ServeOutcome
                Case "Out", "Out Off-Net", "Netted", "Foot Fault"
                If Mid(Server, 1, 1) = "T" Then
                    If Not Undo Then
                        DoubleFaultsT += 1
                        DoubleFaultsInGameT(GamesTotal) += 1
                        If Server = "T1" Then DoubleFaultsT1 += 1 Else DoubleFaultsT2 += 1
                    Else
                        DoubleFaultsT -= 1
                        DoubleFaultsInGameT(GamesTotal) -= 1
                        If Server = "T1" Then DoubleFaultsT1 -= 1 Else DoubleFaultsT2 -= 1
                    End If
                Else
                    If Not Undo Then
                        DoubleFaultsO += 1
                        DoubleFaultsInGameO(GamesTotal) += 1
                        If Server = "O1" Then DoubleFaultsO1 += 1 Else DoubleFaultsO2 += 1
                    Else
                        DoubleFaultsO -= 1
                        DoubleFaultsInGameO(GamesTotal) -= 1
                        If Server = "O1" Then DoubleFaultsO1 -= 1 Else DoubleFaultsO2 -= 1
                    End If
                End If
            End Select
        End If

        ' Aces and serve winners are counted whichever serve it was. Serve winners go into the
        ' same winners totals that CountShot uses.
        Select Case ServeOutcome
            Case "Ace"
            If Mid(Server, 1, 1) = "T" Then
                If Not Undo Then
                    AcesT += 1
                    AcesInGameT(GamesTotal) += 1
                    If Server = "T1" Then AcesT1 += 1 Else AcesT2 += 1
                Else
                    AcesT -= 1
                    AcesInGameT(GamesTotal) -= 1
                    If Server = "T1" Then AcesT1 -= 1 Else AcesT2 -= 1
                End If
            Else
                If Not Undo Then
                    AcesO += 1
                    AcesInGameO(GamesTotal) += 1
                    If Server = "O1" Then AcesO1 += 1 Else AcesO2 += 1
                Else
                    AcesO -= 1
                    AcesInGameO(GamesTotal) -= 1
                    If Server = "O1" Then AcesO1 -= 1 Else AcesO2 -= 1
                End If
            End If
            Case "Serve Winner"
            If Mid(Server, 1, 1) = "T" Then
                If Not Undo Then
                    WinnersT += 1
                    WinnersInGameT(GamesTotal) += 1
                Else
                    WinnersT -= 1
                    WinnersInGameT(GamesTotal) -= 1
                End If
            Else
                If Not Undo Then
                    WinnersO += 1
                    WinnersInGameO(GamesTotal) += 1
                Else
                    WinnersO -= 1
                    WinnersInGameO(GamesTotal) -= 1
                End If
            End If
        End Select
        With frmTTM
            ' With no serves recorded, the label is blanked so there is no division by zero. For
            ' example, 12 first serves in and 8 second serves give 12/20, shown as "60%".
            If FirstServesT + SecondServesT = 0 Then
                .lblFirstServePctT.Text = ""
            Else
                .lblFirstServePctT.Text = Format(FirstServesT / (FirstServesT + SecondServesT), "##0%")
            End If
            If FirstServesO + SecondServesO = 0 Then
                .lblFirstServePctO.Text = ""
            Else
                .lblFirstServePctO.Text = Format(FirstServesO / (FirstServesO + SecondServesO), "##0%")
            End If
            ' Str puts a leading space before a non-negative number, and Trim removes it.
            .lblAcesT.Text = Str(AcesT).Trim
            .lblAcesO.Text = Str(AcesO).Trim
            .lblDoubleFaultsT.Text = Str(DoubleFaultsT).Trim
            .lblDoubleFaultsO.Text = Str(DoubleFaultsO).Trim
            .lblUnforcedErrorsT.Text = Str(UnforcedErrorsT).Trim
            .lblUnforcedErrorsO.Text = Str(UnforcedErrorsO).Trim
            .lblWinnersT.Text = Str(WinnersT).Trim
            .lblWinnersO.Text = Str(WinnersO).Trim
        End With
    End Sub

    ''' <summary>
    ''' Only the first letter of Player decides the side. Listed error outcomes count as unforced
    ''' errors for the hitter, and listed winning outcomes count as winners. "In", "Volleyed" and
    ''' any unlisted outcome change nothing but still refresh the labels.
    ''' </summary>
    Friend Sub CountShot(Player As String, ShotOutcome As String, Optional Undo As Boolean = False)
        Player = Mid(Player, 1, 1)
        Dim GamesTotal As Short = GamesT + GamesO + MissedUnknownGamesInSet
        Select Case ShotOutcome
            Case "Out", "Netted", "Out Passing Shot", "Netted Passing Shot", "Put-Away", "Out Pressing", "Netted Pressing", "Out Off-Net"
            If Player = "T" Then
                If Not Undo Then
                    UnforcedErrorsT += 1
                    UnforcedErrorsInGameT(GamesTotal) += 1
                Else
                    UnforcedErrorsT -= 1
                    UnforcedErrorsInGameT(GamesTotal) -= 1
                End If
            Else
                If Not Undo Then
                    UnforcedErrorsO += 1
                    UnforcedErrorsInGameO(GamesTotal) += 1
                Else
                    UnforcedErrorsO -= 1
                    UnforcedErrorsInGameO(GamesTotal) -= 1
                End If
            End If
            Case "Winner", "Passing Shot", "Forcing Error", "Forcing Volley Error", "Net-Cord", "Net Cord"
            If Player = "T" Then
                If Not Undo Then
                    WinnersT += 1
                    WinnersInGameT(GamesTotal) += 1
                Else
                    WinnersT -= 1
                    WinnersInGameT(GamesTotal) -= 1
                End If
            Else
                If Not Undo Then
                    WinnersO += 1
                    WinnersInGameO(GamesTotal) += 1
                Else
                    WinnersO -= 1
                    WinnersInGameO(GamesTotal) -= 1
                End If
            End If
            Case "In", "Volleyed"
        End Select
        ' Shots never change serve counts, so the first-serve percentage labels are left as
        ' CountServe last set them.
        With frmTTM
            .lblAcesT.Text = Str(AcesT).Trim
            .lblAcesO.Text = Str(AcesO).Trim
            .lblDoubleFaultsT.Text = Str(DoubleFaultsT).Trim
            .lblDoubleFaultsO.Text = Str(DoubleFaultsO).Trim
            .lblUnforcedErrorsT.Text = Str(UnforcedErrorsT).Trim
            .lblUnforcedErrorsO.Text = Str(UnforcedErrorsO).Trim
            .lblWinnersT.Text = Str(WinnersT).Trim
            .lblWinnersO.Text = Str(WinnersO).Trim
        End With
    End Sub

    ''' <summary>
    ''' Sets the title, hides far-right controls, sets a client size chosen by form name, and then
    ''' applies the window state.
    ''' </summary>
    Friend Sub SetFormSize(frm As Form, Optional Maximize As Boolean = False)
        frm.Text = AppName
        For Each Ctl As Control In frm.Controls
            ' Controls placed beyond the court width plus two margins of co are moved to Left
            ' -1000, outside the visible area.
            If Ctl.Left > CourtWidth + co + co Then Ctl.Left = -1000
        Next
        ' UserClicked stays False through the resizing and window-state change, including any
        ' events those raise synchronously. It returns to True only at the end.
        UserClicked = False
        Select Case frm.Name
            Case "frmNewMatch", "frmTT"
            ' These forms lose one menu height from the court height, and the next group loses
            ' two.
            frm.ClientSize = New Size(CourtWidth, CourtHeight - SystemInformation.MenuHeight)
            Case "frmSettings", "frmColours", "frmHelp", "frmTracking"
            frm.ClientSize = New Size(CourtWidth, CourtHeight - SystemInformation.MenuHeight - SystemInformation.MenuHeight)
            Case "frmStats", "frmChart"
            frm.ClientSize = New Size(CourtWidth, CourtHeight)
            Case "frmReportText"
            ' An empty report text gets a small 240 by 100 window. Otherwise the court's
            ' dimensions are swapped and enlarged 1.8 times, so a court 300 wide and 400 high
            ' gives 720 by 540.
            If CType(frm, frmReportText).TextFormData = "" Then
                frm.ClientSize = New Size(240, 100)
            Else
                frm.ClientSize = New Size(CourtHeight * 1.8, CourtWidth * 1.8)
            End If
            ' These forms keep whatever size they already have.
            Case "frmReportScore", "frmShotKey", "frmReport"
            Case "frmShotAnalyse", "frmReplay"
            frm.ClientSize = New Size(CourtWidth + 2 * co, CourtHeight)
            Case "frmGraphical"
            ' In portrait the form matches the shot-analysis size. Otherwise the court's width and
            ' height are swapped.
            If Portrait Then
                frm.ClientSize = New Size(CourtWidth + 2 * co, CourtHeight)
            Else
                frm.ClientSize = New Size(1, 1)
                frm.ClientSize = New Size(CourtHeight, CourtWidth)
            End If
            Case Else
            ' Any form not named above gets 240 by 320.
            frm.ClientSize = New Size(240, 320)
        End Select
        If Maximize Then frm.WindowState = FormWindowState.Maximized Else frm.WindowState = FormWindowState.Normal
        ' SavedWindowState records the state just applied, so it matches Maximize.
        SavedWindowState = frm.WindowState
        UserClicked = True
    End Sub

    ''' <summary>
    ''' frm.Scale resizes and moves the controls, and ScaleControls then enlarges their fonts one by
    ''' one. UserClicked is False for the whole process.
    ''' </summary>
    Friend Sub ScaleForm(frm As Form, Scale As Single, Optional FontScale As Single = 0)
        UserClicked = False
        frm.Scale(New SizeF(Scale, Scale))
        ScaleControls(frm, Scale)
        ' A FontScale of zero, the default, makes fonts follow Scale. For example, Scale 1.5 gives
        ' 12.375-point Tahoma, FontRHeight 21 and FontBWidth 15.
        If FontScale = 0 Then FontScale = Scale
        StringFont = New Font("Tahoma", 8.25F * FontScale, FontStyle.Regular)
        StringFontBold = New Font("Tahoma", 8.25F * FontScale, FontStyle.Bold)
        TextBoxFont = New Font("Tahoma", 8.25F * FontScale, FontStyle.Regular)
        TextBoxFontBold = New Font("Tahoma", 8.25F * FontScale, FontStyle.Bold)
        TextBoxFont9 = New Font("Tahoma", 9 * FontScale, FontStyle.Regular)
        TextBoxFontBold9 = New Font("Tahoma", 9 * FontScale, FontStyle.Bold)
        FontRHeight = 14 * FontScale
        FontRWidth = 9 * FontScale
        FontBHeight = 17 * FontScale
        FontBWidth = 10 * FontScale
        UserClicked = True
    End Sub

    Friend Sub ScaleControls(frm As Control, Scale As Single)
        For Each Ctl As Control In frm.Controls
            ' Containers get no new font themselves; recursion scales their children instead.
            ' TabPage derives from Panel, so controls inside tabs are reached as well.
            If TypeOf Ctl Is Panel Or TypeOf Ctl Is TabControl Then
                ScaleControls(Ctl, Scale)
            ElseIf TypeOf (Ctl) Is TextBox Then
                Ctl.Font = New Font(Ctl.Font.Name, Ctl.Font.Size * Scale, Ctl.Font.Style)
                ' For text boxes tagged "cmb", the scroll-bar part is kept at its fixed width
                ' while the rest scales. For example, width 100, Scale 2 and ScrollBarWidth 17
                ' give (50+17)*2-17 = 117.
                If Ctl.Tag = "cmb" Then Ctl.Width = (Ctl.Width / Scale + ScrollBarWidth) * Scale - ScrollBarWidth
            ElseIf TypeOf (Ctl) Is Windows.Forms.PictureBox Then
                ' Picture boxes, including the one named "Ball", are left unchanged.
                If Ctl.Name = "Ball" Then
                Else

                End If
            ElseIf TypeOf (Ctl) Is Button Then
                Ctl.Font = New Font(Ctl.Font.Name, Ctl.Font.Size * Scale, Ctl.Font.Style)
            Else
                ' For every other control a font change is attempted, and any exception is ignored
                ' so the loop goes on to the next control.
                Try

                    Ctl.Font = New Font(Ctl.Font.Name, Ctl.Font.Size * Scale, Ctl.Font.Style)
                Catch
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Both dimensions are multiplied by cs and cf. For example, a width of 20 with a product of
    ''' 1.5 becomes 30, and the fractional result is rounded when assigned.
    ''' </summary>
    Friend Sub ScaleImage(ByRef Img As PictureBox, ImgWidth As Short, ImgHeight As Short)
        Img.Width = ImgWidth * cs * cf
        Img.Height = ImgHeight * cs * cf
    End Sub

End Module
