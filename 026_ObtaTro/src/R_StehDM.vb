' Builds a DevExpress report for one or more STEH_PROTOKOLL_KOPF records, runs it through its SQL
' data source, and renders it straight away when built with the two-argument constructor. The
' parameterless constructor sets up the designed controls and points the data source at the report
' connection string. The two-argument constructor can then swap in a layout file and reapply the
' connection. It then fills the report parameters and calls CreateDocument. SetParameters also
' looks up a client address ID by walking up the ACL hierarchy of the selected records.
Imports DevExpress
Imports ObtaTro.C_RepSharedData
Imports DevExpress.DataAccess.Sql
Imports DevExpress.DataAccess.ConnectionParameters

Partial Public Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents xrlSubTotal2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents xlSubTotal As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents xrlTotal2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents xlTotal As DevExpress.XtraReports.UI.XRLine
    ''' <summary>
    ''' Receives the comma-separated ID list exactly as passed in, without the filtering applied to
    ''' the lookup query.
    ''' </summary>
    Private WithEvents pID_KOPFs As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
    ''' <summary>
    ''' Holds the chosen address ID as a string with a leading "0", or keeps its previous value when
    ''' no ACL row is found.
    ''' </summary>
    Private WithEvents pID_AdrMandant As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents repStyle_BcgColor As DevExpress.XtraReports.UI.XRControlStyle
    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Private WithEvents XrPanel1 As DevExpress.XtraReports.UI.XRPanel
    Private WithEvents xrtRel As DevExpress.XtraReports.UI.XRTable
    Private WithEvents XrTableRow20 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents XrTableCell397 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell398 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell399 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell400 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell404 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell405 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell406 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell407 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableRow21 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents XrTableCell408 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell409 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell410 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell411 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell412 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell413 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell414 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell415 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableRow22 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents XrTableCell416 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell417 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell418 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell419 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell420 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell421 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell422 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell423 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableRow23 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents XrTableCell424 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell425 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell426 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell427 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell428 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell429 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell430 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents XrTableCell431 As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Full_Adr As DevExpress.XtraReports.UI.CalculatedField

    ''' <summary>
    ''' Set once by the two-argument constructor to the same string that is passed on to
    ''' SetParameters.
    ''' </summary>
    Private ReadOnly IDs As String

    ''' <summary>
    ''' InitializeComponent must run before SetConnStr, because SetConnStr reads DataSource, which
    ''' the designed components supply.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        SetConnStr()
        Name = "STEH_DM_Vorlage"


    End Sub


    ''' <summary>
    ''' Chains to New() first, so the designed layout is ready and connected. An empty path or a
    ''' path to a missing file silently keeps the designed layout.
    ''' </summary>
    Public Sub New(pPathReportTemplate As String, pIDs As String)
        Me.New()

        IDs = pIDs

        If pPathReportTemplate <> "" Then
            If System.IO.File.Exists(pPathReportTemplate) Then
                Me.LoadLayout(pPathReportTemplate)
                ' A loaded layout can bring in the data source saved in the file, so the
                ' connection string is applied again afterwards.
                SetConnStr()
            End If
        End If
        ' Parameters must hold their values before CreateDocument, which builds the pages with
        ' whatever values are set at that moment.
        SetParameters(pIDs)
        Me.CreateDocument()
    End Sub

    Private Sub SetParameters(pIDs As String)
        '----------------------------------------------------------------------------
        '35368 DevExpress Umstellung()

        pID_KOPFs.Value = pIDs
        pID_ACL.Value = ID_ACL
        pID_USERS.Value = ID_USER

        ' Rebuilds the ID list from numeric parts only. For example, "12, x,7" trims each part,
        ' drops "x" and gives ",12,7", so the query filters on IN (0,12,7). An empty or fully
        ' non-numeric input gives IN (0).
        Dim safeIDs As String = ""
        For Each idPart As String In pIDs.Split(","c)
            Dim idValue As Long
            If Long.TryParse(idPart.Trim(), idValue) Then
                safeIDs &= "," & idValue.ToString()
            End If
        Next

        ' Each header is matched to its ACL row through ID_ACL_ORG, or ID_ACL when that is null.
        ' The query returns the address IDs of that row's five ancestor levels, from level 4 down
        ' to level 0. A missing ancestor yields a null column.
        Dim tb As DataTable = DALReport.C_Data.Table("SELECT " _
& " ACL4.ID_ADR  , " _
& " ACL3.ID_ADR  ," _
& " ACL2.ID_ADR," _
& " ACL1.ID_ADR, " _
& " ACL0.ID_ADR  " _
& " FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
& " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
& " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
& " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
& " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
& " LEFT JOIN STEH_PROTOKOLL_KOPF ON ISNULL(STEH_PROTOKOLL_KOPF.ID_ACL_ORG,STEH_PROTOKOLL_KOPF.ID_ACL) =ACL.ID " _
& " WHERE STEH_PROTOKOLL_KOPF.ID in (0" + safeIDs + ")")

        Dim n As Integer
        ' Columns run ACL4 to ACL0, so counting down checks ACL0 first and falls back to ACL1 and
        ' onward. The first non-empty address wins. Only the first row is read. If no row comes
        ' back, the parameter keeps its previous value.
        If tb.Rows.Count > 0 Then
            For n = tb.Columns.Count - 1 To 0 Step -1
                If tb.Rows(0)(n).ToString() <> "" Then
                    ' For example, an address ID of 345 stores the string "0345".
                    pID_AdrMandant.Value = "0" + tb.Rows(0)(n).ToString
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Replaces the data source's connection parameters with a custom connection string from
    ''' GetReportConnectionString. This relies on DataSource being a SqlDataSource.
    ''' </summary>
    Private Sub SetConnStr()
        Dim conParameter As New CustomStringConnectionParameters(GetReportConnectionString)
        TryCast(DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = conParameter
    End Sub

    ''' <summary>
    ''' Runs when the data source opens its connection. It overwrites the connection string only
    ''' when the parameters are of the custom-string kind and leaves any other kind unchanged. This
    ''' keeps the report connection in use even if other parameters were loaded with a layout.
    ''' </summary>
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim cp = e.ConnectionParameters
        If TypeOf e.ConnectionParameters Is CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, CustomStringConnectionParameters).ConnectionString = GetReportConnectionString
        End If
    End Sub

End Class
