Namespace dsVertrag_SelektionenTableAdapters
    
    ''' <summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class taWfp_REP_VERTRAG_KOPF_SEL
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
            tableMapping.DataSetTable = "wfp_REP_VERTRAG_KOPF_SEL"
            tableMapping.ColumnMappings.Add("ID", "ID")
            tableMapping.ColumnMappings.Add("NUMMER", "NUMMER")
            tableMapping.ColumnMappings.Add("T_RECHNUNGSART_ID", "T_RECHNUNGSART_ID")
            tableMapping.ColumnMappings.Add("RECHNUNGSART_NUMMER", "RECHNUNGSART_NUMMER")
            tableMapping.ColumnMappings.Add("LANG", "LANG")
            tableMapping.ColumnMappings.Add("DATUM_VERTRAG", "DATUM_VERTRAG")
            tableMapping.ColumnMappings.Add("DATUM_NETTO", "NETTOTAGE")
            tableMapping.ColumnMappings.Add("DATUM_SKONTO", "SKONTOTAGE1")
            tableMapping.ColumnMappings.Add("DATUM_LIEFER_VON", "DATUM_LIEFER_VON")
            tableMapping.ColumnMappings.Add("DATUM_LIEFER_BIS", "DATUM_LIEFER_BIS")
            tableMapping.ColumnMappings.Add("FREIDATUM1", "FREIDATUM1")
            tableMapping.ColumnMappings.Add("FREIDATUM2", "FREIDATUM2")
            tableMapping.ColumnMappings.Add("FREIDATUM3", "FREIDATUM3")
            tableMapping.ColumnMappings.Add("FREITEXT1", "FREITEXT1")
            tableMapping.ColumnMappings.Add("FREITEXT2", "FREITEXT2")
            tableMapping.ColumnMappings.Add("FREITEXT3", "FREITEXT3")
            tableMapping.ColumnMappings.Add("FREINUM1", "FREINUM1")
            tableMapping.ColumnMappings.Add("FREINUM2", "FREINUM2")
            tableMapping.ColumnMappings.Add("FREINUM3", "FREINUM3")
            tableMapping.ColumnMappings.Add("T_RELTABLE1_ID", "T_RELTABLE1_ID")
            tableMapping.ColumnMappings.Add("T_RELTABLE1_KURZ", "T_RELTABLE1_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE1_LANG", "T_RELTABLE1_LANG")
            tableMapping.ColumnMappings.Add("T_RELTABLE2_ID", "T_RELTABLE2_ID")
            tableMapping.ColumnMappings.Add("T_RELTABLE2_KURZ", "T_RELTABLE2_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE2_LANG", "T_RELTABLE2_LANG")
            tableMapping.ColumnMappings.Add("T_RELTABLE3_ID", "T_RELTABLE3_ID")
            tableMapping.ColumnMappings.Add("T_RELTABLE3_KURZ", "T_RELTABLE3_KURZ")
            tableMapping.ColumnMappings.Add("T_RELTABLE3_LANG", "T_RELTABLE3_LANG")
            tableMapping.ColumnMappings.Add("BEMERKUNG_EXTERN", "BEMERKUNG_EXTERN")
            tableMapping.ColumnMappings.Add("BEMERKUNG_INTERN", "BEMERKUNG_INTERN")
            tableMapping.ColumnMappings.Add("ID_KUNDE", "ID_KUNDE")
            tableMapping.ColumnMappings.Add("GUID_KUNDE", "GUID_KUNDE")
            tableMapping.ColumnMappings.Add("NUMMER_KUNDE", "NUMMER_KUNDE")
            tableMapping.ColumnMappings.Add("ID_ACL_KUNDE", "ID_ACL_KUNDE")
            tableMapping.ColumnMappings.Add("ACL_KUNDE", "ACL_KUNDE")
            tableMapping.ColumnMappings.Add("ACLKURZ_KUNDE", "ACLKURZ_KUNDE")
            tableMapping.ColumnMappings.Add("ACLLANG_KUNDE", "ACLLANG_KUNDE")
            tableMapping.ColumnMappings.Add("ID_ACL_KUNDE1", "ID_ACL_KUNDE1")
            tableMapping.ColumnMappings.Add("ACL_ORGKURZ_KUNDE", "ACL_ORGKURZ_KUNDE")
            tableMapping.ColumnMappings.Add("ACL_ORGLANG_KUNDE", "ACL_ORGLANG_KUNDE")
            tableMapping.ColumnMappings.Add("USERSKURZ_KUNDE", "USERSKURZ_KUNDE")
            tableMapping.ColumnMappings.Add("USERS_ANDKURZ_KUNDE", "USERS_ANDKURZ_KUNDE")
            tableMapping.ColumnMappings.Add("DATUM_KUNDE", "DATUM_KUNDE")
            tableMapping.ColumnMappings.Add("DATUM_ANDERUNG_KUNDE", "DATUM_ANDERUNG_KUNDE")
            tableMapping.ColumnMappings.Add("UNZULASSIG_KUNDE", "UNZULASSIG_KUNDE")
            tableMapping.ColumnMappings.Add("MATCHCODE_KUNDE", "MATCHCODE_KUNDE")
            tableMapping.ColumnMappings.Add("KURZBEZEICHNUNG_KUNDE", "KURZBEZEICHNUNG_KUNDE")
            tableMapping.ColumnMappings.Add("FIRMA_KUNDE", "FIRMA_KUNDE")
            tableMapping.ColumnMappings.Add("ANREDE_KUNDE", "ANREDE_KUNDE")
            tableMapping.ColumnMappings.Add("VORNAME_KUNDE", "VORNAME_KUNDE")
            tableMapping.ColumnMappings.Add("NAME_KUNDE", "NAME_KUNDE")
            tableMapping.ColumnMappings.Add("STRASSE_KUNDE", "STRASSE_KUNDE")
            tableMapping.ColumnMappings.Add("PLZ_KUNDE", "PLZ_KUNDE")
            tableMapping.ColumnMappings.Add("ORT_KUNDE", "ORT_KUNDE")
            tableMapping.ColumnMappings.Add("ADRESSE_KUNDE", "ADRESSE_KUNDE")
            tableMapping.ColumnMappings.Add("FULL_ADR_KUNDE", "FULL_ADR_KUNDE")
            tableMapping.ColumnMappings.Add("ID_T_NATIONEN_KUNDE", "ID_T_NATIONEN_KUNDE")
            tableMapping.ColumnMappings.Add("T_NATIONENKURZ_INTER_KUNDE", "T_NATIONENKURZ_INTER_KUNDE")
            tableMapping.ColumnMappings.Add("T_NATIONENKURZ_NATIO_KUNDE", "T_NATIONENKURZ_NATIO_KUNDE")
            tableMapping.ColumnMappings.Add("T_NATIONENLANG_KUNDE", "T_NATIONENLANG_KUNDE")
            tableMapping.ColumnMappings.Add("ID_T_BUNDESLAND_KUNDE", "ID_T_BUNDESLAND_KUNDE")
            tableMapping.ColumnMappings.Add("T_BUNDESLANDKURZ_KUNDE", "T_BUNDESLANDKURZ_KUNDE")
            tableMapping.ColumnMappings.Add("T_BUNDESLANDLANG_KUNDE", "T_BUNDESLANDLANG_KUNDE")
            tableMapping.ColumnMappings.Add("ID_T_LANDKREIS_KUNDE", "ID_T_LANDKREIS_KUNDE")
            tableMapping.ColumnMappings.Add("T_LANDKREISNUMMER_KUNDE", "T_LANDKREISNUMMER_KUNDE")
            tableMapping.ColumnMappings.Add("T_LANDKREISKURZ_KUNDE", "T_LANDKREISKURZ_KUNDE")
            tableMapping.ColumnMappings.Add("T_LANDKREISLANG_KUNDE", "T_LANDKREISLANG_KUNDE")
            tableMapping.ColumnMappings.Add("STRASSE_LI_KUNDE", "STRASSE_LI_KUNDE")
            tableMapping.ColumnMappings.Add("PLZ_LI_KUNDE", "PLZ_LI_KUNDE")
            tableMapping.ColumnMappings.Add("ORT_LI_KUNDE", "ORT_LI_KUNDE")
            tableMapping.ColumnMappings.Add("ID_T_NATIONEN_LI_KUNDE", "ID_T_NATIONEN_LI_KUNDE")
            tableMapping.ColumnMappings.Add("T_NATIONEN_LIKURZ_INTER_KUNDE", "T_NATIONEN_LIKURZ_INTER_KUNDE")
            tableMapping.ColumnMappings.Add("T_NATIONEN_LIKURZ_NATIO_KUNDE", "T_NATIONEN_LIKURZ_NATIO_KUNDE")
            tableMapping.ColumnMappings.Add("T_NATIONEN_LILANG_KUNDE", "T_NATIONEN_LILANG_KUNDE")
            tableMapping.ColumnMappings.Add("TELEFON_KUNDE", "TELEFON_KUNDE")
            tableMapping.ColumnMappings.Add("TELEFAX_KUNDE", "TELEFAX_KUNDE")
            tableMapping.ColumnMappings.Add("MOBIL_KUNDE", "MOBIL_KUNDE")
            tableMapping.ColumnMappings.Add("EMAIL_KUNDE", "EMAIL_KUNDE")
            tableMapping.ColumnMappings.Add("INTERNET_KUNDE", "INTERNET_KUNDE")
            tableMapping.ColumnMappings.Add("SOCIALMEDIA_KUNDE", "SOCIALMEDIA_KUNDE")
            tableMapping.ColumnMappings.Add("VOIP_KUNDE", "VOIP_KUNDE")
            tableMapping.ColumnMappings.Add("GEBURTSDATUM_KUNDE", "GEBURTSDATUM_KUNDE")
            tableMapping.ColumnMappings.Add("BEMERKUNG_KUNDE", "BEMERKUNG_KUNDE")
            tableMapping.ColumnMappings.Add("IST_BANKEINZUG_BEITRAG_KUNDE", "IST_BANKEINZUG_BEITRAG_KUNDE")
            tableMapping.ColumnMappings.Add("IST_RECHNUNG_BEITRAG_KUNDE", "IST_RECHNUNG_BEITRAG_KUNDE")
            tableMapping.ColumnMappings.Add("IST_BANK_EINZUG_KUNDE", "IST_BANK_EINZUG_KUNDE")
            tableMapping.ColumnMappings.Add("IST_BANK_UEBERW_KUNDE", "IST_BANK_UEBERW_KUNDE")
            tableMapping.ColumnMappings.Add("IST_KLEINMENGEN_KUNDE", "IST_KLEINMENGEN_KUNDE")
            tableMapping.ColumnMappings.Add("NL_GUID_WEBFIRMA_KUNDE", "NL_GUID_WEBFIRMA_KUNDE")
            tableMapping.ColumnMappings.Add("ID_KONTO_DEBITOR_KUNDE", "ID_KONTO_DEBITOR_KUNDE")
            tableMapping.ColumnMappings.Add("KONTO_DEBITORNUMMER_KUNDE", "KONTO_DEBITORNUMMER_KUNDE")
            tableMapping.ColumnMappings.Add("KONTO_DEBITORKURZ_KUNDE", "KONTO_DEBITORKURZ_KUNDE")
            tableMapping.ColumnMappings.Add("KONTO_DEBITORLANG_KUNDE", "KONTO_DEBITORLANG_KUNDE")
            tableMapping.ColumnMappings.Add("ID_KONTO_KREDITOR_KUNDE", "ID_KONTO_KREDITOR_KUNDE")
            tableMapping.ColumnMappings.Add("KONTO_KREDITORNUMMER_KUNDE", "KONTO_KREDITORNUMMER_KUNDE")
            tableMapping.ColumnMappings.Add("KONTO_KREDITORKURZ_KUNDE", "KONTO_KREDITORKURZ_KUNDE")
            tableMapping.ColumnMappings.Add("KONTO_KREDITORLANG_KUNDE", "KONTO_KREDITORLANG_KUNDE")
            tableMapping.ColumnMappings.Add("FIBU_DEBITORKONTO_KUNDE", "FIBU_DEBITORKONTO_KUNDE")
            tableMapping.ColumnMappings.Add("FIBU_KREDITORKONTO_KUNDE", "FIBU_KREDITORKONTO_KUNDE")
            tableMapping.ColumnMappings.Add("SKONTOTAGE1_KUNDE", "SKONTOTAGE1_KUNDE")
            tableMapping.ColumnMappings.Add("SKONTO1_KUNDE", "SKONTO1_KUNDE")
            tableMapping.ColumnMappings.Add("SKONTOTAGE2_KUNDE", "SKONTOTAGE2_KUNDE")
            tableMapping.ColumnMappings.Add("SKONTO2_KUNDE", "SKONTO2_KUNDE")
            tableMapping.ColumnMappings.Add("NETTOTAGE_KUNDE", "NETTOTAGE_KUNDE")
            tableMapping.ColumnMappings.Add("LOGO_KUNDE", "LOGO_KUNDE")
            tableMapping.ColumnMappings.Add("ID_USERS_KUNDE", "ID_USERS_KUNDE")
            tableMapping.ColumnMappings.Add("ID_USERS_ANDERUNG_KUNDE", "ID_USERS_ANDERUNG_KUNDE")
            tableMapping.ColumnMappings.Add("ID_MANDANT", "ID_MANDANT")
            tableMapping.ColumnMappings.Add("GUID_MANDANT", "GUID_MANDANT")
            tableMapping.ColumnMappings.Add("NUMMER_MANDANT", "NUMMER_MANDANT")
            tableMapping.ColumnMappings.Add("ID_ACL_MANDANT", "ID_ACL_MANDANT")
            tableMapping.ColumnMappings.Add("ACL_MANDANT", "ACL_MANDANT")
            tableMapping.ColumnMappings.Add("ACLKURZ_MANDANT", "ACLKURZ_MANDANT")
            tableMapping.ColumnMappings.Add("ACLLANG_MANDANT", "ACLLANG_MANDANT")
            tableMapping.ColumnMappings.Add("ID_ACL_MANDANT1", "ID_ACL_MANDANT1")
            tableMapping.ColumnMappings.Add("ACL_ORGKURZ_MANDANT", "ACL_ORGKURZ_MANDANT")
            tableMapping.ColumnMappings.Add("ACL_ORGLANG_MANDANT", "ACL_ORGLANG_MANDANT")
            tableMapping.ColumnMappings.Add("USERSKURZ_MANDANT", "USERSKURZ_MANDANT")
            tableMapping.ColumnMappings.Add("USERS_ANDKURZ_MANDANT", "USERS_ANDKURZ_MANDANT")
            tableMapping.ColumnMappings.Add("DATUM_MANDANT", "DATUM_MANDANT")
            tableMapping.ColumnMappings.Add("DATUM_ANDERUNG_MANDANT", "DATUM_ANDERUNG_MANDANT")
            tableMapping.ColumnMappings.Add("UNZULASSIG_MANDANT", "UNZULASSIG_MANDANT")
            tableMapping.ColumnMappings.Add("MATCHCODE_MANDANT", "MATCHCODE_MANDANT")
            tableMapping.ColumnMappings.Add("KURZBEZEICHNUNG_MANDANT", "KURZBEZEICHNUNG_MANDANT")
            tableMapping.ColumnMappings.Add("FIRMA_MANDANT", "FIRMA_MANDANT")
            tableMapping.ColumnMappings.Add("ANREDE_MANDANT", "ANREDE_MANDANT")
            tableMapping.ColumnMappings.Add("VORNAME_MANDANT", "VORNAME_MANDANT")
            tableMapping.ColumnMappings.Add("NAME_MANDANT", "NAME_MANDANT")
            tableMapping.ColumnMappings.Add("STRASSE_MANDANT", "STRASSE_MANDANT")
            tableMapping.ColumnMappings.Add("PLZ_MANDANT", "PLZ_MANDANT")
            tableMapping.ColumnMappings.Add("ORT_MANDANT", "ORT_MANDANT")
            tableMapping.ColumnMappings.Add("ADRESSE_MANDANT", "ADRESSE_MANDANT")
            tableMapping.ColumnMappings.Add("FULL_ADR_MANDANT", "FULL_ADR_MANDANT")
            tableMapping.ColumnMappings.Add("ID_T_NATIONEN_MANDANT", "ID_T_NATIONEN_MANDANT")
            tableMapping.ColumnMappings.Add("T_NATIONENKURZ_INTER_MANDANT", "T_NATIONENKURZ_INTER_MANDANT")
            tableMapping.ColumnMappings.Add("T_NATIONENKURZ_NATIO_MANDANT", "T_NATIONENKURZ_NATIO_MANDANT")
            tableMapping.ColumnMappings.Add("T_NATIONENLANG_MANDANT", "T_NATIONENLANG_MANDANT")
            tableMapping.ColumnMappings.Add("ID_T_BUNDESLAND_MANDANT", "ID_T_BUNDESLAND_MANDANT")
            tableMapping.ColumnMappings.Add("T_BUNDESLANDKURZ_MANDANT", "T_BUNDESLANDKURZ_MANDANT")
            tableMapping.ColumnMappings.Add("T_BUNDESLANDLANG_MANDANT", "T_BUNDESLANDLANG_MANDANT")
            tableMapping.ColumnMappings.Add("ID_T_LANDKREIS_MANDANT", "ID_T_LANDKREIS_MANDANT")
            tableMapping.ColumnMappings.Add("T_LANDKREISNUMMER_MANDANT", "T_LANDKREISNUMMER_MANDANT")
            tableMapping.ColumnMappings.Add("T_LANDKREISKURZ_MANDANT", "T_LANDKREISKURZ_MANDANT")
            tableMapping.ColumnMappings.Add("T_LANDKREISLANG_MANDANT", "T_LANDKREISLANG_MANDANT")
            tableMapping.ColumnMappings.Add("STRASSE_LI_MANDANT", "STRASSE_LI_MANDANT")
            tableMapping.ColumnMappings.Add("PLZ_LI_MANDANT", "PLZ_LI_MANDANT")
            tableMapping.ColumnMappings.Add("ORT_LI_MANDANT", "ORT_LI_MANDANT")
            tableMapping.ColumnMappings.Add("ID_T_NATIONEN_LI_MANDANT", "ID_T_NATIONEN_LI_MANDANT")
            tableMapping.ColumnMappings.Add("T_NATIONEN_LIKURZ_INTER_MANDANT", "T_NATIONEN_LIKURZ_INTER_MANDANT")
            tableMapping.ColumnMappings.Add("T_NATIONEN_LIKURZ_NATIO_MANDANT", "T_NATIONEN_LIKURZ_NATIO_MANDANT")
            tableMapping.ColumnMappings.Add("T_NATIONEN_LILANG_MANDANT", "T_NATIONEN_LILANG_MANDANT")
            tableMapping.ColumnMappings.Add("TELEFON_MANDANT", "TELEFON_MANDANT")
            tableMapping.ColumnMappings.Add("TELEFAX_MANDANT", "TELEFAX_MANDANT")
            tableMapping.ColumnMappings.Add("MOBIL_MANDANT", "MOBIL_MANDANT")
            tableMapping.ColumnMappings.Add("EMAIL_MANDANT", "EMAIL_MANDANT")
            tableMapping.ColumnMappings.Add("INTERNET_MANDANT", "INTERNET_MANDANT")
            tableMapping.ColumnMappings.Add("SOCIALMEDIA_MANDANT", "SOCIALMEDIA_MANDANT")
            tableMapping.ColumnMappings.Add("VOIP_MANDANT", "VOIP_MANDANT")
            tableMapping.ColumnMappings.Add("GEBURTSDATUM_MANDANT", "GEBURTSDATUM_MANDANT")
            tableMapping.ColumnMappings.Add("BEMERKUNG_MANDANT", "BEMERKUNG_MANDANT")
            tableMapping.ColumnMappings.Add("IST_BANKEINZUG_BEITRAG_MANDANT", "IST_BANKEINZUG_BEITRAG_MANDANT")
            tableMapping.ColumnMappings.Add("IST_RECHNUNG_BEITRAG_MANDANT", "IST_RECHNUNG_BEITRAG_MANDANT")
            tableMapping.ColumnMappings.Add("IST_BANK_EINZUG_MANDANT", "IST_BANK_EINZUG_MANDANT")
            tableMapping.ColumnMappings.Add("IST_BANK_UEBERW_MANDANT", "IST_BANK_UEBERW_MANDANT")
            tableMapping.ColumnMappings.Add("IST_KLEINMENGEN_MANDANT", "IST_KLEINMENGEN_MANDANT")
            tableMapping.ColumnMappings.Add("NL_GUID_WEBFIRMA_MANDANT", "NL_GUID_WEBFIRMA_MANDANT")
            tableMapping.ColumnMappings.Add("ID_KONTO_DEBITOR_MANDANT", "ID_KONTO_DEBITOR_MANDANT")
            tableMapping.ColumnMappings.Add("KONTO_DEBITORNUMMER_MANDANT", "KONTO_DEBITORNUMMER_MANDANT")
            tableMapping.ColumnMappings.Add("KONTO_DEBITORKURZ_MANDANT", "KONTO_DEBITORKURZ_MANDANT")
            tableMapping.ColumnMappings.Add("KONTO_DEBITORLANG_MANDANT", "KONTO_DEBITORLANG_MANDANT")
            tableMapping.ColumnMappings.Add("ID_KONTO_KREDITOR_MANDANT", "ID_KONTO_KREDITOR_MANDANT")
            tableMapping.ColumnMappings.Add("KONTO_KREDITORNUMMER_MANDANT", "KONTO_KREDITORNUMMER_MANDANT")
            tableMapping.ColumnMappings.Add("KONTO_KREDITORKURZ_MANDANT", "KONTO_KREDITORKURZ_MANDANT")
            tableMapping.ColumnMappings.Add("KONTO_KREDITORLANG_MANDANT", "KONTO_KREDITORLANG_MANDANT")
            tableMapping.ColumnMappings.Add("FIBU_DEBITORKONTO_MANDANT", "FIBU_DEBITORKONTO_MANDANT")
            tableMapping.ColumnMappings.Add("FIBU_KREDITORKONTO_MANDANT", "FIBU_KREDITORKONTO_MANDANT")
            tableMapping.ColumnMappings.Add("SKONTOTAGE1_MANDANT", "SKONTOTAGE1_MANDANT")
            tableMapping.ColumnMappings.Add("SKONTO1_MANDANT", "SKONTO1_MANDANT")
            tableMapping.ColumnMappings.Add("SKONTOTAGE2_MANDANT", "SKONTOTAGE2_MANDANT")
            tableMapping.ColumnMappings.Add("SKONTO2_MANDANT", "SKONTO2_MANDANT")
            tableMapping.ColumnMappings.Add("NETTOTAGE_MANDANT", "NETTOTAGE_MANDANT")
            tableMapping.ColumnMappings.Add("LOGO_MANDANT", "LOGO_MANDANT")
            tableMapping.ColumnMappings.Add("ID_USERS_MANDANT", "ID_USERS_MANDANT")
            tableMapping.ColumnMappings.Add("ID_USERS_ANDERUNG_MANDANT", "ID_USERS_ANDERUNG_MANDANT")
            tableMapping.ColumnMappings.Add("ZUS_TEXT_RTF1", "ZUS_TEXT_RTF1")
            tableMapping.ColumnMappings.Add("ZUS_TEXT_RTF2", "ZUS_TEXT_RTF2")
            tableMapping.ColumnMappings.Add("NETTOTAGE", "NETTOTAGE1")
            tableMapping.ColumnMappings.Add("SKONTOTAGE1", "SKONTOTAGE11")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = "Data Source=dbserver.example\SQL2016;Initial Catalog=OBNEZO_20130208_dev;Integrated Secur"& _ 
                "ity=True;Encrypt=False;TrustServerCertificate=True"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "dbo.wfp_REP_VERTRAG_KOPF_SEL"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.StoredProcedure
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RETURN_VALUE", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.ReturnValue, 10, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ID_VERTRAG_KOPF", Global.System.Data.SqlDbType.NVarChar, 2147483647, Global.System.Data.ParameterDirection.Input, 0, 0, Nothing, Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As dsVertrag_Selektionen.wfp_REP_VERTRAG_KOPF_SELDataTable, ByVal ID_VERTRAG_KOPF As String) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (ID_VERTRAG_KOPF Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_VERTRAG_KOPF,String)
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
        Public Overloads Overridable Function GetData(ByVal ID_VERTRAG_KOPF As String) As dsVertrag_Selektionen.wfp_REP_VERTRAG_KOPF_SELDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (ID_VERTRAG_KOPF Is Nothing) Then
                Me.Adapter.SelectCommand.Parameters(1).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.SelectCommand.Parameters(1).Value = CType(ID_VERTRAG_KOPF,String)
            End If
            Dim dataTable As dsVertrag_Selektionen.wfp_REP_VERTRAG_KOPF_SELDataTable = New dsVertrag_Selektionen.wfp_REP_VERTRAG_KOPF_SELDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        Public Sub SetCommandTimeout()
            C_Reports.AdapterSetCommandTimeout(Me.Adapter, Me.CommandCollection)
        End Sub
        
    End Class
    
End Namespace
