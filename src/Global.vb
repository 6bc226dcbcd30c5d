' Holds the application-wide match state, display settings and helper routines that the forms
' share, as module-level fields that any code in the project can read and write. The scoring
' routines work on these fields directly: ChangeServer flips the serving side and partner flags,
' then calls PositionServeMarker to move the ball image on frmTTM. CheckForTieBreak reads the game
' and set counts and the format strings, and sets TieBreak and PointsPerTieBreak. CheckOKtoRun and
' CheckMatchCount read and update stored settings and set PointLimit and TimeLimit.
' EncodeKeyChars, DecodeKeyChars and ValidText keep text compatible with settings that are read
' back by splitting on commas. Several routines reuse the shared n and sa fields as scratch space,
' so neither keeps its value across a call.
Imports System.Runtime.InteropServices

Imports System.IO
Partial Module [Global]

    ''' <summary>
    ''' CheckOKtoRun compares the licence key with this value and KeyF by exact string equality, so
    ''' the trailing space in KeyF is part of the match.
    ''' </summary>
    Friend Const KeyE = "1234567890"
    Friend Const KeyF = "6876567683 "

    ''' <summary>
    ''' Used by CheckMatchCount: a message reporting that the limit is exceeded appears once the
    ''' stored Key Changes text is at least this many characters long.
    ''' </summary>
    Friend Const ActivationMatchCount As Short = 5

    Friend Const WebAddress = "www.courtstats.example"
    Friend Const WebAddressOrder = "www.courtstats.example"
    Friend Const eMail = "support@courtstats.example"
    Friend Const Copyright = "© Northgate Labs, 2025"
    Friend Const Distributor = "... building a better player"
    Friend Const SplashLogo = "splash.jpg"

    Friend PointsT As Short
    Friend PointsO As Short
    Friend PointsPlayedOnServeT As Short
    Friend PointsPlayedOnServeO As Short
    Friend PointsWonOnFirstServeT As Short
    Friend PointsWonOnSecondServeT As Short
    Friend PointsWonOnFirstServeO As Short
    Friend PointsWonOnSecondServeO As Short

    Friend GamesT As Short
    Friend GamesO As Short
    Friend GamesWonThisSetT As Short
    Friend GamesWonThisSetO As Short
    Friend SetsT As Short
    Friend SetsO As Short
    Friend ReasonEnded As String

    Friend FirstServesT As Short
    Friend FirstServesO As Short
    Friend SecondServesT As Short
    Friend SecondServesO As Short
    Friend PlayerT1 As String
    Friend PlayerT2 As String
    Friend PlayerO1 As String
    Friend PlayerO2 As String
    Friend DoublesSeperatorT As String
    Friend DoublesSeperatorO As String
    Friend Tournament As String
    Friend OtherInfo As String
    Friend GamesPerSet As Short
    Friend TieBreakAtGames As Short
    Friend SetsPerMatch As Short
    Friend OtherSetFormat As String
    Friend LastSetFormat As String
    Friend PointsPerTieBreak As Short
    Friend SuddenDeathDeuce As Boolean
    Friend VersionNumber As String
    Friend KVal As String
    Friend OwnerVal As String
    Friend PointLimit As Short
    Friend TimeLimit As Short
    Friend DemoMatch As Boolean
    Friend AppFolder As String
    Friend AppDataFolder As String

    ''' <summary>
    ''' Shared scratch values. LoadSettingCombo uses n as its loop counter, and several routines
    ''' overwrite sa with the fields of a split setting, so a caller must not rely on either one
    ''' across these calls.
    ''' </summary>
    Friend n As Short
    Friend s As String
    Friend sa() As String

    Friend InitialScore As String
    Friend TServing As Boolean
    Friend TNearEnd As Boolean
    Friend DeuceCourt As Boolean
    Friend PlayerEndsFixed As Boolean
    Friend TNextServer As Boolean
    Friend TieBreak As Boolean

    Friend CourtColour As System.Drawing.Color
    Friend LineColour As System.Drawing.Color
    Friend MatchStartTime As Date
    Friend MatchDuration As TimeSpan
    Friend SetStartTime As Date
    Friend FormColourName As String
    Friend CurrentLocation As Point
    Friend OldCourtSurface As String

    'Demo mode stuff
    Friend AutoTapDelay As Short

    'State control stuff
    Friend NextAction As String

    ''' <summary>
    ''' Starts at zero and is not changed by any routine in this module.
    ''' </summary>
    Friend PointNumber As Short = 0
    Friend ClickLocation As Point
    Friend StrikeLocation As Point
    Friend ClickOutcome As String

    Friend PlayerTServeOffset As Short
    Friend PlayerOServeOffset As Short

    Friend fw As StreamWriter
    Friend fr As StreamReader
    Friend sw As StreamWriter
    Friend sr As StreamReader

    Friend FolderName As String
    Friend Profile As String
    Friend MatchFileName As String
    Friend SettingsFileName As String
    Friend SettingsDefaultFileName As String
    Friend SettingsBackupFileName As String
    Friend PlayerProfileFileName As String
    Friend Locale As String
    Friend CommandLineArgs As String()
    Friend Doubles As Boolean
    Friend T1Serving As Boolean
    Friend O1Serving As Boolean
    Friend T1OnRight As Boolean
    Friend O1OnRight As Boolean

    Friend ReportLayoutForm As Boolean

    Friend SavedFormColour As Color
    Friend SavedLabelColour As Color
    Friend SavedLineColour As Color
    Friend MatchDate As String
    Friend TrackingOwner As String
    Friend MatchFileAppVersion As String
    Friend Commentary As String
    Friend CommentaryLines As Short
    ''' <summary>
    ''' Matches the upper bound of the per-game arrays below. Each of those arrays is declared with
    ''' upper bound 150, so it holds 151 entries, indexed 0 to 150.
    ''' </summary>
    Const MaxNumberOfGames As Short = 150

    Friend MatchPointsT As Short
    Friend MatchPointsO As Short
    Friend AcesT As Short
    Friend AcesO As Short
    Friend AcesT1 As Short
    Friend AcesO1 As Short
    Friend AcesT2 As Short
    Friend AcesO2 As Short
    Friend DoubleFaultsT As Short
    Friend DoubleFaultsO As Short
    Friend DoubleFaultsT1 As Short
    Friend DoubleFaultsO1 As Short
    Friend DoubleFaultsT2 As Short
    Friend DoubleFaultsO2 As Short
    Friend UnforcedErrorsT As Short
    Friend UnforcedErrorsO As Short
    Friend WinnersT As Short
    Friend WinnersO As Short

    Friend MissedUnknownPointsInGame As Short
    Friend MissedUnknownGamesInSet As Short

    Friend FontRHeight As Short
    Friend FontRWidth As Short
    Friend FontBHeight As Short
    Friend FontBWidth As Short

    Friend netpoleleft As Short
    Friend tramlineleft As Short
    Friend sidelineleft As Short
    Friend centreline As Short
    Friend sidelineright As Short
    Friend tramlineright As Short
    Friend netpoleright As Short
    Friend baselinefar As Short
    Friend servelinefar As Short
    Friend netline As Short
    Friend servelinenear As Short
    Friend baselinenear As Short
    Friend BallHalf As Short
    Friend netarea As Short
    Friend LineWidthHalf As Integer
    Friend SavedWindowSize As String
    Friend SquareScreen As Boolean

    Friend DecimalSeparator As String
    Friend TimeSeparator As String

    ''' <summary>
    ''' Declares the Win32 GDI BitBlt call, which copies a rectangle of pixels from one device
    ''' context to another.
    ''' </summary>
    Friend Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Long
    Friend memoryImage As Bitmap

    '------Colours-----
    Friend DefaultColor As Color = System.Drawing.Color.MediumSlateBlue
    Friend DefaultBannerTextColor As Color = System.Drawing.Color.RosyBrown
    Friend UserClicked As Boolean = True

    Friend imageAttr As New System.Drawing.Imaging.ImageAttributes
    Friend rect As New System.Drawing.Rectangle(0, 0, 100, 100)

    Friend CourtWidth As Short = 240
    Friend CourtHeight As Short = 320
    Friend WaitOver As Boolean = False
    Friend FormDepth As Short = 0
    ''' <summary>
    ''' These arrays have upper bound 6, so each holds seven entries, indexed 0 to 6.
    ''' </summary>
    Friend FromForm(6) As Form
    Friend FromFormName(6) As String
    Friend Portrait As Boolean = True
    Friend BallSize As Short = 5
    Friend BlobSize As Short = 3

    Friend StringFont As New System.Drawing.Font("Tahoma", 8.25, System.Drawing.FontStyle.Regular)
    Friend StringFontBold As New System.Drawing.Font("Tahoma", 8.25, System.Drawing.FontStyle.Bold)
    Friend TextBoxFont As New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Friend TextBoxFontBold As New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Friend TextBoxFont9 As New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
    Friend TextBoxFontBold9 As New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)

    'Match Summary Data
    Friend DeucesInGame(150) As Short

    Friend GamePointsInGameT(150) As Short
    Friend GamePointsInGameO(150) As Short

    Friend FirstServesInGameT(150) As Short
    Friend FirstServesInGameO(150) As Short
    Friend SecondServesInGameT(150) As Short
    Friend SecondServesInGameO(150) As Short

    Friend AcesInGameT(150) As Short
    Friend AcesInGameO(150) As Short
    Friend DoubleFaultsInGameT(150) As Short
    Friend DoubleFaultsInGameO(150) As Short
    Friend UnforcedErrorsInGameT(150) As Short
    Friend UnforcedErrorsInGameO(150) As Short
    Friend WinnersInGameT(150) As Short
    Friend WinnersInGameO(150) As Short

    ''' <summary>
    ''' Upper bound 5 gives six entries, indexed 0 to 5.
    ''' </summary>
    Friend SetPointsInSetT(5) As Short
    Friend SetPointsInSetO(5) As Short

    'String replacements for character you cant have in file storage
    '=hyperlink char (which causes frmQuickHelp.cpl file locked problem
    Friend NewLineRep As String = "<NL>"
    ''' <summary>
    ''' EncodeKeyChars writes these tokens, DecodeKeyChars reads them back, and the Multi-Line
    ''' Setting check in ValidText rejects text that already contains them. Text stored under one
    ''' token will not decode if the token is changed.
    ''' </summary>
    Friend CommaRep As String = "<CM>"
    Friend BarRep As String = "<HL>"
    Friend SemiColanRep As String = "<SC>"

    ''' <summary>
    ''' In the shown code, cs scales BallSize in both ball-size routines, and cf is applied only by
    ''' GetBallSize.
    ''' </summary>
    Friend cs As Single = 1  'Size
    Friend co As Single = 0   'Offset
    Friend cw As Single = 1  'Width
    Friend ch As Single = 1  'Height
    Friend cf As Single = 1  'font

    Friend ScrollBarWidth As Short = 18

    Friend DetectOrientationChange As Boolean = False

    Friend kTimedSetGameLimit As Integer = 999

    Friend SplashShown As Boolean = True

    Private LastResourceName As String = ""
    Private LastResourceValue As String = ""

    ''' <summary>
    ''' Fills a combo box with the stored values for RecType, sorted. The loop stops one short of
    ''' the upper bound, so the field after the last comma is not added. For example, "B,A,C,"
    ''' splits into B, A, C and an empty field; only B, A and C are added, and they appear as A, B,
    ''' C.
    ''' </summary>
    Sub LoadSettingCombo(ByVal Combo As ComboBox, ByVal RecType As String)

        Dim SettingList As New ArrayList

        Dim Pair As String() = Split(ReadSetting(RecType, ""), ",")
        For n = 0 To Pair.GetUpperBound(0) - 1
            SettingList.Add(Pair(n))
        Next n
        ' ArrayList.Sort uses the default comparer, so the items are ordered as strings, not as
        ' numbers.
        SettingList.Sort()
        Combo.Items.Clear()
        For n = 0 To SettingList.Count - 1
            Combo.Items.Add(SettingList(n))
        Next n
    End Sub

    ''' <summary>
    ''' Places the ball image next to the name box of the serving side. In singles it always sits to
    ''' the left of the box. In doubles it sits left of the box when player 1 of that side serves
    ''' and right of it for player 2. Example: with a box at Left 100, Width 80, Top 20, Height 24
    ''' and a 10-pixel ball, left gives x = 85, right gives x = 100 + 80 + 5 = 185, and y = 20 + (24
    ''' − 10) / 2 = 27 in both cases.
    ''' </summary>
    Sub PositionServeMarker()
        'If on serve position thr ball correctly

        With frmTTM
            If Doubles = False Then
                If TServing = True Then
                    .Ball.Location = New Point(.txtPlayerT.Left - (.Ball.Width * 1.5), .txtPlayerT.Top + ((.txtPlayerT.Height - .Ball.Height) / 2))
                Else
                    .Ball.Location = New Point(.txtPlayerO.Left - (.Ball.Width * 1.5), .txtPlayerO.Top + ((.txtPlayerO.Height - .Ball.Height) / 2))
                End If
            Else
                If TServing = True Then
                    If T1Serving = True Then
                        'Left
                        .Ball.Location = New Point(.txtPlayerT.Left - (.Ball.Width * 1.5), .txtPlayerT.Top + ((.txtPlayerT.Height - .Ball.Height) / 2))
                    Else
                        'Right
                        .Ball.Location = New Point(.txtPlayerT.Left + (.txtPlayerT.Width) + (.Ball.Width * 0.5), .txtPlayerT.Top + ((.txtPlayerT.Height - .Ball.Height) / 2))
                    End If
                Else
                    If O1Serving = True Then
                        'Left
                        .Ball.Location = New Point(.txtPlayerO.Left - (.Ball.Width * 1.5), .txtPlayerO.Top + ((.txtPlayerO.Height - .Ball.Height) / 2))
                    Else
                        'Right
                        .Ball.Location = New Point(.txtPlayerO.Left + (.txtPlayerO.Width) + (.Ball.Width * 0.5), .txtPlayerO.Top + ((.txtPlayerO.Height - .Ball.Height) / 2))
                    End If
                End If

            End If

        End With
    End Sub

    ''' <summary>
    ''' Hands the serve to the other side and updates the radio buttons to match, clearing all four
    ''' first so that only one ends up checked. In doubles the side that takes the serve also
    ''' switches its own partner flag, so serving partners alternate on each turn.
    ''' </summary>
    Sub ChangeServer(Optional ByVal Undo As Boolean = False)

        Dim Changed As Boolean = False

        With frmTTM

            .radServingT.Checked = False
            .radServingT2.Checked = False
            .radServingO.Checked = False
            .radServingO2.Checked = False

            ' This pre-flip makes Undo restore the previous state. Example: from TServing=True,
            ' T1=X, O1=Y, a normal call gives TServing=False, T1=X, O1=not Y. Undo then flips both
            ' flags to T1=not X, O1=Y, and the toggle below sets T1 back to X, which returns
            ' exactly the starting state.
            If Undo = True And Doubles = True Then
                T1Serving = Not (T1Serving)
                O1Serving = Not (O1Serving)
            End If

            If Doubles = False Then
                If TServing = False Then
                    TServing = True
                    .radServingT.Checked = True
                Else
                    TServing = False
                    .radServingO.Checked = True
                End If
            Else
                If TServing = False Then
                    TServing = True
                    If T1Serving = True Then
                        T1Serving = False
                        .radServingT2.Checked = True
                    Else
                        T1Serving = True
                        .radServingT.Checked = True
                    End If
                Else
                    TServing = False
                    If O1Serving = True Then
                        O1Serving = False
                        .radServingO2.Checked = True
                    Else
                        O1Serving = True
                        .radServingO.Checked = True
                    End If
                End If

            End If

            ' Must follow the flag changes because the marker position is read from TServing,
            ' T1Serving and O1Serving.
            PositionServeMarker()

        End With

    End Sub
    ''' <summary>
    ''' Decides the tie-break for a match with no custom set format. In a deciding set whose
    ''' LastSetFormat contains "Long Set", TieBreak stays False. Otherwise there is a tie-break when
    ''' the games are level at TieBreakAtGames, or when both sides have GamesPerSet games. Example:
    ''' with GamesPerSet 6 and TieBreakAtGames 6, a 6-6 score reaches the final branch and gives
    ''' True, while 5-5 gives False.
    ''' </summary>
    Public Sub CheckForTieBreakOldStyleMatchFormat()

        'CHECK FOR TIE-BREAK
        If ((SetsT + SetsO) = (SetsPerMatch - 1)) And (InStr(LastSetFormat, "Long Set") <> 0) And (TieBreak = False) Then
            TieBreak = False
        ElseIf (GamesWonThisSetT <> GamesPerSet) Or (GamesWonThisSetO <> GamesPerSet) Then
            If ((GamesWonThisSetT = GamesWonThisSetO) And (GamesWonThisSetT = [Global].TieBreakAtGames)) Then
                TieBreak = True
            Else
                TieBreak = False
            End If
        Else
            TieBreak = True
        End If
    End Sub

    ''' <summary>
    ''' Sets TieBreak and PointsPerTieBreak for the current game score from the "-"-separated
    ''' OtherSetFormat, with LastSetFormat overriding it in the deciding set. CInt throws if the
    ''' field it reads is not numeric.
    ''' </summary>
    Public Sub CheckForTieBreak()

        If OtherSetFormat = "" Then
            CheckForTieBreakOldStyleMatchFormat()
            Exit Sub

        End If

        ' A tie-break can only start when the games are level, so an uneven score always ends with
        ' False and leaves PointsPerTieBreak unchanged.
        If GamesWonThisSetT <> GamesWonThisSetO Then
            'Special Long Set - 2 Game Margin Case
            TieBreak = False
        Else
            ' Defaults to seven points. Only four-field formats and the last-set rules below
            ' change this.
            PointsPerTieBreak = 7
            TieBreak = False
            Dim FormatDetails() As String = Split(OtherSetFormat, "-")
            ' Two fields, such as "6-0", never give a tie-break. Three fields give one when the
            ' level game count equals the first field. Four fields take the points from the first
            ' field and the game count from the third; for example, "10-0-6-6" gives a 10-point
            ' tie-break at 6-6.
            If FormatDetails.GetUpperBound(0) = 1 Then
                '?-0, So no Tie-break
                TieBreak = False
            ElseIf FormatDetails.GetUpperBound(0) = 2 Then
                'Long Set with tiebreak - where ? is lowest number of games to win set
                If GamesWonThisSetT = CInt(FormatDetails(0)) Then
                    TieBreak = True
                End If
            ElseIf FormatDetails.GetUpperBound(0) = 3 Then
                'Single set per match with tiebreak and points per tie break ?-0-7-? (The 3rd number is number of points in the tiebreak)
                PointsPerTieBreak = CInt(FormatDetails(0))
                If GamesWonThisSetT = CInt(FormatDetails(2)) Then
                    TieBreak = True
                End If
            End If
            ' This is the deciding set: the sets are level and only one remains. For example, with
            ' SetsPerMatch 3, sets 1-1 qualifies because 2 = 3 − 1.
            If SetsT = SetsO And SetsT + SetsO = SetsPerMatch - 1 Then
                'Last set of match -TieBreak = '?-Long Set', '7-Only', '10-Only', '?-0', '?-0-?-?', '10-Champions' ????
                If InStr(LastSetFormat, "Long Set") Then
                    TieBreak = False
                End If
                If InStr(LastSetFormat, "Only") Then
                    TieBreak = True
                    If InStr(LastSetFormat, "10") Then
                        PointsPerTieBreak = 10
                    End If
                End If
                If InStr(LastSetFormat, "Champions") <> 0 Or InStr(LastSetFormat, "Match") <> 0 Then
                    PointsPerTieBreak = 10
                End If
                'Special case for last set of match in custom scoring system
                FormatDetails = Split(LastSetFormat, "-")
                If FormatDetails.GetUpperBound(0) = 1 Then '?-0, So no Tie-break
                    TieBreak = False
                ElseIf FormatDetails.GetUpperBound(0) = 2 Then
                ElseIf FormatDetails.GetUpperBound(0) = 3 Then
                    PointsPerTieBreak = CInt(FormatDetails(0))
                    If GamesWonThisSetT = CInt(FormatDetails(2)) Then
                        TieBreak = True
                    Else
                        TieBreak = False
                    End If
                End If
            End If
        End If



    End Sub
    ''' <summary>
    ''' Increments the stored match count and appends one character to the Key Changes setting. Its
    ''' length, plus one, is the match number shown. Example: a stored value of three characters
    ''' becomes four, the message shows match 4, and 5 − 3 = 2 matches remain.
    ''' </summary>
    Sub CheckMatchCount()

        'Update and validate matchcount setting
        sa = Split(ReadSetting("Match Count", ""), ",")
        ' Val of an empty or non-numeric first field gives 0, so a missing count starts at 1. Str
        ' adds a leading space for positive numbers.
        UpdateSetting("Match Count", Str(Val(sa(0)) + 1), "", False)

        'Update and validate keychanges setting
        sa = Split(ReadSetting("Key Changes", ""), ",")
        UpdateSetting("Key Changes", sa(0) & " ", "", False)
        ' Only the length of the text counts here. CheckOKtoRun writes the same setting as a
        ' number string, and that string's digits then add to the length.
        Dim KC As Short = sa(0).Length + 1
        If KC > ActivationMatchCount Then
            MsgBox("PreActivation match limit exceeded - please contact support@courtstats.example to fully activate your software.", MsgBoxStyle.Critical)
        Else
            MsgBox("Match " & Str(KC) & " - you have " & Str(ActivationMatchCount - sa(0).Length) & " remaining before activation, please contact support@courtstats.example", MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' Sets PointLimit and TimeLimit from the licence key and registered name. A matching key
    ''' leaves both at 0. The two evaluation keys give their own limits, and every refusing path
    ''' sets both to 1 and exits. The evaluation keys are checked before the name, so they apply
    ''' even to a blank name. RegName must not be Nothing, because .Length is read from it.
    ''' </summary>
    Sub CheckOKtoRun(ByVal pKVal As String, ByVal RegName As String, ByVal VerNo As String, Optional ByVal ShowMsgBox As Boolean = True)

        PointLimit = 0
        TimeLimit = 0
        Try
            ' GetSetting reads a per-user registry value. Any error while reading it is ignored
            ' and the remaining checks still run.
            If GetSetting("PTT", "Program Settings", "Valid", "") = "N" Then
                If ShowMsgBox = True Then
                    MsgBox("Invalid Version.  Program will terminate.", MsgBoxStyle.Critical)
                End If
                PointLimit = 1
                TimeLimit = 1
                Exit Sub
            End If
        Catch
        End Try
        If (pKVal = KeyE Or pKVal = KeyF) Then
            Arrow(Nothing)
            If pKVal = KeyE Then
                PointLimit = 20
                TimeLimit = 30
            ElseIf pKVal = KeyF Then
                PointLimit = 0
                TimeLimit = 7
            End If
            If ShowMsgBox = True Then
                If PointLimit <> 0 Then
                    MsgBox(GetResString("Evaluation Version - only") & " " & Trim(Str(PointLimit)) & " " & GetResString("points per match can be recorded and analysed.") & vbCrLf & vbCrLf & GetResString("To convert your copy to the full version please buy") & " " & AppName & " " & GetResString("at") & " www.courtstats.example", MsgBoxStyle.Information)
                Else
                    MsgBox("Evaluation Version - valid for " & Trim(Str(TimeLimit)) & " days." & vbCrLf & vbCrLf & "To convert your copy to the full version please buy " & AppName & " at www.courtstats.example", MsgBoxStyle.Information)
                End If
            End If

        ElseIf InStr(RegName, "aSxPDA") <> 0 Or RegName = "freeserials.com" Then
            UpdateSetting("Registered Name", RegName, "", False)
            UpdateSetting("Key", KeyE, "", False)
            UpdateSetting("Key Changes", "40", "", False) 'Any no. of changes so likely to pass will number check
            Try
                SaveSetting("PTT", "Program Settings", "Valid", "N")
                File.Delete(SettingsDefaultFileName)
                File.Delete(SettingsBackupFileName)
            Catch
            End Try
            If ShowMsgBox = True Then
                MsgBox("Invalid Registered Name.  Program will terminate.", MsgBoxStyle.Critical)
            End If
            PointLimit = 1
            TimeLimit = 1
            Exit Sub


        ElseIf RegName.Length = 0 Or RegName.Trim.Length = 0 Then
            If ShowMsgBox = True Then
                MsgBox(GetResString("A Registered name must be entered.  Program will terminate."), MsgBoxStyle.Critical)
            End If
            PointLimit = 1
            TimeLimit = 1
            Exit Sub

        ElseIf pKVal <> KeyGen.GetKVal(RegName, True, False) & KeyGen.GetKVal("PTTVer4.3", True, True) Then
            Arrow(Nothing)
            If ShowMsgBox = True Then
                MsgBox(GetResString("Invalid Licence Key") & " (" & pKVal & ")" & " " & GetResString("for this Version") & " (PC " & VerNo & ")" & " " & GetResString("or this Registered Name") & " (" & RegName & ").  " & vbCrLf & vbCrLf & "Ensure that the Registered Name exactly matches the name you specified when ordering " & AppName & ". Check it is in the correct case and that there are no leading or trailling spaces." & vbCrLf & "For help, contact support@courtstats.example", MsgBoxStyle.Critical)
            End If
            ' Each failed key adds 1 to the numeric value of Key Changes. Val treats a non-numeric
            ' value as 0.
            sa = Split(ReadSetting("Key Changes", ""), ",")
            UpdateSetting("Key Changes", Trim(Str(Val(sa(0)) + 1)), "", False)
            PointLimit = 1
            TimeLimit = 1

        End If
    End Sub

    ''' <summary>
    ''' Reverses EncodeKeyChars by turning each token back into its character. For example,
    ''' "a&lt;CM&gt;b&lt;NL&gt;c" becomes "a,b", a CR LF pair, then "c". The four tokens do not
    ''' overlap, so the order of the replacements does not change the result.
    ''' </summary>
    Friend Function DecodeKeyChars(ByVal Chars As String) As String
        Chars = Chars.Replace(NewLineRep, vbCrLf)
        Chars = Chars.Replace(CommaRep, ",")
        Chars = Chars.Replace(SemiColanRep, ";")
        Chars = Chars.Replace(BarRep, "¬")
        Return Chars
    End Function

    ''' <summary>
    ''' This is the inverse of DecodeKeyChars. Text already holding a token such as &lt;CM&gt; would
    ''' not round-trip, which the Multi-Line Setting check refuses. Every line break, a CR LF pair
    ''' or a lone CR or LF (a Mono text box gives LF alone), is encoded as &lt;NL&gt;, which
    ''' DecodeKeyChars turns back into CR LF.
    ''' </summary>
    Friend Function EncodeKeyChars(ByVal Chars As String) As String
        ' The CR LF pair is replaced before the lone CR and LF, so a pair becomes a single token
        ' instead of two.
        Chars = Chars.Replace(vbCrLf, NewLineRep).Replace(vbCr, NewLineRep).Replace(vbLf, NewLineRep)
        Chars = Chars.Replace(",", CommaRep)
        Chars = Chars.Replace(";", SemiColanRep)
        Chars = Chars.Replace("¬", BarRep)
        Return Chars
    End Function

    ''' <summary>
    ''' Returns whether CheckText is allowed for TextType and shows an error box when it is not.
    ''' Because CheckText is passed ByRef, the Name, Setting and Integer cases also strip CR LF
    ''' pairs from the caller's variable, even when the check fails. An unlisted TextType returns
    ''' False with no message.
    ''' </summary>
    Friend Function ValidText(ByRef CheckText As String, ByVal TextType As String) As Boolean
        'Check ok for player names etc because _ , < > / \ are not allowed
        Select Case TextType
            Case "Name"
                CheckText = CheckText.Replace(vbCrLf, "")
                If InStr(CheckText, "_") <> 0 Or InStr(CheckText, ",") <> 0 Or InStr(CheckText, "¬") <> 0 Or InStr(CheckText, "/") <> 0 Or InStr(CheckText, "\") <> 0 Or InStr(CheckText, "<") <> 0 Or InStr(CheckText, ">") <> 0 Or InStr(CheckText, ";") <> 0 Then
                    MessageBox.Show("Text cannot contain '_,¬/\<>;' characters", AppName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    ValidText = False
                Else
                    ValidText = True
                End If

            Case "Setting"
                CheckText = CheckText.Replace(vbCrLf, "")
                If InStr(CheckText, ",") <> 0 Then
                    MessageBox.Show("Text cannot contain ',' characters", AppName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    ValidText = False
                Else
                    ValidText = True
                End If

            ' Line breaks are not stripped here because EncodeKeyChars turns them into tokens.
            ' Only text that already contains a token is refused, since it would decode
            ' differently.
            Case "Multi-Line Setting"
                If InStr(CheckText, NewLineRep) <> 0 Or InStr(CheckText, CommaRep) <> 0 Or InStr(CheckText, SemiColanRep) <> 0 Or InStr(CheckText, BarRep) <> 0 Then
                    MessageBox.Show("Text cannot contain " & NewLineRep & " or " & CommaRep & " or " & SemiColanRep & " or " & BarRep, AppName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    ValidText = False
                Else
                    ValidText = True
                End If

            Case "Integer"
                CheckText = CheckText.Replace(vbCrLf, "")
                ' Needs at least one digit, so empty text, a sign, spaces or a decimal point fail.
                ' Leading zeros such as "007" pass.
                If System.Text.RegularExpressions.Regex.IsMatch(CheckText, "^[0-9]+$") Then
                    ValidText = True
                Else
                    MessageBox.Show("Text can only contain numbers", AppName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    ValidText = False
                End If

        End Select

    End Function

    ''' <summary>
    ''' Stores the choice when DoWrite is set and scales the size by cs only. Assigning the Single
    ''' result to a Short rounds to even: with cs = 1.5, 7 × 1.5 = 10.5 becomes 10.
    ''' </summary>
    Sub SetBallSize(ByVal Small As Boolean, Optional ByVal DoWrite As Boolean = True)
        If Small Then
            If DoWrite Then UpdateSetting("Ball Size", "5", "", False)
            BallSize = (5 * cs)
        Else
            If DoWrite Then UpdateSetting("Ball Size", "7", "", False)
            BallSize = (7 * cs)
        End If
        ' Int rounds down, so ball sizes 5 and 7 give blob sizes 2 and 3.
        BlobSize = Int(BallSize / 2)
    End Sub

    ''' <summary>
    ''' Loads the stored ball size and returns True for small. Any stored value other than "5",
    ''' including an empty one, gives the large size. Unlike SetBallSize, this also multiplies by
    ''' cf.
    ''' </summary>
    Function GetBallSize() As Boolean
        sa = Split(ReadSetting("Ball Size", ""), ",")
        If sa(0) = "5" Then
            BallSize = (5 * cs * cf)
            GetBallSize = True
        Else
            BallSize = (7 * cs * cf)
            GetBallSize = False
        End If
        BlobSize = Int(BallSize / 2)
    End Function

End Module
