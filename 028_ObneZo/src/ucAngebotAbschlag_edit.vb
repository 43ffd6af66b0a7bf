' Designer-side part of an XtraUserControl that declares a ribbon with action buttons, and a
' grouped area holding a banded grid with add and delete buttons and its in-cell editors, plus a
' few private state fields for the rest of the class. The constructor calls InitializeComponent,
' and Dispose releases the designer's component container before handing off to the base control.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAngebotAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As IContainer

    ''' <summary>
    ''' WithEvents lets other parts of the class attach handlers to these controls through Handles
    ''' clauses; assigning a new object to one of these fields moves those handlers to the new
    ''' object.
    ''' </summary>
    Friend WithEvents rcAbschlag As Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As BarButtonItem
    Friend WithEvents bbiSpeichern As BarButtonItem
    Friend WithEvents bbiAbbrechen As BarButtonItem
    Friend WithEvents bbiClose As BarButtonItem
    Friend WithEvents rpMainMenu As Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As Ribbon.RibbonPageGroup
    ''' <summary>
    ''' Repository items are shared editor templates that grid columns or bar items refer to, not
    ''' controls placed on the form themselves.
    ''' </summary>
    Friend WithEvents ricbStatistik As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents rpgKonfiguration As Ribbon.RibbonPageGroup
    Friend WithEvents bbiModelle As BarButtonItem
    Friend WithEvents bsiModelle As BarSubItem
    Friend WithEvents grcoMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents sbDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcMain As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' Banded view: the grid bands declared below group the columns under shared headers.
    ''' </summary>
    Friend WithEvents gvMain As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents gc1 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colLINE As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colSTATISTIK As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents colchkSubSet As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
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
    ''' <summary>
    ''' Image collections for the ribbon and buttons, in two sizes.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Defaults to 0 until something assigns it.
    ''' </summary>
    Dim IdAngebotKopf As Integer
    ''' <summary>
    ''' The Booleans below start False; only bolSave states it explicitly.
    ''' </summary>
    Dim bolReadOnly As Boolean
    Dim _bolChange As Boolean
    ''' <summary>
    ''' ReadOnly fixes which Collection this field points to, but items can still be added and
    ''' removed; a VB Collection is indexed from 1.
    ''' </summary>
    Private ReadOnly colErr As New Collection
    Dim bolSave As Boolean = False
    ''' <summary>
    ''' Both strings start as Nothing, not as empty strings.
    ''' </summary>
    Private strID_T_MWST As String
    Private strRelation As String

    ''' <summary>
    ''' Builds the designer controls, so the WithEvents fields above are only usable after this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, not finalization; components can be
        ' Nothing when no container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base control always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
