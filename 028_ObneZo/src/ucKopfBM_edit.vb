' Declares the designer side of a wizard page control: disposal of its component container, the
' split container, grid, picture editor, ribbon group with three document buttons, two SVG image
' collections and private state fields.
Imports DevExpress.Utils.Design
Imports CalbeTra
Imports ObneZo.PageIdentifier

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucKopfBM_edit    'Dieses Formular wird ausschliesslich als Wizzard verwendet !!
    Inherits BaseWizzardPage

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose, not from a finalizer, and only if
        ' it was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base page is disposed in both cases, after the container.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents sccKopfDoc As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents gcKopfDoc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvKopfDoc As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents peKopfDoc As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents rpgDokumenten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDocNeu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocOpen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDocLoschen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    Private ID_BM_Kopf As Integer

    Private bolReadOnly As Boolean
    Private bolChange As Boolean
    Private bolNew As Boolean

    Dim bolWeiter As Boolean

    Private bolLoad As Boolean

    ''' <summary>
    ''' Created with the instance, so it is never Nothing; its items are untyped Objects.
    ''' </summary>
    Private alID As New ArrayList

    Private bolGoNextStepWizard As Boolean

    ''' <summary>
    ''' ReadOnly with no initializer, so it stays Nothing unless a constructor of this class assigns
    ''' it.
    ''' </summary>
    Private ReadOnly ColString As Collection 'In diesem Collection werden alle String-Elemente eingetragen (Für die Änderungshistorie)


    ''' <summary>
    ''' Likewise stays False unless a constructor of this class sets it.
    ''' </summary>
    Private ReadOnly isWizard As Boolean

End Class
