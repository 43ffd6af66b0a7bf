' Declares two DevExpress popup menus as event-bound fields of the user control.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports GalleZa
Imports MidetorNGgen
Imports JaldeRio
Imports LanreTo
Imports ObneZoServices
Partial Public Class ucAdrTabZert
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Because of WithEvents, Handles clauses for this menu follow whichever instance is assigned;
    ''' the field stays Nothing until assigned.
    ''' </summary>
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    ''' <summary>
    ''' Bound to events the same way as pmExport.
    ''' </summary>
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu
End Class
