' Designer-side half of a ribbon form declaring its grid view, quantity group box, help and number
' inputs, and small and large SVG image sets, plus a read-only flag, a header id, a change flag
' and a localized string collection. The constructor only calls InitializeComponent, and Dispose
' releases the designer's component container before the base form.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ObraBex.C_ExceptionHandling
Imports ObraBex.C_ToolBarButtons
Imports LanreTo.C_GlobalData
Imports LanreTo.C_GlobalEnumeration
Imports LanreTo.C_GlobalStructure
Imports JaldeRio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Rech_KLR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gvRechKLR As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcMengen As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchME As ObraBex.ucHelp
    Friend WithEvents ucnKubatur As ObraBex.ucNumber
    Friend WithEvents ucnMenge As ObraBex.ucNumber
    Friend WithEvents uchMaschine As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private bolReadonly As Boolean

    Private IdRechKopf As Integer

    Private bolChange As Boolean

#Region "Global Collection"

    ''' <summary>
    ''' Being a ReadOnly field initializer, this loads once per form instance, before the
    ''' constructor body calls InitializeComponent.
    ''' </summary>
    Private ReadOnly ColString As Microsoft.VisualBasic.Collection = MidetorLocCore.C_Loc.LoadColString(0, "344,823,824,951,1668,1695,1684,1699,1700,721", "")

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, and may be Nothing if no designer
        ' component needed one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
