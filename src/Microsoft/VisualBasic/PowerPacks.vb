' Declares an empty internal class whose only member is a parameterless constructor that does
' nothing.
Namespace Microsoft.VisualBasic
    Friend Class PowerPacks
        Public Sub New()
        End Sub
    End Class
End Namespace
