' Designer-generated part of a DevExpress ribbon form that declares two private DataTable fields,
' which every other part of this partial class can see.
Imports System.IO.Compression
Imports Microsoft.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports CalbeTra
Imports ObraBex
Imports ValvaLia
Imports DevExpress.XtraReports.Expressions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Starts as Nothing until assigned, so any use before then throws a NullReferenceException.
    ''' </summary>
    Private dtTexte As DataTable
    Private dtAdrTyp As DataTable
End Class
