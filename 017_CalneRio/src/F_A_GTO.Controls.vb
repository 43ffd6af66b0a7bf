' Declares part of this ribbon form: a text control field whose events can be handled, and a
' private shortcut that returns the GMap control held by ucMap.
#Region "Imports"

Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.HtmlFormatProviders
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraTab
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports ValvaLia
Imports ObraBex
Imports GalleZa
Imports ZenroRa
Imports LanreTo
Imports MidetorNGgen
Imports JaldeRio
Imports MidetorNGrep
Imports ObneZoServices
Imports WinForms = System.Windows.Forms
#End Region

Partial Public Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Declared WithEvents so Handles clauses in the class bind to this control's events, and
    ''' assigning a new instance moves those handlers to it.
    ''' </summary>
    Public WithEvents uctBetreff As ObraBex.ucText

    Private ReadOnly Property MapControl As GMapControl
        Get
            ' Read from ucMap on every access rather than cached, so callers always get its
            ' current map, and the call throws if ucMap is Nothing.
            Return ucMap.Map
        End Get
    End Property

End Class
