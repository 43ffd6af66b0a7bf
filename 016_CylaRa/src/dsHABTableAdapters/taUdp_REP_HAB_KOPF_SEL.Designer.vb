Option Strict Off
Option Explicit On

Namespace dsHABTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class taUdp_REP_HAB_KOPF_SEL
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "udp_REP_HAB_KOPF_SEL"
            tableMapping.ColumnMappings.Add("ID", "ID")
            tableMapping.ColumnMappings.Add("GUID", "GUID")
            tableMapping.ColumnMappings.Add("ID_ACL", "ID_ACL")
            tableMapping.ColumnMappings.Add("ACLKURZ", "ACLKURZ")
            tableMapping.ColumnMappings.Add("ACLLANG", "ACLLANG")
            tableMapping.ColumnMappings.Add("USERSKURZ", "USERSKURZ")
            tableMapping.ColumnMappings.Add("USERS_ANDKURZ", "USERS_ANDKURZ")
            tableMapping.ColumnMappings.Add("DATUM", "DATUM")
            tableMapping.ColumnMappings.Add("DATUM_ANDERUNG", "DATUM_ANDERUNG")
            tableMapping.ColumnMappings.Add("NAME", "NAME")
            tableMapping.ColumnMappings.Add("ID_USERS", "ID_USERS")
            tableMapping.ColumnMappings.Add("ID_USERS_ANDERUNG", "ID_USERS_ANDERUNG")
            tableMapping.ColumnMappings.Add("HK_DEF_DATUM_FREIG", "HK_DEF_DATUM_FREIG")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_USERS_FREIG", "HK_DEF_ID_USERS_FREIG")
            tableMapping.ColumnMappings.Add("USERS_FREIGKURZ", "USERS_FREIGKURZ")
            tableMapping.ColumnMappings.Add("HK_DEF_DATUM_GESP", "HK_DEF_DATUM_GESP")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_USERS_GESP", "HK_DEF_ID_USERS_GESP")
            tableMapping.ColumnMappings.Add("USERS_GESPKURZ", "USERS_GESPKURZ")
            tableMapping.ColumnMappings.Add("DATUM_DU", "DATUM_DU")
            tableMapping.ColumnMappings.Add("DATUM_HAB", "DATUM_HAB")
            tableMapping.ColumnMappings.Add("ID_T_FWJ", "ID_T_FWJ")
            tableMapping.ColumnMappings.Add("T_FWJKURZ", "T_FWJKURZ")
            tableMapping.ColumnMappings.Add("T_FWJLANG", "T_FWJLANG")
            tableMapping.ColumnMappings.Add("BEMERKUNG_INTERN", "BEMERKUNG_INTERN")
            tableMapping.ColumnMappings.Add("ID1", "ID1")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_ADR_WB", "HK_DEF_ID_ADR_WB")
            tableMapping.ColumnMappings.Add("ADRNUMMER", "ADRNUMMER")
            tableMapping.ColumnMappings.Add("ADRKURZ", "ADRKURZ")
            tableMapping.ColumnMappings.Add("HK_DEF_BEMERKUNG", "HK_DEF_BEMERKUNG")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_T_ZUGANGSART", "HK_DEF_ID_T_ZUGANGSART")
            tableMapping.ColumnMappings.Add("T_ZUGANGSART_KURZ", "T_ZUGANGSART_KURZ")
            tableMapping.ColumnMappings.Add("T_ZUGANGSART_LANG", "T_ZUGANGSART_LANG")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_T_LIEFERART_VK", "HK_DEF_ID_T_LIEFERART_VK")
            tableMapping.ColumnMappings.Add("T_LIEFERART_VK_KURZ", "T_LIEFERART_VK_KURZ")
            tableMapping.ColumnMappings.Add("T_LIEFERART_VK_LANG", "T_LIEFERART_VK_LANG")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_T_LIEFERART_EK", "HK_DEF_ID_T_LIEFERART_EK")
            tableMapping.ColumnMappings.Add("T_LIEFERART_EK_KURZ", "T_LIEFERART_EK_KURZ")
            tableMapping.ColumnMappings.Add("T_LIEFERART_EK_LANG", "T_LIEFERART_EK_LANG")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_T_EINSCHLAGSART", "HK_DEF_ID_T_EINSCHLAGSART")
            tableMapping.ColumnMappings.Add("T_EINSCHLAGSART_KURZ", "T_EINSCHLAGSART_KURZ")
            tableMapping.ColumnMappings.Add("T_EINSCHLAGSART_LANG", "T_EINSCHLAGSART_LANG")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_T_RUECKEART", "HK_DEF_ID_T_RUECKEART")
            tableMapping.ColumnMappings.Add("T_RUECKEART_KURZ", "T_RUECKEART_KURZ")
            tableMapping.ColumnMappings.Add("T_RUECKEART_LANG", "T_RUECKEART_LANG")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_T_ABFUHR", "HK_DEF_ID_T_ABFUHR")
            tableMapping.ColumnMappings.Add("T_ABFUHR_KURZ", "T_ABFUHR_KURZ")
            tableMapping.ColumnMappings.Add("T_ABFUHR_LANG", "T_ABFUHR_LANG")
            tableMapping.ColumnMappings.Add("HK_DEF_LAGERORT", "HK_DEF_LAGERORT")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_T_PROJEKT", "HK_DEF_ID_T_PROJEKT")
            tableMapping.ColumnMappings.Add("T_PROJEKT_KURZ", "T_PROJEKT_KURZ")
            tableMapping.ColumnMappings.Add("T_PROJEKT_LANG", "T_PROJEKT_LANG")
            tableMapping.ColumnMappings.Add("HK_DEF_ID_T_OBJEKT", "HK_DEF_ID_T_OBJEKT")
            tableMapping.ColumnMappings.Add("T_OBJEKT_KURZ", "T_OBJEKT_KURZ")
            tableMapping.ColumnMappings.Add("T_OBJEKT_LANG", "T_OBJEKT_LANG")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = "Data Source=dbserver.example\SQL2016;Initial Catalog=OBNEZO_20130208_dev;Integrated Sec"& _ 
                "urity=True;Encrypt=False;TrustServerCertificate=True"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "dbo.cust_wfp_REP_HAB_KOPF_SEL"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.StoredProcedure
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ID_KOPFs", Global.System.Data.SqlDbType.NVarChar, 2147483647, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As dsHAB.udp_REP_HAB_KOPF_SELDataTable, ByVal ID_KOPFs As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (ID_KOPFs Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_KOPFs,String)
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData(ByVal ID_KOPFs As String) As dsHAB.udp_REP_HAB_KOPF_SELDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (ID_KOPFs Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_KOPFs,String)
            End If
            Dim dataTable As dsHAB.udp_REP_HAB_KOPF_SELDataTable = New dsHAB.udp_REP_HAB_KOPF_SELDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        Public Sub SetCommandTimeout()
            C_Reports.AdapterSetCommandTimeout(Adapter, CommandCollection)
        End Sub
    End Class
    
End Namespace
