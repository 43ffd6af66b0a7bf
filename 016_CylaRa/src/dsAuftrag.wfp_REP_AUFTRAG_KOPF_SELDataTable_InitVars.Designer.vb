Option Strict Off
Option Explicit On

Partial Public Class dsAuftrag
    Inherits Global.System.Data.DataSet
    
    Partial Public Class wfp_REP_AUFTRAG_KOPF_SELDataTable
        Inherits Global.System.Data.TypedTableBase(Of wfp_REP_AUFTRAG_KOPF_SELRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ADR_INTER_ZUSTAND_FREINUM1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnADR_INTER_ZUSTAND_FREINUM1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property RECH_SEND_ANSPP_TEXTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRECH_SEND_ANSPP_TEXT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ADR_INTER_ZUSTAND_NACHNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADR_INTER_ZUSTAND_NACHNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ADR_INTER_ZUSTAND_VORNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADR_INTER_ZUSTAND_VORNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property DATUMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATUM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As wfp_REP_AUFTRAG_KOPF_SELRow
            Get
                Return CType(Me.Rows(index),wfp_REP_AUFTRAG_KOPF_SELRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub Addwfp_REP_AUFTRAG_KOPF_SELRow(ByVal row As wfp_REP_AUFTRAG_KOPF_SELRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function Addwfp_REP_AUFTRAG_KOPF_SELRow( _
                    ByVal NUMMER As String,  _
                    ByVal NAME As String,  _
                    ByVal KOPF_TEXT As String,  _
                    ByVal ADR_AUFTRAGGEBERNUMMER As String,  _
                    ByVal ADR_AUFTRAGGEBERKURZBEZEICHNUNG As String,  _
                    ByVal ADR_ANSPRECHNUMMER As String,  _
                    ByVal ADR_ANSPRECHKURZBEZEICHNUNG As String,  _
                    ByVal ADR_RECHNUNGNUMMER As String,  _
                    ByVal ADR_RECHNUNGKURZBEZEICHNUNG As String,  _
                    ByVal ADR_INTER_ZUSTANDNUMMER As String,  _
                    ByVal ADR_INTER_ZUSTANDKURZBEZEICHNUNG As String,  _
                    ByVal RECH_SEND_ANSPP As Boolean,  _
                    ByVal BESCHREIBUNG As String,  _
                    ByVal DATUM_ABSCHLIESEN As Date,  _
                    ByVal DATUM_VON As Date,  _
                    ByVal DATUM_BIS As Date,  _
                    ByVal ACL_KURZ As String,  _
                    ByVal ACL_LANG As String,  _
                    ByVal INTERTN_NOTIZ As String,  _
                    ByVal DATUM_1_BEARBEITUNG As Date,  _
                    ByVal DATUM_1_KONTAKT As Date,  _
                    ByVal DATUM_1_BESICHTIGUNG As Date,  _
                    ByVal AUFTRAGSORT As String,  _
                    ByVal ID_MASCHINENBUCH As Integer,  _
                    ByVal MASCHINENBUCHNUMMER As String,  _
                    ByVal MASCHINENBUCHNAME As String,  _
                    ByVal KOORDINATE_Y As Double,  _
                    ByVal KOORDINATE_X As Double,  _
                    ByVal LATITUDE As String,  _
                    ByVal LONGITUDE As String,  _
                    ByVal T_NA_KURZ As String,  _
                    ByVal T_NA_LANG As String,  _
                    ByVal T_KALAMITAET_KURZ As String,  _
                    ByVal T_KALAMITAET_LANG As String,  _
                    ByVal WO_KURZ As String,  _
                    ByVal WO_LANG As String,  _
                    ByVal T_GEMARKUNG_GEMARKUNG As String,  _
                    ByVal T_RELTABLE1_KURZ As String,  _
                    ByVal T_RELTABLE1_LANG As String,  _
                    ByVal T_RELTABLE2_KURZ As String,  _
                    ByVal T_RELTABLE2_LANG As String,  _
                    ByVal T_RELTABLE3_KURZ As String,  _
                    ByVal T_RELTABLE3_LANG As String,  _
                    ByVal T_RELTABLE4_KURZ As String,  _
                    ByVal T_RELTABLE4_LANG As String,  _
                    ByVal T_RELTABLE5_KURZ As String,  _
                    ByVal T_RELTABLE5_LANG As String,  _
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
                    ByVal T_AUFTRAG_PRIORITAT_NUMMER As String,  _
                    ByVal T_AUFTRAG_PRIORITAT_LANG As String,  _
                    ByVal T_AUFTRAG_STATUS_NUMMER As String,  _
                    ByVal T_AUFTRAG_STATUS_LANG As String,  _
                    ByVal ERLEDIGUNG_PROZENT As Decimal,  _
                    ByVal ZUSTEXT1 As String,  _
                    ByVal ZUSTEXT2 As String,  _
                    ByVal ADR_AUFTRAGGEBER_NUMMER As String,  _
                    ByVal ADR_AUFTRAGGEBER_FIRMA As String,  _
                    ByVal ADR_AUFTRAGGEBER_NAME As String,  _
                    ByVal ADR_AUFTRAGGEBER_STRASSE As String,  _
                    ByVal ADR_AUFTRAGGEBER_ORT As String,  _
                    ByVal ADR_AUFTRAGGEBER_FREINUM1 As Decimal,  _
                    ByVal ADR_ANSPRECH_NUMMER As String,  _
                    ByVal ADR_ANSPRECH_FIRMA As String,  _
                    ByVal ADR_ANSPRECH_NAME As String,  _
                    ByVal ADR_ANSPRECH_STRASSE As String,  _
                    ByVal ADR_ANSPRECH_ORT As String,  _
                    ByVal ADR_ANSPRECH_FREINUM1 As Decimal,  _
                    ByVal ADR_RECHNUNG_NUMMER As String,  _
                    ByVal ADR_RECHNUNG_FIRMA As String,  _
                    ByVal ADR_RECHNUNG_NAME As String,  _
                    ByVal ADR_RECHNUNG_STRASSE As String,  _
                    ByVal ADR_RECHNUNG_ORT As String,  _
                    ByVal ADR_RECHNUNG_FREINUM1 As Decimal,  _
                    ByVal ADR_INTER_ZUSTAND_NUMMER As String,  _
                    ByVal ADR_INTER_ZUSTAND_FIRMA As String,  _
                    ByVal ADR_INTER_ZUSTAND_NAME As String,  _
                    ByVal ADR_INTER_ZUSTAND_STRASSE As String,  _
                    ByVal ADR_INTER_ZUSTAND_ORT As String,  _
                    ByVal ADR_INTER_ZUSTAND_FREINUM1 As Decimal,  _
                    ByVal RECH_SEND_ANSPP_TEXT As String,  _
                    ByVal ADR_INTER_ZUSTAND_NACHNAME As String,  _
                    ByVal ADR_INTER_ZUSTAND_VORNAME As String,  _
                    ByVal DATUM As Date) As wfp_REP_AUFTRAG_KOPF_SELRow
            Dim wfp_REP_AUFTRAG_KOPF_SELRowLocal As wfp_REP_AUFTRAG_KOPF_SELRow = CType(Me.NewRow,wfp_REP_AUFTRAG_KOPF_SELRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, NUMMER, NAME, KOPF_TEXT, ADR_AUFTRAGGEBERNUMMER, ADR_AUFTRAGGEBERKURZBEZEICHNUNG, ADR_ANSPRECHNUMMER, ADR_ANSPRECHKURZBEZEICHNUNG, ADR_RECHNUNGNUMMER, ADR_RECHNUNGKURZBEZEICHNUNG, ADR_INTER_ZUSTANDNUMMER, ADR_INTER_ZUSTANDKURZBEZEICHNUNG, RECH_SEND_ANSPP, BESCHREIBUNG, DATUM_ABSCHLIESEN, DATUM_VON, DATUM_BIS, ACL_KURZ, ACL_LANG, INTERTN_NOTIZ, DATUM_1_BEARBEITUNG, DATUM_1_KONTAKT, DATUM_1_BESICHTIGUNG, AUFTRAGSORT, ID_MASCHINENBUCH, MASCHINENBUCHNUMMER, MASCHINENBUCHNAME, KOORDINATE_Y, KOORDINATE_X, LATITUDE, LONGITUDE, T_NA_KURZ, T_NA_LANG, T_KALAMITAET_KURZ, T_KALAMITAET_LANG, WO_KURZ, WO_LANG, T_GEMARKUNG_GEMARKUNG, T_RELTABLE1_KURZ, T_RELTABLE1_LANG, T_RELTABLE2_KURZ, T_RELTABLE2_LANG, T_RELTABLE3_KURZ, T_RELTABLE3_LANG, T_RELTABLE4_KURZ, T_RELTABLE4_LANG, T_RELTABLE5_KURZ, T_RELTABLE5_LANG, FREIDATUM1, FREIDATUM2, FREIDATUM3, FREIDATUM4, FREIDATUM5, FREITEXT1, FREITEXT2, FREITEXT3, FREITEXT4, FREITEXT5, FREINUM1, FREINUM2, FREINUM3, FREINUM4, FREINUM5, T_AUFTRAG_PRIORITAT_NUMMER, T_AUFTRAG_PRIORITAT_LANG, T_AUFTRAG_STATUS_NUMMER, T_AUFTRAG_STATUS_LANG, ERLEDIGUNG_PROZENT, ZUSTEXT1, ZUSTEXT2, ADR_AUFTRAGGEBER_NUMMER, ADR_AUFTRAGGEBER_FIRMA, ADR_AUFTRAGGEBER_NAME, ADR_AUFTRAGGEBER_STRASSE, ADR_AUFTRAGGEBER_ORT, ADR_AUFTRAGGEBER_FREINUM1, ADR_ANSPRECH_NUMMER, ADR_ANSPRECH_FIRMA, ADR_ANSPRECH_NAME, ADR_ANSPRECH_STRASSE, ADR_ANSPRECH_ORT, ADR_ANSPRECH_FREINUM1, ADR_RECHNUNG_NUMMER, ADR_RECHNUNG_FIRMA, ADR_RECHNUNG_NAME, ADR_RECHNUNG_STRASSE, ADR_RECHNUNG_ORT, ADR_RECHNUNG_FREINUM1, ADR_INTER_ZUSTAND_NUMMER, ADR_INTER_ZUSTAND_FIRMA, ADR_INTER_ZUSTAND_NAME, ADR_INTER_ZUSTAND_STRASSE, ADR_INTER_ZUSTAND_ORT, ADR_INTER_ZUSTAND_FREINUM1, RECH_SEND_ANSPP_TEXT, ADR_INTER_ZUSTAND_NACHNAME, ADR_INTER_ZUSTAND_VORNAME, DATUM}
            wfp_REP_AUFTRAG_KOPF_SELRowLocal.ItemArray = columnValuesArray
            Me.Rows.Add(wfp_REP_AUFTRAG_KOPF_SELRowLocal)
            Return wfp_REP_AUFTRAG_KOPF_SELRowLocal
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As wfp_REP_AUFTRAG_KOPF_SELDataTable = CType(MyBase.Clone,wfp_REP_AUFTRAG_KOPF_SELDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New wfp_REP_AUFTRAG_KOPF_SELDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnNUMMER = MyBase.Columns("NUMMER")
            Me.columnNAME = MyBase.Columns("NAME")
            Me.columnKOPF_TEXT = MyBase.Columns("KOPF_TEXT")
            Me.columnADR_AUFTRAGGEBERNUMMER = MyBase.Columns("ADR_AUFTRAGGEBERNUMMER")
            Me.columnADR_AUFTRAGGEBERKURZBEZEICHNUNG = MyBase.Columns("ADR_AUFTRAGGEBERKURZBEZEICHNUNG")
            Me.columnADR_ANSPRECHNUMMER = MyBase.Columns("ADR_ANSPRECHNUMMER")
            Me.columnADR_ANSPRECHKURZBEZEICHNUNG = MyBase.Columns("ADR_ANSPRECHKURZBEZEICHNUNG")
            Me.columnADR_RECHNUNGNUMMER = MyBase.Columns("ADR_RECHNUNGNUMMER")
            Me.columnADR_RECHNUNGKURZBEZEICHNUNG = MyBase.Columns("ADR_RECHNUNGKURZBEZEICHNUNG")
            Me.columnADR_INTER_ZUSTANDNUMMER = MyBase.Columns("ADR_INTER_ZUSTANDNUMMER")
            Me.columnADR_INTER_ZUSTANDKURZBEZEICHNUNG = MyBase.Columns("ADR_INTER_ZUSTANDKURZBEZEICHNUNG")
            Me.columnRECH_SEND_ANSPP = MyBase.Columns("RECH_SEND_ANSPP")
            Me.columnBESCHREIBUNG = MyBase.Columns("BESCHREIBUNG")
            Me.columnDATUM_ABSCHLIESEN = MyBase.Columns("DATUM_ABSCHLIESEN")
            Me.columnDATUM_VON = MyBase.Columns("DATUM_VON")
            Me.columnDATUM_BIS = MyBase.Columns("DATUM_BIS")
            Me.columnACL_KURZ = MyBase.Columns("ACL_KURZ")
            Me.columnACL_LANG = MyBase.Columns("ACL_LANG")
            Me.columnINTERTN_NOTIZ = MyBase.Columns("INTERTN_NOTIZ")
            Me.columnDATUM_1_BEARBEITUNG = MyBase.Columns("DATUM_1_BEARBEITUNG")
            Me.columnDATUM_1_KONTAKT = MyBase.Columns("DATUM_1_KONTAKT")
            Me.columnDATUM_1_BESICHTIGUNG = MyBase.Columns("DATUM_1_BESICHTIGUNG")
            Me.columnAUFTRAGSORT = MyBase.Columns("AUFTRAGSORT")
            Me.columnID_MASCHINENBUCH = MyBase.Columns("ID_MASCHINENBUCH")
            Me.columnMASCHINENBUCHNUMMER = MyBase.Columns("MASCHINENBUCHNUMMER")
            Me.columnMASCHINENBUCHNAME = MyBase.Columns("MASCHINENBUCHNAME")
            Me.columnKOORDINATE_Y = MyBase.Columns("KOORDINATE_Y")
            Me.columnKOORDINATE_X = MyBase.Columns("KOORDINATE_X")
            Me.columnLATITUDE = MyBase.Columns("LATITUDE")
            Me.columnLONGITUDE = MyBase.Columns("LONGITUDE")
            Me.columnT_NA_KURZ = MyBase.Columns("T_NA_KURZ")
            Me.columnT_NA_LANG = MyBase.Columns("T_NA_LANG")
            Me.columnT_KALAMITAET_KURZ = MyBase.Columns("T_KALAMITAET_KURZ")
            Me.columnT_KALAMITAET_LANG = MyBase.Columns("T_KALAMITAET_LANG")
            Me.columnWO_KURZ = MyBase.Columns("WO_KURZ")
            Me.columnWO_LANG = MyBase.Columns("WO_LANG")
            Me.columnT_GEMARKUNG_GEMARKUNG = MyBase.Columns("T_GEMARKUNG_GEMARKUNG")
            Me.columnT_RELTABLE1_KURZ = MyBase.Columns("T_RELTABLE1_KURZ")
            Me.columnT_RELTABLE1_LANG = MyBase.Columns("T_RELTABLE1_LANG")
            Me.columnT_RELTABLE2_KURZ = MyBase.Columns("T_RELTABLE2_KURZ")
            Me.columnT_RELTABLE2_LANG = MyBase.Columns("T_RELTABLE2_LANG")
            Me.columnT_RELTABLE3_KURZ = MyBase.Columns("T_RELTABLE3_KURZ")
            Me.columnT_RELTABLE3_LANG = MyBase.Columns("T_RELTABLE3_LANG")
            Me.columnT_RELTABLE4_KURZ = MyBase.Columns("T_RELTABLE4_KURZ")
            Me.columnT_RELTABLE4_LANG = MyBase.Columns("T_RELTABLE4_LANG")
            Me.columnT_RELTABLE5_KURZ = MyBase.Columns("T_RELTABLE5_KURZ")
            Me.columnT_RELTABLE5_LANG = MyBase.Columns("T_RELTABLE5_LANG")
            Me.columnFREIDATUM1 = MyBase.Columns("FREIDATUM1")
            Me.columnFREIDATUM2 = MyBase.Columns("FREIDATUM2")
            Me.columnFREIDATUM3 = MyBase.Columns("FREIDATUM3")
            Me.columnFREIDATUM4 = MyBase.Columns("FREIDATUM4")
            Me.columnFREIDATUM5 = MyBase.Columns("FREIDATUM5")
            Me.columnFREITEXT1 = MyBase.Columns("FREITEXT1")
            Me.columnFREITEXT2 = MyBase.Columns("FREITEXT2")
            Me.columnFREITEXT3 = MyBase.Columns("FREITEXT3")
            Me.columnFREITEXT4 = MyBase.Columns("FREITEXT4")
            Me.columnFREITEXT5 = MyBase.Columns("FREITEXT5")
            Me.columnFREINUM1 = MyBase.Columns("FREINUM1")
            Me.columnFREINUM2 = MyBase.Columns("FREINUM2")
            Me.columnFREINUM3 = MyBase.Columns("FREINUM3")
            Me.columnFREINUM4 = MyBase.Columns("FREINUM4")
            Me.columnFREINUM5 = MyBase.Columns("FREINUM5")
            Me.columnT_AUFTRAG_PRIORITAT_NUMMER = MyBase.Columns("T_AUFTRAG_PRIORITAT_NUMMER")
            Me.columnT_AUFTRAG_PRIORITAT_LANG = MyBase.Columns("T_AUFTRAG_PRIORITAT_LANG")
            Me.columnT_AUFTRAG_STATUS_NUMMER = MyBase.Columns("T_AUFTRAG_STATUS_NUMMER")
            Me.columnT_AUFTRAG_STATUS_LANG = MyBase.Columns("T_AUFTRAG_STATUS_LANG")
            Me.columnERLEDIGUNG_PROZENT = MyBase.Columns("ERLEDIGUNG_PROZENT")
            Me.columnZUSTEXT1 = MyBase.Columns("ZUSTEXT1")
            Me.columnZUSTEXT2 = MyBase.Columns("ZUSTEXT2")
            Me.columnADR_AUFTRAGGEBER_NUMMER = MyBase.Columns("ADR_AUFTRAGGEBER_NUMMER")
            Me.columnADR_AUFTRAGGEBER_FIRMA = MyBase.Columns("ADR_AUFTRAGGEBER_FIRMA")
            Me.columnADR_AUFTRAGGEBER_NAME = MyBase.Columns("ADR_AUFTRAGGEBER_NAME")
            Me.columnADR_AUFTRAGGEBER_STRASSE = MyBase.Columns("ADR_AUFTRAGGEBER_STRASSE")
            Me.columnADR_AUFTRAGGEBER_ORT = MyBase.Columns("ADR_AUFTRAGGEBER_ORT")
            Me.columnADR_AUFTRAGGEBER_FREINUM1 = MyBase.Columns("ADR_AUFTRAGGEBER_FREINUM1")
            Me.columnADR_ANSPRECH_NUMMER = MyBase.Columns("ADR_ANSPRECH_NUMMER")
            Me.columnADR_ANSPRECH_FIRMA = MyBase.Columns("ADR_ANSPRECH_FIRMA")
            Me.columnADR_ANSPRECH_NAME = MyBase.Columns("ADR_ANSPRECH_NAME")
            Me.columnADR_ANSPRECH_STRASSE = MyBase.Columns("ADR_ANSPRECH_STRASSE")
            Me.columnADR_ANSPRECH_ORT = MyBase.Columns("ADR_ANSPRECH_ORT")
            Me.columnADR_ANSPRECH_FREINUM1 = MyBase.Columns("ADR_ANSPRECH_FREINUM1")
            Me.columnADR_RECHNUNG_NUMMER = MyBase.Columns("ADR_RECHNUNG_NUMMER")
            Me.columnADR_RECHNUNG_FIRMA = MyBase.Columns("ADR_RECHNUNG_FIRMA")
            Me.columnADR_RECHNUNG_NAME = MyBase.Columns("ADR_RECHNUNG_NAME")
            Me.columnADR_RECHNUNG_STRASSE = MyBase.Columns("ADR_RECHNUNG_STRASSE")
            Me.columnADR_RECHNUNG_ORT = MyBase.Columns("ADR_RECHNUNG_ORT")
            Me.columnADR_RECHNUNG_FREINUM1 = MyBase.Columns("ADR_RECHNUNG_FREINUM1")
            Me.columnADR_INTER_ZUSTAND_NUMMER = MyBase.Columns("ADR_INTER_ZUSTAND_NUMMER")
            Me.columnADR_INTER_ZUSTAND_FIRMA = MyBase.Columns("ADR_INTER_ZUSTAND_FIRMA")
            Me.columnADR_INTER_ZUSTAND_NAME = MyBase.Columns("ADR_INTER_ZUSTAND_NAME")
            Me.columnADR_INTER_ZUSTAND_STRASSE = MyBase.Columns("ADR_INTER_ZUSTAND_STRASSE")
            Me.columnADR_INTER_ZUSTAND_ORT = MyBase.Columns("ADR_INTER_ZUSTAND_ORT")
            Me.columnADR_INTER_ZUSTAND_FREINUM1 = MyBase.Columns("ADR_INTER_ZUSTAND_FREINUM1")
            Me.columnRECH_SEND_ANSPP_TEXT = MyBase.Columns("RECH_SEND_ANSPP_TEXT")
            Me.columnADR_INTER_ZUSTAND_NACHNAME = MyBase.Columns("ADR_INTER_ZUSTAND_NACHNAME")
            Me.columnADR_INTER_ZUSTAND_VORNAME = MyBase.Columns("ADR_INTER_ZUSTAND_VORNAME")
            Me.columnDATUM = MyBase.Columns("DATUM")
        End Sub
        
    End Class
    
End Class
