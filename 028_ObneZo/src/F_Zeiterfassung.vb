' Holds the shared state fields of a DevExpress ribbon form, builds its controls through
' InitializeComponent in the constructor, and on disposal releases the designer component
' container before the base form disposes itself.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.AIIntegration
Imports System.ClientModel
Imports Azure.AI.OpenAI
Imports System.Text.Json
Imports ObneZo.MidetorAI


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private bolChange As Boolean
    Private bolReadOnly As Boolean
    Private IdZeitErfassung As Integer
    Private MonatJahr As DateTime
    Private isPressKey As Boolean = False
    Private colKosten, colStunden As Collection
    ''' <summary>
    ''' Filled once when the instance is created, by passing a comma-separated list of ids to
    ''' LoadColString; being ReadOnly, it cannot be reassigned afterwards.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "90, 344, 1670,2273,2274,1556", "")
    Private IdAcl As Integer
    Private bolLockArbeit As Boolean
    Private bolLockmasch As Boolean
    Private bolLockWK As Boolean
    ''' <summary>
    ''' Year 1, January 1, midnight is the same value as DateTime.MinValue.
    ''' </summary>
    Private defaultTimeValue As DateTime = New DateTime(1, 1, 1, 0, 0, 0)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, and only if the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
