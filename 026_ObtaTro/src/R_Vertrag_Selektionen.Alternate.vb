' Builds a contract selection report from a list of contract header IDs. The constructors can load
' a layout file, point the SQL data source at the shared report connection, set the report
' parameters and then create the document. SetParameters fills the ID, ACL and user parameters,
' resolves a client address and a customer address, then has Datasource_ZusText read two RTF
' additional texts per ID into a table that is attached to sdsReport. While printing, the quantity
' and price selection cells swap their code for a matching text from the table given to the
' constructor.
Imports System.ComponentModel

Public Class R_Vertrag_Selektionen
    ''' <summary>
    ''' Rows with TYP, SELEKTION_NG and SELEKTION_TEXT columns; when Nothing, every selection cell
    ''' prints empty.
    ''' </summary>
    Private ReadOnly dtSelection As DataTable

    Public Sub New()
        InitializeComponent()
        Me.Name = "VERTRAG__Vorlage"
        SetConnStr()
    End Sub

    Public Sub New(PathReportTemplate As String, Vertrag_IDs As String)
        Me.New(PathReportTemplate, Vertrag_IDs, Nothing)
    End Sub

    Public Sub New(PathReportTemplate As String, Vertrag_IDs As String, dtSelectionTexts As DataTable)
        Me.New()
        dtSelection = dtSelectionTexts
        ' With an empty path or a missing file the built-in layout stays; after loading a layout
        ' the connection is set again, because the loaded layout can bring its own data source
        ' settings.
        If PathReportTemplate <> "" Then
            If IO.File.Exists(PathReportTemplate) Then
                LoadLayout(PathReportTemplate)
                SetConnStr()
            End If
        End If

        ' Parameters and the text table must be ready before CreateDocument, which runs the
        ' queries.
        SetParameters(Vertrag_IDs)


        CreateDocument()
    End Sub

    Private Sub SetConnStr()
        Dim myCustomStringConnectionPa As New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(ObtaTro.C_RepSharedData.GetReportConnectionString)
        TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = myCustomStringConnectionPa
    End Sub

    ''' <summary>
    ''' Runs whenever the data source connects, so a custom connection string is always replaced by
    ''' the current shared one.
    ''' </summary>
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim stringParams As DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase = e.ConnectionParameters
        If TypeOf e.ConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString = ObtaTro.C_RepSharedData.GetReportConnectionString
        End If
    End Sub

    Private Sub SetParameters(Vertrag_IDs As String)

        Me.pIDs_KOPF.Value = Vertrag_IDs
        Me.pID_ACL.Value = ObtaTro.C_RepSharedData.ID_ACL
        Me.pID_USERS.Value = ObtaTro.C_RepSharedData.ID_USER
        Me.pID_AdrMandant.Value = 0

        ' Reads the customer address and the address of each ACL level 4 to 0 for the contract's
        ' organisation ACL, as columns 0 to 5. A list such as "3,5" gives "" from SqlIdText, so
        ' the filter becomes ID = 0.
        Dim dt As DataTable = ObtaTro.DALReport.C_Data.Table("SELECT  VERTRAG_KOPF.ID_ADR_KU,  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR " & _
                  "  FROM ACL " & _
                  "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " & _
                  " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " & _
                  " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " & _
                  " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " & _
                  " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " & _
                  " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID_ACL_ORG =ACL.ID " & _
                  " WHERE VERTRAG_KOPF.ID = 0" & SqlIdText(Vertrag_IDs))
        Dim i As Integer
        If dt.Rows.Count > 0 Then
            ' Scans from the last column back, so the ACL0 address wins, then ACL1 and so on, with
            ' the customer address as the last fallback. For "57" the value becomes "057"; when
            ' all are empty it stays 0.
            For i = dt.Columns.Count - 1 To 0 Step -1
                If dt.Rows(0).Item(i).ToString <> "" Then
                    Me.pID_AdrMandant.Value = "0" & dt.Rows(0).Item(i).ToString
                    Exit For
                End If
            Next i

        End If
        Dim dtKunde As DataTable = ObtaTro.DALReport.C_Data.Table("SELECT VERTRAG_KOPF.ID_ADR_KU " & _
                  " FROM VERTRAG_KOPF" & _
                  " WHERE VERTRAG_KOPF.ID =0" & SqlIdText(Vertrag_IDs))

        If dtKunde.Rows.Count > 0 Then
            ' Without a matching contract the customer parameter keeps its layout value.
            Me.pID_AdrKunde.Value = "0" & dtKunde.Rows(0)("ID_ADR_KU").ToString
        End If
        dtKunde = Nothing


        Datasource_ZusText(Vertrag_IDs)
    End Sub

    'Returns the ID as a plain integer literal for SQL text, or "" if it is not an integer
    Private Shared Function SqlIdText(value As String) As String
        Dim id As Long
        If Long.TryParse(value, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, id) Then
            ' Callers append this to a literal 0, so "42" gives "042", which SQL reads as 42,
            ' while "" leaves the filter at 0.
            Return id.ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        Return ""
    End Function


    ''' <summary>
    ''' The bound value is a selection code; an empty cell stays empty without a lookup.
    ''' </summary>
    Private Sub xrtcMengenSelektion_BeforePrint(sender As Object, e As CancelEventArgs) Handles xrtcMengenSelektion.BeforePrint
        If xrtcMengenSelektion.Text <> "" Then
            xrtcMengenSelektion.Text = getSelectionText(xrtcMengenSelektion.Text, "VERTRAG_MENGEN")
        End If
    End Sub

    Private Sub xrtcPreisSelektion_BeforePrint(sender As Object, e As CancelEventArgs) Handles xrtcPreisSelektion.BeforePrint
        If xrtcPreisSelektion.Text <> "" Then
            xrtcPreisSelektion.Text = getSelectionText(xrtcPreisSelektion.Text, "VERTRAG_PREIS")
        End If
    End Sub

    Private Sub Datasource_ZusText(IdsKopf As String)
        Dim dtZusText As New DataTable("ZUSTEXT_DATEN")
        dtZusText.Columns.Add(New DataColumn("ID_KOPF", GetType(Integer)))
        dtZusText.Columns.Add(New DataColumn("ZUS_TEXT_1", GetType(String)))
        dtZusText.Columns.Add(New DataColumn("ZUS_TEXT_2", GetType(String)))

        ' Empty entries are skipped, so "3,,5," gives rows for 3 and 5 only.
        Dim arrIDs_Kopf() As String = IdsKopf.Split(",")
        For i As Integer = 0 To arrIDs_Kopf.Length - 1
            If arrIDs_Kopf(i) <> "" Then
                Dim newRowAbr As DataRow = dtZusText.NewRow

                'ID_Kopf
                newRowAbr("ID_KOPF") = arrIDs_Kopf(i)
                'Zustext1
                Dim byteValueText1 As Byte() = DALReport.C_Data.VarBinaryValue("SELECT VERTRAG_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " & _
                " FROM VERTRAG_KOPF " & _
                " WHERE VERTRAG_KOPF.ID=0" & SqlIdText(arrIDs_Kopf(i)))
                Dim varZusText1 As String = ""
                If byteValueText1 IsNot Nothing Then
                    varZusText1 = ObtaTro.ReportComm.C_ReportHelper.FillZustexfRTF(CInt(arrIDs_Kopf(i)), byteValueText1)
                    ' The cell is overwritten for each ID, so it ends with the text of the last ID
                    ' whose RTF is set.
                    Me.xrtZustext1.Rtf = varZusText1
                End If
                ' A NULL RTF still yields a row, with an empty string.
                newRowAbr("ZUS_TEXT_1") = varZusText1

                'Zustext2
                Dim byteValueText2 As Byte() = DALReport.C_Data.VarBinaryValue("SELECT VERTRAG_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " & _
                " FROM VERTRAG_KOPF " & _
                " WHERE VERTRAG_KOPF.ID=0" & SqlIdText(arrIDs_Kopf(i)))
                Dim varZusText2 As String = ""
                If byteValueText2 IsNot Nothing Then
                    varZusText2 = ObtaTro.ReportComm.C_ReportHelper.FillZustexfRTF(CInt(arrIDs_Kopf(i)), byteValueText2)
                    Me.xrtZustext2.Rtf = varZusText2
                End If
                newRowAbr("ZUS_TEXT_2") = varZusText2

                dtZusText.Rows.Add(newRowAbr)
            End If
        Next

        ' The helper gets the table name, the query wfp_REP_VERTRAG_KOPF_SEL and the columns ID
        ' and ID_KOPF, so each row is keyed by its header ID.
        ReportComm.C_ReportHelper.AddDatatableToReport(Me.sdsReport, dtZusText, "ZUSTEXT_DATEN", "wfp_REP_VERTRAG_KOPF_SEL", "ID", "ID_KOPF")

    End Sub


    Private Function getSelectionText(strSelectionValue As String, strTYP As String) As String
        If strSelectionValue = "" Then
            Return ""
        ElseIf dtSelection Is Nothing Then
            Return ""
        ElseIf dtSelection.Rows.Count = 0 Then
            Return ""
        Else
            ' Both fields are compared as strings; with duplicate rows the first one wins, and no
            ' match returns "".
            Dim myDataRow As DataRow = (From myRow As DataRow In dtSelection.Rows Where myRow.Item("TYP").ToString = strTYP And myRow.Item("SELEKTION_NG").ToString = strSelectionValue Select myRow).FirstOrDefault
            If myDataRow IsNot Nothing Then
                Return myDataRow.Item("SELEKTION_TEXT").ToString
            Else
                Return ""
            End If
        End If
    End Function
End Class
