' Turns one GSMRecord into a single comma-separated text line, with its fields in a fixed order,
' and passes that line to WriteLine together with GSMExtractFileName.
Option Strict On
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class frmTT
    Inherits Form

    Private Sub WriteGSMExportLine(VidRec As GSMRecord)

        ' The order of these concatenations sets the column order, so moving or inserting a field
        ' shifts every later column. This first assignment replaces s, so text from an earlier
        ' call does not carry over.
        s = CStr(VidRec.PointNumber) + ","
        s = s + CStr(VidRec.MatchScore) + ","
        s = s + CStr(VidRec.GameScore) + ","
        s = s + CStr(VidRec.BreakPoint) + ","
        s = s + CStr(VidRec.PointWonBy) + ","
        s = s + CStr(VidRec.PointOutcome) + ","
        s = s + CStr(VidRec.Server) + ","
        s = s + CStr(VidRec.ServeCourt) + ","
        s = s + CStr(VidRec.FirstServeShotPosition) + ","
        s = s + CStr(VidRec.FirstServeBouncePoint) + ","
        s = s + CStr(VidRec.FirstServeOutcome) + ","
        s = s + CStr(VidRec.SecondServeShotPosition) + ","
        s = s + CStr(VidRec.SecondServeBouncePoint) + ","
        s = s + CStr(VidRec.SecondServeOutcome) + ","
        s = s + CStr(VidRec.Returner) + ","
        s = s + CStr(VidRec.ReturnType) + ","
        s = s + CStr(VidRec.ReturnShotPosition) + ","
        s = s + CStr(VidRec.ReturnBouncePoint) + ","
        s = s + CStr(VidRec.ReturnOutcome) + ","
        s = s + CStr(VidRec.KeyShotPlayer) + ","
        s = s + CStr(VidRec.KeyShotType) + ","
        s = s + CStr(VidRec.KeyShotPosition) + ","
        s = s + CStr(VidRec.KeyShotBouncePoint) + ","
        s = s + CStr(VidRec.KeyShotOutcome) + ","
        s = s + CStr(VidRec.NetApproach) + ","
        s = s + CStr(VidRec.RallyLength) + ","
        ' RallyShotsJSON is appended as it is, without CStr. Like every value before it, it is
        ' followed by a comma, so the line ends with one.
        s = s + VidRec.RallyShotsJSON + ","  'JSON string

        WriteLine(s, GSMExtractFileName)

    End Sub

End Class
