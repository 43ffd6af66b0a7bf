' Builds the SQL that lists selectable additional texts for a document, loads stored RTF into a
' rich edit control and fills its text-block keywords, returns the input fields offered for a
' document type, picks a SEPA schema file mask and looks up a currency rate. The text query is
' built in layers: the table-name overload turns a document table into a flag column name, and
' both short overloads pass that column to the four-argument overload, which composes the
' statement. FillZustexfRTF works on its own and reads the text-block table directly. All members
' are shared and take everything they need as parameters.
Imports System.Text.RegularExpressions
Imports DevExpress.XtraRichEdit
Imports DorlaVex.C_Data
Imports CalbeTra
Imports WfpLocCore
Imports WfpNGgen

Public Class c_verm
    ''' <summary>
    ''' The private constructor keeps the class from being instantiated, so its members are reached
    ''' only through the class name.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Passes 0 as the address category, so the category clause matches only texts with no category
    ''' link or a link to category 0.
    ''' </summary>
    Public Shared Function SQL_ZustexfRTF(ByVal zustextIndex As Integer, ByVal StandardOnly As Boolean, ByVal strIstWhere As String) As String
        Return SQL_ZustexfRTF(zustextIndex, StandardOnly, 0, strIstWhere)
    End Function
    Public Shared Function SQL_ZustexfRTF(ByVal zustextIndex As Integer, ByVal StandardOnly As Boolean, ByVal strTable As String, ByVal strTableID As Integer, ByVal Id_T_KatAdr As Integer) As String
        ' "NULL" is the fallback column: for an unmapped table the filter becomes ISNULL(NULL,0) =
        ' 1, which is false, so the query returns no rows.
        Dim IstSpalteWhere As String = "NULL"
        '23.05.2019
        Select Case strTable

            Case "VERTRAG_KOPF"
                IstSpalteWhere = "IST_VERTRAG"
            Case "ANGEBOT_KOPF"
                IstSpalteWhere = "IST_ANGEBOT"
            Case "RECH_KOPF"
                IstSpalteWhere = "IST_RECHNUNG"
            Case "BM_KOPF"
                IstSpalteWhere = "IST_BM"
            Case "AUFTRAG_KOPF_WAREN"
                Dim auftragTyp As String = ""
                ' The goods-order table uses one flag column per order type, so the TYP of the
                ' given row is read first; unless exactly one row comes back, auftragTyp stays
                ' empty.
                Dim DT As DataTable = Table("Select TYP FROM AUFTRAG_KOPF_WAREN WHERE ID = " & strTableID)
                If DT.Rows.Count = 1 Then
                    auftragTyp = DT.Rows(0).Item(0).ToString()
                End If
                DT = Nothing
                ' Any type outside these four, including the empty one, leaves the column as
                ' "NULL" and the query returns nothing.
                Select Case auftragTyp
                    Case "KALKUL"
                        IstSpalteWhere = "IST_AUFTRAG_KALKUL"
                    Case "ANGEBOT"
                        IstSpalteWhere = "IST_AUFTRAG_ANGEBOT"
                    Case "BESTAT"
                        IstSpalteWhere = "IST_AUFTRAG_BESTAT"
                    Case "ABNAHME"
                        IstSpalteWhere = "IST_AUFTRAG_ABNAHME"
                End Select
            Case Else

        End Select

        ' The category id is passed on unchanged, and only the flag column depends on the table.
        Return SQL_ZustexfRTF(zustextIndex, StandardOnly, Id_T_KatAdr, IstSpalteWhere)

    End Function


    ''' <summary>
    ''' Returns texts that are not flagged UNZULASSIG and whose sqlIstColumn is 1, optionally only
    ''' standard ones. zustextIndex 1 filters on FUR_ZUSTEXT_1 and any other value, such as 2 or 0,
    ''' filters on FUR_ZUSTEXT_2. A text qualifies when it has no category link or is linked to
    ''' Id_T_KatAdr. It must also either have no ACL and be global or owned by the current user, or
    ''' pass the ACL condition, whose first five characters are cut off by Mid. Sorting puts
    ''' standard texts first and then ranks by the first matching case: category link 4, global 3,
    ''' ACL 2, else 1. A global text with a category link therefore ranks 4.
    ''' </summary>
    Public Shared Function SQL_ZustexfRTF(ByVal zustextIndex As Integer, ByVal StandardOnly As Boolean, ByVal Id_T_KatAdr As Integer, ByVal sqlIstColumn As String) As String

        Return " Select T_ZUSTEXTE.ID  " & _
                    ",T_ZUSTEXTE.KURZ , T_ZUSTEXTE.ZUSTEXT_RICH , T_ZUSTEXTE.STANDART  " & _
               "FROM T_ZUSTEXTE " & _
               " LEFT JOIN TSP_ZUSTEXTE_KAT_ADR ON TSP_ZUSTEXTE_KAT_ADR.ID_T_ZUSTEXTE = T_ZUSTEXTE.ID" & _
               " LEFT JOIN ACL On ACL.ID = T_ZUSTEXTE.ID_ACL " & _
               " WHERE ISNULL(T_ZUSTEXTE.UNZULASSIG,0) = 0 And ISNULL(" & sqlIstColumn & ",0) =1 " _
               & If(StandardOnly, " AND T_ZUSTEXTE.STANDART =1 ", "") _
               & " And " & _
               If(zustextIndex = 1, " ISNULL(T_ZUSTEXTE.FUR_ZUSTEXT_1,0) = 1 ", " ISNULL(T_ZUSTEXTE.FUR_ZUSTEXT_2,0) = 1 ") & _
           " And (TSP_ZUSTEXTE_KAT_ADR.ID IS NULL OR TSP_ZUSTEXTE_KAT_ADR.ID_T_KAT_ADRESS = " & Id_T_KatAdr & ") " &
           " AND ((T_ZUSTEXTE.ID_ACL IS NULL AND (T_ZUSTEXTE.GLOBAL_MODEL = 1 OR T_ZUSTEXTE.ID_USERS = " & LanviVo.C_SharedData.ID_User & ")) OR ( " & Mid(C_Selection.ACL("T_ZUSTEXTE", LanviVo.C_SharedData.ID_ACL), 6) & ")) " & _
           " ORDER BY T_ZUSTEXTE.STANDART desc , " & _
           " (Case When TSP_ZUSTEXTE_KAT_ADR.ID Is Not NULL Then 4 When T_ZUSTEXTE.GLOBAL_MODEL = 1 THEN 3 When T_ZUSTEXTE.ID_ACL Is Not NULL Then 2 Else 1 End) DESC, T_ZUSTEXTE.LDNR, T_ZUSTEXTE.KURZ"

    End Function
    '20210413
    Public Shared Sub FillZustexfRTF(ByVal pId As Integer, ByVal pTable As String, ByRef pREC As DevExpress.XtraRichEdit.RichEditControl, ByVal pObj As Object, ByVal pView As Boolean)
        ' Shows the RTF bytes in pObj in pREC. When pView is set, it replaces every keyword from
        ' T_TEXTBAUSTEIN found in the text with either its fixed text or the result of a SQL
        ' function.
        Dim sql As String = ""
        Dim RTF_Table As String = ""
        RTF_Table = pTable
        ' For DBNull, ToString gives an empty string, so the control is cleared and the keyword
        ' step below is skipped.
        pREC.Text = pObj.ToString()
        If Not IsDBNull(pObj) Then
            ' pObj must be a Byte array holding RTF. If loading fails, a message is shown and the
            ' control keeps the text set just above.
            Dim stream As New System.IO.MemoryStream(DirectCast(pObj, Byte()))
            Try
                pREC.Document.LoadDocument(stream, DevExpress.XtraRichEdit.DocumentFormat.Rtf)
            Catch ex As Exception
                LanviVo.C_MssgBox.ucMssgBox("Fehler Zustexte" & ex.Message, LanviVo.ucMssgBoxTyp.Critical, "", "")
            End Try
        End If
        If pREC.Text <> "" And pView Then


            ' Only these four tables select a set of text blocks, each through its own flag
            ' column.
            Select Case RTF_Table
                Case "ANGEBOT_KOPF"
                    sql = "Select KURZ, LANG, PACKAGE_AUFRUF FROM T_TEXTBAUSTEIN WHERE ISNULL(IST_ANGEBOT,0)=1"
                Case "RECH_KOPF"
                    sql = "Select KURZ, LANG, PACKAGE_AUFRUF FROM T_TEXTBAUSTEIN WHERE ISNULL(IST_RECHNUNG,0)=1"
                Case "BM_KOPF"
                    sql = "Select KURZ, LANG, PACKAGE_AUFRUF FROM T_TEXTBAUSTEIN WHERE ISNULL(IST_BM,0)=1"
                Case "AUFTRAG_KOPF_WAREN"
                    sql = "Select KURZ, LANG, PACKAGE_AUFRUF FROM T_TEXTBAUSTEIN WHERE IST_AUFTRAG_WAREN=1"
            End Select
            Dim DT As DataTable = Table(sql)
            Dim objBookMarks() As DevExpress.XtraRichEdit.API.Native.DocumentRange
            ' Each block's KURZ is searched as plain text, and a replacement is worked out only
            ' when it occurs at least once.
            For i As Integer = 0 To DT.Rows.Count - 1
                objBookMarks = pREC.Document.FindAll(DT.Rows(i)("KURZ").ToString(), DevExpress.XtraRichEdit.API.Native.SearchOptions.None)
                If objBookMarks.Length > 0 Then
                    Dim paket As String = DT.Rows(i)("PACKAGE_AUFRUF").ToString().Trim
                    If paket <> "" Then
                        Dim fName As String = ""
                        ' Splits a call such as "dbo.F(ID,'A')" into fName "dbo.F" and argument
                        ' text "ID,'A'". Without a "(" or a closing ")", fName stays empty, so the
                        ' check below finds no object.
                        If InStr(paket, "(") <> 0 And Right(paket, 1) = ")" Then
                            fName = Mid(paket, 1, InStr(paket, "(") - 1)
                            paket = Mid(paket, InStr(paket, "(") + 1)
                            paket = Mid(paket, 1, paket.Length - 1)
                        End If
                        ' The function is called only if an object with that name exists and is
                        ' not a procedure. Otherwise the keyword is replaced by the fixed "not
                        ' defined" text.
                        If Table(" Select  COUNT(name)  FROM dbo.sysobjects  WHERE   id = OBJECT_ID(N'" & fName.Replace("'", "''") & "')  AND OBJECTPROPERTY(id, N'IsProcedure') = 0 ").Rows(0)(0) > 0 Then
                            Dim PakArr() As String = paket.Split(",")
                            Dim strPar As String = ""
                            ' A quoted argument is passed on as an escaped string literal, and any
                            ' unquoted argument is replaced by pId, whatever it says. With pId 42,
                            ' "ID,'A'" becomes "42,'A'".
                            For a As Integer = 0 To UBound(PakArr)
                                paket = PakArr(a).ToString.Trim()
                                If Left(paket, 1) = "'" And Right(paket, 1) = "'" Then
                                    paket = Mid(paket, 2, paket.Length - 2)
                                    strPar = strPar & IIf(strPar = "", "", ",") & "'" & paket.Replace("'", "''") & "'"
                                Else
                                    strPar = strPar & IIf(strPar = "", "", ",") & pId
                                End If

                            Next
                            Try
                                ' Evaluates the function as a scalar SELECT and takes the first
                                ' cell as text. On any error the keyword is replaced by
                                ' "Fehler!!!" after the message.
                                paket = Table(" SELECT " & fName & "(" & strPar & ")").Rows(0)(0).ToString()
                            Catch ex As Exception
                                LanviVo.C_MssgBox.ucMssgBox("Fehler - Textbausteine" & vbNewLine & "Funktionname: [" & fName & "]" & vbNewLine & "Parameter: [" & strPar & "]" & vbNewLine & vbNewLine & ex.Message, LanviVo.ucMssgBoxTyp.Critical, "", "")
                                paket = "Fehler!!!"
                            End Try
                        Else
                            paket = "[Ergebnis ist nicht definiert$]"
                        End If
                    Else
                        ' Without a call definition, the keyword gets the block's fixed LANG text.
                        paket = DT.Rows(i)("LANG").ToString()
                    End If
                    ' Replaces every occurrence of the keyword, not just the first.
                    pREC.Document.ReplaceAll(DT.Rows(i)("KURZ").ToString(), paket, DevExpress.XtraRichEdit.API.Native.SearchOptions.None)
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Returns a file mask: true selects the ISO 20022 direct-debit schemas (pain.008), false the
    ''' credit-transfer schemas (pain.001).
    ''' </summary>
    Public Shared Function SepaXSD_FilterPatern(ByVal ist_Ausgangrechnung As Boolean) As String
        If ist_Ausgangrechnung Then
            Return "*pain.008.*.xsd"
        Else
            Return "*pain.001.*.xsd"
        End If
    End Function


    ''' <summary>
    ''' Returns an ArrayList of two-element arrays {localized caption, control name}, in the order
    ''' they are added. Every caption key used below must appear in the id list loaded here, since
    ''' the Collection is read by key.
    ''' </summary>
    Public Shared Function Eingabe_Feld_Waren(ByVal pTypVerm As String) As ArrayList

        Dim ColString As Collection = C_Loc.LoadColString(0, "723,827,575,828,726,680,681,695,682,683,684,328,339,757,758,759,760,825,826,842,1072,1557,1550,1546,2557,686,687,688,689,690,691,692,1530, 1817,1818,1819,1820,2682,2683,2684,1525,1527,1528,3536,4547,4548,4549", "")
        Dim typ As String = ""

        ' The part after the document prefix, such as "KUNDE" from "RECH_KOPF_KUNDE", decides
        ' which party field is left out. Other prefixes leave typ empty, so both party fields are
        ' added.
        If pTypVerm.StartsWith("RECH_KOPF_") Then
            typ = Replace(pTypVerm, "RECH_KOPF_", "")
        ElseIf pTypVerm.StartsWith("ANGEBOT_KOPF_") Then
            typ = Replace(pTypVerm, "ANGEBOT_KOPF_", "")
        ElseIf pTypVerm.StartsWith("VERTRAG_KOPF_") Then
            typ = Replace(pTypVerm, "VERTRAG_KOPF_", "")
        End If

        Dim FelderArray As New ArrayList
        FelderArray.Add(New Object() {ColString("726"), "uchMwst"})                                 '000726  	MwSt
        FelderArray.Add(New Object() {ColString("682"), "uctLang"})                                ' "AdressName"  682  	Kunde
        FelderArray.Add(New Object() {ColString("683"), "uctBezeichnung"})                          ' "Bezeichnung", 683  	Bezeichnung
        FelderArray.Add(New Object() {ColString("684"), "ucrBemerkung"})                            ' "Bemerkung", 684  	Bemerkung
        FelderArray.Add(New Object() {ColString("328"), "uchGemarkung"})                            ' "Gemarkung",  000328  	Gemarkung
        FelderArray.Add(New Object() {ColString("339"), "uchQuasator"})                              ' "Quasator", 000339  	Quasator
        FelderArray.Add(New Object() {ColString("757"), "ucnRabatt"})                               ' "Rabatt"
        FelderArray.Add(New Object() {ColString("758"), "ucdLeistBring"})                           ' "Leist.Bring",  000758  	Leist.Bring
        FelderArray.Add(New Object() {ColString("759"), "ucdFreiDatum1"})                           ' "FreiDatum1", 000759  	Frei Datum 1
        FelderArray.Add(New Object() {ColString("760"), "ucdFreiDatum2"})                           ' "FreiDatum2" , 000760  	Frei Datum 2
        FelderArray.Add(New Object() {ColString("842"), "uchKatPreise"})                            '  "KatPreise", 000842  	Kat Preis Zone  
        ' Every type except the goods order itself gets the order field.
        If pTypVerm <> "AUFTRAG_KOPF_WAREN" Then FelderArray.Add(New Object() {ColString("1557"), "uchAuftrag_Kopf"})      '  "Auftrag_Kopf", 001557  	Auftrag 

        If typ <> "KUNDE" Then FelderArray.Add(New Object() {ColString("3536"), "uchKunde"})                        ' "Kunde", 003536  	Kunde
        If typ <> "LIEFR" Then FelderArray.Add(New Object() {ColString("1072"), "uchLieferant"})                    '  "Lieferant", 001072  	Lieferant
        FelderArray.Add(New Object() {ColString("1550"), "uchProjekt"})                             ' "Projekt",  001550  	Projekt
        FelderArray.Add(New Object() {ColString("1546"), "uchBetriebsNr"})                          '  "BetriebsNr", 001546  	Betriebs Nr 
        ' The account field is offered only for invoice types.
        If pTypVerm.StartsWith("RECH_KOPF") Then
            FelderArray.Add(New Object() {ColString("2557"), "uchKonto"})                               ' "Konto"   , 002557  	Konto
        End If
        ' The three related-table fields are added only for invoices and goods orders.
        If pTypVerm.StartsWith("RECH_KOPF") Or pTypVerm = "AUFTRAG_KOPF_WAREN" Then
            FelderArray.Add(New Object() {ColString("4547"), "uchRelTable1"})                            ' "RelTable1"   , 004547 	Tabelle 1
            FelderArray.Add(New Object() {ColString("4548"), "uchRelTable2"})                            ' "RelTable2"   , 004548  	Tabelle 2
            FelderArray.Add(New Object() {ColString("4549"), "uchRelTable3"})                            ' "RelTable3"   , 004549 	Tabelle 3
        End If
        FelderArray.Add(New Object() {ColString("686"), "uctFreitext1"})                            '  "Freitext1", 000686  	Freitext 1
        FelderArray.Add(New Object() {ColString("687"), "uctFreitext2"})                            '  "Freitext2",  000687  	Freitext 2
        FelderArray.Add(New Object() {ColString("688"), "uctFreitext3"})                            ' "Freitext3", 000688  	Freitext 3 
        FelderArray.Add(New Object() {ColString("689"), "uctFreitext4"})                            ' "Freitext4", 000689  	Freitext 4
        FelderArray.Add(New Object() {ColString("690"), "uctFreitext5"})                            ' "Freitext5" , 000690  	Freitext 5
        FelderArray.Add(New Object() {ColString("691"), "ucnFreinummer1"})                          ' "Freinummer1", 000691  	Frei Nummer 1
        FelderArray.Add(New Object() {ColString("692"), "ucnFreinummer2"})                          ' "Freinummer2", 000692  	Frei Nummer 2
        FelderArray.Add(New Object() {ColString("1817"), "uccFreiBit1"})                            ' "FreiBit1" , 001817  	Frei Bit 1
        FelderArray.Add(New Object() {ColString("1818"), "uccFreiBit2"})                            ' "FreiBit2" , 001818  	Frei Bit 2
        FelderArray.Add(New Object() {ColString("1819"), "uccFreiBit3"})                            ' "FreiBit3" , 001819  	Frei Bit 3
        FelderArray.Add(New Object() {ColString("1820"), "uccFreiBit4"})                            ' "FreiBit4" , 001820  	Frei Bit 4
        FelderArray.Add(New Object() {ColString("2682"), "ucGewicht_Brutto"})       '2682	Gewicht (Brutto) 
        FelderArray.Add(New Object() {ColString("2683"), "ucGewicht_Tara"})         '2683	Gewicht (Tara) 
        FelderArray.Add(New Object() {ColString("2684"), "ucGewicht_Netto"})        '2684	Gewicht (Netto) 
        FelderArray.Add(New Object() {ColString("1525"), "uchErlosArt"})                            ' Verwaltung uchErlosArt'
        FelderArray.Add(New Object() {ColString("1527"), "uchKostenArt"})                           'Verwaltung uchKostenArt'
        FelderArray.Add(New Object() {ColString("1528"), "uchKostenTraeger"})                       'Verwaltung uchKostenTraeger'
        FelderArray.Add(New Object() {ColString("1530"), "uchTaetigKeit"})                          'Verwaltung uchTaetigKeit'

        Return FelderArray

    End Function



    ''' <summary>
    ''' Returns 1 unless all inputs are set, the address categories are a comma-separated list of
    ''' integers such as "3, 7", and the currency is a single integer. It also returns 1 when no
    ''' rate covers the date.
    ''' </summary>
    Public Shared Function Kurs(ByVal ID_T_KAT_ADRESS As String, ByVal ID_T_WAEHRUNG As String, ByVal Datum As String) As Decimal
        Dim KursWert As Decimal = 1

        If ID_T_KAT_ADRESS <> "" AndAlso ID_T_WAEHRUNG <> "" AndAlso Datum <> "" _
            AndAlso Regex.IsMatch(ID_T_KAT_ADRESS, "^\s*\d+(\s*,\s*\d+)*\s*$") AndAlso Regex.IsMatch(ID_T_WAEHRUNG, "^\s*\d+\s*$") Then

            ' Takes the selling rate for categories flagged as outgoing invoices and the buying
            ' rate otherwise. The date must fall within DATUM_VON..DATUM_BIS inclusive, compared
            ' without time, and the highest rate ID comes first.
            Dim KursDT As DataTable = Table("SELECT CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG =  1 THEN TSP_KURS_WAEHRUNG.KURS_VK ELSE TSP_KURS_WAEHRUNG.KURS_EK  END KURS " _
                                          & "FROM TSP_KURS_WAEHRUNG INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID IN (" & ID_T_KAT_ADRESS & ") " _
                                          & "WHERE TSP_KURS_WAEHRUNG.ID_T_WAEHRUNG  = " & ID_T_WAEHRUNG _
                                           & " AND " & c_format.TransDate_toSQL(Datum) & " BETWEEN CAST(TSP_KURS_WAEHRUNG.DATUM_VON as date) AND CAST(TSP_KURS_WAEHRUNG.DATUM_BIS as date) ORDER BY TSP_KURS_WAEHRUNG.ID DESC")
            If KursDT.Rows.Count <> 0 Then
                KursWert = KursDT.Rows(0).Item("KURS")
            End If
            KursDT = Nothing
        End If

        Return KursWert
    End Function


End Class
