Imports System.ComponentModel
Imports DevExpress.Utils.Layout
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraRichEdit.Internal.English
Imports Microsoft.Office.Interop
Imports CalbeTra
Imports JalviVia
Imports ValvaLia.Extensions
Imports ObraBex.Extensions
Imports MidetorLocCore
Imports LanreTo
Imports ObneZoServices
Imports ObneZoSysMain.C_Alert

Partial Public Class F_Alert
#Region "Private Fields"
    ''' <summary>
    ''' ob initialisiert
    ''' </summary>
    Private bolRun As Boolean
    ''' <summary>
    ''' Name Tabelle
    ''' </summary>
    Private strTable, strNodeTag As String
    ''' <summary>
    ''' Ids
    ''' </summary>
    Private IdKopf, IdAlert As Integer
    ''' <summary>
    ''' verwaltet Texte der Resoursen Datei
    ''' </summary>
    'Textressourcen holen
    Private ReadOnly colString As Collection = C_Loc.LoadColString(0, "4140, 4144, 4145", "")

#End Region

#Region "Form Events"
    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

End Class
