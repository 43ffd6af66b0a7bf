' Holds the designer-side part of a DevExpress ribbon form: the form's editor and image-collection
' controls, private state fields, and a Dispose override that releases the designer's component
' container before the base form cleans up.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports ObraBex
Imports JaldeRio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets methods bind to their events with Handles clauses, and
    ''' assigning a new control to a field moves those bindings to it.
    ''' </summary>
    Friend WithEvents uchKunde As ObraBex.ucHelp
    Friend WithEvents uchTaetigKeit As ObraBex.ucHelp
    Friend WithEvents ucrBeschreibung As ObraBex.ucRTF
    Friend WithEvents uchRelTable3 As ObraBex.ucHelp
    Friend WithEvents uchRelTable2 As ObraBex.ucHelp
    Friend WithEvents uchRelTable1 As ObraBex.ucHelp
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents bciArtikelAusListen As DevExpress.XtraBars.BarCheckItem

#Region "Variablen"

    Private bolReadonly As Boolean

    Private IdKopf         As Integer
    Private bolChange      As Boolean
    Private bolRun         As Boolean
    Private bolNew         As Boolean
    Private strTable       As String
    Private IdACL          As Integer
    Private ist_Ausgang    As Boolean
    Private ist_WB         As Boolean

    ''' <summary>
    ''' Created with the form and not declared WithEvents, so its events need AddHandler rather than
    ''' Handles.
    ''' </summary>
    Private uchMwstGutschrift As New ucHelp

    Private DXSelCol As GridColumn
    Private IdLogistikWaren As Integer

    Private bolLoad        As Boolean

    ''' <summary>
    ''' ReadOnly fields can be set only in their declaration or a constructor of this class.
    ''' </summary>
    Private Readonly isWizard As Boolean
    Private alFieldEingabePlicht As ArrayList
    Private Readonly ColString    As Microsoft.VisualBasic.Collection
    Private Readonly colString2   As Microsoft.VisualBasic.Collection


    Private VisCol_Menge     As Integer
    Private VisCol_Preis     As Integer
#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on explicit disposal and when it exists; MyBase.Dispose
        ' runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
