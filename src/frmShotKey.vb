''' <summary>
''' Shows a legend of shot outcomes: each of the six panels repaints itself by passing its own label
''' to DrawBall at 0,0 with the same value 7, so the panels differ only by label. Load just whitens
''' the form and hides lblClose.
''' </summary>
Public Class frmShotKey

    Private Sub frmShotKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.White
        lblClose.Hide()
    End Sub

    Private Sub p1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p1.Paint
        ' Drawing in the Paint handler redraws the mark whenever the panel is invalidated, such as
        ' after being covered.
        DrawBall(e.Graphics, "In", 0, 0, 7)
    End Sub

    Private Sub p2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p2.Paint
        DrawBall(e.Graphics, "Serve Winner", 0, 0, 7)
    End Sub

    Private Sub p3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p3.Paint
        DrawBall(e.Graphics, "Ace", 0, 0, 7)
    End Sub

    Private Sub p4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p4.Paint
        DrawBall(e.Graphics, "Out", 0, 0, 7)
    End Sub

    Private Sub p5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p5.Paint
        DrawBall(e.Graphics, "Let", 0, 0, 7)
    End Sub

    Private Sub p6_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles p6.Paint
        DrawBall(e.Graphics, "Out Pressing", 0, 0, 7)
    End Sub
End Class
