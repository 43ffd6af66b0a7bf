' Designer-side part of a DevExpress user control that declares its date, text, number and help
' editors and two group boxes as WithEvents fields, so event handlers can be attached to them. It
' also keeps edit-state flags and two collections. It releases its component container on
' disposal, and the constructor runs InitializeComponent before any other setup.
Option Infer Off


Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Imports ObneZo.LanreTo
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports LanreTo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucBRIRIVO_ControlsLSCHDetail
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Owned components are released only on explicit disposal (disposing is True), not on the
        ' finalizer path, and only if the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both cases.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ucdFreiDatum4 As ObraBex.ucDate
    Friend WithEvents uchRelTable2 As ObraBex.ucHelp
    Friend WithEvents ucdFreiDatum1 As ObraBex.ucDate
    Friend WithEvents uctFreiText1 As ObraBex.ucText
    Friend WithEvents ucdFreiDatum2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum3 As ObraBex.ucDate
    Friend WithEvents gcNL As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnNL_PolterID As ObraBex.ucNumber
    Friend WithEvents uctNL_Los As ObraBex.ucText
    Friend WithEvents uctNL_PolterNr As ObraBex.ucText
    Friend WithEvents uchDetailGkl As ObraBex.ucHelp
    Friend WithEvents gcFormUC As DevExpress.XtraEditors.GroupControl

    Dim IsVorlage As Boolean
    Private bolEditMode As Boolean
    ''' <summary>
    ''' Evaluated once per instance and fixed afterwards because it is ReadOnly: True unless the
    ''' AUSGANGSRECHNUNG_DEAKTIVE setting reads True.
    ''' </summary>
    Private ReadOnly bolShowAusgangRechData As Boolean = Not C_AppSettings.GetAppSettings(Of Boolean)("AUSGANGSRECHNUNG_DEAKTIVE")
    Private isNewRowEdit As Boolean
    Private IdAclorg As String

    ''' <summary>
    ''' Both collections hold Nothing until assigned.
    ''' </summary>
    Dim ColString As Microsoft.VisualBasic.Collection = Nothing
    Dim ColStringGrid As Microsoft.VisualBasic.Collection = Nothing


    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

End Class
