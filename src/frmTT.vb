Partial Public Class frmTT
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds the form's control references: one radio button, one context menu and many menu items
    ''' for serving, missed points, adding comments, text colour, reports, replay, zoom, exports and
    ''' subtitles. Each is declared WithEvents, so a method with a Handles clause on one of these
    ''' fields receives its events, and assigning a new object to the field moves those handlers to
    ''' it.
    ''' </summary>
    Friend WithEvents radServingO2 As System.Windows.Forms.RadioButton
    Friend WithEvents mnuT2Serving As System.Windows.Forms.MenuItem
    Friend WithEvents mnuO1Serving As System.Windows.Forms.MenuItem
    Friend WithEvents mnuO2Serving As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedPoint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedT As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMissedO As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Declaration order sets no menu structure here; a MenuItem appears under this context menu
    ''' only once it is added to the menu's item collection.
    ''' </summary>
    Friend WithEvents cxmAddCommentDoubles As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuAddCommentT1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddCommentT2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddCommentO1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddCommentO2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddCommentCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddCommentDCancel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTextWhite As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTextBlack As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReport2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReplay As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReplay2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Handles clauses and other code refer to generic names like this one, so renaming a field
    ''' means renaming every such reference or the project stops compiling.
    ''' </summary>
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomSmall As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomMedium As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomLarge As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoomFullScreen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Many items come in plain and 2-suffixed pairs; each is a distinct object with its own field,
    ''' so a handler bound to one does not fire for the other unless its Handles clause lists both.
    ''' </summary>
    Friend WithEvents mnuExportForVideo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportForVideo2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportSubtitles As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportSubtitles2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportVTTSubtitles As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportVTTSubtitles2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGSMAnalysis As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGSMAnalysis2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Each field starts as Nothing; touching a member of one before an object is assigned to it
    ''' throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' These flags are Friend, so other classes in the assembly can read or change them. Both start
    ''' False, and each instance of the form keeps its own pair.
    ''' </summary>
    Friend ReNameModeT, ReNameModeO As Boolean

#End Region


End Class
