' Builds a report for one or more HAB_KOPF IDs and fills its parameters before rendering. The
' template constructor loads a layout file if it exists, sets the shared connection string again,
' fills the parameters and then calls CreateDocument.
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.Utils
Imports DevExpress.XtraRichEdit.Model
Imports ObtaTro.DALReport

Partial Public Class R_HAB
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Private WithEvents pIDs_Kopf As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_AdrMandant As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        SetConnStr()
        Name = "HAB__Vorlage"
    End Sub

    Public Sub New(PathReportTemplate As String, HAB_IDs As String)
        MyClass.New()
        If PathReportTemplate <> "" AndAlso IO.File.Exists(PathReportTemplate) Then
            MyBase.LoadLayout(PathReportTemplate)
            ' This must follow LoadLayout, because the loaded layout replaces the data source that
            ' New() configured.
            SetConnStr()
        End If
        Call SetParameters(HAB_IDs)
        CreateDocument()
    End Sub


    Public Sub SetConnStr()
        Dim MyStringConnectionParameters As New CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        ' If DataSource is not a SqlDataSource, CType throws.
        With CType(DataSource, DevExpress.DataAccess.Sql.SqlDataSource)
            .ConnectionParameters = MyStringConnectionParameters
        End With
    End Sub
    Private Sub SetParameters(HAB_IDs As String)
        pIDs_Kopf.Value = HAB_IDs
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER

        ' Keeps only digits and commas, so " 12, 13" becomes "12,13".
        Dim SafeIDs As String = New String(HAB_IDs.Trim.Where(Function(c) Char.IsDigit(c) OrElse c = ","c).ToArray())
        ' The leading 0 is joined to the IDs, so "12,13" gives IN (012,13), which matches 12 and
        ' 13, and empty input gives IN (0 ).
        Dim DTAdr As DataTable = C_Data.Table($"SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  LEFT JOIN HAB_KOPF ON HAB_KOPF.ID_ACL =ACL.ID  WHERE HAB_KOPF.ID IN (0{SafeIDs} )")
        If DTAdr.Rows.Count > 0 Then
            ' Only the first row is read. Scanning backward checks ACL0 first, then ACL1 up to
            ' ACL4, and the first non-empty address wins. If every level is empty, pID_AdrMandant
            ' is left unset.
            For i = DTAdr.Columns.Count - 1 To 0 Step -1
                If DTAdr.Rows(0)(i).ToString <> "" Then
                    pID_AdrMandant.Value = "0" & DTAdr.Rows(0)(i).ToString
                    Exit For
                End If
            Next
        End If


    End Sub

End Class
