' Designer-side part of a ribbon form that disposes its designer component container, declares the
' form's private state fields, and builds its controls in the constructor through
' InitializeComponent.
Imports System.Data.Common
Imports DevExpress.Data.Internal.ExpressionEditor
Imports DevExpress.Utils
Imports JalviVia
Imports ObraBex
Imports CalbeTra

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_HtmlPreviewEdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is only created when the designer adds components, so it is checked before
        ' disposing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal always runs last, whether or not disposing is set.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Three distinct integer codes for the configuration levels.
    ''' </summary>
    Const configDefault = 0
    Const configGlobal = 1
    Const configUser = 2

    Private _allowGlobalModel As Boolean = False
    Private _genModuleKey As String = ""
    Private cbMain As New ModuleConfig
    Private colString As Collection
    Private _readOnly As Boolean
    Private _changed As Boolean = False
    Private _moduleType As String = ""
    Private _sections As DataTable
    Private _pendingDeletes As New List(Of Integer)
    Private _syncingDetail As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
