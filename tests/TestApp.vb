Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's forms as Main does, on a settings file and match folder of the tests'
''' own, and runs every test body on one thread, the one that created the forms.
''' </summary>
Friend Module TestApp

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private Started As Boolean
    ''' <summary>A fault in a form's event, which Main's handler would report to the user.</summary>
    Private Fault As Exception
    Friend ReadOnly DataFolder As String = Path.Combine(Path.GetTempPath(), "CalneRenTests" & Process.GetCurrentProcess().Id)

    Sub New()
        Dim UiThread As New Thread(Sub()
                                       For Each Job As Action In Work.GetConsumingEnumerable()
                                           Job()
                                       Next
                                   End Sub)
        UiThread.IsBackground = True
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.Start()
    End Sub

    ''' <summary>Runs Body on the forms' thread and rethrows what it throws, or a fault in a form's event.</summary>
    Friend Sub UI(Body As Action)
        If Not Started Then
            Started = True
            Run(AddressOf Start)
        End If
        ' Each test starts with the new-match screen at the bottom of the screens' stack.
        FormDepth = 0
        Run(Body)
    End Sub

    Private Sub Run(Body As Action)
        Dim Failure As Exception = Nothing
        Using Done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Body()
                             If Fault IsNot Nothing Then Throw Fault
                         Catch ex As Exception
                             Failure = ex
                         End Try
                         Fault = Nothing
                         Done.Set()
                     End Sub)
            Done.Wait()
        End Using
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    Private Sub Start()
        AddHandler Application.ThreadException, Sub(Sender, e) Fault = e.Exception
        AppFolder = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
        AppName = "CalneRen"
        VersionNumber = "1.0.0"
        AppDataFolder = DataFolder
        Directory.CreateDirectory(AppDataFolder)
        SettingsFileName = AppDataFolder & "\Settings.ini"
        SettingsBackupFileName = AppDataFolder & "\SettingsBackup.ini"
        SettingsDefaultFileName = AppFolder & "\SettingsDefault.ini"
        Locale = "en"
        DecimalSeparator = "."
        TimeSeparator = ":"
        File.Copy(SettingsDefaultFileName, SettingsFileName, True)
        UpdateSetting("Match Folder", AppDataFolder & "\Matches", "", False)
        BackupSettings()
        KVal = Split(ReadSetting("Key", ""), ",")(0)
        OwnerVal = Split(ReadSetting("Registered Name", ""), ",")(0)
        Portrait = True
        SquareScreen = False
        SetScale(New frmBlank, Split(ReadSetting("Court Window Size", ""), ",")(0), True)
        CommandLineArgs = New String() {"None", "N"}
        frmNewMatchM = New frmNewMatch
        ScaleForm(frmNewMatchM, cs, 0)
        SetFormSize(frmNewMatchM, False)
        frmTTM = New frmTT
        ScaleForm(frmTTM, cs, 0)
        SetFormSize(frmTTM, False)
        ' What frmNewMatch's Load does, less the licence message the user would click away.
        FromFormName(0) = "frmNewMatch"
        FolderName = Split(ReadSetting("Match Folder", ""), ",")(0)
        CreateMatchFolder()
        CheckOKtoRun(KVal, OwnerVal, VersionNumber, False)
        ResetNewMatch()
        frmNewMatchM.tmrCheckForFile.Enabled = False
    End Sub

    ''' <summary>Calls a form's event handler by name, as a click on its control does.</summary>
    Friend Sub Handle(Target As Object, Handler As String, Optional Args As EventArgs = Nothing)
        Target.GetType().GetMethod(Handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Target, New Object() {Target, If(Args, EventArgs.Empty)})
    End Sub

    ''' <summary>The sample match of specs/files.md up to its first game, won by Alice (T).</summary>
    Friend ReadOnly SampleFirstGame As String() = {
        "Match Details,Alice,Beth,15-Mar-2025,Practice Match,Hard,Outdoor,Round 1,",
        "Start Time,10:00:00", "Server,T", "Player Ends,T",
        "Shot,T,Serve,First Serve,132.67,305.33,Ace,80.5,110.25,,10:00:20", "Point,T,15,,10:00:21",
        "Shot,T,Serve,First Serve,107.33,305.33,Out,212.5,120.75,,10:00:45",
        "Shot,T,Serve,Second Serve,107.33,305.33,In,160.25,125.5,,10:00:55",
        "Shot,O,Return,Second Return,165.5,22.75,In,110.25,250.5",
        "Shot,T,Forehand,Drive,110.5,255.25,Winner,60.75,40.5", "Point,T,30,,10:01:10",
        "Comment,T,Good depth",
        "Shot,T,Serve,First Serve,132.67,305.33,In,85.5,130.25,,10:01:30",
        "Shot,O,Return,First Return,70.25,20.5,In,150.75,270.25",
        "Shot,T,Backhand,Slice,150.5,280.25,Netted,140.25,165.5", "Point,O,30,15,10:01:45",
        "Shot,T,Serve,First Serve,107.33,305.33,Serve Winner,150.25,100.5,,10:02:05", "Point,T,40,15,10:02:06",
        "Custom Stat,T,Serve and volley",
        "Shot,T,Serve,First Serve,132.67,305.33,In,95.5,140.25,,10:02:30",
        "Shot,O,Return,First Return,75.5,18.25,Out,30.5,290.75", "Point,T,G,15,10:02:38",
        "Game,T,1,0,10:02:39"}

    ''' <summary>Writes a match file and opens it as the program does when started with its path.</summary>
    Friend Sub OpenMatchFile(FileName As String, Records As IEnumerable(Of String))
        File.WriteAllLines(FileName, Records)
        CommandLineArgs = New String() {FileName, "N"}
        MatchFileName = ""
        Handle(frmNewMatchM, "tmrCheckForFile_Tick")
        CommandLineArgs = New String() {"None", "N"}
    End Sub

    ''' <summary>Starts a singles match from the new-match screen and returns its file's lines.</summary>
    Friend Function StartMatch(PlayerT As String, PlayerO As String, Optional FirstSetT As String = "0", Optional FirstSetO As String = "0") As String()
        With frmNewMatchM
            .txtSetT1.Text = FirstSetT
            .txtSetO1.Text = FirstSetO
            .txtPlayerT.Text = PlayerT
            .txtPlayerO.Text = PlayerO
            .txtTournament.Text = "Practice Match"
            .txtCourtSurface.Text = "Hard"
            .txtOtherInfo.Text = "Round 1"
        End With
        Dim Existing As String = FolderName & "\" & PlayerT & "_" & PlayerO & "_" & Format(frmNewMatchM.DTPicker.Value, frmNewMatchM.DTPicker.CustomFormat) & ".ptf"
        If File.Exists(Existing) Then File.Delete(Existing)
        Handle(frmNewMatchM, "btnStart_Click")
        Return File.ReadAllLines(MatchFileName)
    End Function

    ''' <summary>Starts a singles match with T serving, scored with the player buttons.</summary>
    Friend Function StartScoring(PlayerT As String, PlayerO As String, Optional FirstSetT As String = "0", Optional FirstSetO As String = "0") As String()
        StartMatch(PlayerT, PlayerO, FirstSetT, FirstSetO)
        frmTTM.radServingT.Checked = True
        Handle(frmTTM, "radServingT_Click")
        If Not frmTTM.mnuScoreOnly.Checked Then Handle(frmTTM, "mnuScoreOnly_Click")
        Return File.ReadAllLines(MatchFileName)
    End Function

    ''' <summary>Wins points with the player buttons, "T" or "O" for each letter.</summary>
    Friend Sub Score(Winners As String)
        For Each Winner As Char In Winners
            Handle(frmTTM, If(Winner = "T"c, "mnuMissedT_Click", "mnuMissedO_Click"))
        Next
    End Sub

End Module
