' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm, which can't be had here.
' It carries only the members the forms use: Print draws the form as it stands on screen onto
' a PrintDocument page, scaled down to the margins if larger, and prints it with the printer
' settings and print action given.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrinterSettings As PrinterSettings
        Public Property PrintFileName As String
        Public Property DocumentName As String = "document"

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub Print()
            Dim Image As New Bitmap(Form.ClientSize.Width, Form.ClientSize.Height)
            Form.DrawToBitmap(Image, New Rectangle(0, 0, Image.Width, Image.Height))
            DrawControls(Form, Image, Point.Empty)
            Using Document As New PrintDocument()
                If PrinterSettings IsNot Nothing Then Document.PrinterSettings = PrinterSettings
                If PrintAction = PrintAction.PrintToFile Then
                    Document.PrinterSettings.PrintToFile = True
                    Document.PrinterSettings.PrintFileName = PrintFileName
                End If
                Document.DocumentName = DocumentName
                ' An image larger than the margins is scaled down into them, keeping its proportions.
                AddHandler Document.PrintPage, Sub(sender, e)
                                                   Dim Fit As Single = Math.Min(1, Math.Min(e.MarginBounds.Width / Image.Width, e.MarginBounds.Height / Image.Height))
                                                   e.Graphics.DrawImage(Image, e.MarginBounds.X, e.MarginBounds.Y, Image.Width * Fit, Image.Height * Fit)
                                               End Sub
                If PrintAction = PrintAction.PrintToPreview Then
                    Using Preview As New PrintPreviewDialog()
                        Preview.Document = Document
                        Preview.ShowDialog()
                    End Using
                Else
                    Document.Print()
                End If
            End Using
            Image.Dispose()
        End Sub

        ''' <summary>Draws the visible child controls back to front, as Mono's DrawToBitmap leaves them out.</summary>
        Private Sub DrawControls(Parent As Control, Image As Bitmap, Offset As Point)
            For Index As Integer = Parent.Controls.Count - 1 To 0 Step -1
                Dim Child As Control = Parent.Controls(Index)
                If Child.Visible AndAlso Child.Width > 0 AndAlso Child.Height > 0 Then
                    Dim At As New Point(Offset.X + Child.Left, Offset.Y + Child.Top)
                    Child.DrawToBitmap(Image, New Rectangle(At, Child.Size))
                    DrawControls(Child, Image, At)
                    ' A panel's FixedSingle frame, which Mono's DrawToBitmap also leaves out.
                    If TypeOf Child Is Panel AndAlso DirectCast(Child, Panel).BorderStyle = BorderStyle.FixedSingle Then
                        Using Frame As Graphics = Graphics.FromImage(Image)
                            Frame.DrawRectangle(Pens.Black, At.X, At.Y, Child.Width - 1, Child.Height - 1)
                        End Using
                    End If
                End If
            Next
        End Sub

    End Class

End Namespace
