' Declares the child editors and per-instance state of an XtraUserControl, builds the control
' through InitializeComponent in its constructor, and releases the designer component container on
' disposal. Because the editor fields are declared WithEvents, Handles clauses can attach to their
' events.
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports JalviVia
Imports ObraBex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucVertragKopf_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents uccFreiBit4 As ucCheckbox
    Friend WithEvents uccFreiBit3 As ucCheckbox
    Friend WithEvents uccFreiBit2 As ucCheckbox
    Friend WithEvents uccFreiBit1 As ucCheckbox
    Friend WithEvents XtraScrollableControl1 As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents uchLanguage As ucHelp
    Friend WithEvents uctRahmenvertrag As ucText
    Friend WithEvents uchAuftrag As ucHelp
    Friend WithEvents uchLager As ucHelp
    Friend WithEvents uchTransportmittel As ucHelp
    Friend WithEvents uchEinheitTransport As ucHelp
    Friend WithEvents uctHerkunftsland As ucText
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents uchFiskalvertretung As ucHelp
    Friend WithEvents uctNuts As ucText

    ''' <summary>
    ''' Per-instance state starts at zero, False or an empty string, except bolIsFirstLoad, which
    ''' starts True.
    ''' </summary>
    Private IdVertragKopf As Integer = 0
    Private bolReadOnly As Boolean = False
    Private istChange As Boolean = False
    Private bolNew As Boolean = False
    Private IdAdr As Integer = 0
    Private bolIsFirstLoad As Boolean = True
    ''' <summary>
    ''' Loaded once per instance when field initializers run, before the constructor body; ReadOnly
    ''' fixes only the reference, not the Collection's contents.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "264, 1733, 2610", "")
    Private TypKatAdr As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only disposes components on an explicit Dispose call, and skips it when no container was
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base control always cleans up its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
