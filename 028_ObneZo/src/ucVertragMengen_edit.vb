' Designer part of a DevExpress user control: it declares the child controls and the private state
' fields, builds the control through InitializeComponent in the constructor, and releases the
' component container when disposed.
Imports ObneZo.DB
Imports DevExpress.Data
Imports ObneZo.CmpUF
Imports ObneZo.WfCore
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.DXErrorProvider
Imports ObneZo.CmpAF
Imports ObneZo.DATA
Imports System.Diagnostics.Contracts
Imports System.Data.Common
Imports CalbeTra.GlobalConstants
Imports CalbeTra
Imports CalbeTra.InputArgCmp

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucVertragMengen_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents ucrArtikelBeschreibung As ObraBex.ucRTF

    Private selectTag As String
    Private IdVertragKopf As Integer

    Private bolReadOnly As Boolean
    Private bolChange As Boolean
    Private isNew As Boolean
    Private TypKatAdr As String
    Private IsWB As Boolean = False

    Private defaultVonPflicht As Boolean = False
    Private defaultBisPflicht As Boolean = False

    ''' <summary>
    ''' Starts as True, unlike IsWB and the two default flags, which start as False.
    ''' </summary>
    Private bolInit As Boolean = True

    ''' <summary>
    ''' Only InitializeComponent runs here, so any setup added later belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose (disposing True) and only when it
        ' exists; finalizer calls skip it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class disposal always runs, whether or not the container was released.
        MyBase.Dispose(disposing)
    End Sub

End Class
