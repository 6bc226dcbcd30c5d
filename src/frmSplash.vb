Public Class frmSplash
    Private g As System.Drawing.Graphics = Nothing
    Private splashRegion As New Rectangle(0, 0, 0, 0)
    Private racketRegion As New Rectangle(0, 0, 0, 0)
    Private bmpSplash As Bitmap = Nothing
    Private bmpRacket As Bitmap = Nothing
    ''' <summary>
    ''' Scale factor applied to every layout offset in Paint; Load sets it to 1.0 and nothing shown
    ''' here changes it.
    ''' </summary>
    Private cs As Single = 1.0
    Private splashSrc As New Rectangle(0, 0, 0, 0)
    ''' <summary>
    ''' Has an event-handler signature so it can be attached to an event to close the form.
    ''' </summary>
    Friend Sub KillMe(ByVal o As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub
    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Hglass()
        tmrShow.Interval = 3500
        CurrentLocation = Me.Location
        cs = 1.0
        Me.TopMost = True
        Me.Menu = Nothing
        SetWhiteTransparant()
        bmpSplash = New Bitmap(GetResImage("splash.jpg"))
        splashRegion.Width = bmpSplash.Width
        splashRegion.Height = bmpSplash.Height
        ' Centres the image on the court; for example, a court width of 801 and an image width of
        ' 400 give 200.5, which rounds to even as 200 when stored in the Integer X.
        splashRegion.X = (CourtWidth - bmpSplash.Width) / 2
        splashRegion.Y = (CourtHeight - bmpSplash.Height) / 2
        splashSrc.X = 0
        splashSrc.Y = 0
        splashSrc.Width = bmpSplash.Width
        splashSrc.Height = bmpSplash.Height
        ' The Graphics is made once and clipped to the splash rectangle, so nothing Paint draws
        ' can spill outside the image.
        g = Me.CreateGraphics
        g.Clip = New Region(splashRegion)
    End Sub
    Private Sub frmSplash_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        SyncLock Me
            g.DrawImage(bmpSplash, splashRegion, 0, 0, bmpSplash.Width, bmpSplash.Height, GraphicsUnit.Pixel, imageAttr)
            ' Paints the area from 145*cs down to the bottom of the splash; with a height of 300
            ' that is a 155-pixel band where the text is drawn.
            g.FillRectangle(New SolidBrush(DefaultColor), splashRegion.X, splashRegion.Y + 145 * cs, splashRegion.Width, splashRegion.Height - 145 * cs)
            bmpRacket = New Bitmap(GetResImage("racket.png"))
            racketRegion.X = splashRegion.X + 10 * cs
            racketRegion.Y = splashRegion.Y + splashRegion.Height - 90 * cs
            racketRegion.Width = bmpRacket.Width * cs
            racketRegion.Height = bmpRacket.Height * cs
            g.DrawImage(bmpRacket, racketRegion, 0, 0, bmpRacket.Width, bmpRacket.Height, GraphicsUnit.Pixel, imageAttr)
            Dim fnt1, fnt2, fnt3Un, fnt3Bold, fnt4, fntJimmy As Font
            ' The average character width of the UI font is subtracted from each point size, so
            ' wider system metrics give smaller text.
            Dim uiFontSizes As SizeF = Form.GetAutoScaleSize(New Font("Microsoft Sans Serif", 8.25))
            fnt1 = New Font("Tahoma", 12 - uiFontSizes.Width, FontStyle.Regular)
            fnt2 = New Font("Tahoma", 13 - uiFontSizes.Width, FontStyle.Regular)
            fnt3Un = New Font("Tahoma", 15 - uiFontSizes.Width, FontStyle.Underline)
            fnt3Bold = New Font("Tahoma", 15 - uiFontSizes.Width, FontStyle.Bold)
            fnt4 = New Font("Tahoma", 13 - uiFontSizes.Width, FontStyle.Bold)
            fntJimmy = New Font("Tahoma", 17 - uiFontSizes.Width, FontStyle.Bold)
            Dim bBrush As SolidBrush = New SolidBrush(Color.White)
            g.DrawString(AppName, fntJimmy, bBrush, racketRegion.X + racketRegion.Width + 6 * cs, racketRegion.Y)
            g.DrawString(VersionNumber, fnt1, bBrush, splashRegion.X + 100 * cs, racketRegion.Y + 20 * cs)
            g.DrawString("... building a better player", fnt3Bold, New SolidBrush(DefaultBannerTextColor), splashRegion.X + 1 * cs, racketRegion.Y + 31 * cs)
            g.DrawString("www.tennis-tracker.example", fnt3Un, bBrush, splashRegion.X + 1 * cs, racketRegion.Y + 45 * cs)
            g.DrawString("© Maplecrest Software, 2025", fnt1, bBrush, splashRegion.X + 70 * cs, racketRegion.Y + 62 * cs)
            ' Or evaluates both sides; a match on either literal, including the one with a
            ' trailing space, shows "Evaluation" instead of the owner line.
            If KVal = "1234567890" Or KVal = "6876567683 " Then
                g.DrawString("Evaluation", fnt4, bBrush, splashRegion.X + 3 * cs, racketRegion.Y + 75 * cs)
            Else
                g.DrawString("Licensed to: " & OwnerVal, fnt4, bBrush, splashRegion.X + 3, racketRegion.Y + 75 * cs)
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Left empty so no background fill is painted before Paint draws.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub
    ''' <summary>
    ''' Only sets the flag; the timer is not stopped, so it keeps ticking at the current interval.
    ''' </summary>
    Private Sub tmrShow_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrShow.Tick
        SplashShown = True
    End Sub
    Private Sub frmSplash_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' For one specific OwnerVal, a right click disables the timer so the tick never sets the
        ' flag; for any other owner it raises the interval to 7000.
        If e.Button = MouseButtons.Right Then
            If OwnerVal = "Jordan Blake" Then
                Me.tmrShow.Enabled = False
                Exit Sub
            End If
            Me.tmrShow.Interval = 7000
        Else
            SplashShown = True
        End If
    End Sub
End Class
