Imports ObneZo.F_Main_Ribb
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.ToolTips
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms 'Nur für Toolstrip in Statusbar
Imports CalbeTra
Imports ZenroRa.GoogleMap

Imports LanreTo.cDSmenue
Imports LanreTo.cModulkFunct
Imports LanreTo.cSqlStrings

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private bolChange As Boolean 'wird aktiviert, wenn das FOrmular verändert wird und deaktiviert beim Speichern

    Private IdAuftragKopf As Integer 'wird als Zwischenspeicher für das Arbeiten
    Private bolReadOnly As Boolean

    Private goKopf As GMap.NET.WindowsForms.GMapOverlay 'Speicher für die Layer der Karte
    Private goGeo As GMap.NET.WindowsForms.GMapOverlay
    Private CurrentMarker As GMapMarker 'Marker, der grade überfahren wird
    Private IsDraggingMarker As Boolean 'Marker, der verschoben wird

    Private mapDefZoom As Integer 'Default Zoom

    Private alChange As ArrayList 'Array der geänderten Controls
    Private alOpenFile As ArrayList

    Private Cl_GenNr As C_GenNr 'Objekt für die Kundennummernvergabe
    Private ID_Journal As Integer
    Private bolCustomGenNr As Boolean 'Kundenversion; wenn System generiert Nummern

    Private IdAuftrag_Kalkul As Integer 'Id der Kalkulation
    Private IdAuftragAngebot As Integer 'ID des Angebots
    Private IdAuftragBestat As Integer  'ID der Auftragsbestätigung
    Private IdAuftragAbnahme As Integer

    Private ucKalkul As ucAuftragArtikel ' User Control zum Erfassen von Artikeln
    Private ucAngebot As ucAuftragArtikel
    Private ucBestat As ucAuftragArtikel
    Private ucAbnahme As ucAuftragArtikel

    ''' <summary>
    ''' Dim at class level declares a private field, the same as Private.
    ''' </summary>
    Dim f As F_Main_Ribb

    ''' <summary>
    ''' The DLL is loaded on the first call, not when the form opens, so a missing wbtrv32.dll only
    ''' shows up where btrcall is used. Ansi passes the ByRef strings as single-byte text and copies
    ''' them back after the call.
    ''' </summary>
    Private Declare Ansi Function btrcall Lib "wbtrv32.dll" Alias "BTRCALL" (ByVal OP As Integer, ByRef Pb As String, ByRef Db As String, ByVal Dl As Long, ByRef Kb As String, ByVal Kl As Integer, ByVal Kn As Integer) As Long
    Private Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As Integer, ByVal max As Integer) As Boolean
End Class
