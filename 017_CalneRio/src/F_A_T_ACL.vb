' Holds the designer-side half of a ribbon form: its grid views, a text control, two SVG image
' collections and private state fields, a constructor that runs the designer setup, and a Dispose
' override that releases the component container before the base form.
Imports DevExpress.XtraGrid.Columns
Imports LanreTo
Imports MidetorNGgen

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_A_T_ACL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gvLevel1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvLevel0 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gvACLZentral As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents uctVerzeichnis As ObraBex.ucText
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private ColString As Collection
    Private isReadOnly As Boolean
    Private CntOrgLevels As Integer
    Private AktOrgLevel As Integer
    Private gvMem As JalviVia.C_GridView_Menu    '26.05.2025
    Private ReadOnly Property ACT As C_FormAction

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose call, not from finalization,
            ' and is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            ' The base form is disposed whether or not the container existed; any exception from
            ' this block is caught and discarded.
            MyBase.Dispose(disposing)
        Catch ex As System.Exception
        End Try
    End Sub
End Class
