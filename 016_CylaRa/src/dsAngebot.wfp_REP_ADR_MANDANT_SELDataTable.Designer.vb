Partial Public Class dsAngebot
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class wfp_REP_ADR_MANDANT_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_ADR_MANDANT_SELRow)
        
        Private columnID_T_RELTABLE5 As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_KURZ As Global.System.Data.DataColumn
        
        Private columnT_RELTABLE5_LANG As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ID_T_RELTABLE5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnID_T_RELTABLE5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property T_RELTABLE5_KURZColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_RELTABLE5_KURZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property T_RELTABLE5_LANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_RELTABLE5_LANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As wfp_REP_ADR_MANDANT_SELRow
            Get
                Return CType(Me.Rows(index),wfp_REP_ADR_MANDANT_SELRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_ADR_MANDANT_SELRowChanging As wfp_REP_ADR_MANDANT_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_ADR_MANDANT_SELRowChanged As wfp_REP_ADR_MANDANT_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_ADR_MANDANT_SELRowDeleting As wfp_REP_ADR_MANDANT_SELRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event wfp_REP_ADR_MANDANT_SELRowDeleted As wfp_REP_ADR_MANDANT_SELRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_ADR_MANDANT_SELRow(ByVal row As wfp_REP_ADR_MANDANT_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function Addwfp_REP_ADR_MANDANT_SELRow( _
                    ByVal GUID As System.Guid,  _
                    ByVal NUMMER As String,  _
                    ByVal ID_ACL As Integer,  _
                    ByVal ACL As String,  _
                    ByVal ACLKURZ As String,  _
                    ByVal ACLLANG As String,  _
                    ByVal ID_ACL_ORG As Integer,  _
                    ByVal ACL_ORGKURZ As String,  _
                    ByVal ACL_ORGLANG As String,  _
                    ByVal USERSKURZ As String,  _
                    ByVal USERS_ANDKURZ As String,  _
                    ByVal DATUM As Date,  _
                    ByVal DATUM_ANDERUNG As Date,  _
                    ByVal UNZULASSIG As Boolean,  _
                    ByVal MATCHCODE As String,  _
                    ByVal KURZBEZEICHNUNG As String,  _
                    ByVal FIRMA As String,  _
                    ByVal ANREDE As String,  _
                    ByVal VORNAME As String,  _
                    ByVal NAME As String,  _
                    ByVal ORTTEIL As String,  _
                    ByVal STRASSE As String,  _
                    ByVal PLZ As String,  _
                    ByVal ORT As String,  _
                    ByVal ADRESSE As String,  _
                    ByVal FULL_ADR As String,  _
                    ByVal ID_T_NATIONEN As Integer,  _
                    ByVal T_NATIONENKURZ_INTER As String,  _
                    ByVal T_NATIONENKURZ_NATIO As String,  _
                    ByVal T_NATIONENLANG As String,  _
                    ByVal ID_T_BUNDESLAND As Integer,  _
                    ByVal T_BUNDESLANDKURZ As String,  _
                    ByVal T_BUNDESLANDLANG As String,  _
                    ByVal ID_T_LANDKREIS As Integer,  _
                    ByVal T_LANDKREISNUMMER As String,  _
                    ByVal T_LANDKREISKURZ As String,  _
                    ByVal T_LANDKREISLANG As String,  _
                    ByVal STRASSE_LI As String,  _
                    ByVal PLZ_LI As String,  _
                    ByVal ORT_LI As String,  _
                    ByVal ID_T_NATIONEN_LI As Integer,  _
                    ByVal T_NATIONEN_LIKURZ_INTER As String,  _
                    ByVal T_NATIONEN_LIKURZ_NATIO As String,  _
                    ByVal T_NATIONEN_LILANG As String,  _
                    ByVal TELEFON As String,  _
                    ByVal TELEFAX As String,  _
                    ByVal MOBIL As String,  _
                    ByVal EMAIL As String,  _
                    ByVal INTERNET As String,  _
                    ByVal SOCIALMEDIA As String,  _
                    ByVal VOIP As String,  _
                    ByVal GEBURTSDATUM As Date,  _
                    ByVal BEMERKUNG As String,  _
                    ByVal IST_BANKEINZUG_BEITRAG As Boolean,  _
                    ByVal IST_RECHNUNG_BEITRAG As Boolean,  _
                    ByVal IST_BANK_EINZUG As Boolean,  _
                    ByVal IST_BANK_UEBERW As Boolean,  _
                    ByVal IST_KLEINMENGEN As Boolean,  _
                    ByVal NL_GUID_WEBFIRMA As System.Guid,  _
                    ByVal ID_KONTO_DEBITOR As Integer,  _
                    ByVal KONTO_DEBITORNUMMER As String,  _
                    ByVal KONTO_DEBITORKURZ As String,  _
                    ByVal KONTO_DEBITORLANG As String,  _
                    ByVal ID_KONTO_KREDITOR As Integer,  _
                    ByVal KONTO_KREDITORNUMMER As String,  _
                    ByVal KONTO_KREDITORKURZ As String,  _
                    ByVal KONTO_KREDITORLANG As String,  _
                    ByVal FIBU_DEBITORKONTO As String,  _
                    ByVal FIBU_KREDITORKONTO As String,  _
                    ByVal SKONTOTAGE1 As Decimal,  _
                    ByVal SKONTO1 As Decimal,  _
                    ByVal SKONTOTAGE2 As Decimal,  _
                    ByVal SKONTO2 As Decimal,  _
                    ByVal NETTOTAGE As Decimal,  _
                    ByVal LOGO() As Byte,  _
                    ByVal ID_USERS As Integer,  _
                    ByVal ID_USERS_ANDERUNG As Integer,  _
                    ByVal UID_NUMMER As String,  _
                    ByVal STEUERNUMMER As String,  _
                    ByVal BANK_KONTO As String,  _
                    ByVal IBAN As String,  _
                    ByVal BIC As String,  _
                    ByVal BANK_NUMMER As String,  _
                    ByVal BANK_LANG As String,  _
                    ByVal BANK_KURZ As String,  _
                    ByVal RTF_BERICHTINFO As String,  _
                    ByVal AKADEMISCHER_TITEL As String,  _
                    ByVal NAMENSZUSATZ As String,  _
                    ByVal RECHNUNG_EMAIL As String,  _
                    ByVal TECH_EMAIL As String,  _
                    ByVal ID_T_KAT_PREISE As Integer,  _
                    ByVal T_KAT_PREISE_KURZ As String,  _
                    ByVal T_KAT_PREISE_LANG As String,  _
                    ByVal ID_T_MWST As Integer,  _
                    ByVal T_MWST_KURZ As String,  _
                    ByVal T_MWST_LANG As String,  _
                    ByVal ID_T_ZAHLART_AUSGANGSRECH As Integer,  _
                    ByVal T_ZAHLART_AUSGANGSRECH_KURZ As String,  _
                    ByVal T_ZAHLART_AUSGANGSRECH_LANG As String,  _
                    ByVal ID_T_ZAHLART_EINGANGSRECH As Integer,  _
                    ByVal T_ZAHLART_EINGANGSRECH_KURZ As String,  _
                    ByVal T_ZAHLART_EINGANGSRECH_LANG As String,  _
                    ByVal IST_LOGISTIKKOORDINATOR As Boolean,  _
                    ByVal IST_ANLIEFERBESTAETIGUNG As Boolean,  _
                    ByVal FREIDATUM1 As Date,  _
                    ByVal FREIDATUM2 As Date,  _
                    ByVal FREIDATUM3 As Date,  _
                    ByVal FREIDATUM4 As Date,  _
                    ByVal FREIDATUM5 As Date,  _
                    ByVal FREITEXT1 As String,  _
                    ByVal FREITEXT2 As String,  _
                    ByVal FREITEXT3 As String,  _
                    ByVal FREITEXT4 As String,  _
                    ByVal FREITEXT5 As String,  _
                    ByVal FREINUM1 As Decimal,  _
                    ByVal FREINUM2 As Decimal,  _
                    ByVal FREINUM3 As Decimal,  _
                    ByVal FREINUM4 As Decimal,  _
                    ByVal FREINUM5 As Decimal,  _
                    ByVal FREINUM6 As Decimal,  _
                    ByVal FREINUM7 As Decimal,  _
                    ByVal FREINUM8 As Decimal,  _
                    ByVal FREINUM9 As Decimal,  _
                    ByVal FREINUM10 As Decimal,  _
                    ByVal FREIBIT1 As Boolean,  _
                    ByVal FREIBIT2 As Boolean,  _
                    ByVal FREIBIT3 As Boolean,  _
                    ByVal FREIBIT4 As Boolean,  _
                    ByVal FREIBIT5 As Boolean,  _
                    ByVal FREITEXT6 As String,  _
                    ByVal FREITEXT7 As String,  _
                    ByVal FREITEXT8 As String,  _
                    ByVal FREITEXT9 As String,  _
                    ByVal FREITEXT10 As String,  _
                    ByVal ID_T_RELTABLE1 As Integer,  _
                    ByVal T_RELTABLE1_KURZ As String,  _
                    ByVal T_RELTABLE1_LANG As String,  _
                    ByVal ID_T_RELTABLE2 As Integer,  _
                    ByVal T_RELTABLE2_KURZ As String,  _
                    ByVal T_RELTABLE2_LANG As String,  _
                    ByVal ID_T_RELTABLE3 As Integer,  _
                    ByVal T_RELTABLE3_KURZ As String,  _
                    ByVal T_RELTABLE3_LANG As String,  _
                    ByVal ID_T_RELTABLE4 As Integer,  _
                    ByVal T_RELTABLE4_KURZ As String,  _
                    ByVal T_RELTABLE4_LANG As String,  _
                    ByVal ID_T_RELTABLE5 As Integer,  _
                    ByVal T_RELTABLE5_KURZ As String,  _
                    ByVal T_RELTABLE5_LANG As String) As wfp_REP_ADR_MANDANT_SELRow
            Dim rowwfp_REP_ADR_MANDANT_SELRow As wfp_REP_ADR_MANDANT_SELRow = CType(Me.NewRow,wfp_REP_ADR_MANDANT_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, GUID, NUMMER, ID_ACL, ACL, ACLKURZ, ACLLANG, ID_ACL_ORG, ACL_ORGKURZ, ACL_ORGLANG, USERSKURZ, USERS_ANDKURZ, DATUM, DATUM_ANDERUNG, UNZULASSIG, MATCHCODE, KURZBEZEICHNUNG, FIRMA, ANREDE, VORNAME, NAME, ORTTEIL, STRASSE, PLZ, ORT, ADRESSE, FULL_ADR, ID_T_NATIONEN, T_NATIONENKURZ_INTER, T_NATIONENKURZ_NATIO, T_NATIONENLANG, ID_T_BUNDESLAND, T_BUNDESLANDKURZ, T_BUNDESLANDLANG, ID_T_LANDKREIS, T_LANDKREISNUMMER, T_LANDKREISKURZ, T_LANDKREISLANG, STRASSE_LI, PLZ_LI, ORT_LI, ID_T_NATIONEN_LI, T_NATIONEN_LIKURZ_INTER, T_NATIONEN_LIKURZ_NATIO, T_NATIONEN_LILANG, TELEFON, TELEFAX, MOBIL, EMAIL, INTERNET, SOCIALMEDIA, VOIP, GEBURTSDATUM, BEMERKUNG, IST_BANKEINZUG_BEITRAG, IST_RECHNUNG_BEITRAG, IST_BANK_EINZUG, IST_BANK_UEBERW, IST_KLEINMENGEN, NL_GUID_WEBFIRMA, ID_KONTO_DEBITOR, KONTO_DEBITORNUMMER, KONTO_DEBITORKURZ, KONTO_DEBITORLANG, ID_KONTO_KREDITOR, KONTO_KREDITORNUMMER, KONTO_KREDITORKURZ, KONTO_KREDITORLANG, FIBU_DEBITORKONTO, FIBU_KREDITORKONTO, SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2, NETTOTAGE, LOGO, ID_USERS, ID_USERS_ANDERUNG, UID_NUMMER, STEUERNUMMER, BANK_KONTO, IBAN, BIC, BANK_NUMMER, BANK_LANG, BANK_KURZ, RTF_BERICHTINFO, AKADEMISCHER_TITEL, NAMENSZUSATZ, RECHNUNG_EMAIL, TECH_EMAIL, ID_T_KAT_PREISE, T_KAT_PREISE_KURZ, T_KAT_PREISE_LANG, ID_T_MWST, T_MWST_KURZ, T_MWST_LANG, ID_T_ZAHLART_AUSGANGSRECH, T_ZAHLART_AUSGANGSRECH_KURZ, T_ZAHLART_AUSGANGSRECH_LANG, ID_T_ZAHLART_EINGANGSRECH, T_ZAHLART_EINGANGSRECH_KURZ, T_ZAHLART_EINGANGSRECH_LANG, IST_LOGISTIKKOORDINATOR, IST_ANLIEFERBESTAETIGUNG, FREIDATUM1, FREIDATUM2, FREIDATUM3, FREIDATUM4, FREIDATUM5, FREITEXT1, FREITEXT2, FREITEXT3, FREITEXT4, FREITEXT5, FREINUM1, FREINUM2, FREINUM3, FREINUM4, FREINUM5, FREINUM6, FREINUM7, FREINUM8, FREINUM9, FREINUM10, FREIBIT1, FREIBIT2, FREIBIT3, FREIBIT4, FREIBIT5, FREITEXT6, FREITEXT7, FREITEXT8, FREITEXT9, FREITEXT10, ID_T_RELTABLE1, T_RELTABLE1_KURZ, T_RELTABLE1_LANG, ID_T_RELTABLE2, T_RELTABLE2_KURZ, T_RELTABLE2_LANG, ID_T_RELTABLE3, T_RELTABLE3_KURZ, T_RELTABLE3_LANG, ID_T_RELTABLE4, T_RELTABLE4_KURZ, T_RELTABLE4_LANG, ID_T_RELTABLE5, T_RELTABLE5_KURZ, T_RELTABLE5_LANG}
            rowwfp_REP_ADR_MANDANT_SELRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowwfp_REP_ADR_MANDANT_SELRow)
            Return rowwfp_REP_ADR_MANDANT_SELRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByID(ByVal ID As Integer) As wfp_REP_ADR_MANDANT_SELRow
            Return CType(Me.Rows.Find(New Object() {ID}),wfp_REP_ADR_MANDANT_SELRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_ADR_MANDANT_SELDataTable = CType(MyBase.Clone,wfp_REP_ADR_MANDANT_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_ADR_MANDANT_SELDataTable()
        End Function
        
    End Class
    
End Class
