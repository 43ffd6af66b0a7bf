Option Strict Off
Option Explicit On

Namespace dsVertrag_SelektionenTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class taWfp_REP_ADR_Mandant_SEL
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "wfp_REP_ADR_Mandant_SEL"
            tableMapping.ColumnMappings.Add("ID", "ID")
            tableMapping.ColumnMappings.Add("GUID", "GUID")
            tableMapping.ColumnMappings.Add("NUMMER", "NUMMER")
            tableMapping.ColumnMappings.Add("ID_ACL", "ID_ACL")
            tableMapping.ColumnMappings.Add("ACL", "ACL")
            tableMapping.ColumnMappings.Add("ACLKURZ", "ACLKURZ")
            tableMapping.ColumnMappings.Add("ACLLANG", "ACLLANG")
            tableMapping.ColumnMappings.Add("ID_ACL_ORG", "ID_ACL_ORG")
            tableMapping.ColumnMappings.Add("ACL_ORGKURZ", "ACL_ORGKURZ")
            tableMapping.ColumnMappings.Add("ACL_ORGLANG", "ACL_ORGLANG")
            tableMapping.ColumnMappings.Add("USERSKURZ", "USERSKURZ")
            tableMapping.ColumnMappings.Add("USERS_ANDKURZ", "USERS_ANDKURZ")
            tableMapping.ColumnMappings.Add("DATUM", "DATUM")
            tableMapping.ColumnMappings.Add("DATUM_ANDERUNG", "DATUM_ANDERUNG")
            tableMapping.ColumnMappings.Add("UNZULASSIG", "UNZULASSIG")
            tableMapping.ColumnMappings.Add("MATCHCODE", "MATCHCODE")
            tableMapping.ColumnMappings.Add("KURZBEZEICHNUNG", "KURZBEZEICHNUNG")
            tableMapping.ColumnMappings.Add("FIRMA", "FIRMA")
            tableMapping.ColumnMappings.Add("ANREDE", "ANREDE")
            tableMapping.ColumnMappings.Add("VORNAME", "VORNAME")
            tableMapping.ColumnMappings.Add("NAME", "NAME")
            tableMapping.ColumnMappings.Add("ORTTEIL", "ORTTEIL")
            tableMapping.ColumnMappings.Add("STRASSE", "STRASSE")
            tableMapping.ColumnMappings.Add("PLZ", "PLZ")
            tableMapping.ColumnMappings.Add("ORT", "ORT")
            tableMapping.ColumnMappings.Add("ADRESSE", "ADRESSE")
            tableMapping.ColumnMappings.Add("FULL_ADR", "FULL_ADR")
            tableMapping.ColumnMappings.Add("ID_T_NATIONEN", "ID_T_NATIONEN")
            tableMapping.ColumnMappings.Add("T_NATIONENKURZ_INTER", "T_NATIONENKURZ_INTER")
            tableMapping.ColumnMappings.Add("T_NATIONENKURZ_NATIO", "T_NATIONENKURZ_NATIO")
            tableMapping.ColumnMappings.Add("T_NATIONENLANG", "T_NATIONENLANG")
            tableMapping.ColumnMappings.Add("ID_T_BUNDESLAND", "ID_T_BUNDESLAND")
            tableMapping.ColumnMappings.Add("T_BUNDESLANDKURZ", "T_BUNDESLANDKURZ")
            tableMapping.ColumnMappings.Add("T_BUNDESLANDLANG", "T_BUNDESLANDLANG")
            tableMapping.ColumnMappings.Add("ID_T_LANDKREIS", "ID_T_LANDKREIS")
            tableMapping.ColumnMappings.Add("T_LANDKREISNUMMER", "T_LANDKREISNUMMER")
            tableMapping.ColumnMappings.Add("T_LANDKREISKURZ", "T_LANDKREISKURZ")
            tableMapping.ColumnMappings.Add("T_LANDKREISLANG", "T_LANDKREISLANG")
            tableMapping.ColumnMappings.Add("STRASSE_LI", "STRASSE_LI")
            tableMapping.ColumnMappings.Add("PLZ_LI", "PLZ_LI")
            tableMapping.ColumnMappings.Add("ORT_LI", "ORT_LI")
            tableMapping.ColumnMappings.Add("ID_T_NATIONEN_LI", "ID_T_NATIONEN_LI")
            tableMapping.ColumnMappings.Add("T_NATIONEN_LIKURZ_INTER", "T_NATIONEN_LIKURZ_INTER")
            tableMapping.ColumnMappings.Add("T_NATIONEN_LIKURZ_NATIO", "T_NATIONEN_LIKURZ_NATIO")
            tableMapping.ColumnMappings.Add("T_NATIONEN_LILANG", "T_NATIONEN_LILANG")
            tableMapping.ColumnMappings.Add("TELEFON", "TELEFON")
            tableMapping.ColumnMappings.Add("TELEFAX", "TELEFAX")
            tableMapping.ColumnMappings.Add("MOBIL", "MOBIL")
            tableMapping.ColumnMappings.Add("EMAIL", "EMAIL")
            tableMapping.ColumnMappings.Add("INTERNET", "INTERNET")
            tableMapping.ColumnMappings.Add("SOCIALMEDIA", "SOCIALMEDIA")
            tableMapping.ColumnMappings.Add("VOIP", "VOIP")
            tableMapping.ColumnMappings.Add("GEBURTSDATUM", "GEBURTSDATUM")
            tableMapping.ColumnMappings.Add("BEMERKUNG", "BEMERKUNG")
            tableMapping.ColumnMappings.Add("IST_BANKEINZUG_BEITRAG", "IST_BANKEINZUG_BEITRAG")
            tableMapping.ColumnMappings.Add("IST_RECHNUNG_BEITRAG", "IST_RECHNUNG_BEITRAG")
            tableMapping.ColumnMappings.Add("IST_BANK_EINZUG", "IST_BANK_EINZUG")
            tableMapping.ColumnMappings.Add("IST_BANK_UEBERW", "IST_BANK_UEBERW")
            tableMapping.ColumnMappings.Add("IST_KLEINMENGEN", "IST_KLEINMENGEN")
            tableMapping.ColumnMappings.Add("NL_GUID_WEBFIRMA", "NL_GUID_WEBFIRMA")
            tableMapping.ColumnMappings.Add("ID_KONTO_DEBITOR", "ID_KONTO_DEBITOR")
            tableMapping.ColumnMappings.Add("KONTO_DEBITORNUMMER", "KONTO_DEBITORNUMMER")
            tableMapping.ColumnMappings.Add("KONTO_DEBITORKURZ", "KONTO_DEBITORKURZ")
            tableMapping.ColumnMappings.Add("KONTO_DEBITORLANG", "KONTO_DEBITORLANG")
            tableMapping.ColumnMappings.Add("ID_KONTO_KREDITOR", "ID_KONTO_KREDITOR")
            tableMapping.ColumnMappings.Add("KONTO_KREDITORNUMMER", "KONTO_KREDITORNUMMER")
            tableMapping.ColumnMappings.Add("KONTO_KREDITORKURZ", "KONTO_KREDITORKURZ")
            tableMapping.ColumnMappings.Add("KONTO_KREDITORLANG", "KONTO_KREDITORLANG")
            tableMapping.ColumnMappings.Add("FIBU_DEBITORKONTO", "FIBU_DEBITORKONTO")
            tableMapping.ColumnMappings.Add("FIBU_KREDITORKONTO", "FIBU_KREDITORKONTO")
            tableMapping.ColumnMappings.Add("SKONTOTAGE1", "SKONTOTAGE1")
            tableMapping.ColumnMappings.Add("SKONTO1", "SKONTO1")
            tableMapping.ColumnMappings.Add("SKONTOTAGE2", "SKONTOTAGE2")
            tableMapping.ColumnMappings.Add("SKONTO2", "SKONTO2")
            tableMapping.ColumnMappings.Add("NETTOTAGE", "NETTOTAGE")
            tableMapping.ColumnMappings.Add("LOGO", "LOGO")
            tableMapping.ColumnMappings.Add("ID_USERS", "ID_USERS")
            tableMapping.ColumnMappings.Add("ID_USERS_ANDERUNG", "ID_USERS_ANDERUNG")
            tableMapping.ColumnMappings.Add("UID_NUMMER", "UID_NUMMER")
            tableMapping.ColumnMappings.Add("STEUERNUMMER", "STEUERNUMMER")
            tableMapping.ColumnMappings.Add("BANK_KONTO", "BANK_KONTO")
            tableMapping.ColumnMappings.Add("IBAN", "IBAN")
            tableMapping.ColumnMappings.Add("BIC", "BIC")
            tableMapping.ColumnMappings.Add("BANK_NUMMER", "BANK_NUMMER")
            tableMapping.ColumnMappings.Add("BANK_LANG", "BANK_LANG")
            tableMapping.ColumnMappings.Add("BANK_KURZ", "BANK_KURZ")
            tableMapping.ColumnMappings.Add("RTF_BERICHTINFO", "RTF_BERICHTINFO")
            tableMapping.ColumnMappings.Add("AKADEMISCHER_TITEL", "AKADEMISCHER_TITEL")
            tableMapping.ColumnMappings.Add("NAMENSZUSATZ", "NAMENSZUSATZ")
            tableMapping.ColumnMappings.Add("RECHNUNG_EMAIL", "RECHNUNG_EMAIL")
            tableMapping.ColumnMappings.Add("TECH_EMAIL", "TECH_EMAIL")
            tableMapping.ColumnMappings.Add("ID_T_KAT_PREISE", "ID_T_KAT_PREISE")
            tableMapping.ColumnMappings.Add("T_KAT_PREISE_KURZ", "T_KAT_PREISE_KURZ")
            tableMapping.ColumnMappings.Add("T_KAT_PREISE_LANG", "T_KAT_PREISE_LANG")
            tableMapping.ColumnMappings.Add("ID_T_MWST", "ID_T_MWST")
            tableMapping.ColumnMappings.Add("T_MWST_KURZ", "T_MWST_KURZ")
            tableMapping.ColumnMappings.Add("T_MWST_LANG", "T_MWST_LANG")
            tableMapping.ColumnMappings.Add("ID_T_ZAHLART_AUSGANGSRECH", "ID_T_ZAHLART_AUSGANGSRECH")
            tableMapping.ColumnMappings.Add("T_ZAHLART_AUSGANGSRECH_KURZ", "T_ZAHLART_AUSGANGSRECH_KURZ")
            tableMapping.ColumnMappings.Add("T_ZAHLART_AUSGANGSRECH_LANG", "T_ZAHLART_AUSGANGSRECH_LANG")
            tableMapping.ColumnMappings.Add("ID_T_ZAHLART_EINGANGSRECH", "ID_T_ZAHLART_EINGANGSRECH")
            tableMapping.ColumnMappings.Add("T_ZAHLART_EINGANGSRECH_KURZ", "T_ZAHLART_EINGANGSRECH_KURZ")
            tableMapping.ColumnMappings.Add("T_ZAHLART_EINGANGSRECH_LANG", "T_ZAHLART_EINGANGSRECH_LANG")
            tableMapping.ColumnMappings.Add("IST_LOGISTIKKOORDINATOR", "IST_LOGISTIKKOORDINATOR")
            tableMapping.ColumnMappings.Add("IST_ANLIEFERBESTAETIGUNG", "IST_ANLIEFERBESTAETIGUNG")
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
            tableMapping.ColumnMappings.Add("FREINUM6", "FREINUM6")
            tableMapping.ColumnMappings.Add("FREINUM7", "FREINUM7")
            tableMapping.ColumnMappings.Add("FREINUM8", "FREINUM8")
            tableMapping.ColumnMappings.Add("FREINUM9", "FREINUM9")
            tableMapping.ColumnMappings.Add("FREINUM10", "FREINUM10")
            tableMapping.ColumnMappings.Add("FREIBIT1", "FREIBIT1")
            tableMapping.ColumnMappings.Add("FREIBIT2", "FREIBIT2")
            tableMapping.ColumnMappings.Add("FREIBIT3", "FREIBIT3")
            tableMapping.ColumnMappings.Add("FREIBIT4", "FREIBIT4")
            tableMapping.ColumnMappings.Add("FREIBIT5", "FREIBIT5")
            tableMapping.ColumnMappings.Add("FREITEXT6", "FREITEXT6")
            tableMapping.ColumnMappings.Add("FREITEXT7", "FREITEXT7")
            tableMapping.ColumnMappings.Add("FREITEXT8", "FREITEXT8")
            tableMapping.ColumnMappings.Add("FREITEXT9", "FREITEXT9")
            tableMapping.ColumnMappings.Add("FREITEXT10", "FREITEXT10")
            tableMapping.ColumnMappings.Add("ID_T_RELTABLE1", "ID_T_RELTABLE1")
            tableMapping.ColumnMappings.Add("T_RELTABLE1_KURZ", "T_RELTABLE1_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE1_LANG", "T_RELTABLE1_LANG")
            tableMapping.ColumnMappings.Add("ID_T_RELTABLE2", "ID_T_RELTABLE2")
            tableMapping.ColumnMappings.Add("T_RELTABLE2_KURZ", "T_RELTABLE2_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE2_LANG", "T_RELTABLE2_LANG")
            tableMapping.ColumnMappings.Add("ID_T_RELTABLE3", "ID_T_RELTABLE3")
            tableMapping.ColumnMappings.Add("T_RELTABLE3_KURZ", "T_RELTABLE3_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE3_LANG", "T_RELTABLE3_LANG")
            tableMapping.ColumnMappings.Add("ID_T_RELTABLE4", "ID_T_RELTABLE4")
            tableMapping.ColumnMappings.Add("T_RELTABLE4_KURZ", "T_RELTABLE4_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE4_LANG", "T_RELTABLE4_LANG")
            tableMapping.ColumnMappings.Add("ID_T_RELTABLE5", "ID_T_RELTABLE5")
            tableMapping.ColumnMappings.Add("T_RELTABLE5_KURZ", "T_RELTABLE5_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE5_LANG", "T_RELTABLE5_LANG")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = "Data Source=dbserver.example\SQL2016;Initial Catalog=OBNEZO_20130208_dev;Integrated Sec"& _ 
                "urity=True;Encrypt=False;TrustServerCertificate=False"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "dbo.wfp_REP_ADR_SEL"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.StoredProcedure
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ID_ADRs", Global.System.Data.SqlDbType.NVarChar, 2147483647, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ID_KLEINKUNDE_VERM", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As dsVertrag_Selektionen.wfp_REP_ADR_Mandant_SELDataTable, ByVal ID_ADRs As String, ByVal ID_KLEINKUNDE_VERM As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (ID_ADRs Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_ADRs,String)
            End If
            If (ID_KLEINKUNDE_VERM.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(ID_KLEINKUNDE_VERM.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData(ByVal ID_ADRs As String, ByVal ID_KLEINKUNDE_VERM As Global.System.Nullable(Of Integer)) As dsVertrag_Selektionen.wfp_REP_ADR_Mandant_SELDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (ID_ADRs Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_ADRs,String)
            End If
            If (ID_KLEINKUNDE_VERM.HasValue = true) Then
                Me.Adapter.SelectCommand.Parameters(2).Value = CType(ID_KLEINKUNDE_VERM.Value,Integer)
            Else
                Me.Adapter.SelectCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            Dim dataTable As dsVertrag_Selektionen.wfp_REP_ADR_Mandant_SELDataTable = New dsVertrag_Selektionen.wfp_REP_ADR_Mandant_SELDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        '''<summary>
        '''Set Command Timeout for All Commands
        '''</summary>
        Public Sub SetCommandTimeout()
            Call CylaRa.C_Reports.AdapterSetCommandTimeout(Me.Adapter, Me.CommandCollection)
        End Sub
    End Class
    
End Namespace
