Imports System.Drawing.Printing

''' <summary>
''' Checks that the help form prints a long text file on as many pages as its print preview shows.
''' Every tenth line carries a long tail, so both wrapping and paging come into play. A PrintPage
''' handler counts the pages, first through the form's print item and then through a
''' PreviewPrintController, which renders without a printer.
''' </summary>
Public Class HelpTests

    <Fact>
    Sub PrintingALongFileTakesAsManyPagesAsItsPreview()
        UI(Sub()
               Dim Lines As New List(Of String)
               For n = 1 To 100
                   Lines.Add("Line " & n & If(n Mod 10 = 0, String.Concat(Enumerable.Repeat(" long words run on past the right edge", 6)), ""))
               Next
               File.WriteAllLines(Path.Combine(DataFolder, "Long.txt"), Lines)
               ' What the scoreboard's Edit Match File item does with a file name.
               TextFormData = Path.Combine(DataFolder, "Long.txt")
               CallShowForm(frmTTM, "frmHelp")
               Dim Printed As Integer
               AddHandler frmHelpM.PrintDocument1.PrintPage, Sub(Sender, e) Printed += 1
               ScoreboardTests.Answering("OK", Sub() Handle(frmHelpM, "mnuPrint_Click"))
               Dim Pages As Integer = Printed
               Printed = 0
               ' The same document rendered for preview must raise PrintPage as many times as the
               ' real print did.
               frmHelpM.PrintDocument1.PrintController = New PreviewPrintController
               frmHelpM.PrintDocument1.Print()
               Assert.Equal(Printed, Pages)
               frmHelpM.Close()
           End Sub)
    End Sub

End Class
