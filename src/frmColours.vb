' Works as a colour picker: clicking any of the coloured panels copies that panel's BackColor into
' FormColour, calls SetFormColourName(True) and closes the form. The Cancel menu item closes the
' form without touching FormColour, so the earlier choice stays in place. However the form closes,
' the Closing handler passes it to ShowReturnForm, so a pick and a cancel leave by the same path.
' Resizing is passed on to HandleResize.
Imports System.ComponentModel

''' <summary>
''' The colours on offer are not set anywhere in this class; each one is whatever BackColor the
''' panel has at the moment it is clicked.
''' </summary>
Public Class frmColours

    ''' <summary>
    ''' Nothing is prepared on load, because each panel already carries its own colour.
    ''' </summary>
    Private Sub frmColours_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Panel1 through Panel42 each have a handler with these same three steps in this order. A new
    ''' swatch panel needs another copy with its own Handles clause, or it will show a colour but do
    ''' nothing when clicked.
    ''' </summary>
    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click
        ' The colour is read from the clicked panel at click time, so if Panel1 shows a dark blue,
        ' FormColour becomes that same dark blue, with no table or index in between.
        FormColour = Panel1.BackColor
        ' Called only after FormColour has been assigned, so it runs with the new colour already
        ' in place. Every panel handler passes the same True argument.
        SetFormColourName(True)
        ' Closing comes last because Close raises the Closing event, whose handler calls
        ' ShowReturnForm, and by then the new choice is already stored.
        Me.Close()
    End Sub

    Private Sub Panel2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.Click
        FormColour = Panel2.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel3.Click
        FormColour = Panel3.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel4.Click
        FormColour = Panel4.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel5.Click
        FormColour = Panel5.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel6.Click
        FormColour = Panel6.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel7.Click
        FormColour = Panel7.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel8.Click
        FormColour = Panel8.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel9.Click
        FormColour = Panel9.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel10.Click
        FormColour = Panel10.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel11.Click
        FormColour = Panel11.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel12.Click
        FormColour = Panel12.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel13.Click
        FormColour = Panel13.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel14.Click
        FormColour = Panel14.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel15.Click
        FormColour = Panel15.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel16.Click
        FormColour = Panel16.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel17.Click
        FormColour = Panel17.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel18.Click
        FormColour = Panel18.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel19.Click
        FormColour = Panel19.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel20.Click
        FormColour = Panel20.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel21.Click
        FormColour = Panel21.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel22.Click
        FormColour = Panel22.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel23.Click
        FormColour = Panel23.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel24.Click
        FormColour = Panel24.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel25.Click
        FormColour = Panel25.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel26.Click
        FormColour = Panel26.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel27.Click
        FormColour = Panel27.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel28_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel28.Click
        FormColour = Panel28.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel29_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel29.Click
        FormColour = Panel29.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel30.Click
        FormColour = Panel30.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel31_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel31.Click
        FormColour = Panel31.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel32.Click
        FormColour = Panel32.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel33_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel33.Click
        FormColour = Panel33.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel34.Click
        FormColour = Panel34.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel35.Click
        FormColour = Panel35.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel36_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel36.Click
        FormColour = Panel36.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel37.Click
        FormColour = Panel37.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel38.Click
        FormColour = Panel38.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel39_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel39.Click
        FormColour = Panel39.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel40.Click
        FormColour = Panel40.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    Private Sub Panel41_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel41.Click
        FormColour = Panel41.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    ''' <summary>
    ''' This is the last of the 42 swatch handlers. None of them compares the picked colour with the
    ''' current one, so choosing the colour already in FormColour still goes through the full
    ''' assign, name and close path.
    ''' </summary>
    Private Sub Panel42_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel42.Click
        FormColour = Panel42.BackColor
        SetFormColourName(True)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, whether it comes from a swatch click or from Cancel, since both end in
    ''' Me.Close. e.Cancel is never set here, so this handler does not stop the form from closing.
    ''' </summary>
    Private Sub frmColours_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The form hands ShowReturnForm both itself and the literal "frmColours". Renaming the
        ' class leaves this string unchanged.
        ShowReturnForm(Me, "frmColours", True)
    End Sub

    ''' <summary>
    ''' Cancel skips both the FormColour assignment and the SetFormColourName call, then closes
    ''' through the same Closing handler as a pick.
    ''' </summary>
    Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every size change passes the form itself and True to HandleResize, and this class keeps no
    ''' layout logic of its own.
    ''' </summary>
    Private Sub frmColours_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        HandleResize(Me, True)
    End Sub

End Class
