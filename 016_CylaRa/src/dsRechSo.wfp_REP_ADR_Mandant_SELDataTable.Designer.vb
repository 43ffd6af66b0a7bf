Partial Public Class dsRechSo
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class wfp_REP_ADR_Mandant_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_ADR_Mandant_SELRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnGUID As Global.System.Data.DataColumn
        
        Private columnNUMMER As Global.System.Data.DataColumn
        
        Private columnID_ACL As Global.System.Data.DataColumn
        
        Private columnACLKURZ As Global.System.Data.DataColumn
        
        Private columnACLLANG As Global.System.Data.DataColumn
        
        Private columnID_ACL_ORG As Global.System.Data.DataColumn
        
        Private columnACL_ORGKURZ As Global.System.Data.DataColumn
        
        Private columnACL_ORGLANG As Global.System.Data.DataColumn
        
        Private columnUSERSKURZ As Global.System.Data.DataColumn
        
        Private columnUSERS_ANDKURZ As Global.System.Data.DataColumn
        
        Private columnDATUM As Global.System.Data.DataColumn
        
        Private columnDATUM_ANDERUNG As Global.System.Data.DataColumn
        
        Private columnUNZULASSIG As Global.System.Data.DataColumn
        
        Private columnMATCHCODE As Global.System.Data.DataColumn
        
        Private columnKURZBEZEICHNUNG As Global.System.Data.DataColumn
        
        Private columnFIRMA As Global.System.Data.DataColumn
        
        Private columnANREDE As Global.System.Data.DataColumn
        
        Private columnVORNAME As Global.System.Data.DataColumn
        
        Private columnNAME As Global.System.Data.DataColumn
        
        Private columnSTRASSE As Global.System.Data.DataColumn
        
        Private columnPLZ As Global.System.Data.DataColumn
        
        Private columnORT As Global.System.Data.DataColumn
        
        Private columnID_T_NATIONEN As Global.System.Data.DataColumn
        
        Private columnT_NATIONENKURZ_NATIO As Global.System.Data.DataColumn
        
        Private columnT_NATIONENLANG As Global.System.Data.DataColumn
        
        Private columnID_T_BUNDESLAND As Global.System.Data.DataColumn
        
        Private columnT_BUNDESLANDKURZ As Global.System.Data.DataColumn
        
        Private columnT_BUNDESLANDLANG As Global.System.Data.DataColumn
        
        Private columnID_T_LANDKREIS As Global.System.Data.DataColumn
        
        Private columnT_LANDKREISNUMMER As Global.System.Data.DataColumn
        
        Private columnT_LANDKREISLANG As Global.System.Data.DataColumn
        
        Private columnSTRASSE_LI As Global.System.Data.DataColumn
        
        Private columnPLZ_LI As Global.System.Data.DataColumn
        
        Private columnORT_LI As Global.System.Data.DataColumn
        
        Private columnID_T_NATIONEN_LI As Global.System.Data.DataColumn
        
        Private columnT_NATIONEN_LIKURZ_NATIO As Global.System.Data.DataColumn
        
        Private columnT_NATIONEN_LILANG As Global.System.Data.DataColumn
        
        Private columnTELEFON As Global.System.Data.DataColumn
        
        Private columnTELEFAX As Global.System.Data.DataColumn
        
        Private columnMOBIL As Global.System.Data.DataColumn
        
        Private columnEMAIL As Global.System.Data.DataColumn
        
        Private columnINTERNET As Global.System.Data.DataColumn
        
        Private columnSOCIALMEDIA As Global.System.Data.DataColumn
        
        Private columnVOIP As Global.System.Data.DataColumn
        
        Private columnGEBURTSDATUM As Global.System.Data.DataColumn
        
        Private columnBEMERKUNG As Global.System.Data.DataColumn
        
        Private columnIST_BANKEINZUG_BEITRAG As Global.System.Data.DataColumn
        
        Private columnIST_RECHNUNG_BEITRAG As Global.System.Data.DataColumn
        
        Private columnIST_BANK_EINZUG As Global.System.Data.DataColumn
        
        Private columnIST_BANK_UEBERW As Global.System.Data.DataColumn
        
        Private columnIST_KLEINMENGEN As Global.System.Data.DataColumn
        
        Private columnNL_GUID_WEBFIRMA As Global.System.Data.DataColumn
        
        Private columnID_KONTO_DEBITOR As Global.System.Data.DataColumn
        
        Private columnKONTO_DEBITORNUMMER As Global.System.Data.DataColumn
        
        Private columnKONTO_DEBITORLANG As Global.System.Data.DataColumn
        
        Private columnID_KONTO_KREDITOR As Global.System.Data.DataColumn
        
        Private columnKONTO_KREDITORNUMMER As Global.System.Data.DataColumn
        
        Private columnKONTO_KREDITORLANG As Global.System.Data.DataColumn
        
        Private columnFIBU_DEBITORKONTO As Global.System.Data.DataColumn
        
        Private columnFIBU_KREDITORKONTO As Global.System.Data.DataColumn
        
        Private columnSKONTOTAGE1 As Global.System.Data.DataColumn
        
        Private columnSKONTO1 As Global.System.Data.DataColumn
        
        Private columnSKONTOTAGE2 As Global.System.Data.DataColumn
        
        Private columnSKONTO2 As Global.System.Data.DataColumn
        
        Private columnNETTOTAGE As Global.System.Data.DataColumn
        
        Private columnLOGO As Global.System.Data.DataColumn
        
        Private columnID_USERS As Global.System.Data.DataColumn
        
        Private columnID_USERS_ANDERUNG As Global.System.Data.DataColumn
        
        Private columnADRESSE As Global.System.Data.DataColumn
        
        Private columnFULL_ADR As Global.System.Data.DataColumn
        
        Private columnACL As Global.System.Data.DataColumn
        
        Private columnT_NATIONENKURZ_INTER As Global.System.Data.DataColumn
        
        Private columnT_LANDKREISKURZ As Global.System.Data.DataColumn
        
        Private columnT_NATIONEN_LIKURZ_INTER As Global.System.Data.DataColumn
        
        Private columnKONTO_DEBITORKURZ As Global.System.Data.DataColumn
        
        Private columnKONTO_KREDITORKURZ As Global.System.Data.DataColumn
        
        Private columnORTTEIL As Global.System.Data.DataColumn
        
        Private columnUID_NUMMER As Global.System.Data.DataColumn
        
        Private columnIBAN As Global.System.Data.DataColumn
        
        Private columnBIC As Global.System.Data.DataColumn
        
        Private columnBANK_LANG As Global.System.Data.DataColumn
        
        Private columnBANK_KURZ As Global.System.Data.DataColumn
        
        Private columnAKADEMISCHER_TITEL As Global.System.Data.DataColumn
        
        Private columnNAMENSZUSATZ As Global.System.Data.DataColumn
        
        Private columnRECHNUNG_EMAIL As Global.System.Data.DataColumn
        
        Private columnTECH_EMAIL As Global.System.Data.DataColumn
        
        Private columnSTEUERNUMMER As Global.System.Data.DataColumn
        
        Private columnBANK_KONTO As Global.System.Data.DataColumn
        
        Private columnBANK_NUMMER As Global.System.Data.DataColumn
        
        Private columnID_T_KAT_PREISE As Global.System.Data.DataColumn
        
        Private columnT_KAT_PREISE_KURZ As Global.System.Data.DataColumn
        
        Private columnT_KAT_PREISE_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_MWST As Global.System.Data.DataColumn
        
        Private columnT_MWST_KURZ As Global.System.Data.DataColumn
        
        Private columnT_MWST_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_ZAHLART_AUSGANGSRECH As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_AUSGANGSRECH_KURZ As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_AUSGANGSRECH_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_ZAHLART_EINGANGSRECH As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_EINGANGSRECH_KURZ As Global.System.Data.DataColumn
        
        Private columnT_ZAHLART_EINGANGSRECH_LANG As Global.System.Data.DataColumn
        
        Private columnIST_LOGISTIKKOORDINATOR As Global.System.Data.DataColumn
        
        Private columnIST_ANLIEFERBESTAETIGUNG As Global.System.Data.DataColumn
        
        Private columnFREIDATUM1 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM2 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM3 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM4 As Global.System.Data.DataColumn
        
        Private columnFREIDATUM5 As Global.System.Data.DataColumn
        
        Private columnFREITEXT1 As Global.System.Data.DataColumn
        
        Private columnFREITEXT2 As Global.System.Data.DataColumn
        
        Private columnFREITEXT3 As Global.System.Data.DataColumn
        
        Private columnFREITEXT4 As Global.System.Data.DataColumn
        
        Private columnFREITEXT5 As Global.System.Data.DataColumn
        
        Private columnFREINUM1 As Global.System.Data.DataColumn
        
        Private columnFREINUM2 As Global.System.Data.DataColumn
        
        Private columnFREINUM3 As Global.System.Data.DataColumn
        
        Private columnFREINUM4 As Global.System.Data.DataColumn
        
        Private columnFREINUM5 As Global.System.Data.DataColumn
        
        Private columnFREINUM6 As Global.System.Data.DataColumn
        
        Private columnFREINUM7 As Global.System.Data.DataColumn
        
        Private columnFREINUM8 As Global.System.Data.DataColumn
        
        Private columnFREINUM9 As Global.System.Data.DataColumn
        
        Private columnFREINUM10 As Global.System.Data.DataColumn
        
        Private columnFREIBIT1 As Global.System.Data.DataColumn
        
        Private columnFREIBIT2 As Global.System.Data.DataColumn
        
        Private columnFREIBIT3 As Global.System.Data.DataColumn
        
        Private columnFREIBIT4 As Global.System.Data.DataColumn
        
        Private columnFREIBIT5 As Global.System.Data.DataColumn
        
        Private columnFREITEXT6 As Global.System.Data.DataColumn
        
        Private columnFREITEXT7 As Global.System.Data.DataColumn
        
        Private columnFREITEXT8 As Global.System.Data.DataColumn
        
        Private columnFREITEXT9 As Global.System.Data.DataColumn
        
        Private columnFREITEXT10 As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE1 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE1_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE2 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE2_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE3 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE3_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE4 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE4_LANG As Global.System.Data.DataColumn
        
        Private columnID_T_RELTABLE5 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_LANG As Global.System.Data.DataColumn
        
        Private columnRTF_BERICHTINFO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "wfp_REP_ADR_Mandant_SEL"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_ACLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_ACL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ACLKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACLKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ACLLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACLLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_ACL_ORGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_ACL_ORG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ACL_ORGKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACL_ORGKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ACL_ORGLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACL_ORGLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property USERSKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERSKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property USERS_ANDKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERS_ANDKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DATUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DATUM_ANDERUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM_ANDERUNG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UNZULASSIGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNZULASSIG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MATCHCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMATCHCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property KURZBEZEICHNUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKURZBEZEICHNUNG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FIRMAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIRMA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ANREDEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANREDE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property VORNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVORNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property STRASSEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTRASSE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PLZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPLZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ORTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnORT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_T_NATIONENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_NATIONEN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_NATIONENKURZ_NATIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_NATIONENKURZ_NATIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_NATIONENLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_NATIONENLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_T_BUNDESLANDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_BUNDESLAND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_BUNDESLANDKURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_BUNDESLANDKURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_BUNDESLANDLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_BUNDESLANDLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_T_LANDKREISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_LANDKREIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_LANDKREISNUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LANDKREISNUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_LANDKREISLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_LANDKREISLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property STRASSE_LIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTRASSE_LI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PLZ_LIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPLZ_LI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ORT_LIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnORT_LI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_T_NATIONEN_LIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_NATIONEN_LI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_NATIONEN_LIKURZ_NATIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_NATIONEN_LIKURZ_NATIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property T_NATIONEN_LILANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_NATIONEN_LILANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TELEFONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTELEFON
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TELEFAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTELEFAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MOBILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMOBIL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property EMAILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEMAIL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property INTERNETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINTERNET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SOCIALMEDIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSOCIALMEDIA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property VOIPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOIP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GEBURTSDATUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGEBURTSDATUM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property BEMERKUNGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBEMERKUNG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IST_BANKEINZUG_BEITRAGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIST_BANKEINZUG_BEITRAG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IST_RECHNUNG_BEITRAGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIST_RECHNUNG_BEITRAG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IST_BANK_EINZUGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIST_BANK_EINZUG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IST_BANK_UEBERWColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIST_BANK_UEBERW
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IST_KLEINMENGENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIST_KLEINMENGEN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NL_GUID_WEBFIRMAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNL_GUID_WEBFIRMA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_KONTO_DEBITORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_KONTO_DEBITOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property KONTO_DEBITORNUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKONTO_DEBITORNUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property KONTO_DEBITORLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKONTO_DEBITORLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ID_KONTO_KREDITORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_KONTO_KREDITOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property KONTO_KREDITORNUMMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKONTO_KREDITORNUMMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property KONTO_KREDITORLANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKONTO_KREDITORLANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FIBU_DEBITORKONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIBU_DEBITORKONTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FIBU_KREDITORKONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIBU_KREDITORKONTO
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_ADR_Mandant_SELRowChanging As wfp_REP_ADR_Mandant_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_ADR_Mandant_SELRowChanged As wfp_REP_ADR_Mandant_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_ADR_Mandant_SELRowDeleting As wfp_REP_ADR_Mandant_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event wfp_REP_ADR_Mandant_SELRowDeleted As wfp_REP_ADR_Mandant_SELRowChangeEventHandler
        
    End Class
    
End Class
