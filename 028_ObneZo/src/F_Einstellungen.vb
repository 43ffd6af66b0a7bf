' Declares part of a DevExpress ribbon form with private Boolean flags and string fields, which
' start as False and Nothing.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Dim bolReadOnly As Boolean
    Dim ExpImp_ADR As String

    Dim bolEdit As Boolean

    Dim glServiceName As String
    Dim glServiceStrasse As String
    Dim glServicePLZ As String
    Dim glServiceORT As String
    Dim glBemerkung As String

End Class
