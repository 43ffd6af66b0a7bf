' Holds the fields, constructor and disposal of a rich-text editing user control; the constructor
' builds the designer layout, and Dispose frees designer components before releasing the base
' control.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports MidetorLocCore.C_Loc

Partial Public Class ucZusTextRTF_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private richEditGraphics As Graphics = Nothing
    Private customDragDropTarget As Boolean = False
    Private alID As New ArrayList
    ''' <summary>
    ''' Loaded once per instance during construction, before InitializeComponent runs.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "214,1144", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created none; finalizer calls skip this step.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
