' Builds a DevExpress report for one or more header IDs given as a string, optionally from a
' layout file on disk. The second constructor runs the first, loads any layout, reapplies the
' shared connection string, fills the parameters and then renders the document, so SetParameters
' must run before CreateDocument. SetParameters also finds the client address through the ACL
' chain of those headers, and a BeforePrint handler fills the balance cell from two summary
' labels.
Imports DevExpress.XtraReports.UI
Imports ObtaTro.ReportComm

Partial Public Class R_WPV01
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Private WithEvents pIDs_Kopf As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_AdrMandant As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter

    Public Sub New()
        MyBase.New()

        'This call is required by the designer.
        InitializeComponent()

        SetConnStr()

        Name = "WPV01_Vorlage"
    End Sub

    Public Sub New(ByVal PathReportTemplate As String, WPV_Kopf_IDs As String)
        MyClass.New()


        ' An empty or nonexistent template path keeps the designer layout; only an existing file
        ' is loaded.
        If PathReportTemplate <> "" Then
            If System.IO.File.Exists(PathReportTemplate) Then
                MyClass.LoadLayout(PathReportTemplate)
                ' Loading a layout can bring its own data source, so the shared connection string
                ' has to be applied again.
                SetConnStr()
            End If
        End If

        SetParameters(WPV_Kopf_IDs)

        ' Pages are built here, after all parameters have been set.
        MyClass.CreateDocument()

    End Sub


#Region "Berechnungen"

    '*** Summen des Ausweises ***
    Private Sub xrtcNachweisErgebnis_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrtcNachweisErgebnis.BeforePrint
        ' The balance is the income summary minus the expense summary, each converted by
        ' c_format.to_decimal with 2; for example, 150.00 and 40.50 give 109.50.
        CType(xrtcNachweisErgebnis, XRFieldEmbeddableControl).Text = CStr(c_format.to_decimal(CStr(CType(xrtcNachweisGesamtEinnahme, DevExpress.XtraReports.UI.XRLabel).Summary.GetResult), 2) - c_format.to_decimal(CStr(CType(xrtcNachweisGesamtAusgabe, DevExpress.XtraReports.UI.XRLabel).Summary.GetResult), 2))
    End Sub

#End Region

#Region "Private Sub/Function´s"

    Private Sub SetParameters(_IDs_KOPF As String)

        Me.pIDs_Kopf.Value = _IDs_KOPF
        Me.pID_ACL.Value = C_RepSharedData.ID_ACL
        Me.pID_USERS.Value = C_RepSharedData.ID_USER

        ' Every character except digits, commas and spaces is dropped before the list goes into
        ' the SQL; " 12,a34 " becomes "12,34".
        Dim idList As String = New String(_IDs_KOPF.Trim.Where(Function(ch) (ch >= "0"c AndAlso ch <= "9"c) OrElse ch = ","c OrElse ch = " "c).ToArray())

        Dim aT_CmpList As DataTable
        ' The leading 0 keeps the IN list valid when idList is empty, which gives IN ( 0 ).
        aT_CmpList = DALReport.C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  LEFT JOIN WPV_KOPF ON WPV_KOPF.ID_ACL =ACL.ID  WHERE WPV_KOPF.ID IN ( 0" & idList.Trim & " )")
        ' Columns run ACL4 to ACL0, so walking backwards prefers ACL0 and takes the first
        ' non-empty address up the hierarchy. Only row 0 is read; with no matching header the
        ' client address stays 0.
        If aT_CmpList.Rows.Count = 0 Then Return
        For k As Integer = aT_CmpList.Columns.Count - 1 To 0 Step -1
            If aT_CmpList.Rows(0)(k).ToString <> "" Then
                ' The address is stored with a leading 0, so 17 becomes "017".
                Me.pID_AdrMandant.Value = "0" & aT_CmpList.Rows(0)(k).ToString
                Exit For
            End If
        Next

    End Sub

    Private Sub SetConnStr()


        Dim CSP As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters =
          New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)

        Dim _RP_DS As DevExpress.DataAccess.Sql.SqlDataSource = TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource)
        ' DataSource must be a SqlDataSource here, because its connection parameters are replaced
        ' with ones built from the shared string.
        _RP_DS.ConnectionParameters = CSP
    End Sub

    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim _holder = e.ConnectionParameters
        Dim csp As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = TryCast(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters)
        If csp IsNot Nothing Then
            ' Each time the data source configures its connection, a custom-string connection gets
            ' the current shared string, and other parameter types are left unchanged.
            csp.ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub

#End Region

End Class
