' Turns a colour setting held as text into the shared FormColour and derives LabelColour and
' LineColour from its brightness, and turns FormColour back into text, optionally saving it when
' FromFormName(1) is "frmTT". It also reads, appends and rewrites lines of a comma-separated
' record file, which defaults to MatchFileName. SetFormColourName saves through UpdateLine, so
' colour records use the same "Type,Value[,Value]" line layout that ReadLine parses. The file
' routines use the reader and writer variables sr, sw and fw and the scratch values s and sa
' rather than locals, so calls must not overlap.
Partial Module [Global]

    ''' <summary>
    ''' Trims FormColourName and picks a Color for each recognised name. The label and line colours
    ''' are then always recomputed from the result, whichever branch set it.
    ''' </summary>
    Friend Sub SetFormColour()
        Select Case Trim(FormColourName)
            Case "DarkBlue"
                FormColour = Color.DarkBlue
            Case "PaleGreen"
                FormColour = Color.PaleGreen
            Case "DarkSlateBlue"
                FormColour = Color.DarkSlateBlue
            Case "DimGray"
                FormColour = Color.DimGray

            Case "Black"
                FormColour = Color.Black
            Case "Brown"
                FormColour = Color.Brown
            Case "CadetBlue"
                FormColour = Color.CadetBlue
            Case "Chartreuse"
                FormColour = Color.Chartreuse
            Case "Chocolate"
                FormColour = Color.Chocolate
            Case "Coral"
                FormColour = Color.Coral
            Case "CornflowerBlue"
                FormColour = Color.CornflowerBlue
            Case "Crimson"
                FormColour = Color.Crimson
            Case "DarkCyan"
                FormColour = Color.DarkCyan
            Case "DarkGoldenrod"
                FormColour = Color.DarkGoldenrod
            Case "DarkKhaki"
                FormColour = Color.DarkKhaki
            Case "DarkOliveGreen"
                FormColour = Color.DarkOliveGreen
            Case "DarkOrange"
                FormColour = Color.DarkOrange
            Case "DarkSeaGreen"
                FormColour = Color.DarkSeaGreen
            Case "Firebrick"
                FormColour = Color.Firebrick
            Case "ForestGreen"
                FormColour = Color.ForestGreen
            Case "Gold"
                FormColour = Color.Gold
            Case "Goldenrod"
                FormColour = Color.Goldenrod
            Case "Green"
                FormColour = Color.Green
            Case "IndianRed"
                FormColour = Color.IndianRed
            Case "LawnGreen"
                FormColour = Color.LawnGreen
            Case "LightCoral"
                FormColour = Color.LightCoral
            Case "LightGreen"
                FormColour = Color.LightGreen
            Case "LightSeaGreen"
                FormColour = Color.LightSeaGreen
            Case "LightSlateGray"
                FormColour = Color.LightSlateGray
            Case "LightSteelBlue"
                FormColour = Color.LightSteelBlue
            Case "LimeGreen"
                FormColour = Color.LimeGreen
            Case "MediumAquamarine"
                FormColour = Color.MediumAquamarine
            Case "MediumSlateBlue"
                FormColour = Color.MediumSlateBlue
            ' A blank or all-space setting falls back to MediumSlateBlue, the same colour as its
            ' own named case.
            Case ""
                FormColour = Color.MediumSlateBlue
            Case "Olive"
                FormColour = Color.Olive
            Case "OliveDrab"
                FormColour = Color.OliveDrab
            Case "Orange"
                FormColour = Color.Orange
            Case "OrangeRed"
                FormColour = Color.OrangeRed
            Case "PaleVioletRed"
                FormColour = Color.PaleVioletRed
            Case "Peru"
                FormColour = Color.Peru
            Case "RosyBrown"
                FormColour = Color.RosyBrown
            Case "RoyalBlue"
                FormColour = Color.RoyalBlue
            Case "SeaGreen"
                FormColour = Color.SeaGreen
            Case "Sienna"
                FormColour = Color.Sienna
            Case "SlateBlue"
                FormColour = Color.SlateBlue
            Case "SlateGray"
                FormColour = Color.SlateGray
            Case "SteelBlue"
                FormColour = Color.SteelBlue
            Case "Teal"
                FormColour = Color.Teal
            Case "Tomato"
                FormColour = Color.Tomato
            Case "WhiteSmoke"
                FormColour = Color.WhiteSmoke
            Case "White"
                FormColour = Color.White
            Case "YellowGreen"
                FormColour = Color.YellowGreen
            ' Any other text, such as the "#"-prefixed hex that SetFormColourName writes for
            ' unnamed colours, goes to ColorTranslator.FromHtml. Text it cannot parse raises an
            ' exception that this method does not catch.
            Case Else ' Assume colour held in file as hex string
                FormColour = ColorTranslator.FromHtml(FormColourName)

        End Select

        ' R+G+B ranges from 0 to 765. For example, PaleGreen (152,251,152) sums to 555, which
        ' gives black labels, and DarkBlue (0,0,139) sums to 139, which gives white.
        If Int(FormColour.R) + Int(FormColour.G) + Int(FormColour.B) > 320 Then
            LabelColour = Color.Black
        Else
            LabelColour = Color.White
        End If
        ' The line threshold is stricter than the label threshold. CornflowerBlue (100,149,237)
        ' sums to 486, so it gets black labels but white lines.
        If Int(FormColour.R) + Int(FormColour.G) + Int(FormColour.B) > 500 Then
            LineColour = Color.Black
        Else
            LineColour = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Works as the reverse of SetFormColour. Color.Equals compares the known-colour identity as
    ''' well as the ARGB value, so a colour built from hex that happens to match a named colour's
    ''' RGB still falls through to the hex branch.
    ''' </summary>
    Friend Sub SetFormColourName(Optional ByVal SaveInMatch As Boolean = True)
        If FormColour.Equals(Color.DarkBlue) Then
            FormColourName = "DarkBlue"
        ElseIf FormColour.Equals(Color.PaleGreen) Then
            FormColourName = "PaleGreen"
        ElseIf FormColour.Equals(Color.DarkSlateBlue) Then
            FormColourName = "DarkSlateBlue"
        ElseIf FormColour.Equals(Color.DimGray) Then
            FormColourName = "DimGray"

        ElseIf FormColour.Equals(Color.Black) Then
            FormColourName = "Black"
        ElseIf FormColour.Equals(Color.Brown) Then
            FormColourName = "Brown"
        ElseIf FormColour.Equals(Color.CadetBlue) Then
            FormColourName = "CadetBlue"
        ElseIf FormColour.Equals(Color.Coral) Then
            FormColourName = "Coral"
        ElseIf FormColour.Equals(Color.CornflowerBlue) Then
            FormColourName = "CornflowerBlue"
        ElseIf FormColour.Equals(Color.Crimson) Then
            FormColourName = "Crimson"
        ElseIf FormColour.Equals(Color.DarkCyan) Then
            FormColourName = "DarkCyan"
        ElseIf FormColour.Equals(Color.DarkGoldenrod) Then
            FormColourName = "DarkGoldenrod"
        ElseIf FormColour.Equals(Color.DarkKhaki) Then
            FormColourName = "DarkKhaki"
        ElseIf FormColour.Equals(Color.DarkOliveGreen) Then
            FormColourName = "DarkOliveGreen"
        ElseIf FormColour.Equals(Color.DarkOrange) Then
            FormColourName = "DarkOrange"
        ElseIf FormColour.Equals(Color.DarkSeaGreen) Then
            FormColourName = "DarkSeaGreen"
        ElseIf FormColour.Equals(Color.Firebrick) Then
            FormColourName = "Firebrick"
        ElseIf FormColour.Equals(Color.Gold) Then
            FormColourName = "Gold"
        ElseIf FormColour.Equals(Color.Goldenrod) Then
            FormColourName = "Goldenrod"
        ElseIf FormColour.Equals(Color.Green) Then
            FormColourName = "Green"
        ElseIf FormColour.Equals(Color.IndianRed) Then
            FormColourName = "IndianRed"
        ElseIf FormColour.Equals(Color.LawnGreen) Then
            FormColourName = "LawnGreen"
        ElseIf FormColour.Equals(Color.LightCoral) Then
            FormColourName = "LightCoral"
        ElseIf FormColour.Equals(Color.LightGreen) Then
            FormColourName = "LightGreen"
        ElseIf FormColour.Equals(Color.LightSeaGreen) Then
            FormColourName = "LightSeaGreen"
        ElseIf FormColour.Equals(Color.LightSlateGray) Then
            FormColourName = "LightSlateGray"
        ElseIf FormColour.Equals(Color.LightSteelBlue) Then
            FormColourName = "LightSteelBlue"

        ElseIf FormColour.Equals(Color.LimeGreen) Then
            FormColourName = "LimeGreen"
        ElseIf FormColour.Equals(Color.MediumAquamarine) Then
            FormColourName = "MediumAquamarine"
        ElseIf FormColour.Equals(Color.MediumSlateBlue) Then
            FormColourName = "MediumSlateBlue"
        ElseIf FormColour.Equals(Color.Olive) Then
            FormColourName = "Olive"
        ElseIf FormColour.Equals(Color.OliveDrab) Then
            FormColourName = "OliveDrab"
        ElseIf FormColour.Equals(Color.OrangeRed) Then
            FormColourName = "OrangeRed"
        ElseIf FormColour.Equals(Color.PaleVioletRed) Then
            FormColourName = "PaleVioletRed"
        ElseIf FormColour.Equals(Color.Peru) Then
            FormColourName = "Peru"
        ElseIf FormColour.Equals(Color.RosyBrown) Then
            FormColourName = "RosyBrown"
        ElseIf FormColour.Equals(Color.RoyalBlue) Then
            FormColourName = "RoyalBlue"
        ElseIf FormColour.Equals(Color.SeaGreen) Then
            FormColourName = "SeaGreen"
        ElseIf FormColour.Equals(Color.Sienna) Then
            FormColourName = "Sienna"
        ElseIf FormColour.Equals(Color.SlateBlue) Then
            FormColourName = "SlateBlue"
        ElseIf FormColour.Equals(Color.SlateGray) Then
            FormColourName = "SlateGray"
        ElseIf FormColour.Equals(Color.SteelBlue) Then
            FormColourName = "SteelBlue"

        ElseIf FormColour.Equals(Color.Tomato) Then
            FormColourName = "Tomato"
        ElseIf FormColour.Equals(Color.WhiteSmoke) Then
            FormColourName = "WhiteSmoke"
        ElseIf FormColour.Equals(Color.YellowGreen) Then
            FormColourName = "YellowGreen"

        ElseIf FormColour.Equals(Color.Chocolate) Then
            FormColourName = "Chocolate"
        ElseIf FormColour.Equals(Color.Orange) Then
            FormColourName = "Orange"
        ElseIf FormColour.Equals(Color.ForestGreen) Then
            FormColourName = "ForestGreen"
        ElseIf FormColour.Equals(Color.Chartreuse) Then
            FormColourName = "Chartreuse"
        ElseIf FormColour.Equals(Color.Teal) Then
            FormColourName = "Teal"
        Else ' For color that does not have a name save as hex
            ' ToArgb includes alpha, so an opaque RGB(18,52,86) becomes "#FF123456".
            FormColourName = "#" & FormColour.ToArgb().ToString("X")

        End If
        ' Saving happens only when SaveInMatch is set and FromFormName(1) is "frmTT". Because
        ' RecValue2 is empty, UpdateLine replaces every "Court Color" line, so the line becomes
        ' "Court Color,<name>,<name>".
        If SaveInMatch Then
            If FromFormName(1) = "frmTT" Then
                UpdateLine("Court Color", FormColourName & "," & FormColourName, "", False, "")
            End If

        End If
        ' Set the label font colour depending on the background colour
        If Int(FormColour.R) + Int(FormColour.G) + Int(FormColour.B) > 320 Then
            ' Use black
            If LabelColour.Equals(Color.White) Then
                ' Reached only for sums above 320 while labels are white. A label colour that is
                ' neither black nor white is left as it is, and the Text Color record is written
                ' only when this flip happens.
                LabelColour = Color.Black
                If SaveInMatch Then
                    If FromFormName(1) = "frmTT" Then
                        UpdateLine("Text Color", "Black", "", False, "")
                    End If
                End If

            End If

        Else
            ' Use white
            If LabelColour.Equals(Color.Black) Then
                ' The mirror case: a dark background with black labels switches them to white and
                ' saves "White" under the same conditions.
                LabelColour = Color.White
                If SaveInMatch Then
                    If FromFormName(1) = "frmTT" Then
                        UpdateLine("Text Color", "White", "", False, "")
                    End If
                End If

            End If

        End If

        ' Set the line colour depending on the background colour
        If Int(FormColour.R) + Int(FormColour.G) + Int(FormColour.B) > 500 Then
            ' Use black
            If LineColour.Equals(Color.White) Then
                ' Uses the stricter 500 threshold, and it flips and saves the line colour only
                ' when it is currently the opposite of black or white.
                LineColour = Color.Black
                If SaveInMatch Then
                    If FromFormName(1) = "frmTT" Then
                        UpdateLine("Line Color", "Black", "", False, "")
                    End If
                End If

            End If

        Else
            ' Use white
            If LineColour.Equals(Color.Black) Then
                ' For sums of 500 or less, black lines become white. Other line colours are kept.
                LineColour = Color.White
                If SaveInMatch Then
                    If FromFormName(1) = "frmTT" Then
                        UpdateLine("Line Color", "White", "", False, "")
                    End If
                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Each call opens the file, appends one line with a line break, and closes it. AppendText
    ''' creates the file if it does not exist, and an empty Filename means the match file.
    ''' </summary>
    Friend Sub WriteLine(ByVal LineText As String, Optional ByVal Filename As String = "")

        ' If no file name has been specified in the call to this subroutine
        ' Then we assume that the Match File is to be written
        If Filename = "" Then Filename = MatchFileName

        fw = IO.File.AppendText(Filename)
        fw.AutoFlush = True
        fw.WriteLine(LineText)
        fw.Close()

    End Sub

    ''' <summary>
    ''' Has two modes. With only RecType1, for lines "Player,Ann" and "Player,Bob",
    ''' ReadLine("Player") returns "Ann,Bob,", with a trailing comma. With RecType2, for
    ''' "RangeValues,1,2", ReadLine("RangeValues","1") returns "2,". Any failure returns "".
    ''' </summary>
    Friend Function ReadLine(ByVal RecType1 As String, Optional ByVal RecType2 As String = "", Optional ByVal FileName As String = "") As String
        Dim TempString As String
        Dim Fields() As String

        Try
            If FileName = "" Then FileName = MatchFileName

            TempString = ""

            sr = IO.File.OpenText(FileName)
            Do While sr.Peek <> -1
                s = sr.ReadLine()
                ' A blank line ends the scan, so records after it are never read.
                If s = "" Then Exit Do
                Fields = Split(s, ",")
                If Trim(RecType2) = "" Then
                    ' Find each occurence of record RecType1 and concatenate all values with a comma separator

                    If Fields(0) = RecType1 Then
                        TempString += Fields(1) + ","
                    End If
                Else

                    ' And evaluates both sides, so a non-blank line with no comma raises an index
                    ' error here, and the Catch turns the whole result into "".
                    If Fields(0) = RecType1 And Fields(1) = RecType2 Then
                        ' If just RecType has been specified then just return the value in the second field
                        ' If RecType1 and RecType2 have been specified then return the value in the third field
                        If Fields.GetUpperBound(0) = 2 Then
                            TempString += Fields(2) + ","
                        Else
                            ' A matching line with two fields, or more than three, discards
                            ' everything gathered so far and ends the scan with "".
                            TempString = ""
                            Exit Do ' If RecType2 specified then we want the third value
                        End If
                    End If
                End If

            Loop
            sr.Close()

        Catch
            ' Failures such as a missing file yield an empty string, and the shared reader is
            ' closed if it was assigned.
            TempString = ""
            If sr IsNot Nothing Then sr.Close()
        End Try

        Return TempString
    End Function

    ''' <summary>
    ''' Reads the whole file into memory, rewrites it with matching lines replaced, then appends a
    ''' new record if nothing matched. For example, UpdateLine("RangeValues","1","5") turns
    ''' "RangeValues,1,2" into "RangeValues,1,5". Every rewritten line ends in CrLf.
    ''' </summary>
    Friend Sub UpdateLine(ByVal RecType As String, ByVal RecValue1 As String, Optional ByVal RecValue2 As String = "", Optional ByVal Replace As Boolean = False, Optional ByVal FileName As String = "")
        ' Use this subroutine to update a line in the file
        ' The file can be one of two formats
        ' <RecType>,<RecValue1>,<RecValue2>
        ' e.g. RangeValues,1,2
        ' <RecType>,<RecValue1>
        ' e.g. MatchTitle,WBA Final

        Dim TempStr As System.Text.StringBuilder
        Dim ValueExists As Boolean

        ' A blank record type is ignored without touching the file.
        If Trim(RecType) = "" Then Exit Sub

        If FileName = "" Then FileName = MatchFileName

        TempStr = New System.Text.StringBuilder
        ValueExists = False
        ' OpenText sits outside the Try, so a missing file raises to the caller before anything is
        ' read or written.
        sr = IO.File.OpenText(FileName)
        Try
            Do While sr.Peek <> -1
                s = sr.ReadLine()
                sa = Split(s, ",")
                ' With no second value, every line whose first field equals RecType is replaced,
                ' not just the first one.
                If Trim(RecValue2) = "" Then
                    If sa(0) = RecType Then
                        ' This record type will have just one value but its value will need updating
                        TempStr.Append(RecType + "," + RecValue1 + ControlChars.CrLf)
                        ValueExists = True
                    Else
                        TempStr.Append(s + ControlChars.CrLf)
                    End If
                Else
                    ' And evaluates sa(1) for every line, so a line with no comma throws. The
                    ' Finally then closes the reader, and the exception leaves the file unchanged
                    ' because the rewrite below is never reached.
                    If sa(0) = RecType And sa(1) = RecValue1 Then
                        ' This record type will have two values and one will need updating
                        If Not Replace Then
                            TempStr.Append(RecType + "," + RecValue1 + "," + RecValue2 + ControlChars.CrLf)
                        Else
                            ' Replace drops RecValue1 from the line, so "Key,A,B" becomes "Key,C"
                            ' for RecValue2 "C". A later call with RecValue1 "A" will no longer
                            ' match and will append instead.
                            TempStr.Append(RecType + "," + RecValue2 + ControlChars.CrLf)
                        End If
                        ValueExists = True
                    Else
                        TempStr.Append(s + ControlChars.CrLf)
                    End If
                End If

            Loop
        Finally
            sr.Close()
        End Try

        ' The reader has to be closed first, in the Finally above, because the same file is
        ' reopened here. CreateText truncates it before the rebuilt text is written.
        sw = IO.File.CreateText(FileName)
        sw.AutoFlush = True
        sw.Write(TempStr.ToString)
        sw.Close()

        ' ValueExists is set by any matching line, so a record is appended only when no line
        ' matched.
        If Not ValueExists Then
            ' Write new record at end of file
            sw = IO.File.AppendText(FileName)
            sw.AutoFlush = True
            ' New records always use the full "Type,Value1,Value2" form when RecValue2 is given,
            ' because the Replace flag is not consulted here.
            If Trim(RecValue2) = "" Then
                sw.WriteLine(RecType + "," + RecValue1)
            Else
                sw.WriteLine(RecType + "," + RecValue1 + "," + RecValue2)
            End If

            sw.Close()
        End If

    End Sub

End Module
