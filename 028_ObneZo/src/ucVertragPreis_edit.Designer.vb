Imports DevExpress.Utils
Imports DevExpress.XtraEditors.TextEditController
Imports ObneZo.clsDefines
Imports ObraBex
Imports CalbeTra
Imports CalneRio.clsDefines
Imports JaldeRio
Imports DevExpress.XtraBars


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class ucVertragPreis_edit
    Inherits ucBaseVertragPreis_Edit

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents rcVertragPreis As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSpeichern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKopieren As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDown As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btsiEdit As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents bbiWeiter As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bciEinhAlsVerRechE As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiAKhinzufügen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAKloschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAKAdrandern As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgAbrechnungskreis As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcSelektionPreis As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lcZuAbschlag As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccZuAbschlag As ObraBex.ucCheckbox
    Friend WithEvents ucnPreis As ObraBex.ucNumber
    Friend WithEvents uchMe As ObraBex.ucHelp
    Friend WithEvents sbSelektion As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents uccSelektion As ObraBex.ucCheckbox
    Friend WithEvents uctBezeichnung As ObraBex.ucText
    Friend WithEvents gcFilter As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctAbfOrtName As ObraBex.ucText
    Friend WithEvents lcLangeBis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucnLaengeVon As ObraBex.ucNumber
    Friend WithEvents ucnLaengeBis As ObraBex.ucNumber
    Friend WithEvents uctHolzsorte As ObraBex.ucText
    Friend WithEvents uctGkl As ObraBex.ucText
    Friend WithEvents uctStkl As ObraBex.ucText
    Friend WithEvents uctHolzart As ObraBex.ucText
    Friend WithEvents gcPreis As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPreis As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView
    Friend WithEvents gridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents bbiAKCheck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAKUnCheck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents uccAllAus As ObraBex.ucCheckbox
    Friend WithEvents lcNichtDrucken As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccNichtDrucken As ObraBex.ucCheckbox
    Friend WithEvents ucdLosdatumBis As ObraBex.ucDate
    Friend WithEvents ucdPolterdatumBis As ObraBex.ucDate
    Friend WithEvents ucdListendatumBis As ObraBex.ucDate
    Friend WithEvents uchMwst As ObraBex.ucHelp
    Friend WithEvents bbiSerienAnderung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSelektVonMengenCopy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents gcAushaltungskriterien As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnStockMax As ObraBex.ucNumber
    Friend WithEvents uctFreitext1 As ObraBex.ucText
    Friend WithEvents ucnZopfMin As ObraBex.ucNumber
    Friend WithEvents ucnUbermass As ObraBex.ucNumber
    Friend WithEvents ucnZopfMax As ObraBex.ucNumber
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents ucrArtikelBeschreibung As ObraBex.ucRTF

    Dim bolUpdVertr As Boolean

    Private selectTag As String
    Private capMain As String
    Private TypKatAdr As String

    Private bolNew As Boolean
    Private IdVertragKopf As Integer
    Private bolReadOnly As Boolean
    Private bolChange As Boolean

End Class
