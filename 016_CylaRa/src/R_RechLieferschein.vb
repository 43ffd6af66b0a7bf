' Prepares a report for one RECH_KOPF record. Construction sets the "Rep" connection string on all
' six table adapters and may load a layout file. FillIDs then resolves two address IDs with direct
' queries and fills the dataset tables, using those connection strings.
Imports DorlaVex

Public Class R_RechLieferschein

    Private ReadOnly IdRechKopf As Integer

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Call SetConnStr()

    End Sub

    ''' <summary>
    ''' An empty path or a missing file is skipped without error, keeping the designer layout.
    ''' SetConnStr runs again after LoadLayout, so the connection strings are set after the layout
    ''' load.
    ''' </summary>
    Friend Sub New(pPathReportTemplate As String, pIdRechKopf As Integer)

        Me.New()
        IdRechKopf = pIdRechKopf
        If pPathReportTemplate <> "" Then
            If System.IO.File.Exists(pPathReportTemplate) Then
                LoadLayout(pPathReportTemplate)
                SetConnStr()
            End If
        End If

        FillIDs(IdRechKopf)

    End Sub

    Public Sub SetConnStr()

        TaMidetor_REP_RECH_KOPF_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaMidetor_REP_RECH_LIEFER_AUFTRAG_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaMidetor_REP_ADR_Kunde_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaMidetor_REP_ADR_Mandant_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaCust_midetor_REP_RECH_FUSS_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaCust_midetor_REP_RECH_KOPF_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")

    End Sub

    ''' <summary>
    ''' The ID arrives as a string and is converted with CInt. Each query appends it after a literal
    ''' 0, so ID 42 gives "ID = 042", which compares equal to 42.
    ''' </summary>
    Private Sub FillIDs(Rech_IDs As String)
        Dim idAdrRemittent As Integer
        Dim idAdrKunde As Integer
        Dim dt As DataTable
        dt = C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  LEFT JOIN RECH_KOPF ON RECH_KOPF.ID_ACL =ACL.ID  WHERE RECH_KOPF.ID = 0" & CInt(Rech_IDs))

        ' Columns come back as ACL4 down to ACL0, so counting down from the last index checks ACL0
        ' first. With ACL0 empty and ACL1 = 17 the result is 17; if all are empty it stays 0.
        ' Rows(0) needs the query to return a row.
        For i = dt.Columns.Count - 1 To 0 Step -1

            If Not dt.Rows(0)(i).ToString = "" Then
                idAdrRemittent = CInt(dt.Rows(0)(i).ToString)
                Exit For
            End If
        Next

        ' ID_ADR_KU must not be null, since CInt of DBNull throws.
        dt = C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU FROM RECH_KOPF WHERE RECH_KOPF.ID =0" & CInt(Rech_IDs))
        idAdrKunde = CInt(dt.Rows(0)("ID_ADR_KU"))

        TaMidetor_REP_RECH_KOPF_SEL.SetCommandTimeout()
        TaMidetor_REP_RECH_KOPF_SEL.Fill(DsRechLieferschein1.midetor_REP_RECH_KOPF_SEL, CInt(Rech_IDs))
        TaMidetor_REP_RECH_LIEFER_AUFTRAG_SEL.SetCommandTimeout()
        TaMidetor_REP_RECH_LIEFER_AUFTRAG_SEL.Fill(DsRechLieferschein1.midetor_REP_RECH_LIEFER_AUFTRAG_SEL, CInt(Rech_IDs))
        TaMidetor_REP_ADR_Kunde_SEL.SetCommandTimeout()
        ' Both address adapters take their ID as a string.
        TaMidetor_REP_ADR_Kunde_SEL.Fill(DsRechLieferschein1.midetor_REP_ADR_Kunde_SEL, CStr(idAdrKunde))
        TaMidetor_REP_ADR_Mandant_SEL.SetCommandTimeout()
        TaMidetor_REP_ADR_Mandant_SEL.Fill(DsRechLieferschein1.midetor_REP_ADR_Mandant_SEL, CStr(idAdrRemittent))
        TaCust_midetor_REP_RECH_KOPF_SEL.SetCommandTimeout()
        TaCust_midetor_REP_RECH_KOPF_SEL.Fill(DsRechLieferschein1.cust_midetor_REP_RECH_KOPF_SEL, CInt(Rech_IDs))
        TaCust_midetor_REP_RECH_FUSS_SEL.SetCommandTimeout()
        TaCust_midetor_REP_RECH_FUSS_SEL.Fill(DsRechLieferschein1.cust_midetor_REP_RECH_FUSS_SEL, CInt(Rech_IDs))

    End Sub

End Class
