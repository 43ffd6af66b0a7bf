' Declares two DevExpress popup menu fields that belong to this partial user control.
Imports DevExpress.XtraGrid.Views.Base
Imports LanreTo
Imports JaldeRio

Partial Public Class ucAdrTabFHPmail
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' WithEvents lets any part of the partial class handle these menus' events through Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu

#Region "Events"
#End Region

End Class
