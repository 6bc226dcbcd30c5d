Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Threading
Imports System.Globalization

Module Main
	
	Private Sub ExceptionUnhandledHandler(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
		
		Dim EObj As Exception
		
		EObj = CType(e.ExceptionObject, Exception)
		
		' Reset the cursor so the hourglass does not stay over the message.
		Arrow(Nothing)
		System.Windows.Forms.MessageBox.Show("System fault, please report this error to support@vendor.example" & vbNewLine & vbNewLine & EObj.Message & vbNewLine & EObj.StackTrace, AppName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button1)
		
		System.Windows.Forms.Application.Exit()
		
	End Sub
	
	Private Sub ExceptionThreadHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
		
		Dim EObj As Exception
		
		EObj = CType(e.Exception, Exception)
		
		Arrow(Nothing)
		System.Windows.Forms.MessageBox.Show(EObj.Source & ": thread fault, please report this error to support@vendor.example" & vbNewLine & vbNewLine & EObj.Message & vbNewLine & EObj.StackTrace, AppName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, System.Windows.Forms.MessageBoxDefaultButton.Button1)
		
		System.Windows.Forms.Application.Exit()
		
	End Sub
	
	
	''' <summary>
	''' Handlers are added before anything else so faults during startup are reported too.
	''' </summary>
	<STAThread>
	Friend Sub Main(ByVal CmdLineArgs() As String)
		
		Hglass()
		
		' Register global exception object
		AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf ExceptionUnhandledHandler
		
		' Register thread exception object
		AddHandler Application.ThreadException, AddressOf ExceptionThreadHandler
		
		AppFolder = Application.StartupPath
		AppName = Application.ProductName
		VersionNumber = Application.ProductVersion
		
		AppDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & AppName
		If Not Directory.Exists(AppDataFolder) Then
			Directory.CreateDirectory(AppDataFolder)
		End If
		
		SettingsFileName = AppDataFolder & "\Settings.ini"
		SettingsBackupFileName = AppDataFolder & "\SettingsBackup.ini"
		
		Try
			' Get culture info from settings
			sa = Split(ReadSetting("Language", ""), ",")
			
			' Check culture info
			If sa(0).Trim = "" Then
				' Set culture info to system settings
				Locale = CultureInfo.CurrentCulture.Name.Substring(0, 2)
			Else
				' Get culture info from settings
				Locale = sa(0).Trim
			End If
			
			' Temporary fudge for Norway
			If Locale = "nb" Or Locale = "nn" Then
				' "nb" and "nn" are both mapped to "no".
				Locale = "no"
			End If
			
			' Set UI language
			Thread.CurrentThread.CurrentUICulture = New CultureInfo(Locale)
			
		Catch
			' Leave language as default (EN)
			
		End Try
		
		' If the culture was rejected, Locale may still hold that value; it only picks the
		' defaults file here.
		Select Case Locale
			Case "fr", "es", "it"
				' Set default settings file
				SettingsDefaultFileName = AppFolder & "\SettingsDefault-" & Locale & ".ini"
				
			' Only fr, es and it have their own default settings file.
			Case Else
				' Set default settings file
				SettingsDefaultFileName = AppFolder & "\SettingsDefault.ini"
				
		End Select
		
		' Get Decimal separator
		DecimalSeparator = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
		TimeSeparator = CultureInfo.CurrentCulture.DateTimeFormat.TimeSeparator
		
		' Copies from the program folder are used only when the data folder has none; an existing
		' file is never overwritten.
		If File.Exists(AppFolder & "\SettingsBackup.ini") And Not File.Exists(SettingsBackupFileName) Then
			File.Copy(AppFolder & "\SettingsBackup.ini", SettingsBackupFileName)
		End If
		
		If File.Exists(AppFolder & "\Settings.ini") And Not File.Exists(SettingsFileName) Then
			File.Copy(AppFolder & "\Settings.ini", SettingsFileName)
		End If
		
		' If no settings file, create one
		If Not File.Exists(SettingsFileName) Then
			If File.Exists(SettingsDefaultFileName) Then
				File.Copy(SettingsDefaultFileName, SettingsFileName)
				' Keep track on how we got to this version/language
				UpdateSetting("Initial Version", VersionNumber, "", False)
				UpdateSetting("Initial Language", Locale, "", False)
				SetDefaultMatchFileFolder()
			Else
				MsgBox("There is no Default Settings file: " & SettingsDefaultFileName, MsgBoxStyle.Critical)
				' Without a default settings file the program cannot start.
				ExitProgram()
				Exit Sub
			End If
		End If
		
		' If no backup file, create one
		If Not File.Exists(SettingsBackupFileName) Then
			BackupSettings()
		End If
		
		' Get key and registered owner
		KVal = Split(ReadSetting("Key", ""), ",")(0)
		' Only the first comma-separated field of each setting is used.
		OwnerVal = Split(ReadSetting("Registered Name", ""), ",")(0)
		
		' Check Y resolution
		cf = frmBlank.CurrentAutoScaleDimensions.Height / 96
		' At 125% scaling the height is 120, so cf = 1.25.
		If cf <> 1 Then
			MessageBox.Show(GetResString("WARING: SelvoVo Tennis functions best at 96 DPI font size/scale. Please use Control Panal >> Display settings to set your PC to 100% (96 DPI)."), AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
		End If
		
		' Set window to portait and not square
		Portrait = True
		SquareScreen = False
		
		' Set scale
		SetScale(frmBlank, Split(ReadSetting("Court Window Size", ""), ",")(0), True)
		' For example 17 * 1.25 = 21.25, stored as 21.
		ScrollBarWidth = CShort(ScrollBarWidth * cf)
		
		' Get command line information
		CommandLineArgs = CmdLineArgs
		
		' If /N on command line then surpess the SelvoVo splash screen
		If CommandLineArgs.Length = 2 AndAlso Trim(CommandLineArgs(1)) = "N" Then
			' No splash screen
			SplashShown = True
		Else
			' Show splash screen
			Dim ThreadSplash As Thread
			' SplashShown is set false before the splash thread starts.
			ThreadSplash = New Thread(AddressOf StartSplash)
			SplashShown = False
			ThreadSplash.Start()
		End If
		
		' Create new match form
		frmNewMatchM = New frmNewMatch
		' Both forms are scaled before the message loop starts; closing frmNewMatchM ends it.
		ScaleForm(frmNewMatchM, cs, 0)
		SetFormSize(frmNewMatchM, False)
		
		' Create tennis table form
		frmTTM = New frmTT
		ScaleForm(frmTTM, cs, 0)
		SetFormSize(frmTTM, False)
		
		Hglass()
		
		' Run the application
		Application.Run(frmNewMatchM)
		
	End Sub
	
End Module
