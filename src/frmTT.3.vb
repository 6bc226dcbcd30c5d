' Turns player codes into display names, and writes one comma-separated export row for each video
' record.
Option Explicit On

Partial Public Class frmTT
    Inherits System.Windows.Forms.Form


	Private Function GetPlayerName(ByVal Player As String) As String
		' Only the team codes T and O have doubled ampersands collapsed to single ones; T1, T2, O1
		' and O2 return their names unchanged.
		Select Case Player
			Case "T"
				GetPlayerName = Replace(PlayerT, "&&", "&")
			Case "T1"
				GetPlayerName = PlayerT1
			Case "T2"
				GetPlayerName = PlayerT2
			Case "O"
				GetPlayerName = Replace(PlayerO, "&&", "&")
			Case "O1"
				GetPlayerName = PlayerO1
			Case "O2"
				GetPlayerName = PlayerO2
			' Any unmatched code yields "?".
			Case Else
				GetPlayerName = "?"
		End Select
	End Function


	
	Private Sub WriteExportLine(ByVal VidRec As VideoRecord)

		' Every field, the last one included, is followed by a comma, so the 20 fields give a row
		' ending in a trailing comma. Values are joined as they are, without quoting.
		s = VidRec.Name & ","
		s = s & VidRec.Position & ","
		s = s & VidRec.Duration & ","
		s = s & VidRec.PointNumber & ","
		s = s & VidRec.GameScore & ","
		s = s & VidRec.BreakPoint & ","
		s = s & VidRec.PointWonBy & ","
		s = s & VidRec.PointOutcome & ","
		s = s & VidRec.Server & ","
		s = s & VidRec.FirstServeOutcome & ","
		s = s & VidRec.SecondServeOutcome & ","
		s = s & VidRec.Returner & ","
		s = s & VidRec.ReturnType & ","
		s = s & VidRec.ReturnOutcome & ","
		s = s & VidRec.KeyShot & ","
		s = s & VidRec.KeyShotOutcome & ","
		s = s & VidRec.NetApproach & ","
		s = s & VidRec.Comment & ","
		s = s & VidRec.CustomStat & ","
		s = s & VidRec.RallyLength & ","
		' The finished row goes to WriteLine with VideoExtractFileName, once per record.
		WriteLine(s, VideoExtractFileName)

	End Sub

End Class
