Imports System.ComponentModel
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.DataAccess.Sql

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class R_StehSTKL
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private components As System.ComponentModel.IContainer

    Friend WithEvents tp_STUCK_III As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUCK_IV As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUCK_V As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_KUBATUR_I As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_KUBATUR_II As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_KUBATUR_III As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_KUBATUR_IV As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_KUBATUR_V As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents xlSubTotal As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents xlTotal As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Friend WithEvents repStyle_BcgColor As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents pID_KOPFs As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_AdrMandant As DevExpress.XtraReports.Parameters.Parameter

    Private ReadOnly IDs As String
End Class
