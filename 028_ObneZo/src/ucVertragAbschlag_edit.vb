' Declares a DevExpress user control that hosts a ribbon of action buttons, a banded grid with its
' columns and cell editors, and two SVG image collections, along with private fields for the
' control's editing state. The constructor builds the designer-created controls through
' InitializeComponent. Dispose releases the designer's component container and then hands cleanup
' to the base control.
Imports DevExpress.XtraEditors

Imports CalbeTra.clsServer
Imports CalbeTra.clsUebergabeGlobal
Imports JalviVia.clsLookUp
Imports JalviVia.clsXtraMsg
Imports GalleZa.clsCom
Imports LanreTo.clsClientDataServer
Imports LanreTo.clsDebugVoice
Imports LanreTo.clsExecuteNg
Imports LanreTo.clsPrivate
Imports LanreTo.clsReportNG
Imports LanreTo.clsVertrag
Imports CalneRio.clsEncoding
Imports JaldeRio.clsChangeNG

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucVertragAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events with Handles clauses, and assigning
    ''' a new object to such a field moves those handlers to it. Friend makes the fields visible
    ''' across the assembly.
    ''' </summary>
    Friend WithEvents rcAbschlag As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgKonfiguration As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiModelle As DevExpress.XtraBars.BarSubItem
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gc1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colLINE As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colSTATISTIK As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colchkSubSet As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    ''' <summary>
    ''' Repository items are editor templates that grid columns can use to edit their cells.
    ''' Declaring one here does not link it to any column.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colSubSet As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gbBasiswert As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colBASISWERT_VON As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colBASISWERT_BIS As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colBEZEICHNUNG As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colWERT As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gbMWST As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colMwstWieHolz As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colMwst As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents gridBand3 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents colSkonto As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colWhen0Unterdrucken As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents RepositoryItemCheckEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colWERT_LINE As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colErloesrelevant As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents RepositoryItemCheckEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' The two SVG collections hold vector images that other controls can draw from.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Each of these fields starts at its type's default until code assigns it: 0 for the Integer,
    ''' False for the Booleans and Nothing for the String.
    ''' </summary>
    Private ID_VertragKopf As Integer
    Private bolReadOnly As Boolean
    Private _bolChange As Boolean
    ''' <summary>
    ''' A class-level Dim is Private. The initializer runs during construction, after the base
    ''' constructor and before InitializeComponent, so colErr is never Nothing once the object
    ''' exists.
    ''' </summary>
    Dim colErr As New Collection
    ''' <summary>
    ''' The explicit False is the same as the Boolean default.
    ''' </summary>
    Private bolSave As Boolean = False
    Dim strRelation As String

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent creates it, so code
    ''' that touches those controls must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call and False when called from
        ' finalization, where managed objects should be left alone. The Nothing check avoids a
        ' NullReferenceException when no container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the control's own resources are released even when
        ' there is no container.
        MyBase.Dispose(disposing)
    End Sub

End Class
