''' <summary>
''' On load, moves the txtFocusHold control to the left of the form's visible area.
''' </summary>
Public Class frmReportBackground

    Private Sub frmReportBackground_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtFocusHold.Left = -500

    End Sub
End Class
