' Designer-side part of a ribbon form: it declares the form's state fields, a constructor that
' builds the controls, and disposal of the designer's component container.
Imports System.Data.Common
Imports System.ServiceModel.Description
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports CalbeTra
Imports MidetorNGsloks
Imports ObneZoArbsich
Imports MidetorNGlohn
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Frames
Imports JalviVia
Imports DevExpress.XtraSpreadsheet.Commands
Imports System.Data.SqlClient
Imports System.Diagnostics.Eventing.Reader

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_KLR_SollStunden
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ucnJahr As ObraBex.ucNumber

    Private bolReadOnly As Boolean
    ''' <summary>
    ''' The skin is looked up from the default look and feel once, when each form instance is
    ''' created.
    ''' </summary>
    Private currentSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
    Private gvMem As C_GridView_Menu
    Private bolChanged As Boolean
    Private Collstring As Collection
    ''' <summary>
    ''' Both lists are created by field initializers, so they are never Nothing, even before the
    ''' constructor body runs.
    ''' </summary>
    Private listWeekend As New List(Of MyList)
    Private listHoliday As New List(Of MyList)
    Private sumArbeitsTage As Decimal = 0D

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Container-owned components are released only on an explicit Dispose, and only if the
        ' designer created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub
End Class
