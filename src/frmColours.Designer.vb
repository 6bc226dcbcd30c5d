<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColours
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlColors As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Friend WithEvents Panel40 As System.Windows.Forms.Panel
    Friend WithEvents Panel41 As System.Windows.Forms.Panel
    Friend WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    Friend WithEvents Panel36 As System.Windows.Forms.Panel
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuCancel As System.Windows.Forms.MenuItem
    Friend WithEvents Panel42 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColours))
        Me.pnlColors = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel42 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel39 = New System.Windows.Forms.Panel
        Me.Panel41 = New System.Windows.Forms.Panel
        Me.Panel38 = New System.Windows.Forms.Panel
        Me.Panel37 = New System.Windows.Forms.Panel
        Me.Panel33 = New System.Windows.Forms.Panel
        Me.Panel34 = New System.Windows.Forms.Panel
        Me.Panel35 = New System.Windows.Forms.Panel
        Me.Panel36 = New System.Windows.Forms.Panel
        Me.Panel32 = New System.Windows.Forms.Panel
        Me.Panel31 = New System.Windows.Forms.Panel
        Me.Panel27 = New System.Windows.Forms.Panel
        Me.Panel28 = New System.Windows.Forms.Panel
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.Panel30 = New System.Windows.Forms.Panel
        Me.Panel26 = New System.Windows.Forms.Panel
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel40 = New System.Windows.Forms.Panel
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuCancel = New System.Windows.Forms.MenuItem
        Me.pnlColors.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlColors
        '
        Me.pnlColors.AccessibleDescription = Nothing
        Me.pnlColors.AccessibleName = Nothing
        resources.ApplyResources(Me.pnlColors, "pnlColors")
        Me.pnlColors.BackColor = System.Drawing.Color.LightGray
        Me.pnlColors.BackgroundImage = Nothing
        Me.pnlColors.Controls.Add(Me.Panel3)
        Me.pnlColors.Controls.Add(Me.Panel42)
        Me.pnlColors.Controls.Add(Me.Panel13)
        Me.pnlColors.Controls.Add(Me.Label8)
        Me.pnlColors.Controls.Add(Me.Panel39)
        Me.pnlColors.Controls.Add(Me.Panel41)
        Me.pnlColors.Controls.Add(Me.Panel38)
        Me.pnlColors.Controls.Add(Me.Panel37)
        Me.pnlColors.Controls.Add(Me.Panel33)
        Me.pnlColors.Controls.Add(Me.Panel34)
        Me.pnlColors.Controls.Add(Me.Panel35)
        Me.pnlColors.Controls.Add(Me.Panel36)
        Me.pnlColors.Controls.Add(Me.Panel32)
        Me.pnlColors.Controls.Add(Me.Panel31)
        Me.pnlColors.Controls.Add(Me.Panel27)
        Me.pnlColors.Controls.Add(Me.Panel28)
        Me.pnlColors.Controls.Add(Me.Panel29)
        Me.pnlColors.Controls.Add(Me.Panel30)
        Me.pnlColors.Controls.Add(Me.Panel26)
        Me.pnlColors.Controls.Add(Me.Panel25)
        Me.pnlColors.Controls.Add(Me.Panel21)
        Me.pnlColors.Controls.Add(Me.Panel22)
        Me.pnlColors.Controls.Add(Me.Panel23)
        Me.pnlColors.Controls.Add(Me.Panel24)
        Me.pnlColors.Controls.Add(Me.Panel20)
        Me.pnlColors.Controls.Add(Me.Panel19)
        Me.pnlColors.Controls.Add(Me.Panel15)
        Me.pnlColors.Controls.Add(Me.Panel16)
        Me.pnlColors.Controls.Add(Me.Panel17)
        Me.pnlColors.Controls.Add(Me.Panel18)
        Me.pnlColors.Controls.Add(Me.Panel14)
        Me.pnlColors.Controls.Add(Me.Panel9)
        Me.pnlColors.Controls.Add(Me.Panel10)
        Me.pnlColors.Controls.Add(Me.Panel11)
        Me.pnlColors.Controls.Add(Me.Panel12)
        Me.pnlColors.Controls.Add(Me.Panel8)
        Me.pnlColors.Controls.Add(Me.Panel7)
        Me.pnlColors.Controls.Add(Me.Panel4)
        Me.pnlColors.Controls.Add(Me.Panel5)
        Me.pnlColors.Controls.Add(Me.Panel6)
        Me.pnlColors.Controls.Add(Me.Panel2)
        Me.pnlColors.Controls.Add(Me.Panel1)
        Me.pnlColors.Controls.Add(Me.Panel40)
        Me.pnlColors.Font = Nothing
        Me.pnlColors.Name = "pnlColors"
        '
        'Panel3
        '
        Me.Panel3.AccessibleDescription = Nothing
        Me.Panel3.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackColor = System.Drawing.Color.PaleGreen
        Me.Panel3.BackgroundImage = Nothing
        Me.Panel3.Font = Nothing
        Me.Panel3.Name = "Panel3"
        '
        'Panel42
        '
        Me.Panel42.AccessibleDescription = Nothing
        Me.Panel42.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel42, "Panel42")
        Me.Panel42.BackColor = System.Drawing.Color.DarkBlue
        Me.Panel42.BackgroundImage = Nothing
        Me.Panel42.Font = Nothing
        Me.Panel42.Name = "Panel42"
        '
        'Panel13
        '
        Me.Panel13.AccessibleDescription = Nothing
        Me.Panel13.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Panel13.BackgroundImage = Nothing
        Me.Panel13.Font = Nothing
        Me.Panel13.Name = "Panel13"
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = Nothing
        Me.Label8.AccessibleName = Nothing
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Font = Nothing
        Me.Label8.Name = "Label8"
        '
        'Panel39
        '
        Me.Panel39.AccessibleDescription = Nothing
        Me.Panel39.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel39, "Panel39")
        Me.Panel39.BackColor = System.Drawing.Color.SlateBlue
        Me.Panel39.BackgroundImage = Nothing
        Me.Panel39.Font = Nothing
        Me.Panel39.Name = "Panel39"
        '
        'Panel41
        '
        Me.Panel41.AccessibleDescription = Nothing
        Me.Panel41.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel41, "Panel41")
        Me.Panel41.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel41.BackgroundImage = Nothing
        Me.Panel41.Font = Nothing
        Me.Panel41.Name = "Panel41"
        '
        'Panel38
        '
        Me.Panel38.AccessibleDescription = Nothing
        Me.Panel38.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel38, "Panel38")
        Me.Panel38.BackColor = System.Drawing.Color.Sienna
        Me.Panel38.BackgroundImage = Nothing
        Me.Panel38.Font = Nothing
        Me.Panel38.Name = "Panel38"
        '
        'Panel37
        '
        Me.Panel37.AccessibleDescription = Nothing
        Me.Panel37.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel37, "Panel37")
        Me.Panel37.BackColor = System.Drawing.Color.SeaGreen
        Me.Panel37.BackgroundImage = Nothing
        Me.Panel37.Font = Nothing
        Me.Panel37.Name = "Panel37"
        '
        'Panel33
        '
        Me.Panel33.AccessibleDescription = Nothing
        Me.Panel33.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel33, "Panel33")
        Me.Panel33.BackColor = System.Drawing.Color.PaleVioletRed
        Me.Panel33.BackgroundImage = Nothing
        Me.Panel33.Font = Nothing
        Me.Panel33.Name = "Panel33"
        '
        'Panel34
        '
        Me.Panel34.AccessibleDescription = Nothing
        Me.Panel34.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel34, "Panel34")
        Me.Panel34.BackColor = System.Drawing.Color.Peru
        Me.Panel34.BackgroundImage = Nothing
        Me.Panel34.Font = Nothing
        Me.Panel34.Name = "Panel34"
        '
        'Panel35
        '
        Me.Panel35.AccessibleDescription = Nothing
        Me.Panel35.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel35, "Panel35")
        Me.Panel35.BackColor = System.Drawing.Color.RosyBrown
        Me.Panel35.BackgroundImage = Nothing
        Me.Panel35.Font = Nothing
        Me.Panel35.Name = "Panel35"
        '
        'Panel36
        '
        Me.Panel36.AccessibleDescription = Nothing
        Me.Panel36.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel36, "Panel36")
        Me.Panel36.BackColor = System.Drawing.Color.RoyalBlue
        Me.Panel36.BackgroundImage = Nothing
        Me.Panel36.Font = Nothing
        Me.Panel36.Name = "Panel36"
        '
        'Panel32
        '
        Me.Panel32.AccessibleDescription = Nothing
        Me.Panel32.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel32, "Panel32")
        Me.Panel32.BackColor = System.Drawing.Color.OrangeRed
        Me.Panel32.BackgroundImage = Nothing
        Me.Panel32.Font = Nothing
        Me.Panel32.Name = "Panel32"
        '
        'Panel31
        '
        Me.Panel31.AccessibleDescription = Nothing
        Me.Panel31.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel31, "Panel31")
        Me.Panel31.BackColor = System.Drawing.Color.DimGray
        Me.Panel31.BackgroundImage = Nothing
        Me.Panel31.Font = Nothing
        Me.Panel31.Name = "Panel31"
        '
        'Panel27
        '
        Me.Panel27.AccessibleDescription = Nothing
        Me.Panel27.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel27, "Panel27")
        Me.Panel27.BackColor = System.Drawing.Color.MediumAquamarine
        Me.Panel27.BackgroundImage = Nothing
        Me.Panel27.Font = Nothing
        Me.Panel27.Name = "Panel27"
        '
        'Panel28
        '
        Me.Panel28.AccessibleDescription = Nothing
        Me.Panel28.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel28, "Panel28")
        Me.Panel28.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.Panel28.BackgroundImage = Nothing
        Me.Panel28.Font = Nothing
        Me.Panel28.Name = "Panel28"
        '
        'Panel29
        '
        Me.Panel29.AccessibleDescription = Nothing
        Me.Panel29.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel29, "Panel29")
        Me.Panel29.BackColor = System.Drawing.Color.Olive
        Me.Panel29.BackgroundImage = Nothing
        Me.Panel29.Font = Nothing
        Me.Panel29.Name = "Panel29"
        '
        'Panel30
        '
        Me.Panel30.AccessibleDescription = Nothing
        Me.Panel30.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel30, "Panel30")
        Me.Panel30.BackColor = System.Drawing.Color.OliveDrab
        Me.Panel30.BackgroundImage = Nothing
        Me.Panel30.Font = Nothing
        Me.Panel30.Name = "Panel30"
        '
        'Panel26
        '
        Me.Panel26.AccessibleDescription = Nothing
        Me.Panel26.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel26, "Panel26")
        Me.Panel26.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel26.BackgroundImage = Nothing
        Me.Panel26.Font = Nothing
        Me.Panel26.Name = "Panel26"
        '
        'Panel25
        '
        Me.Panel25.AccessibleDescription = Nothing
        Me.Panel25.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel25, "Panel25")
        Me.Panel25.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel25.BackgroundImage = Nothing
        Me.Panel25.Font = Nothing
        Me.Panel25.Name = "Panel25"
        '
        'Panel21
        '
        Me.Panel21.AccessibleDescription = Nothing
        Me.Panel21.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel21, "Panel21")
        Me.Panel21.BackColor = System.Drawing.Color.LightCoral
        Me.Panel21.BackgroundImage = Nothing
        Me.Panel21.Font = Nothing
        Me.Panel21.Name = "Panel21"
        '
        'Panel22
        '
        Me.Panel22.AccessibleDescription = Nothing
        Me.Panel22.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel22, "Panel22")
        Me.Panel22.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel22.BackgroundImage = Nothing
        Me.Panel22.Font = Nothing
        Me.Panel22.Name = "Panel22"
        '
        'Panel23
        '
        Me.Panel23.AccessibleDescription = Nothing
        Me.Panel23.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel23, "Panel23")
        Me.Panel23.BackColor = System.Drawing.Color.LightGreen
        Me.Panel23.BackgroundImage = Nothing
        Me.Panel23.Font = Nothing
        Me.Panel23.Name = "Panel23"
        '
        'Panel24
        '
        Me.Panel24.AccessibleDescription = Nothing
        Me.Panel24.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel24, "Panel24")
        Me.Panel24.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel24.BackgroundImage = Nothing
        Me.Panel24.Font = Nothing
        Me.Panel24.Name = "Panel24"
        '
        'Panel20
        '
        Me.Panel20.AccessibleDescription = Nothing
        Me.Panel20.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel20, "Panel20")
        Me.Panel20.BackColor = System.Drawing.Color.LawnGreen
        Me.Panel20.BackgroundImage = Nothing
        Me.Panel20.Font = Nothing
        Me.Panel20.Name = "Panel20"
        '
        'Panel19
        '
        Me.Panel19.AccessibleDescription = Nothing
        Me.Panel19.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel19, "Panel19")
        Me.Panel19.BackColor = System.Drawing.Color.IndianRed
        Me.Panel19.BackgroundImage = Nothing
        Me.Panel19.Font = Nothing
        Me.Panel19.Name = "Panel19"
        '
        'Panel15
        '
        Me.Panel15.AccessibleDescription = Nothing
        Me.Panel15.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel15.BackgroundImage = Nothing
        Me.Panel15.Font = Nothing
        Me.Panel15.Name = "Panel15"
        '
        'Panel16
        '
        Me.Panel16.AccessibleDescription = Nothing
        Me.Panel16.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.BackColor = System.Drawing.Color.Gold
        Me.Panel16.BackgroundImage = Nothing
        Me.Panel16.Font = Nothing
        Me.Panel16.Name = "Panel16"
        '
        'Panel17
        '
        Me.Panel17.AccessibleDescription = Nothing
        Me.Panel17.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.BackColor = System.Drawing.Color.Goldenrod
        Me.Panel17.BackgroundImage = Nothing
        Me.Panel17.Font = Nothing
        Me.Panel17.Name = "Panel17"
        '
        'Panel18
        '
        Me.Panel18.AccessibleDescription = Nothing
        Me.Panel18.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel18, "Panel18")
        Me.Panel18.BackColor = System.Drawing.Color.Green
        Me.Panel18.BackgroundImage = Nothing
        Me.Panel18.Font = Nothing
        Me.Panel18.Name = "Panel18"
        '
        'Panel14
        '
        Me.Panel14.AccessibleDescription = Nothing
        Me.Panel14.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel14.BackgroundImage = Nothing
        Me.Panel14.Font = Nothing
        Me.Panel14.Name = "Panel14"
        '
        'Panel9
        '
        Me.Panel9.AccessibleDescription = Nothing
        Me.Panel9.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.Panel9.BackgroundImage = Nothing
        Me.Panel9.Font = Nothing
        Me.Panel9.Name = "Panel9"
        '
        'Panel10
        '
        Me.Panel10.AccessibleDescription = Nothing
        Me.Panel10.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.BackColor = System.Drawing.Color.DarkKhaki
        Me.Panel10.BackgroundImage = Nothing
        Me.Panel10.Font = Nothing
        Me.Panel10.Name = "Panel10"
        '
        'Panel11
        '
        Me.Panel11.AccessibleDescription = Nothing
        Me.Panel11.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Panel11.BackgroundImage = Nothing
        Me.Panel11.Font = Nothing
        Me.Panel11.Name = "Panel11"
        '
        'Panel12
        '
        Me.Panel12.AccessibleDescription = Nothing
        Me.Panel12.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.BackColor = System.Drawing.Color.DarkOrange
        Me.Panel12.BackgroundImage = Nothing
        Me.Panel12.Font = Nothing
        Me.Panel12.Name = "Panel12"
        '
        'Panel8
        '
        Me.Panel8.AccessibleDescription = Nothing
        Me.Panel8.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.BackColor = System.Drawing.Color.DarkCyan
        Me.Panel8.BackgroundImage = Nothing
        Me.Panel8.Font = Nothing
        Me.Panel8.Name = "Panel8"
        '
        'Panel7
        '
        Me.Panel7.AccessibleDescription = Nothing
        Me.Panel7.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.BackColor = System.Drawing.Color.Crimson
        Me.Panel7.BackgroundImage = Nothing
        Me.Panel7.Font = Nothing
        Me.Panel7.Name = "Panel7"
        '
        'Panel4
        '
        Me.Panel4.AccessibleDescription = Nothing
        Me.Panel4.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.BackgroundImage = Nothing
        Me.Panel4.Font = Nothing
        Me.Panel4.Name = "Panel4"
        '
        'Panel5
        '
        Me.Panel5.AccessibleDescription = Nothing
        Me.Panel5.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.BackColor = System.Drawing.Color.Coral
        Me.Panel5.BackgroundImage = Nothing
        Me.Panel5.Font = Nothing
        Me.Panel5.Name = "Panel5"
        '
        'Panel6
        '
        Me.Panel6.AccessibleDescription = Nothing
        Me.Panel6.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel6.BackgroundImage = Nothing
        Me.Panel6.Font = Nothing
        Me.Panel6.Name = "Panel6"
        '
        'Panel2
        '
        Me.Panel2.AccessibleDescription = Nothing
        Me.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.CadetBlue
        Me.Panel2.BackgroundImage = Nothing
        Me.Panel2.Font = Nothing
        Me.Panel2.Name = "Panel2"
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.Brown
        Me.Panel1.BackgroundImage = Nothing
        Me.Panel1.Font = Nothing
        Me.Panel1.Name = "Panel1"
        '
        'Panel40
        '
        Me.Panel40.AccessibleDescription = Nothing
        Me.Panel40.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel40, "Panel40")
        Me.Panel40.BackColor = System.Drawing.Color.LightSeaGreen
        Me.Panel40.BackgroundImage = Nothing
        Me.Panel40.Font = Nothing
        Me.Panel40.Name = "Panel40"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCancel})
        resources.ApplyResources(Me.MainMenu1, "MainMenu1")
        '
        'mnuCancel
        '
        resources.ApplyResources(Me.mnuCancel, "mnuCancel")
        Me.mnuCancel.Index = 0
        '
        'frmColours
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.pnlColors)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Menu = Me.MainMenu1
        Me.Name = "frmColours"
        Me.pnlColors.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
