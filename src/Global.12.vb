' Helpers that rename a player's profile file to match the player's current name, parse date
' strings leniently, and apply one zoom size across the main forms. ReNamePlayerProfileFile copies
' the old file's text into a file named after PlayerT or PlayerO. It then removes the old file and
' rewrites the name and update lines. SetZoom syncs the zoom menu ticks, reverts the scaling,
' applies the new size and resizes each form. HandleResize calls SetZoom when a user-driven resize
' changes the window state.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Module [Global]
	
	
	' Rename Player Profile file based on player names
	Friend Sub ReNamePlayerProfileFile(ByVal Player As String)
		
		Dim ProfileFile, ProfileText As String
		
		Hglass()
		
		' Get existing file name
		ProfileFile = PlayerProfileFileName
		
		' Check if player profile file exists
		If File.Exists(ProfileFile) Then
			
			' Open and read existing file
			sr = File.OpenText(ProfileFile)
			' The whole profile is read into memory first, so the old file can be deleted after
			' the renamed copy is written.
			ProfileText = sr.ReadToEnd
			sr.Close()
			
			' Create new profile name
			If Player = "T" Then
				' Doubled ampersands in the player name are collapsed to one, e.g. "A && B" gives
				' "A & B.ptp" inside FolderName.
				PlayerProfileFileName = FolderName & "\" & Replace(PlayerT, "&&", "&") & ".ptp"
			Else
				PlayerProfileFileName = FolderName & "\" & Replace(PlayerO, "&&", "&") & ".ptp"
			End If
			
			' Check if it already exists
			If File.Exists(PlayerProfileFileName) Then
				Arrow(Nothing)
				If MsgBox(GetResString("A File for this Player Profile already exists, do you want to overwrite it?") & vbNewLine & vbNewLine & Chr(34) & PlayerProfileFileName & Chr(34), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.No Then
					' Declining restores the old name, so the global still points at the existing
					' file and nothing is written.
					PlayerProfileFileName = ProfileFile
					Exit Sub
				End If
				File.Delete(PlayerProfileFileName)
			End If
			
			Hglass()
			
			' Open new file for save and write
			sw = File.CreateText(PlayerProfileFileName)
			sw.AutoFlush = True
			sw.Write(ProfileText)
			
			' Save and close files
			sr.Close()
			sw.Close()
			
			' If new file name not same as old file name delete old file
			If Not String.Equals(PlayerProfileFileName, ProfileFile, StringComparison.OrdinalIgnoreCase) Then
				' The old file is removed only when the new name differs by more than letter case;
				' otherwise it is the file just written.
				File.Delete(ProfileFile)
			End If
			
			' Update Players name in new profile file
			If Player = "T" Then
				' UpdateLine edits the renamed file only after sw is closed, so these calls must
				' follow the write.
				UpdateLine("Player Name", Replace(PlayerT, "&&", "&"), "", False, PlayerProfileFileName)
			Else
				UpdateLine("Player Name", Replace(PlayerO, "&&", "&"), "", False, PlayerProfileFileName)
			End If
			UpdateLine("Last Update", CStr(Now), "", False, PlayerProfileFileName)
			
		End If
		
		' Reset cursor
		Arrow(Nothing)
		
	End Sub
	
	
	Friend Function CDateEx(ByVal InputDate As String) As Date
		
		InputDate = InputDate.Replace("a.m.", "AM")
		InputDate = InputDate.Replace("p.m.", "PM")
		
		Try
			' Example: "3:45 p.m." becomes "3:45 PM", then colons and dots become the culture's
			' TimeSeparator before CDate; a failure here returns the current time instead of
			' throwing.
			Return CDate(InputDate.Replace(":", TimeSeparator).Replace(".", TimeSeparator))
		Catch ex As Exception
			Return Now
		End Try
		
	End Function
	
	Friend Sub SetZoom(ByVal ScreenSize As String, ByVal frm As System.Windows.Forms.Form)
		
		Hglass()
		
		' All zoom ticks are cleared first, so only the matching size stays checked, and an
		' unrecognised size leaves none checked; frmGraphicalM is skipped when it is Nothing.
		With frmNewMatchM
			.mnuZoomSmall.Checked = False
			.mnuZoomMedium.Checked = False
			.mnuZoomLarge.Checked = False
			.mnuZoomFullScreen.Checked = False
		End With
		
		With frmTTM
			.mnuZoomSmall.Checked = False
			.mnuZoomMedium.Checked = False
			.mnuZoomLarge.Checked = False
			.mnuZoomFullScreen.Checked = False
		End With
		
		If Not frmGraphicalM Is Nothing Then
			With frmGraphicalM
				.mnuZoomSmall.Checked = False
				.mnuZoomMedium.Checked = False
				.mnuZoomLarge.Checked = False
				.mnuZoomFullScreen.Checked = False
			End With
		End If
		
		Select Case ScreenSize
			Case "240x320"
				frmTTM.mnuZoomSmall.Checked = True
				frmNewMatchM.mnuZoomSmall.Checked = True
				If Not frmGraphicalM Is Nothing Then
					frmGraphicalM.mnuZoomSmall.Checked = True
				End If
			Case "360x480"
				frmTTM.mnuZoomMedium.Checked = True
				frmNewMatchM.mnuZoomMedium.Checked = True
				If Not frmGraphicalM Is Nothing Then
					frmGraphicalM.mnuZoomMedium.Checked = True
				End If
			Case "480x640"
				frmTTM.mnuZoomLarge.Checked = True
				frmNewMatchM.mnuZoomLarge.Checked = True
				If Not frmGraphicalM Is Nothing Then
					frmGraphicalM.mnuZoomLarge.Checked = True
				End If
			Case "Full Screen"
				frmTTM.mnuZoomFullScreen.Checked = True
				frmNewMatchM.mnuZoomFullScreen.Checked = True
				If Not frmGraphicalM Is Nothing Then
					frmGraphicalM.mnuZoomFullScreen.Checked = True
				End If
		End Select
		
		frmNewMatchM.Hide()
		frmTTM.Hide()
		If Not frmGraphicalM Is Nothing Then
			frmGraphicalM.Hide()
		End If
		
		' The shared forms are handled above, so frm is hidden and scaled here only when it is not
		' one of them, which avoids doing it twice.
		If frm.Name = "frmNewMatch" Or frm.Name = "frmTT" Or frm.Name = "frmGraphical" Then
		Else
			frm.Hide()
		End If
		
		' The scale is reverted and every form rescaled before the new size is set and ScaleForm
		' runs again with the new cs.
		SetScale(frm, "Revert", False)
		ScaleForm(frmTTM, cs, 0)
		ScaleForm(frmNewMatchM, cs, 0)
		If Not frmGraphicalM Is Nothing Then
			ScaleForm(frmGraphicalM, cs, 0)
		End If
		If frm.Name = "frmNewMatch" Or frm.Name = "frmTT" Or frm.Name = "frmGraphical" Then
		Else
			ScaleForm(frm, cs, 0)
		End If
		
		SetScale(frm, ScreenSize, False)
		ScaleForm(frmNewMatchM, cs, 0)
		ScaleForm(frmTTM, cs, 0)
		If Not frmGraphicalM Is Nothing Then
			ScaleForm(frmGraphicalM, cs, 0)
		End If
		If frm.Name = "frmNewMatch" Or frm.Name = "frmTT" Or frm.Name = "frmGraphical" Then
		Else
			ScaleForm(frm, cs, 0)
		End If
		
		frm.Show()
		
		' Each form is given the full-screen flag only when ScreenSize is "Full Screen".
		SetFormSize(frmNewMatchM, If(ScreenSize = "Full Screen", True, False))
		SetFormSize(frmTTM, If(ScreenSize = "Full Screen", True, False))
		If Not frmGraphicalM Is Nothing Then
			SetFormSize(frmGraphicalM, If(ScreenSize = "Full Screen", True, False))
		End If
		If frm.Name = "frmNewMatch" Or frm.Name = "frmTT" Or frm.Name = "frmGraphical" Then
		Else
			SetFormSize(frm, If(ScreenSize = "Full Screen", True, False))
		End If
		
		Arrow(Nothing)
		
	End Sub
	
	Friend Function HandleResize(ByVal frm As System.Windows.Forms.Form, Optional ByVal DoZoom As Boolean = True) As Boolean
		
		' Resizes not triggered by the user return False and change nothing.
		If Not UserClicked Then Return False
		
		' Minimised and unchanged states are ignored, and storing the new state in
		' SavedWindowState makes repeated events for the same state do nothing.
		If frm.Visible AndAlso Not frm.WindowState = SavedWindowState AndAlso Not frm.WindowState = FormWindowState.Minimized Then
			
			SavedWindowState = CShort(frm.WindowState)
			
			If DoZoom Then
				If frm.WindowState = FormWindowState.Maximized Then
					' Fore to full screen upon maximise
					SetZoom("Full Screen", frm)
				Else
					' Leaving the maximised state with a saved full-screen size falls back to
					' "360x480", so a normal window is not scaled as full screen.
					If SavedWindowSize = "Full Screen" Then
						' If the saved state is full screen default back to SVGA (360x480)
						SetZoom("360x480", frm)
					Else
						SetZoom(SavedWindowSize, frm)
					End If
				End If
			End If
			
			Return True
			
		Else
			
			Return False
			
		End If
		
	End Function
	
End Module
