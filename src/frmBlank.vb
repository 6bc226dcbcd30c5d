''' <summary>
''' Never shown: Main reads its AutoScaleDimensions to find the screen's scaling, and SetScale
''' takes its name.
''' </summary>
Public Class frmBlank
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Name = "frmBlank"
    End Sub

End Class
