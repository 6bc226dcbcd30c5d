' Shows the text file named by TextFormData in an editable box and lets the user save it back,
' print it across pages or toggle word wrap. TextFormData must be set before the form loads,
' because Load reads that path; if the read fails, a warning is shown and the form closes.
' Printing opens a page setup dialog, then PrintPage is raised once per page, with PageNumber
' carrying the character offset between calls. Closing the form hands control back through
' ShowReturnForm.
Imports System.Drawing.Printing

Public Class frmHelp

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private SaveText As String
    ''' <summary>
    ''' Path of the file that LoadText reads and mnuSave_Click overwrites.
    ''' </summary>
    Public Property TextFormData() As String
        ' Return property values.
        Get
            Return prpTextFormData
        End Get
        ' Set property values.
        Set(ByVal Value As String)
            prpTextFormData = Value
        End Set
    End Property
    Private prpTextFormData As String

    Private Sub LoadText()
        Try
            ' Line feeds become CR+LF so the TextBox shows line breaks; CR+LF ones stay single.
            txtHelp.Text = System.IO.File.ReadAllText(prpTextFormData).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
            ' The box fills the client area less 10×cf in width and 5×cf below its top, the same
            ' formula the Resize handler uses.
            txtHelp.Width = ClientSize.Width - (10 * cf)
            txtHelp.Height = ClientSize.Height - txtHelp.Top - (5 * cf)
        Catch ex As Exception
            MessageBox.Show("System Error - invalid frmHelp Load type: " & prpTextFormData, AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.Close()
            Exit Sub
        End Try
        SaveText = txtHelp.Text
        txtHelp.Focus()
        ' Places the caret at the end of the text with nothing selected.
        txtHelp.Select(Len(txtHelp.Text), 0)
    End Sub

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadText()
    End Sub

    Private Sub frmHelp_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Call ShowReturnForm(Me, "frmHelp", True)
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' The saved text is trimmed and ends with exactly one CR+LF, and the box is cleared before
        ' the form closes.
        System.IO.File.WriteAllText(prpTextFormData, txtHelp.Text.Trim() & vbCrLf)
        txtHelp.Text = ""
        Me.Close()
    End Sub

    Private Sub frmHelp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        txtHelp.Width = ClientSize.Width - (10 * cf)
        txtHelp.Height = ClientSize.Height - txtHelp.Top - (5 * cf)
    End Sub

    Private PageNumber As Integer ' character position where the next page starts
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim MyFont As New Font("Microsoft Sans Serif", 10)
        Dim PrintFont As Font
        Dim PaperHeight, PaperWidth As Integer
        Dim LeftMargin, RightMargin, TopMargin, BottomMargin As Integer
        Dim ps As PageSettings = PrintDocument1.DefaultPageSettings
        ' Printable height and width are the paper size minus the margins; for example, a height
        ' of 1100 with margins of 100 at top and bottom leaves 900, in hundredths of an inch.
        PaperHeight = ps.PaperSize.Height - ps.Margins.Top - ps.Margins.Bottom
        PaperWidth = ps.PaperSize.Width - ps.Margins.Left - ps.Margins.Right
        LeftMargin = ps.Margins.Left
        TopMargin = ps.Margins.Top
        ps = Nothing

        ' In landscape the printable height and width are swapped, while the margins keep the
        ' values read above.
        If PrintDocument1.DefaultPageSettings.Landscape Then 'reverse page layout
            Dim HoldPaperSize As Integer = PaperHeight
            PaperHeight = PaperWidth
            PaperWidth = HoldPaperSize
        End If

        Dim LineNumberOnPage As Integer = CInt(PaperHeight / MyFont.Height)

        Dim PrintableArea As New RectangleF(LeftMargin, TopMargin, PaperWidth, PaperHeight)

        ' LineLimit makes measuring and drawing use whole lines only, so CharFitted ends at a line
        ' boundary and the next page begins on a fresh line.
        Dim x As New StringFormat(StringFormatFlags.LineLimit)

        Dim CharFitted, LineFitted As Integer

        ' The text is measured and drawn on the page bitmap, as Mono's printer graphics place
        ' text in points.
        PrintOnBitmap(e, Sub(g)
                             ' count the characters that fit on the page
                             g.MeasureString(Mid(txtHelp.Text, PageNumber + 1), MyFont, _
                               New SizeF(PaperWidth, PaperHeight), x, _
                               CharFitted, LineFitted)
                             ' print it
                             g.DrawString(Mid(txtHelp.Text, PageNumber + 1), MyFont, _
                               Brushes.Black, PrintableArea, x)
                         End Sub)
        ' move on by the number of characters fitted on the page
        PageNumber += CharFitted

        ' If there are more chars, set HasMorePages to True
        If PageNumber < txtHelp.Text.Length Then
            ' Returning with HasMorePages True makes PrintDocument raise PrintPage again for the
            ' next page.
            e.HasMorePages = True
            Exit Sub
        Else
            ' Setting the offset back to zero lets the next print job start at the beginning of
            ' the text.
            e.HasMorePages = False
            PageNumber = 0 ' reset position
        End If

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Try
            ' The dialog starts from the document's current settings; only OK prints, and the
            ' chosen settings are kept for later prints. Any exception from the dialog or from
            ' printing is shown with its message.
            Dim PageSetupDialog1 As New PageSetupDialog
            PageSetupDialog1.Document = PrintDocument1
            PageSetupDialog1.PageSettings = PrintDocument1.DefaultPageSettings
            If PageSetupDialog1.ShowDialog = DialogResult.OK Then
                PrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
                PrintDocument1.Print()
            End If
            PageSetupDialog1.Dispose()
            PageSetupDialog1 = Nothing
        Catch ex As Exception
            MessageBox.Show(GetResString("Failed to Print") & ": " & ex.Message, AppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub imgLogo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        DrawRacket(e)
    End Sub

    Private Sub mnuWordWrap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWordWrap.Click
        ' With wrapping on, a horizontal bar is not needed, so only the vertical one is shown;
        ' with wrapping off, both bars are shown.
        mnuWordWrap.Checked = Not mnuWordWrap.Checked
        txtHelp.WordWrap = mnuWordWrap.Checked
        If mnuWordWrap.Checked Then
            txtHelp.ScrollBars = ScrollBars.Vertical
        Else
            txtHelp.ScrollBars = ScrollBars.Both
        End If
    End Sub
End Class
