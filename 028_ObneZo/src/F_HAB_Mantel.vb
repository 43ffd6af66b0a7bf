' Partial ribbon form whose constructor builds the designer layout and whose Dispose releases the
' designer's component container, with fields for checkbox controls, state flags, a timber
' calculator and a rounding setting.
#Region "Imports"

Imports System.Runtime.CompilerServices
Imports System.Data.Common
Imports System.Data.SqlClient
Imports DevExpress

Imports DevExpress.XtraScheduler.Drawing.CellColorHelper
Imports DevExpress.Pdf.Native.BouncyCastle
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ReBar
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Backtesting.NodeView.Layout
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.TextEditController
Imports DevExpress.Web.Bootstrap
Imports DevExpress.Blazor.Internal
Imports DevExpress.Office.History
Imports DevExpress.XtraSpreadsheet

Imports DevExpress.XtraEditors

#End Region

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_HAB_Mantel
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "private Declarations"
    Private components As System.ComponentModel.IContainer


    Friend WithEvents uccRindenkennz As ObraBex.ucCheckbox
    Friend WithEvents uccDm As ObraBex.ucCheckbox
    Friend WithEvents uccLaenge As ObraBex.ucCheckbox

    Private bolReadOnly As Boolean

    Private bolChange As Boolean = False
    Private Mantel_ID As String
    Private InCodeChangedExcept As Boolean = False

    Private IdT_ErffasungsArt As String
    Private Id_HS_Serien As Integer

    Private HabDatum As String

    Private cl_HabDll As New WfpTimber.TimberCalculator

    ''' <summary>
    ''' Reads the option twice because IIf evaluates both branches: 0 gives 3, and any other value
    ''' is converted by CByte, so a value outside 0 to 255 throws OverflowException while the form
    ''' is being constructed.
    ''' </summary>
    Private MengeRundungEinzel As Byte = CByte(IIf(LanviVo.C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL") = 0, 3, LanviVo.C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL")))
#End Region

    ''' <summary>
    ''' Field initializers, including the option lookup and the calculator, run before
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The null check covers the case where the designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
