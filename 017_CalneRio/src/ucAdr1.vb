Imports System.Collections.Concurrent
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports ObraBex
Imports CalneRio.frmAdr
Imports MidetorNGgen.ucADRSuche

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucAdr1
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'Überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, not on a finalizer call.
        ' components stays Nothing when the designer added no component, hence the null check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs in every case, so the base control still frees its handle and child controls
        ' when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

#Region "reagieren auf Änderungen"

#Region "Initialisewerte"

    Private itemAdrKategorie As C_AdrItemKategorie

    Private frmParameter As C_AdrFormParameter

#End Region

#End Region

#Region "wichtige Variablen"

#End Region

    ''' <summary>
    ''' Wird gefeuert, wenn der Close-Button gedrückt wurde.
    ''' </summary>
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick

    ''' <summary>
    ''' Wird gefeuert, wenn auf den Speichern-Button geklickt wurde.
    ''' </summary>
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick

    ''' <summary>
    ''' Wird gefeuert, wenn eine Anweisung aus dem Child kommt.
    ''' </summary>
    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

#Region "Klasseninterne Variablen"

    Private m_AlertAI As DevExpress.XtraBars.Alerter.AlertControl

    Private m_AlertAIImage As System.Drawing.Image

#End Region

End Class
