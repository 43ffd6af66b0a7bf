' Declares one part of a ribbon form: a tab page with a group box holding two checkbox-and-text
' pairs and a further text field, three endpoint strings, and a read-only flag. The constructor
' builds the designer controls through InitializeComponent, and Dispose releases the components
' container before handing off to the base form.
Imports Microsoft.Data.SqlClient
Imports System.ComponentModel

Imports DevExpress.Data.ChartRangeControlClient.Core

Imports CalbeTra
Imports CalbeTra.glDailogErgebnisWerte
Imports CalbeTra.glNotificationsWerte
Imports ValvaLia.ogFMControls
Imports ValvaLia.ogFMToolbar
Imports ValvaLia.ogFMFehlerProtokoll
Imports JalviVia.gl_DXMCPvControl
Imports MidetorNGgen.gFmDateTimeControl
Imports MidetorNGgen.gMakroStFkt
Imports GalleZa.gGeoStFkt
Imports JaldeRio
Imports JaldeRio.gNGCompDoku
Imports JaldeRio.gpTestServer
Imports MidetorNGservices
Imports ObneZoServices.NgServiceAccess

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_A_Internet
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents xtpXrechValidation As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcXRech As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccXrechExtern As ObraBex.ucCheckbox
    Friend WithEvents uctXrechUrlExtern As ObraBex.ucText
    Friend WithEvents uctXrechUrlLat As ObraBex.ucText
    Friend WithEvents uccXrechLat As ObraBex.ucCheckbox
    Friend WithEvents uctOAuthClientSecret As ObraBex.ucText

    ''' <summary>
    ''' The endpoint strings start as empty strings rather than Nothing, so string operations on
    ''' them before assignment get an empty value instead of a null reference.
    ''' </summary>
    Private EndpointPortal As String = ""
    Private EndpointApp As String = ""
    Private EndpointNetLogistik As String = ""
    Private bolReadOnly As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit dispose (disposing True) and
        ' only if it exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's Dispose runs on every path, whether or not the container was released.
        MyBase.Dispose(disposing)
    End Sub

End Class
