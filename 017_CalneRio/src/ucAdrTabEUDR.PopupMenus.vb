' Declares the report and export popup menus of the user control as WithEvents fields in one part
' of the partial class. The imports and aliases in this region apply only to this file.
#Region "Imports..."
Imports ValvaLia.Indicator
Imports ValvaLia.Utilities.Tools

Imports JalviVia.Grid
Imports JalviVia.TreeList

Imports ObraBex
Imports JalviVia.Utilities

Imports CalbeTra
Imports CalbeTra.Pdf

Imports LanreTo
Imports LanreTo.Id

Imports MidetorNGrep
Imports MidetorNGgen

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils

Imports System.Security.Cryptography


Imports DxCo = JalviVia
Imports DxGr = JalviVia.Grid
Imports DxLc = JalviVia.Layout
Imports DxTl = JalviVia.TreeList
Imports DxPd = JalviVia.Pdf

Imports ClCn = CalbeTra.Converter
Imports ClDa = CalbeTra.Data
Imports ClFn = CalbeTra.Files
Imports ClPf = CalbeTra.Pdf
Imports ClTs = CalbeTra.Translate

Imports RGen = MidetorNGrep.ReportGen
Imports RUtl = MidetorNGrep.ReportUtl

Imports AFlt = MidetorNGrep.ReportFilters.Address
#End Region

Partial Public Class ucAdrTabEUDR
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Unlike the other fields here, the report and export popup menus are Private, so only this
    ''' class can reach them.
    ''' </summary>
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    ''' <summary>
    ''' Because the field is WithEvents, assigning a new menu moves any Handles-bound handlers onto
    ''' it, and while the field is Nothing none of them run.
    ''' </summary>
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

End Class
