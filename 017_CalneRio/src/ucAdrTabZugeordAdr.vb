' Designer half of a DevExpress user control that fulfils the IAdrTabControls contract: it
' declares the contract's cancel, close, save and custom-action events, holds two SVG image
' collections, and releases the designer container on disposal.
Imports System
Imports ObraBex.My.Resources

Imports JalviVia
Imports CalbeTra

Imports LanreTo
Imports ObneZoServices

Imports MidetorNGgen
Imports ObraBex
Imports ValvaLia

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel


Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraReports.UI
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAdrTabZugeordAdr
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit dispose with an existing container frees components; finalizer calls
        ' (disposing False) leave managed objects alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs last in every case, so the control's own resources are released even
        ' without a container.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Initialize Interface IAdrTabControls events and methods "

    ''' <summary>
    ''' Each event is bound to its interface member through Implements, so handlers attached through
    ''' an IAdrTabControls reference receive it.
    ''' </summary>
    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    Private frmParameter As C_AdrFormParameter
    Private colString As Collection

#End Region
End Class
