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
	Public Class taUdp_REP_HAB_SEL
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
			tableMapping.DataSetTable = "udp_REP_HAB_SEL"
			tableMapping.ColumnMappings.Add("ID", "ID")
			tableMapping.ColumnMappings.Add("BEMERKUNG", "BEMERKUNG")
			tableMapping.ColumnMappings.Add("ID_HAB_KOPF", "ID_HAB_KOPF")
			tableMapping.ColumnMappings.Add("ID_T_HABART", "ID_T_HABART")
			tableMapping.ColumnMappings.Add("T_HABART_KURZ", "T_HABART_KURZ")
			tableMapping.ColumnMappings.Add("T_HABART_LANG", "T_HABART_LANG")
			tableMapping.ColumnMappings.Add("ID_T_ERFASSUNGSART", "ID_T_ERFASSUNGSART")
			tableMapping.ColumnMappings.Add("T_ERFASUNG_KURZ", "T_ERFASUNG_KURZ")
			tableMapping.ColumnMappings.Add("T_ERFASUNG_LANG", "T_ERFASUNG_LANG")
			tableMapping.ColumnMappings.Add("EINZELSTAMM_CALC", "EINZELSTAMM_CALC")
			tableMapping.ColumnMappings.Add("ID_LOS_KOPF", "ID_LOS_KOPF")
			tableMapping.ColumnMappings.Add("HAB_LK_LOSNR", "HAB_LK_LOSNR")
			tableMapping.ColumnMappings.Add("ID_POLTER", "ID_POLTER")
			tableMapping.ColumnMappings.Add("POLTER_NUMMER", "POLTER_NUMMER")
			tableMapping.ColumnMappings.Add("NUMMER", "NUMMER")
			tableMapping.ColumnMappings.Add("ID_T_FARBE", "ID_T_FARBE")
			tableMapping.ColumnMappings.Add("T_FARBE_KURZ", "T_FARBE_KURZ")
			tableMapping.ColumnMappings.Add("T_FARBE_LANG", "T_FARBE_LANG")
			tableMapping.ColumnMappings.Add("ID_T_KLST", "ID_T_KLST")
			tableMapping.ColumnMappings.Add("T_KLST_KURZ", "T_KLST_KURZ")
			tableMapping.ColumnMappings.Add("T_KLST_LANG", "T_KLST_LANG")
			tableMapping.ColumnMappings.Add("IST_KSTUCK", "IST_KSTUCK")
			tableMapping.ColumnMappings.Add("IST_FSTUCK", "IST_FSTUCK")
			tableMapping.ColumnMappings.Add("ID_T_HOLZART", "ID_T_HOLZART")
			tableMapping.ColumnMappings.Add("T_HOLZART_KURZ", "T_HOLZART_KURZ")
			tableMapping.ColumnMappings.Add("T_HOLZART_LANG", "T_HOLZART_LANG")
			tableMapping.ColumnMappings.Add("ID_T_HOLZSORTE", "ID_T_HOLZSORTE")
			tableMapping.ColumnMappings.Add("T_HOLZSORTE_KURZ", "T_HOLZSORTE_KURZ")
			tableMapping.ColumnMappings.Add("T_HOLZSORTE_LANG", "T_HOLZSORTE_LANG")
			tableMapping.ColumnMappings.Add("ID_T_GKL", "ID_T_GKL")
			tableMapping.ColumnMappings.Add("T_GKL_KURZ", "T_GKL_KURZ")
			tableMapping.ColumnMappings.Add("T_GKL_LANG", "T_GKL_LANG")
			tableMapping.ColumnMappings.Add("ID_T_STKL", "ID_T_STKL")
			tableMapping.ColumnMappings.Add("T_STKL_KURZ", "T_STKL_KURZ")
			tableMapping.ColumnMappings.Add("T_STKL_LANG", "T_STKL_LANG")
			tableMapping.ColumnMappings.Add("ID_T_RINDENKENNZ", "ID_T_RINDENKENNZ")
			tableMapping.ColumnMappings.Add("T_RINDENKENNZ_KURZ", "T_RINDENKENNZ_KURZ")
			tableMapping.ColumnMappings.Add("T_RINDENKENNZ_LANG", "T_RINDENKENNZ_LANG")
			tableMapping.ColumnMappings.Add("RINDE_WERT", "RINDE_WERT")
			tableMapping.ColumnMappings.Add("RINDE_PROZENT", "RINDE_PROZENT")
			tableMapping.ColumnMappings.Add("RINDE_PROZENT_GRID", "RINDE_PROZENT_GRID")
			tableMapping.ColumnMappings.Add("LAENGE", "LAENGE")
			tableMapping.ColumnMappings.Add("DM", "DM")
			tableMapping.ColumnMappings.Add("STK", "STK")
			tableMapping.ColumnMappings.Add("TROCKEN", "TROCKEN")
			tableMapping.ColumnMappings.Add("WASSERGEHALT", "WASSERGEHALT")
			tableMapping.ColumnMappings.Add("ZOPFDURCHMESSER", "ZOPFDURCHMESSER")
			tableMapping.ColumnMappings.Add("MENGE", "MENGE")
			tableMapping.ColumnMappings.Add("ID_T_ME", "ID_T_ME")
			tableMapping.ColumnMappings.Add("T_ME_KURZ", "T_ME_KURZ")
			tableMapping.ColumnMappings.Add("T_ME_LANG", "T_ME_LANG")
			tableMapping.ColumnMappings.Add("UFAKT", "UFAKT")
			tableMapping.ColumnMappings.Add("KUBATUR", "KUBATUR")
			tableMapping.ColumnMappings.Add("ID_T_NA", "ID_T_NA")
			tableMapping.ColumnMappings.Add("T_NA_KURZ", "T_NA_KURZ")
			tableMapping.ColumnMappings.Add("T_NA_LANG", "T_NA_LANG")
			tableMapping.ColumnMappings.Add("ID_T_KALAMITAET", "ID_T_KALAMITAET")
			tableMapping.ColumnMappings.Add("T_KALAMITAET_KURZ", "T_KALAMITAET_KURZ")
			tableMapping.ColumnMappings.Add("T_KALAMITAET_LANG", "T_KALAMITAET_LANG")
			tableMapping.ColumnMappings.Add("ID_T_QUASATOR", "ID_T_QUASATOR")
			tableMapping.ColumnMappings.Add("T_QUASATOR_LANG", "T_QUASATOR_LANG")
			tableMapping.ColumnMappings.Add("ID_ACL", "ID_ACL")
			tableMapping.ColumnMappings.Add("ACL_KURZ", "ACL_KURZ")
			tableMapping.ColumnMappings.Add("ACL_LANG", "ACL_LANG")
			tableMapping.ColumnMappings.Add("ID_USERS", "ID_USERS")
			tableMapping.ColumnMappings.Add("USERS_KURZ", "USERS_KURZ")
			tableMapping.ColumnMappings.Add("ID_USERS_ANDERUNG", "ID_USERS_ANDERUNG")
			tableMapping.ColumnMappings.Add("USERS_AND_KURZ", "USERS_AND_KURZ")
			tableMapping.ColumnMappings.Add("DATUM", "DATUM")
			tableMapping.ColumnMappings.Add("DATUM_ANDERUNG", "DATUM_ANDERUNG")
			tableMapping.ColumnMappings.Add("ID_KAUFNR", "ID_KAUFNR")
			tableMapping.ColumnMappings.Add("NR_WERK", "NR_WERK")
			tableMapping.ColumnMappings.Add("MENGE_RM", "MENGE_RM")
			tableMapping.ColumnMappings.Add("MENGE_ATTO", "MENGE_ATTO")
			tableMapping.ColumnMappings.Add("MENGE_SRM", "MENGE_SRM")
			tableMapping.ColumnMappings.Add("MENGE_MWH", "MENGE_MWH")
			tableMapping.ColumnMappings.Add("MENGE_LUTRO", "MENGE_LUTRO")
			tableMapping.ColumnMappings.Add("UFAKT_RM", "UFAKT_RM")
			tableMapping.ColumnMappings.Add("UFAKT_ATTO", "UFAKT_ATTO")
			tableMapping.ColumnMappings.Add("UFAKT_SRM", "UFAKT_SRM")
			tableMapping.ColumnMappings.Add("UFAKT_MWH", "UFAKT_MWH")
			tableMapping.ColumnMappings.Add("UFAKT_LUTRO", "UFAKT_LUTRO")
			tableMapping.ColumnMappings.Add("MANUEL_RM_UFAKT", "MANUEL_RM_UFAKT")
			tableMapping.ColumnMappings.Add("MANUEL_ATTO_UFAKT", "MANUEL_ATTO_UFAKT")
			tableMapping.ColumnMappings.Add("MANUEL_SRM_UFAKT", "MANUEL_SRM_UFAKT")
			tableMapping.ColumnMappings.Add("MANUEL_MWH_UFAKT", "MANUEL_MWH_UFAKT")
			tableMapping.ColumnMappings.Add("MANUEL_LUTRO_UFAKT", "MANUEL_LUTRO_UFAKT")
			tableMapping.ColumnMappings.Add("MANUEL_KUBATUR_UFAKT", "MANUEL_KUBATUR_UFAKT")
			tableMapping.ColumnMappings.Add("HAB_MANTEL_ID", "HAB_MANTEL_ID")
			tableMapping.ColumnMappings.Add("ID_HAB_KLST", "ID_HAB_KLST")
			tableMapping.ColumnMappings.Add("IMPORTIEREN", "IMPORTIEREN")
			tableMapping.ColumnMappings.Add("TYP", "TYP")
			Me._adapter.TableMappings.Add(tableMapping)
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Private Sub InitConnection()
			Me._connection = New Global.System.Data.SqlClient.SqlConnection()
			Me._connection.ConnectionString = "Data Source=dbserver.example\SQL2016;Initial Catalog=OBNEZO_20130208_dev;Integrated Security=True;Encrypt=False;TrustServerCertificate=True"
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Private Sub InitCommandCollection()
			Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
			Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
			Me._commandCollection(0).Connection = Me.Connection
			Me._commandCollection(0).CommandText = "dbo.cust_wfp_REP_HAB_SEL"
			Me._commandCollection(0).CommandType = Global.System.Data.CommandType.StoredProcedure
			Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ID_KOPFs", Global.System.Data.SqlDbType.NVarChar, 2147483647, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
		 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
		 Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
		Public Overloads Overridable Function Fill(ByVal dataTable As dsHAB.udp_REP_HAB_SELDataTable, ByVal ID_KOPFs As String) As Integer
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
		Public Overloads Overridable Function GetData(ByVal ID_KOPFs As String) As dsHAB.udp_REP_HAB_SELDataTable
			Me.Adapter.SelectCommand = Me.CommandCollection(0)
			If (ID_KOPFs Is Nothing) Then
				Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
			Else
				Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_KOPFs,String)
			End If
			Dim dataTable As dsHAB.udp_REP_HAB_SELDataTable = New dsHAB.udp_REP_HAB_SELDataTable()
			Me.Adapter.Fill(dataTable)
			Return dataTable
		End Function
		
		Public Sub SetCommandTimeout()
			C_Reports.AdapterSetCommandTimeout(Me.Adapter, Me.CommandCollection)
		End Sub
		
	End Class
	
	'''<summary>
	'''Represents the connection and commands used to retrieve and save data.
	'''</summary>
	<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 Global.System.ComponentModel.ToolboxItem(true),  _
	 Global.System.ComponentModel.DataObjectAttribute(true),  _
	 Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
		", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
	 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
	Public Class taUdp_REP_HAB_LOS_KOPF_SEL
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
			tableMapping.DataSetTable = "udp_REP_HAB_LOS_KOPF_SEL"
			tableMapping.ColumnMappings.Add("ID", "ID")
			tableMapping.ColumnMappings.Add("DATUM", "DATUM")
			tableMapping.ColumnMappings.Add("DATUM_ANDERUNG", "DATUM_ANDERUNG")
			tableMapping.ColumnMappings.Add("ID_USERS", "ID_USERS")
			tableMapping.ColumnMappings.Add("ID_USERS_ANDERUNG", "ID_USERS_ANDERUNG")
			tableMapping.ColumnMappings.Add("T_ZUGANGSART_KURZ", "T_ZUGANGSART_KURZ")
			tableMapping.ColumnMappings.Add("T_ZUGANGSART_LANG", "T_ZUGANGSART_LANG")
			tableMapping.ColumnMappings.Add("T_LIEFERART_VK_KURZ", "T_LIEFERART_VK_KURZ")
			tableMapping.ColumnMappings.Add("T_LIEFERART_VK_LANG", "T_LIEFERART_VK_LANG")
			tableMapping.ColumnMappings.Add("T_LIEFERART_EK_KURZ", "T_LIEFERART_EK_KURZ")
			tableMapping.ColumnMappings.Add("T_LIEFERART_EK_LANG", "T_LIEFERART_EK_LANG")
			tableMapping.ColumnMappings.Add("T_EINSCHLAGSART_KURZ", "T_EINSCHLAGSART_KURZ")
			tableMapping.ColumnMappings.Add("T_EINSCHLAGSART_LANG", "T_EINSCHLAGSART_LANG")
			tableMapping.ColumnMappings.Add("T_RUECKEART_KURZ", "T_RUECKEART_KURZ")
			tableMapping.ColumnMappings.Add("T_RUECKEART_LANG", "T_RUECKEART_LANG")
			tableMapping.ColumnMappings.Add("T_ABFUHR_KURZ", "T_ABFUHR_KURZ")
			tableMapping.ColumnMappings.Add("T_ABFUHR_LANG", "T_ABFUHR_LANG")
			tableMapping.ColumnMappings.Add("T_PROJEKT_KURZ", "T_PROJEKT_KURZ")
			tableMapping.ColumnMappings.Add("T_PROJEKT_LANG", "T_PROJEKT_LANG")
			tableMapping.ColumnMappings.Add("T_OBJEKT_KURZ", "T_OBJEKT_KURZ")
			tableMapping.ColumnMappings.Add("T_OBJEKT_LANG", "T_OBJEKT_LANG")
			tableMapping.ColumnMappings.Add("ID_HAB_KOPF", "ID_HAB_KOPF")
			tableMapping.ColumnMappings.Add("LOSNR", "LOSNR")
			tableMapping.ColumnMappings.Add("DATUM_LOS", "DATUM_LOS")
			tableMapping.ColumnMappings.Add("ID_ADR_WB", "ID_ADR_WB")
			tableMapping.ColumnMappings.Add("ADR_KURZ", "ADR_KURZ")
			tableMapping.ColumnMappings.Add("ADR_NUMMER", "ADR_NUMMER")
			tableMapping.ColumnMappings.Add("SUM_HAB_KUBATUR", "SUM_HAB_KUBATUR")
			tableMapping.ColumnMappings.Add("SUM_HAB_STK", "SUM_HAB_STK")
			tableMapping.ColumnMappings.Add("ID_T_ZUGANGSART", "ID_T_ZUGANGSART")
			tableMapping.ColumnMappings.Add("ID_T_LIEFERART_VK", "ID_T_LIEFERART_VK")
			tableMapping.ColumnMappings.Add("ID_T_LIEFERART_EK", "ID_T_LIEFERART_EK")
			tableMapping.ColumnMappings.Add("ID_T_EINSCHLAGSART", "ID_T_EINSCHLAGSART")
			tableMapping.ColumnMappings.Add("ID_T_RUECKEART", "ID_T_RUECKEART")
			tableMapping.ColumnMappings.Add("ID_T_ABFUHR", "ID_T_ABFUHR")
			tableMapping.ColumnMappings.Add("LAGERORT", "LAGERORT")
			tableMapping.ColumnMappings.Add("ID_T_PROJEKT", "ID_T_PROJEKT")
			tableMapping.ColumnMappings.Add("ID_T_OBJEKT", "ID_T_OBJEKT")
			tableMapping.ColumnMappings.Add("DATUM_FREIGABE", "DATUM_FREIGABE")
			tableMapping.ColumnMappings.Add("USERS_KURZ", "USERS_KURZ")
			tableMapping.ColumnMappings.Add("USERS_AND_KURZ", "USERS_AND_KURZ")
			tableMapping.ColumnMappings.Add("ID_USERS_FREIGABE", "ID_USERS_FREIGABE")
			tableMapping.ColumnMappings.Add("USERS_FREIG_KURZ", "USERS_FREIG_KURZ")
			tableMapping.ColumnMappings.Add("DATUM_GESPERRT", "DATUM_GESPERRT")
			tableMapping.ColumnMappings.Add("ID_USERS_GESPERRT", "ID_USERS_GESPERRT")
			tableMapping.ColumnMappings.Add("USERS_GESP_KURZ", "USERS_GESP_KURZ")
			tableMapping.ColumnMappings.Add("STK_HABART1", "STK_HABART1")
			tableMapping.ColumnMappings.Add("KUB_HABART1", "KUB_HABART1")
			tableMapping.ColumnMappings.Add("STK_HABART2", "STK_HABART2")
			tableMapping.ColumnMappings.Add("KUB_HABART2", "KUB_HABART2")
			tableMapping.ColumnMappings.Add("STK_HABART3", "STK_HABART3")
			tableMapping.ColumnMappings.Add("KUB_HABART3", "KUB_HABART3")
			tableMapping.ColumnMappings.Add("STK_HABART4", "STK_HABART4")
			tableMapping.ColumnMappings.Add("KUB_HABART4", "KUB_HABART4")
			Me._adapter.TableMappings.Add(tableMapping)
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Private Sub InitConnection()
			Me._connection = New Global.System.Data.SqlClient.SqlConnection()
			Me._connection.ConnectionString = "Data Source=dbserver.example\SQL2016;Initial Catalog=OBNEZO_20130208_dev;Integrated Security=True;Encrypt=False;TrustServerCertificate=True"
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
		Private Sub InitCommandCollection()
			Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
			Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
			Me._commandCollection(0).Connection = Me.Connection
			Me._commandCollection(0).CommandText = "dbo.cust_wfp_REP_HAB_LOS_KOPF_SEL"
			Me._commandCollection(0).CommandType = Global.System.Data.CommandType.StoredProcedure
			Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ID_KOPFs", Global.System.Data.SqlDbType.NVarChar, 2147483647, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
		 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
		 Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
		Public Overloads Overridable Function Fill(ByVal dataTable As dsHAB.udp_REP_HAB_LOS_KOPF_SELDataTable, ByVal ID_KOPFs As String) As Integer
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
		Public Overloads Overridable Function GetData(ByVal ID_KOPFs As String) As dsHAB.udp_REP_HAB_LOS_KOPF_SELDataTable
			Me.Adapter.SelectCommand = Me.CommandCollection(0)
			If (ID_KOPFs Is Nothing) Then
				Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
			Else
				Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_KOPFs,String)
			End If
			Dim dataTable As dsHAB.udp_REP_HAB_LOS_KOPF_SELDataTable = New dsHAB.udp_REP_HAB_LOS_KOPF_SELDataTable()
			Me.Adapter.Fill(dataTable)
			Return dataTable
		End Function
		
		Public Sub SetCommandTimeout()
			C_Reports.AdapterSetCommandTimeout(Me.Adapter, Me.CommandCollection)
		End Sub
		
	End Class
	
End Namespace
