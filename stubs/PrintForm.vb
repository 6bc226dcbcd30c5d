' Stand-in for Microsoft.VisualBasic.PowerPacks.Printing.PrintForm, which can't be had here.
' It carries only the members the forms use: Print draws the form as it stands on screen onto
' a PrintDocument page and prints it with the printer settings and print action given.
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
            Using Document As New PrintDocument()
                If PrinterSettings IsNot Nothing Then Document.PrinterSettings = PrinterSettings
                If PrintAction = PrintAction.PrintToFile Then
                    Document.PrinterSettings.PrintToFile = True
                    Document.PrinterSettings.PrintFileName = PrintFileName
                End If
                Document.DocumentName = DocumentName
                AddHandler Document.PrintPage, Sub(sender, e) e.Graphics.DrawImage(Image, e.MarginBounds.Location)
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

    End Class

End Namespace
