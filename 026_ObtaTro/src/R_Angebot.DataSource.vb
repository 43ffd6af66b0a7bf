' Builds the offer report: the constructors optionally load a saved layout, point the SQL data
' source at the shared report connection string, and fill report parameters and summary cells for
' one offer header ID. The caption and parameters are set only after the layout has been loaded,
' so they act on the controls and parameters of the loaded layout. SetParameters looks up the
' tenant address through the access-control chain and the customer address from the offer header.
' It then fills the summary cells from helper functions. The row arrays and fixed column counts
' from the caller are stored in the report's fields.
Imports DevExpress.DataAccess
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports ObtaTro.DALReport

Partial Public Class R_Angebot
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Private WithEvents pID_KOPF As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_AdrMandant As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_AdrKunde As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_KleineKunde As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents cellSumMengen As DevExpress.XtraReports.UI.XRTableCell

#Region "Coasntructor"


    ''' <summary>
    ''' Sets the connection string on the designer data source and starts both row arrays empty
    ''' (upper bound -1), so code that reads them before the full constructor assigns them finds
    ''' zero rows.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Call SetConnStr()

        Me.Name = "ANGB_Vorlage"

        ReDim xrtrWAREN(-1)
        ReDim xrtrHOLZ(-1)

    End Sub

    ''' <summary>
    ''' pAngebot_IDs must convert with CInt, because SetParameters builds its queries from that
    ''' value. An empty path or a missing file keeps the designer layout.
    ''' </summary>
    Public Sub New(ByVal pPathReportTemplate As String, ByVal pAngebot_IDs As String, ByRef pXrtrHOLZ() As XRTableRow, ByRef pXrtrWAREN() As XRTableRow, ByVal pRtyp As Integer, ByVal pFixColHolz As Integer, ByVal pFixColWaren As Integer)
        Call Me.New()

        IdAngebotKopf = pAngebot_IDs
        Rtyp = pRtyp

        If pPathReportTemplate <> "" Then
            If System.IO.File.Exists(pPathReportTemplate) = True Then
                Me.LoadLayout(pPathReportTemplate)
                Call SetConnStr() 'Nach dem LoadLayout setzen und nicht davor sonst gibts periodisch eine Fehlermeldung 
            End If
        End If

        Call SetReportCaption()
        SetParameters(IdAngebotKopf)
        xrtrHOLZ = pXrtrHOLZ
        xrtrWAREN = pXrtrWAREN
        FixColHolz = pFixColHolz
        FixColWaren = pFixColWaren
    End Sub

#End Region

    Private Sub SetReportCaption()
        ' Only type 1 marks a trial print. Every other value clears the label.
        Select Case Rtyp
            Case 1
                Me.xrlTyp.Text = "(Probedruck)"
            Case Else
                Me.xrlTyp.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Expects the report's DataSource to be a SqlDataSource.
    ''' </summary>
    Private Sub SetConnStr()
        Dim cs As New CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        TryCast(Me.DataSource, SqlDataSource).ConnectionParameters = cs
    End Sub

    ''' <summary>
    ''' Runs when the data source configures its connection. It replaces the string only for
    ''' custom-string parameters and leaves any other parameter type untouched.
    ''' </summary>
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection

        'Nicht zu benötigen, ist Pro. aber lass ich mal drin, kanns ja nur besser machen
        Dim cs As DataConnectionParametersBase = e.ConnectionParameters

        If TypeOf cs Is CustomStringConnectionParameters Then
            Dim css As CustomStringConnectionParameters = cs

            css.ConnectionString = C_RepSharedData.GetReportConnectionString

        End If

    End Sub

    Private Sub SetParameters(IDs As String)


        Me.pID_KOPF.Value = IDs

        Me.pID_ACL.Value = C_RepSharedData.ID_ACL

        Me.pID_USERS.Value = C_RepSharedData.ID_USER

        ' The "0" prefix keeps the literal numeric. For example, IDs "42" yields "ANGEBOT_KOPF.ID
        ' = 042", which is 42. The selected columns run from ACL4 down to ACL0.
        Dim dt As DataTable = C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " & _
                                    " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " & _
                                    " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " & _
                                    " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " & _
                                     " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " & _
                                    " LEFT JOIN ANGEBOT_KOPF ON ANGEBOT_KOPF.ID_ACL =ACL.ID " & _
                                    " WHERE ANGEBOT_KOPF.ID = 0" & CInt(IDs))

        If dt.Rows.Count > 0 Then
            ' Scanning from the last column checks ACL0 first, then ACL1 up to ACL4, and the first
            ' non-empty address wins. Null values from the left joins turn into "" and are
            ' skipped.
            For i As Integer = dt.Columns.Count - 1 To 0 Step -1
                If dt.Rows(0)(i).ToString <> "" Then
                    Me.pID_AdrMandant.Value = "0" & dt.Rows(0)(i).ToString
                    Exit For
                End If
            Next
        End If
        dt = C_Data.Table("SELECT ANGEBOT_KOPF.ID_ADR_KU FROM ANGEBOT_KOPF WHERE ANGEBOT_KOPF.ID =0" & CInt(IDs))
        If dt.Rows.Count > 0 Then
            ' The "0" prefix turns an empty customer address into "0". An ID of 7 becomes "07".
            Me.pID_AdrKunde.Value = "0" & dt.Rows(0)("ID_ADR_KU").ToString
        End If
        dt = Nothing

        Me.pID_KleineKunde.Value = "0"

        cellSumArtikelVal.Text = SumArticel(IDs)

        ' Stored in a field so the report's other code can decide whether the article table is
        ' shown.
        bolArtikel = ShowArticelTable(IDs)

        cellSumPriceVal.Text = SumHolzPrice(IDs)

        cellSumMengenVal.Text = SumHolzMengen(IDs)
        ' Fills the piece count and cubic-measure cells through the text arguments passed in.
        SumHolzStuck_Kub(cellSumStuckVal.Text, cellSumKubVal.Text, IDs)

        Datasource_ZusText(IDs)

    End Sub

End Class
