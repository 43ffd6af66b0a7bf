' A DevExpress user control implementing IAdrTabControls, holding two popup menus whose events can
' be handled.
Imports CalbeTra
Imports DevExpress.XtraBars

Partial Public Class ucAdrTabGebuhren
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' WithEvents moves any Handles bindings to each new menu assigned here.
    ''' </summary>
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu

End Class
