' Builds the form's controls through InitializeComponent on construction and passes disposal
' straight to the base Form.
Partial Public Class frmGraphical
    Inherits System.Windows.Forms.Form

    Private TapAndHold As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
End Class
