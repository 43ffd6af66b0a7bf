' Builds a users report: the constructors set up the component and its three table adapters,
' optionally replace the layout from a file, then fill the data set. FillIDs fills both user
' tables from the same IDs string, then picks a client address from the current ACL chain and
' fills the client address table with it.
Imports LanviVo

Public Class R_Users



#Region "Constructor"

    Public Sub New()
        InitializeComponent()
        SetConnStr()

        'Name festlegen
        Name = "USERS_Vorlage"
    End Sub


    Friend Sub New(PathReportTemplate As String, _IDs As String)
        Me.New()

        ' An empty path or a missing file keeps the designer layout unchanged.
        If PathReportTemplate <> "" AndAlso System.IO.File.Exists(PathReportTemplate) Then

            Me.LoadLayout(PathReportTemplate)
            ' Called again after the layout is loaded so the three adapters use the "Rep"
            ' connection string again.
            SetConnStr()

        End If

        FillIDs(_IDs)

    End Sub

    Private Sub FillIDs(IDs As String)

        TaWfp_REP_USERS_SEL.SetCommandTimeout()
        TaWfp_REP_USERS_SEL.Fill(DsUsers1.wfp_REP_USERS_SEL, IDs)

        TaCust_wfp_REP_USERS_SEL.SetCommandTimeout()
        TaCust_wfp_REP_USERS_SEL.Fill(DsUsers1.cust_wfp_REP_USERS_SEL, IDs)

        Dim _ID_ADR_REP As Integer = 0
        ' The "0" prefix joins the shared ACL ID as text, so ID 17 becomes "ACL.ID = 017", which
        ' compares as 17.
        Dim dtACL As System.Data.DataTable = DorlaVex.C_Data.Table("SELECT " _
                                                                & " ACL4.ID_ADR " _
                                                                & ", ACL3.ID_ADR " _
                                                                & ", ACL2.ID_ADR" _
                                                                & ", ACL1.ID_ADR" _
                                                                & ",  ACL0.ID_ADR  " _
                                                                & " FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
                                                                & " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
                                                                & " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
                                                                & " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
                                                                & " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
                                                                & " WHERE ACL.ID = 0" & LanviVo.C_SharedData.ID_ACL)

        ' Columns run from ACL4 at index 0 to ACL0 at index 4, so ACL0 is checked first. If ACL0
        ' is empty and ACL1 is 25, the result is 25; if every column is empty it stays 0.
        For _i As Integer = dtACL.Columns.Count - 1 To 0 Step -1
            If dtACL.Rows(0).Item(_i).ToString <> "" Then
                _ID_ADR_REP = CInt(dtACL.Rows(0).Item(_i).ToString)
                Exit For
            End If
        Next

        TaWfp_REP_ADR_Mandant_SEL.SetCommandTimeout()
        ' The address ID is passed to the adapter as text.
        TaWfp_REP_ADR_Mandant_SEL.Fill(DsUsers1.wfp_REP_ADR_Mandant_SEL, CStr(_ID_ADR_REP), 0)

    End Sub

#End Region

#Region "Methods"
    Public Sub SetConnStr()

        TaWfp_REP_ADR_Mandant_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_USERS_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        TaCust_wfp_REP_USERS_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
    End Sub

#End Region

End Class
