' Runs the stored procedure dbo.wfp_REP_AUFTRAG_KOPF_SEL with an ID_AUFTRAG_KOPF value and a
' REP_TYPE value, and loads its result set into the typed wfp_REP_AUFTRAG_KOPF_SEL table of
' dsAuftrag. The adapter, connection and command array are each built lazily the first time their
' property is read. Fill and GetData both install the single stored-procedure command as the
' adapter's select command, bind the two arguments and then let the adapter fill a table. The
' Connection and Transaction setters push their value onto every command already built, so a
' caller can share one connection or enlist the reads in a transaction. SetCommandTimeout passes
' the adapter and the command array to C_Reports.
Imports System.Data.SqlClient

Namespace dsAuftragTableAdapters
	
	'''<summary>
	'''Represents the connection and commands used to retrieve and save data.
	'''</summary>
	<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 Global.System.ComponentModel.ToolboxItem(true),  _
	 Global.System.ComponentModel.DataObjectAttribute(true),  _
	 Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
		", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
	 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
	Public Class taWfp_REP_AUFTRAG_KOPF_SEL
		Inherits Global.System.ComponentModel.Component
		
		''' <summary>
		''' Created on first read of Adapter; only its SelectCommand and table mapping are
		''' configured here, and no insert, update or delete commands are built.
		''' </summary>
		Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
		
		''' <summary>
		''' Stays Nothing until Connection is read or assigned; reading it first creates a
		''' connection from the built-in connection string.
		''' </summary>
		Private _connection As Global.System.Data.SqlClient.SqlConnection
		
		''' <summary>
		''' Holds whatever the caller last assigned; nothing here begins, commits or rolls back a
		''' transaction.
		''' </summary>
		Private _transaction As Global.System.Data.SqlClient.SqlTransaction
		
		''' <summary>
		''' Holds one command at index 0, the stored-procedure call used by both Fill and GetData.
		''' </summary>
		Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
		
		''' <summary>
		''' Decides whether Fill empties the caller's table before loading; GetData ignores it
		''' because it always fills a new table.
		''' </summary>
		Private _clearBeforeFill As Boolean
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
		Public Sub New()
			MyBase.New
			' Defaults to clearing, so repeated Fill calls replace the rows rather than adding to
			' them.
			Me.ClearBeforeFill = true
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
		Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
			Get
				' Lazy creation means the Connection and Transaction setters, which read Adapter,
				' also create the adapter as a side effect.
				If (Me._adapter Is Nothing) Then
					Me.InitAdapter
				End If
				Return Me._adapter
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
		Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
			Get
				' Any code that reads Connection before a caller assigns one, including
				' InitCommandCollection, gets a new connection built by InitConnection.
				If (Me._connection Is Nothing) Then
					Me.InitConnection
				End If
				Return Me._connection
			End Get
			Set
				' The field is assigned before CommandCollection is read below, so if the commands
				' are built for the first time here, InitCommandCollection picks up this value
				' rather than creating a default connection.
				Me._connection = value
				' Each adapter command is checked for Nothing because the adapter does not have to
				' carry insert, delete or update commands.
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
				' Reading CommandCollection builds the command array if it does not exist yet, so
				' every command ends up on the new connection whether or not it existed before
				' this call.
				Do While (i < Me.CommandCollection.Length)
					If (Not (Me.CommandCollection(i)) Is Nothing) Then
						CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
					End If
					i = (i + 1)
				Loop
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
		Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
			Get
				Return Me._transaction
			End Get
			Set
				' SqlClient requires a command run on a connection with an open local transaction
				' to carry that transaction, so the value is copied to every command and not just
				' stored.
				Me._transaction = value
				Dim i As Integer = 0
				' Reading CommandCollection can build the commands and, through Connection, a
				' default connection. To run inside the transaction, assign the transaction's
				' connection through Connection as well; the two setters can be called in either
				' order.
				Do While (i < Me.CommandCollection.Length)
					Me.CommandCollection(i).Transaction = Me._transaction
					i = (i + 1)
				Loop
				' Reading Adapter creates the adapter when it is absent, so only the command
				' checks decide whether an assignment happens.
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
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
		Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
			Get
				' Built once per instance; later calls return the same commands, so parameter
				' values from the previous Fill or GetData remain until they are overwritten.
				If (Me._commandCollection Is Nothing) Then
					Me.InitCommandCollection
				End If
				Return Me._commandCollection
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
		Public Property ClearBeforeFill() As Boolean
			Get
				Return Me._clearBeforeFill
			End Get
			Set
				Me._clearBeforeFill = value
			End Set
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
		Private Sub InitAdapter()
			' The adapter names the first result set of a query "Table". This mapping sends that
			' set into the dsAuftrag table named wfp_REP_AUFTRAG_KOPF_SEL.
			Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
			Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
			tableMapping.SourceTable = "Table"
			tableMapping.DataSetTable = "wfp_REP_AUFTRAG_KOPF_SEL"
			' Source and target column names are identical, so the mappings rename nothing. A
			' column the procedure returns that is not listed here is passed through under its own
			' name by the adapter's default missing-mapping handling.
			tableMapping.ColumnMappings.Add("ID", "ID")
			tableMapping.ColumnMappings.Add("NUMMER", "NUMMER")
			tableMapping.ColumnMappings.Add("NAME", "NAME")
			tableMapping.ColumnMappings.Add("KOPF_TEXT", "KOPF_TEXT")
			tableMapping.ColumnMappings.Add("ADR_AUFTRAGGEBERNUMMER", "ADR_AUFTRAGGEBERNUMMER")
			tableMapping.ColumnMappings.Add("ADR_AUFTRAGGEBERKURZBEZEICHNUNG", "ADR_AUFTRAGGEBERKURZBEZEICHNUNG")
			tableMapping.ColumnMappings.Add("ADR_ANSPRECHNUMMER", "ADR_ANSPRECHNUMMER")
			tableMapping.ColumnMappings.Add("ADR_ANSPRECHKURZBEZEICHNUNG", "ADR_ANSPRECHKURZBEZEICHNUNG")
			tableMapping.ColumnMappings.Add("ADR_RECHNUNGNUMMER", "ADR_RECHNUNGNUMMER")
			tableMapping.ColumnMappings.Add("ADR_RECHNUNGKURZBEZEICHNUNG", "ADR_RECHNUNGKURZBEZEICHNUNG")
			tableMapping.ColumnMappings.Add("ADR_INTER_ZUSTANDNUMMER", "ADR_INTER_ZUSTANDNUMMER")
			tableMapping.ColumnMappings.Add("ADR_INTER_ZUSTANDKURZBEZEICHNUNG", "ADR_INTER_ZUSTANDKURZBEZEICHNUNG")
			tableMapping.ColumnMappings.Add("RECH_SEND_ANSPP", "RECH_SEND_ANSPP")
			tableMapping.ColumnMappings.Add("BESCHREIBUNG", "BESCHREIBUNG")
			tableMapping.ColumnMappings.Add("DATUM_ABSCHLIESEN", "DATUM_ABSCHLIESEN")
			tableMapping.ColumnMappings.Add("DATUM_VON", "DATUM_VON")
			tableMapping.ColumnMappings.Add("DATUM_BIS", "DATUM_BIS")
			tableMapping.ColumnMappings.Add("ACL_KURZ", "ACL_KURZ")
			tableMapping.ColumnMappings.Add("ACL_LANG", "ACL_LANG")
			tableMapping.ColumnMappings.Add("INTERTN_NOTIZ", "INTERTN_NOTIZ")
			tableMapping.ColumnMappings.Add("DATUM_1_BEARBEITUNG", "DATUM_1_BEARBEITUNG")
			tableMapping.ColumnMappings.Add("DATUM_1_KONTAKT", "DATUM_1_KONTAKT")
			tableMapping.ColumnMappings.Add("DATUM_1_BESICHTIGUNG", "DATUM_1_BESICHTIGUNG")
			tableMapping.ColumnMappings.Add("AUFTRAGSORT", "AUFTRAGSORT")
			tableMapping.ColumnMappings.Add("ID_MASCHINENBUCH", "ID_MASCHINENBUCH")
			tableMapping.ColumnMappings.Add("MASCHINENBUCHNUMMER", "MASCHINENBUCHNUMMER")
			tableMapping.ColumnMappings.Add("MASCHINENBUCHNAME", "MASCHINENBUCHNAME")
			tableMapping.ColumnMappings.Add("KOORDINATE_Y", "KOORDINATE_Y")
			tableMapping.ColumnMappings.Add("KOORDINATE_X", "KOORDINATE_X")
			tableMapping.ColumnMappings.Add("LATITUDE", "LATITUDE")
			tableMapping.ColumnMappings.Add("LONGITUDE", "LONGITUDE")
			tableMapping.ColumnMappings.Add("T_NA_KURZ", "T_NA_KURZ")
			tableMapping.ColumnMappings.Add("T_NA_LANG", "T_NA_LANG")
			tableMapping.ColumnMappings.Add("T_KALAMITAET_KURZ", "T_KALAMITAET_KURZ")
			tableMapping.ColumnMappings.Add("T_KALAMITAET_LANG", "T_KALAMITAET_LANG")
			tableMapping.ColumnMappings.Add("WO_KURZ", "WO_KURZ")
			tableMapping.ColumnMappings.Add("WO_LANG", "WO_LANG")
			tableMapping.ColumnMappings.Add("T_GEMARKUNG_GEMARKUNG", "T_GEMARKUNG_GEMARKUNG")
			tableMapping.ColumnMappings.Add("T_RELTABLE1_KURZ", "T_RELTABLE1_KURZ")
			tableMapping.ColumnMappings.Add("T_RELTABLE1_LANG", "T_RELTABLE1_LANG")
			tableMapping.ColumnMappings.Add("T_RELTABLE2_KURZ", "T_RELTABLE2_KURZ")
			tableMapping.ColumnMappings.Add("T_RELTABLE2_LANG", "T_RELTABLE2_LANG")
			tableMapping.ColumnMappings.Add("T_RELTABLE3_KURZ", "T_RELTABLE3_KURZ")
			tableMapping.ColumnMappings.Add("T_RELTABLE3_LANG", "T_RELTABLE3_LANG")
			tableMapping.ColumnMappings.Add("T_RELTABLE4_KURZ", "T_RELTABLE4_KURZ")
			tableMapping.ColumnMappings.Add("T_RELTABLE4_LANG", "T_RELTABLE4_LANG")
			tableMapping.ColumnMappings.Add("T_RELTABLE5_KURZ", "T_RELTABLE5_KURZ")
			tableMapping.ColumnMappings.Add("T_RELTABLE5_LANG", "T_RELTABLE5_LANG")
			tableMapping.ColumnMappings.Add("FREIDATUM1", "FREIDATUM1")
			tableMapping.ColumnMappings.Add("FREIDATUM2", "FREIDATUM2")
			tableMapping.ColumnMappings.Add("FREIDATUM3", "FREIDATUM3")
			tableMapping.ColumnMappings.Add("FREIDATUM4", "FREIDATUM4")
			tableMapping.ColumnMappings.Add("FREIDATUM5", "FREIDATUM5")
			tableMapping.ColumnMappings.Add("FREITEXT1", "FREITEXT1")
			tableMapping.ColumnMappings.Add("FREITEXT2", "FREITEXT2")
			tableMapping.ColumnMappings.Add("FREITEXT3", "FREITEXT3")
			tableMapping.ColumnMappings.Add("FREITEXT4", "FREITEXT4")
			tableMapping.ColumnMappings.Add("FREITEXT5", "FREITEXT5")
			tableMapping.ColumnMappings.Add("FREINUM1", "FREINUM1")
			tableMapping.ColumnMappings.Add("FREINUM2", "FREINUM2")
			tableMapping.ColumnMappings.Add("FREINUM3", "FREINUM3")
			tableMapping.ColumnMappings.Add("FREINUM4", "FREINUM4")
			tableMapping.ColumnMappings.Add("FREINUM5", "FREINUM5")
			tableMapping.ColumnMappings.Add("T_AUFTRAG_PRIORITAT_NUMMER", "T_AUFTRAG_PRIORITAT_NUMMER")
			tableMapping.ColumnMappings.Add("T_AUFTRAG_PRIORITAT_LANG", "T_AUFTRAG_PRIORITAT_LANG")
			tableMapping.ColumnMappings.Add("T_AUFTRAG_STATUS_NUMMER", "T_AUFTRAG_STATUS_NUMMER")
			tableMapping.ColumnMappings.Add("T_AUFTRAG_STATUS_LANG", "T_AUFTRAG_STATUS_LANG")
			tableMapping.ColumnMappings.Add("ERLEDIGUNG_PROZENT", "ERLEDIGUNG_PROZENT")
			tableMapping.ColumnMappings.Add("ZUSTEXT1", "ZUSTEXT1")
			tableMapping.ColumnMappings.Add("ZUSTEXT2", "ZUSTEXT2")
			tableMapping.ColumnMappings.Add("ADR_AUFTRAGGEBER_NUMMER", "ADR_AUFTRAGGEBER_NUMMER")
			tableMapping.ColumnMappings.Add("ADR_AUFTRAGGEBER_FIRMA", "ADR_AUFTRAGGEBER_FIRMA")
			tableMapping.ColumnMappings.Add("ADR_AUFTRAGGEBER_NAME", "ADR_AUFTRAGGEBER_NAME")
			tableMapping.ColumnMappings.Add("ADR_AUFTRAGGEBER_STRASSE", "ADR_AUFTRAGGEBER_STRASSE")
			tableMapping.ColumnMappings.Add("ADR_AUFTRAGGEBER_ORT", "ADR_AUFTRAGGEBER_ORT")
			tableMapping.ColumnMappings.Add("ADR_AUFTRAGGEBER_FREINUM1", "ADR_AUFTRAGGEBER_FREINUM1")
			tableMapping.ColumnMappings.Add("ADR_ANSPRECH_NUMMER", "ADR_ANSPRECH_NUMMER")
			tableMapping.ColumnMappings.Add("ADR_ANSPRECH_FIRMA", "ADR_ANSPRECH_FIRMA")
			tableMapping.ColumnMappings.Add("ADR_ANSPRECH_NAME", "ADR_ANSPRECH_NAME")
			tableMapping.ColumnMappings.Add("ADR_ANSPRECH_STRASSE", "ADR_ANSPRECH_STRASSE")
			tableMapping.ColumnMappings.Add("ADR_ANSPRECH_ORT", "ADR_ANSPRECH_ORT")
			tableMapping.ColumnMappings.Add("ADR_ANSPRECH_FREINUM1", "ADR_ANSPRECH_FREINUM1")
			tableMapping.ColumnMappings.Add("ADR_RECHNUNG_NUMMER", "ADR_RECHNUNG_NUMMER")
			tableMapping.ColumnMappings.Add("ADR_RECHNUNG_FIRMA", "ADR_RECHNUNG_FIRMA")
			tableMapping.ColumnMappings.Add("ADR_RECHNUNG_NAME", "ADR_RECHNUNG_NAME")
			tableMapping.ColumnMappings.Add("ADR_RECHNUNG_STRASSE", "ADR_RECHNUNG_STRASSE")
			tableMapping.ColumnMappings.Add("ADR_RECHNUNG_ORT", "ADR_RECHNUNG_ORT")
			tableMapping.ColumnMappings.Add("ADR_RECHNUNG_FREINUM1", "ADR_RECHNUNG_FREINUM1")
			tableMapping.ColumnMappings.Add("ADR_INTER_ZUSTAND_NUMMER", "ADR_INTER_ZUSTAND_NUMMER")
			tableMapping.ColumnMappings.Add("ADR_INTER_ZUSTAND_FIRMA", "ADR_INTER_ZUSTAND_FIRMA")
			tableMapping.ColumnMappings.Add("ADR_INTER_ZUSTAND_NAME", "ADR_INTER_ZUSTAND_NAME")
			tableMapping.ColumnMappings.Add("ADR_INTER_ZUSTAND_STRASSE", "ADR_INTER_ZUSTAND_STRASSE")
			tableMapping.ColumnMappings.Add("ADR_INTER_ZUSTAND_ORT", "ADR_INTER_ZUSTAND_ORT")
			tableMapping.ColumnMappings.Add("ADR_INTER_ZUSTAND_FREINUM1", "ADR_INTER_ZUSTAND_FREINUM1")
			tableMapping.ColumnMappings.Add("RECH_SEND_ANSPP_TEXT", "RECH_SEND_ANSPP_TEXT")
			tableMapping.ColumnMappings.Add("ADR_INTER_ZUSTAND_NACHNAME", "ADR_INTER_ZUSTAND_NACHNAME")
			tableMapping.ColumnMappings.Add("ADR_INTER_ZUSTAND_VORNAME", "ADR_INTER_ZUSTAND_VORNAME")
			tableMapping.ColumnMappings.Add("DATUM", "DATUM")
			' The mapping is registered on the adapter before any Fill, so both Fill and GetData
			' route the result set by the same rules.
			Me._adapter.TableMappings.Add(tableMapping)
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
		Private Sub InitConnection()
			' Called only from the Connection getter when no connection has been assigned; the
			' connection is created closed and the adapter opens it on demand during a fill.
			Me._connection = New Global.System.Data.SqlClient.SqlConnection()
			Me._connection.ConnectionString = "Data Source=sqlserver.example\SQL2016;Initial Catalog=OBNEZO_20130208_dev;Integrated Secu"& _ 
				"rity=True;Encrypt=False;TrustServerCertificate=False"
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
		Private Sub InitCommandCollection()
			' The bound 0 gives an array of exactly one element.
			Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
			Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
			' Reads the Connection property, so a connection assigned earlier is reused and
			' otherwise a default one is created here.
			Me._commandCollection(0).Connection = Me.Connection
			Me._commandCollection(0).CommandText = "dbo.wfp_REP_AUFTRAG_KOPF_SEL"
			Me._commandCollection(0).CommandType = Global.System.Data.CommandType.StoredProcedure
			' Index 0 receives the procedure's integer return value after execution; Fill and
			' GetData never assign it and do not read it back.
			Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Index 1 is the integer ID argument. Fill and GetData write it by position, so the
			' order of these Add calls must not change.
			Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ID_AUFTRAG_KOPF", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
			' Index 2 is the REP_TYPE argument, declared as NVarChar with a size of 20.
			Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@REP_TYPE", Global.System.Data.SqlDbType.NVarChar, 20, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
		 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
		 Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
		Public Overloads Overridable Function Fill(ByVal dataTable As dsAuftrag.wfp_REP_AUFTRAG_KOPF_SELDataTable, ByVal ID_AUFTRAG_KOPF As Global.System.Nullable(Of Integer), ByVal REP_TYPE As String) As Integer
			' The select command is reassigned on every call, so a command swapped in by other
			' code is replaced before each fill.
			Me.Adapter.SelectCommand = Me.CommandCollection(0)
			' A Nullable with no value is sent as DBNull, so the procedure receives SQL NULL. A
			' value such as 42 is sent as the integer 42.
			If (ID_AUFTRAG_KOPF.HasValue = true) Then
				Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_AUFTRAG_KOPF.Value,Integer)
			Else
				Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
			End If
			' Only Nothing becomes DBNull. An empty string is sent as an empty NVarChar value,
			' which the procedure may treat differently from NULL.
			If (REP_TYPE Is Nothing) Then
				Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
			Else
				Me.Adapter.SelectCommand.Parameters(2).Value = CType(REP_TYPE,String)
			End If
			' When ClearBeforeFill is False the existing rows are kept and the new rows are loaded
			' alongside them. With 3 rows already present and 2 rows returned, the table grows to
			' 5 unless a primary key makes matching rows merge.
			If (Me.ClearBeforeFill = true) Then
				dataTable.Clear
			End If
			' The adapter opens the connection if it is closed and closes it again afterwards, but
			' leaves an already open connection open. The returned count is the number of rows the
			' adapter added or refreshed, not the procedure's return value.
			Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
			Return returnValue
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
		 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
		 Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
		Public Overloads Overridable Function GetData(ByVal ID_AUFTRAG_KOPF As Global.System.Nullable(Of Integer), ByVal REP_TYPE As String) As dsAuftrag.wfp_REP_AUFTRAG_KOPF_SELDataTable
			' Parameters are bound the same way as in Fill: a missing ID or a Nothing REP_TYPE
			' becomes DBNull.
			Me.Adapter.SelectCommand = Me.CommandCollection(0)
			If (ID_AUFTRAG_KOPF.HasValue = true) Then
				Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_AUFTRAG_KOPF.Value,Integer)
			Else
				Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
			End If
			If (REP_TYPE Is Nothing) Then
				Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
			Else
				Me.Adapter.SelectCommand.Parameters(2).Value = CType(REP_TYPE,String)
			End If
			' A fresh table each call means earlier results are never mixed in; the row count from
			' the fill is not returned.
			Dim dataTable As dsAuftrag.wfp_REP_AUFTRAG_KOPF_SELDataTable = New dsAuftrag.wfp_REP_AUFTRAG_KOPF_SELDataTable()
			Me.Adapter.Fill(dataTable)
			Return dataTable
		End Function
		
		''' <summary>
		''' SetzteCommandTimeout für alle Command (z.B. Reports, die länger dauern).
		''' Login-Timeout bleibt unberührt.
		''' </summary>
		Public Sub SetCommandTimeout()
			' Hands over the adapter and the command array, so reading them here builds both if
			' they do not exist yet.
			C_Reports.AdapterSetCommandTimeout(Adapter, CommandCollection)
		End Sub
	End Class
	
End Namespace
