' Partial ribbon form that starts with an empty table name and runs InitializeComponent when
' constructed.
Partial Public Class F_A_T_TableUni
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcTblDx As DevExpress.XtraBars.BarAndDockingController

    Private tbl_Name As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
