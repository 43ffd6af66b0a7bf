' Defines a DevExpress report bound to one SqlDataSource and driven by a record ID, an add-on ID,
' and ACL and user parameters. The full constructor stores the IDs and optionally loads a layout
' file. It then reapplies the shared connection string to the main source and, on request, to
' subreport sources, sets the parameters and generates the document. A zero add-on ID is replaced
' by defaultRepAddOn_ID wherever it is stored. Callers can also overwrite parameters by name and
' refill the source, or write a comma-separated selection into ADDON_SELECTED_IDS for the current
' user, ACL and add-on.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.XtraReports.UI

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class R_CustAddon
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.  
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the container that owns the SqlDataSource created in InitializeComponent before
        ' the base report is disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim CustomStringConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.sqlReportdatasource = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.pID = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USER = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ADDON = New DevExpress.XtraReports.Parameters.Parameter()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'TopMargin
        '
        Me.TopMargin.Name = "TopMargin"
        '
        'BottomMargin
        '
        Me.BottomMargin.Name = "BottomMargin"
        '
        'Detail
        '
        Me.Detail.Name = "Detail"
        '
        'sqlReportdatasource
        '
        Me.sqlReportdatasource.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=dbserver.example\SQL2012;initial catalog=OBNEZO_20130208_dev;integrated secur" &
    "ity=True"
        Me.sqlReportdatasource.ConnectionParameters = CustomStringConnectionParameters1
        Me.sqlReportdatasource.Name = "sqlReportdatasource"
        '
        'pID
        '
        Me.pID.Description = "Record ID"
        Me.pID.MultiValue = True
        Me.pID.Name = "pID"
        Me.pID.Type = GetType(Integer)
        Me.pID.ValueInfo = "0"
        '
        'pID_ACL
        '
        Me.pID_ACL.Description = "ACL ID"
        Me.pID_ACL.Name = "pID_ACL"
        Me.pID_ACL.Type = GetType(Integer)
        Me.pID_ACL.ValueInfo = "0"
        '
        'pID_USER
        '
        Me.pID_USER.Description = "USER ID"
        Me.pID_USER.Name = "pID_USER"
        Me.pID_USER.Type = GetType(Integer)
        Me.pID_USER.ValueInfo = "0"
        '
        'pID_ADDON
        '
        Me.pID_ADDON.AllowNull = True
        Me.pID_ADDON.Description = "AddOn ID"
        Me.pID_ADDON.Name = "pID_ADDON"
        Me.pID_ADDON.Type = GetType(Integer)
        '
        'R_CustAddon
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.TopMargin, Me.BottomMargin, Me.Detail})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sqlReportdatasource})
        Me.DataSource = Me.sqlReportdatasource
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID, Me.pID_ACL, Me.pID_USER, Me.pID_ADDON})
        Me.Version = "19.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents sqlReportdatasource As DevExpress.DataAccess.Sql.SqlDataSource
    Friend WithEvents pID As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_USER As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_ADDON As DevExpress.XtraReports.Parameters.Parameter

    Private ID_KOPF As Integer = 0
    Private ID_AddOn As Integer = 0
    ''' <summary>
    ''' ReadOnly, so only a constructor can set it; True makes the full constructor fix subreport
    ''' connections.
    ''' </summary>
    ReadOnly bolConnectionSubreports As Boolean = False
    ''' <summary>
    ''' Used in place of an add-on ID of 0: 0 becomes 200000, while 15 stays 15.
    ''' </summary>
    Const defaultRepAddOn_ID As Integer = 200000
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Works because InitializeComponent has just set DataSource to sqlReportdatasource.
        SetConnStr() ' Set ConnectionString by default

        'Add any initialization after the InitializeComponent() call.
        MyBase.Name = "CUST_ADDON_Vorlage"

    End Sub

    Public Sub New(pPathReportTemplate As String, pIdKopf As Integer, pIdAddOn As Integer,
                   Optional pSetConnectionSubreport As Boolean = False)
        ' Runs designer setup first so the parameters and data source exist before they are
        ' assigned.
        Me.new()
        ID_KOPF = pIdKopf
        ID_AddOn = If(pIdAddOn = 0, defaultRepAddOn_ID, pIdAddOn)
        bolConnectionSubreports = pSetConnectionSubreport
        ' An empty or Nothing path, or a file that does not exist, keeps the designer layout.
        If pPathReportTemplate <> "" Then
            If File.Exists(pPathReportTemplate) Then
                ' The loaded layout brings its own data source, so the connection is set again;
                ' subreport fixing comes after this so it sees the loaded controls.
                Me.LoadLayout(pPathReportTemplate)
                SetConnStr()
            End If
        End If
        If bolConnectionSubreports
            SetConnectionSubReports()
        End If
        SetParameters(ID_KOPF, ID_AddOn)

        Me.CreateDocument()

    End Sub

    Private Sub SetConnectionSubReports()


        ' Walks every subreport in the report tree. A subreport whose ReportSource already has a
        ' data source gets the shared connection now. Any other gets a BeforePrint handler that
        ' repeats the check at print time, when a source may have been assigned.
        For Each xrsub As XRSubreport In Me.AllControls(of XRSubreport)()
            If xrsub?.ReportSource?.DataSource IsNot Nothing Then
                ' Only SqlDataSource sources are changed; other data source types keep their
                ' settings.
                If TypeOf CType(xrsub.ReportSource, XtraReportBase).DataSource Is DevExpress.DataAccess.Sql.SqlDataSource Then
                    Dim customStringConnectionParameters1 =New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
                    CType(CType(xrsub.ReportSource, XtraReportBase).DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = CType(customStringConnectionParameters1, DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase)

                End If
            Else
                ' The handler runs on each BeforePrint and builds fresh connection parameters each
                ' time; if the source is still missing, it does nothing.
                AddHandler xrsub.BeforePrint,
                    Sub(s, e)
                        Dim subrep = CType(s, XRSubreport)
                        If subrep?.ReportSource?.DataSource IsNot Nothing Then
                            If TypeOf CType(subrep.ReportSource, XtraReportBase).DataSource Is DevExpress.DataAccess.Sql.SqlDataSource Then
                                Dim customStringConnectionParameters1 = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
                                CType(CType(subrep.ReportSource, XtraReportBase).DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = CType(customStringConnectionParameters1, DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase)

                            End If
                        End If
                    End Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies dictionary values onto report parameters with the same name. Parameters without an
    ''' entry keep their value, keys without a parameter are ignored, and a Nothing dictionary
    ''' throws.
    ''' </summary>
    Public Sub FillAddCustomParameters(ByVal colParametrs As Dictionary(Of String, Object))
        Dim intI As Integer = 0
        For intI = 0 To Me.Parameters.Count - 1
            Dim Obj As Object = Nothing
            If colParametrs.TryGetValue(Me.Parameters.Item(intI).Name, Obj) Then
                Me.Parameters.Item(intI).Value = Obj
            End If

        Next

        ' Refills the data source after the parameter values have been changed.
        sqlReportdatasource.Fill()
    End Sub

    Public Sub FillAddOnSelIds(ByVal strSelIDs As String)
        Dim strsqlDelIDs As String = "wfp_ADDON_SELECTED_IDS_DEL"

        ' Runs before the inserts, with the same user, ACL and add-on ID that they use.
        DALReport.C_Data.Table(strsqlDelIDs, New Microsoft.Data.SqlClient.SqlParameter() _
                  {DALReport.C_Data.ParBindInt32("pID_USER", C_RepSharedData.ID_USER), DALReport.C_Data.ParBindInt32("pID_ACL", C_RepSharedData.ID_ACL),
                   DALReport.C_Data.ParBindInt32("pID", ID_AddOn)})

        ' A blank string skips the inserts but not the call above.
        If strSelIDs.Trim <> "" Then
            ' Entries are not trimmed, so for "12, 7,x" only 12 is inserted: " 7" contains a space
            ' and "x" is not a digit.
            Dim strSplitString As String() = strSelIDs.Split(",")
            For intI As Integer = 0 To strSplitString.Length - 1
                If IsNumeric(strSplitString(intI)) Then
                    DALReport.C_Data.ExecuteSQL("INSERT INTO ADDON_SELECTED_IDS (ID_USERS,ID_ACL,ID_ADDON,ID_SELECTED ) " _
                                                                & "VALUES  (" & C_RepSharedData.ID_USER & ", " _
                                                                & C_RepSharedData.ID_ACL & ", " _
                                                                & ID_AddOn & "," _
                                                                & strSplitString(intI) & " ) ")
                End If

            Next
        End If

    End Sub

    Private Function IsNumeric(ByVal value As String) As Boolean
        ' Empty strings are rejected, and signs, decimal points and spaces fail Char.IsNumber, so
        ' "-3" is not accepted. As a class member, this function is used here in place of the
        ' Visual Basic IsNumeric.
        Return value.Length > 0 AndAlso value.All(AddressOf Char.IsNumber)
    End Function

    ''' <summary>
    ''' Overload that takes the ACL and user from C_RepSharedData.
    ''' </summary>
    Private Sub SetParameters(_ID_KOPF As Integer, _ID_AddOn As Integer)
        ID_KOPF = _ID_KOPF
        ID_AddOn = If(_ID_AddOn = 0, defaultRepAddOn_ID, _ID_AddOn)
        SetParameters(_ID_KOPF, _ID_AddOn, C_RepSharedData.ID_ACL, C_RepSharedData.ID_USER)
    End Sub
    Private Sub SetParameters(_ID_KOPF As Integer, _ID_AddOn As Integer, _ID_ACL As Integer, _ID_User As Integer)
        ID_KOPF = _ID_KOPF
        ' Maps a zero add-on ID again, so both overloads store the same value in the field and in
        ' pID_ADDON.
        ID_AddOn = If(_ID_AddOn = 0, defaultRepAddOn_ID, _ID_AddOn)
        pID.Value = ID_KOPF
        pID_ADDON.Value = ID_AddOn
        pID_ACL.Value = _ID_ACL
        pID_USER.Value = _ID_User
    End Sub


    Private Sub SetConnStr()
        Dim customStringConnectionParameters1 = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        Dim std = TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource)
        std.ConnectionParameters = customStringConnectionParameters1
    End Sub

    ''' <summary>
    ''' Overwrites a custom connection string with the shared one each time the data source
    ''' configures its connection.
    ''' </summary>
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) _
        Handles sqlReportdatasource.ConfigureDataConnection
        Dim csp = e.ConnectionParameters
        If TypeOf e.ConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub
End Class
