' Partial, designer-generated part of a DevExpress ribbon form that declares the form's ribbon
' items, image collections, widget document and address-related user-control fields, plus a few
' state fields. Its Dispose override releases the designer's component container before handing
' off to the base form's disposal.
Imports Microsoft.VisualBasic.ApplicationServices
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraEditors

Imports DevExpress.LookAndFeel

Imports ObneZo.DataAdr
Imports ObneZo.DataService
Imports ObneZo.DataUser
Imports ObneZo.DataGen
Imports ObneZo.WebCAM
Imports System.Runtime.CompilerServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_AdresseDM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose (disposing True) and only if the
        ' designer ever created it; on a finalizer pass managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case and comes last, so the form's own resources are
        ' released after the components it owns.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to these items' events.
    ''' </summary>
    Friend WithEvents bbiInternet As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgInternet As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiEmailImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpWeitereFunktionen As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgErweiterteSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents bbiWebBenutzer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpExport As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiExportLeistKalkul As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiFensterEinstellen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents docFHPmail As DevExpress.XtraBars.Docking2010.Views.Widget.Document

    ''' <summary>
    ''' These panel fields lack WithEvents, so their events can only be wired with AddHandler, and
    ''' they stay Nothing until assigned.
    ''' </summary>
    Private objAdr1 As ucAdrVerticalGrid
    Private objAnspr As ucAdrCardView
    Private objZuadr As ucAdrCardView
    Private objBank As ucAdrCardView
    Private objKategorie As ucAdrDataGrid
    Private objWB As ucAdrVerticalGrid
    Private objZert As ucAdrVerticalGrid
    Private objBeitrag As ucAdrVerticalGrid
    Private objGebuhren As ucAdrVerticalGrid
    Private objJournal As ucAdrVerticalGrid
    Private objDokumente As ucAdrDataGrid
    Private objBelege As ucAdrVerticalGrid
    Private objGemarkung As ucAdrCardView
    Private objQuasator As ucAdrCardView
    Private objLohn As ucAdrVerticalGrid
    Private objLager As ucAdrVerticalGrid
    Private objFHPmail As ucAdrVerticalGrid
    Private objFoerderung As ucAdrVerticalGrid


    ''' <summary>
    ''' Until assigned, this string is Nothing, the two Boolean flags below start False, and dtS is
    ''' Nothing.
    ''' </summary>
    Private Adr_Categorie As String

    Private bolReadOnly As Boolean
    Private dtS As DataTable

    Private isChange As Boolean

End Class
