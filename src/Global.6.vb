' Maintains a comma-separated settings file with one record per line: it appends missing records,
' seeds the file from a defaults file, and copies it to and from a backup. It also works out which
' player receives the next serve. The settings routines share the module-level sr, sw, s and sa
' variables, so their calls must not interleave. AddDefaultSettings calls AddSetting only when
' ReadSetting's result has a blank first comma field.
Partial Module [Global]

#Region "SettingsFileProcessing"

    Friend Sub AddSetting(ByVal RecType As String, ByVal RecValue1 As String, Optional ByVal RecValue2 As String = "")
        ' A blank record type or a blank first value leaves the file untouched.
        If Trim(RecType) = "" Or Trim(RecValue1) = "" Then Exit Sub
        RecValue1 = RecValue1.Replace(vbCrLf, "") ' remove any crlfs but not a ", " because legit in text row
        ' The Try absorbs the exception raised when RecValue2 is Nothing, which leaves it
        ' unchanged.
        Try : RecValue2 = RecValue2.Replace(vbCrLf, "") : Catch : End Try ' remove any crlfs but not a ", " because legit in text row
        Dim Found As Boolean = False
        ' The settings file must already exist, because OpenText throws when it is missing.
        sr = System.IO.File.OpenText(SettingsFileName)
        ' Lines must match exactly. With no second value, AddSetting("Event","Final") matches the
        ' line "Event,Final" but not "Event,Final,x", so it would still append.
        While sr.Peek <> -1
            s = sr.ReadLine()
            If Trim(RecValue2) = "" Then
                If s <> RecType & "," & RecValue1 Then ' we want + "," afterwards and not ", " as the last value might be a text row which is allowed to contain a comma and space ", "
                Else
                    Found = True
                    Exit While
                End If
            Else
                If s = RecType & "," & RecValue1 & "," & RecValue2 Then
                    Found = True
                    Exit While
                Else
                End If
            End If
        End While
        sr.Close()
        GC.Collect()
        ' Appending keeps every existing line and its order, and the new record goes last.
        If Found = False Then ' if we can't find the setting then add it
            sw = System.IO.File.AppendText(SettingsFileName)
            sw.AutoFlush = True
            If Trim(RecValue2) = "" Then
                sw.WriteLine(RecType & "," & RecValue1)
            Else
                sw.WriteLine(RecType & "," & RecValue1 & "," & RecValue2)
            End If
            sw.Close()
        End If
    End Sub

    Friend Sub AddDefaultSettings()
        If System.IO.File.Exists(SettingsDefaultFileName) = True Then
            Dim DefaultsReader As System.IO.StreamReader = System.IO.File.OpenText(SettingsDefaultFileName)

            While DefaultsReader.Peek <> -1
                s = DefaultsReader.ReadLine()
                ' Reading stops at the first empty line, so defaults listed after it are never
                ' added.
                If s = "" Then Exit While
                sa = Split(s, ",")
                ' These types are keyed by type plus first value, so several records of one type
                ' can coexist.
                If sa(0) = "Report Page Layout" OrElse sa(0) = "Custom Stat" OrElse sa(0) = "Comment" OrElse sa(0) = "Court Surface" OrElse sa(0) = "Event" OrElse sa(0) = "Other Info" Then
                    If Split(ReadSetting(sa(0), sa(1)), ",")(0).Trim = "" Then
                        Try
                            ' A default line with only two fields makes sa(2) throw, and the catch
                            ' writes the two-field form instead.
                            AddSetting(sa(0), sa(1), sa(2))
                        Catch ex As Exception
                            AddSetting(sa(0), sa(1))
                        End Try
                    End If
                Else
                    ' Every other type is keyed by type alone, so only its first default is ever
                    ' added.
                    If Split(ReadSetting(sa(0), ""), ",")(0).Trim = "" Then AddSetting(sa(0), sa(1))
                End If
            End While
            DefaultsReader.Close()
        End If
    End Sub

    Friend Sub BackupSettings()
        If System.IO.File.Exists(SettingsFileName) = True Then
            Dim CurrentSettings As String
            sr = System.IO.File.OpenText(SettingsFileName)
            CurrentSettings = sr.ReadToEnd
            ' CreateText replaces any earlier backup.
            sw = System.IO.File.CreateText(SettingsBackupFileName)
            sw.AutoFlush = True
            sw.Write(CurrentSettings)
            sr.Close()
            sw.Close()
        End If
    End Sub

    Friend Sub RestoreSettings()
        'check it exists first
        If System.IO.File.Exists(SettingsBackupFileName) = True Then
            Dim CurrentSettings As String
            sr = System.IO.File.OpenText(SettingsBackupFileName)
            CurrentSettings = sr.ReadToEnd
            ' The backup overwrites the whole settings file.
            sw = System.IO.File.CreateText(SettingsFileName)
            sw.AutoFlush = True
            sw.Write(CurrentSettings)
            sr.Close()
            sw.Close()
        Else
            MsgBox("There is no Backup to restore, settings left unchanged.", MsgBoxStyle.Information, AppName)
        End If
    End Sub
#End Region

#Region "DetermineReceiver"
    ''' <summary>
    ''' When T is not serving, the receiver comes from the T pair, otherwise from the O pair. On the
    ''' deuce court the player on the right receives. For example, if T is not serving and T1OnRight
    ''' is True, the result is "T1" on the deuce court and "T2" on the ad court.
    ''' </summary>
    Friend Function DetermineReceiver() As String
        If Not TServing Then
            If DeuceCourt Then
                If T1OnRight Then
                    Return "T1"
                Else
                    Return "T2"
                End If
            Else
                If T1OnRight Then
                    Return "T2"
                Else
                    Return "T1"
                End If
            End If
        Else
            If DeuceCourt Then
                If O1OnRight Then
                    Return "O1"
                Else
                    Return "O2"
                End If
            Else
                If O1OnRight Then
                    Return "O2"
                Else
                    Return "O1"
                End If
            End If
        End If
    End Function
#End Region
End Module
