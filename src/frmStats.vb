' Windows Forms statistics screen that holds paired Short counters for serving, point outcomes,
' serves, receiving, break points and approaches, each kept in T, T2, O and O2 variants where
' declared. Its controls include a custom-stats panel with a vertical scroll bar, menu items for
' custom stats and pressing errors, and a print component. A design-mode flag and a list of custom
' stat values are ready before the controls are built.
Partial Public Class frmStats
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblPlayer1 As System.Windows.Forms.Label
    Friend WithEvents PrintForm1 As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Private components As System.ComponentModel.IContainer 'Required by the Windows Form Designer
    Friend WithEvents pnlCustomStats As System.Windows.Forms.Panel
    Friend WithEvents mnuShowCustomStats As System.Windows.Forms.MenuItem
    Friend WithEvents VScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents lblSpacer As System.Windows.Forms.Label
    Friend WithEvents mnuShowPressingErrors As System.Windows.Forms.MenuItem

    ' Serving
    Dim DoubleFaultsT As Short
    ''' <summary>
    ''' Every counter is a Short (-32768 to 32767); with Visual Basic's default overflow checking,
    ''' going past that range throws an OverflowException instead of wrapping.
    ''' </summary>
    Dim DoubleFaultsT2 As Short
    Dim DoubleFaultsO As Short
    Dim DoubleFaultsO2 As Short
    Dim AcesT As Short
    Dim AcesT2 As Short
    Dim AcesO As Short
    Dim AcesO2 As Short
    Dim ServeWinnersT As Short
    Dim ServeWinnersT2 As Short
    Dim ServeWinnersO As Short
    Dim ServeWinnersO2 As Short
    ' Points
    Dim WinnersT As Short
    Dim WinnersT2 As Short
    Dim WinnersO As Short
    Dim WinnersO2 As Short
    Dim ForcingErrorsT As Short
    Dim ForcingErrorsT2 As Short
    Dim ForcingErrorsO As Short
    Dim ForcingErrorsO2 As Short
    Dim UnforcedErrorsT As Short
    Dim UnforcedErrorsT2 As Short
    Dim UnforcedErrorsO As Short
    Dim UnforcedErrorsO2 As Short
    Dim PressingErrorsT As Short
    Dim PressingErrorsT2 As Short
    Dim PressingErrorsO As Short
    Dim PressingErrorsO2 As Short


    Dim FirstServesT As Short
    Dim FirstServesO As Short
    Dim SecondServesT As Short
    Dim SecondServesO As Short
    Dim FirstServesT2 As Short
    Dim FirstServesO2 As Short
    Dim SecondServesT2 As Short
    Dim SecondServesO2 As Short
    ' Points
    Dim PointsWonOnFirstServeT As Short
    Dim PointsWonOnSecondServeT As Short
    Dim PointsWonOnFirstServeO As Short
    Dim PointsWonOnSecondServeO As Short
    Dim PointsWonOnFirstServeT2 As Short
    Dim PointsWonOnSecondServeT2 As Short
    Dim PointsWonOnFirstServeO2 As Short
    Dim PointsWonOnSecondServeO2 As Short
    Dim PointsWonReceivingT As Short
    Dim PointsWonReceivingO As Short
    Dim PointsWonReceivingT2 As Short
    Dim PointsWonReceivingO2 As Short
    Dim PointsReceivingT As Short
    Dim PointsReceivingO As Short
    Dim PointsReceivingT2 As Short
    Dim PointsReceivingO2 As Short

    ''' <summary>
    ''' Totals and break points come only in T and O forms, with no T2 or O2 counterparts, unlike
    ''' the groups above.
    ''' </summary>
    Dim TotPointsWonT As Short
    Dim TotPointsWonO As Short
    Dim BreakPointsWonT As Short
    Dim BreakPointsLostT As Short
    Dim BreakPointsWonO As Short
    Dim BreakPointsLostO As Short
    Dim ApproachesWonT As Short
    Dim ApproachesLostT As Short
    Dim ApproachesWonO As Short
    Dim ApproachesLostO As Short
    Dim ApproachesWonT2 As Short
    Dim ApproachesLostT2 As Short
    Dim ApproachesWonO2 As Short
    Dim ApproachesLostO2 As Short

    ''' <summary>
    ''' Field initializers run before the constructor body, so this is already False when
    ''' InitializeComponent runs.
    ''' </summary>
    Dim InDesignMode As Boolean = False
    ''' <summary>
    ''' Created per instance before InitializeComponent, so the list exists at construction and
    ''' holds untyped Object entries.
    ''' </summary>
    Dim CustomStatValues As New System.Collections.ArrayList
    Dim Col1 As String = "", Col2 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Passes the flag straight to the base Form, which disposes the form's child controls when
    ''' disposing is True.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

End Class
