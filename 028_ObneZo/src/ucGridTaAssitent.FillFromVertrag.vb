' Turns one contract quantity line into transport-order rows in dtTA and provides helpers for
' supplier lookup, delivery-date defaults, contract IDs, remaining quantities and unique order
' numbers. FillFromVertrag reads one joined row for the line, resolves certificates and
' quick-filter IDs, preloads delivery data once through a shared row factory, then adds one row
' per load until the planned quantity is used up. GetActualRestMenge prefers the cached
' lActualData entry and only queries the database when none exists. Several members branch on the
' shared TypSource value, so one code path serves customer, forest-owner and readiness-report
' sources.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports LanviVo.C_SharedData
Imports LanviVo.C_Layout
Imports DorlaVex
Imports DorlaVex.C_Data
Imports ValvaLia

Partial Public Class ucGridTaAssitent
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Variablen "




#End Region


#Region " Funktionen "

    ''' <summary>
    ''' Returns the ADR.ID whose NUMMER equals the NUMMER of the given T_HOLZSORTE row, or 0 when
    ''' nothing matches; the "0" prefix keeps the SQL literal valid, e.g. 15 is sent as 015.
    ''' </summary>
    Public Shared Function GetLiefAdr(ByVal pIdWerkHs As Integer) As Integer
      Dim dt As DataTable = C_Data.Table("SELECT ADR.ID FROM T_HOLZSORTE INNER JOIN ADR ON ADR.NUMMER = T_HOLZSORTE.NUMMER WHERE T_HOLZSORTE.ID = 0" & pIdWerkHs & " ")
      If dt.Rows.Count > 0 Then
        GetLiefAdr = dt.Rows(0)("ID")
      Else
        GetLiefAdr = 0
      End If

    End Function

    ''' <summary>
    ''' toData supplies the quantity line ID (ID_Kopf), the remaining, calculated and per-load
    ''' quantities; ID_VertragKopf selects the contract head for certificates and linked addresses,
    ''' and ID_Transportmittel is only echoed back as a literal column of the result row.
    ''' </summary>
    Private Sub FillFromVertrag(ByVal ID_Transportmittel As String, ByVal ID_VertragKopf As Integer, ByVal toData As BririvoAssistentData)

      Dim drV As DataRow


      Dim _ID_Vertrag As Integer

      Dim _Menge As Decimal
      Dim _TranspMenge As Decimal

      _ID_Vertrag = ID_VertragKopf

      Dim ID_Vertrag_Mengen As Integer = toData.ID_Kopf

      ' The quantity to plan is the smaller of RestMenge and CalcMenge, e.g. RestMenge 80 and
      ' CalcMenge 50 give 50.
      _Menge = toData.RestMenge
      _TranspMenge = toData.TranspMenge

      If toData.CalcMenge < toData.RestMenge Then
        _Menge = toData.CalcMenge
      End If

      ' The wait form opened here must be closed on both exits, the early return when the line is
      ' not found and the end of the method.
      WaitFormDialog.ShowForm(Me.ParentForm, ColString("311"), ColString("205"))


      Dim dtVerMengen As DataTable

      ' Returns at most one row per quantity line; the ON 1=1 joins attach single-row TOP 1
      ' subqueries as extra columns. With TypSource "IST_KUNDE" the supplier is the forest-owner
      ' address of a linked contract and the delivery address is the contract customer; otherwise
      ' the contract customer becomes the supplier and the delivery address comes from a linked
      ' contract whose category has IST_AUSGANGSRECHNUNG. Coordinates fall back from the contract
      ' geo position to the storage place and then to the ES address.
      dtVerMengen = C_Data.Table(" SELECT " & CInt("0" & ID_Transportmittel) &
                                 " ID_T_TRANSPORTMITTEL, " &
                                 " VERTRAG_KOPF.DATUM_LIEFER_VON ," &
                                 " VERTRAG_KOPF.DATUM_LIEFER_BIS, " &
                                 " VERTRAG_KOPF.NUMMER , " &
                                 " VERTRAG_MENGEN.SELEKTION_NG, " &
                                 " VERTRAG_MENGEN.ID_T_ME, " &
                                 " ZERT.ID_T_ZERT_ART,  " &
                                 " ADR_EINKAUFER.ID AS ID_ADR_EINKAUFER , " & If(TypSource = "IST_KUNDE", " ADR_LIEFERANT.ADR_ID", "VERTRAG_KOPF.ID_ADR_KU") & " ID_ADR_LIEFERANT ,  " &
                                 " " & If(TypSource = "IST_KUNDE", "VERTRAG_KOPF.ID_ADR_KU", "ADR_LIEFERADRESSE.ADR_ID") & " " &
                                 " ID_ADR_LIEFERUNG , " &
                                 "ADR_TRANSPORTER.ADR_ID  ID_ADR_TRANSPORTER, " & If(TypSource = "IST_KUNDE", "ADR_LOGISTIKKOORDINATOR.ADR_ID", " CASE WHEN isnull(ADR_VERTRAG.IST_LOGISTIKKOORDINATOR,0) = 1 THEN VERTRAG_KOPF.ID_ADR_KU  ELSE ADR_LOGISTIKKOORDINATOR.ADR_ID END  ") & " ID_ADR_LOGISTIKKOORDINATOR, " &
                                 " ISNULL(GP.GEO.STY,ISNULL(GP_LAGER.GEO.STY,GP_ADR_ES.GEO.STY)) as LATITUDE, ISNULL(GP.GEO.STX,ISNULL(GP_LAGER.GEO.STX,GP_ADR_ES.GEO.STX)) AS LONGITUDE, ISNULL(GP.GEO.STSrid,ISNULL(GP_LAGER.GEO.STSrid,GP_ADR_ES.GEO.STSrid)) as SRID, " &
                                 " VERTRAG_KOPF.ID_ACL_ORG " &
                                 " FROM " &
                                 " VERTRAG_MENGEN " &
                                 " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_MENGEN.ID_VERTRAG " &
                                 " LEFT JOIN ADR ADR_VERTRAG ON ADR_VERTRAG.ID = VERTRAG_KOPF.ID_ADR_KU  " &
                                 " LEFT JOIN GEO_POSITION GP ON GP.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES" &
                                 " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES" &
                                 " LEFT JOIN GEO_POSITION GP_LAGER ON GP_LAGER.ID = ADR_LAGERPLATZ.ID_GEO_POSITION" &
                                 " LEFT JOIN ADR ADR_ES ON ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES " &
                                 " LEFT JOIN GEO_POSITION GP_ADR_ES ON GP_ADR_ES.ID = ADR_ES.ID_GEO_POSITION" &
                                 " LEFT JOIN ( " &
                                 " SELECT TOP 1 T_ZERT_ART.ID ID_T_ZERT_ART, VERTRAG_ZERT.ID_VERTRAG_KOPF  " &
                                 " FROM VERTRAG_ZERT " &
                                 " LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT " &
                                 " LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART " &
                                 " WHERE VERTRAG_ZERT.ID_VERTRAG_KOPF= " & _ID_Vertrag & " " &
                                 " AND ISNULL(ADR_ZERT.UNZULASSIG,0) = 0 AND ISNULL(ADR_ZERT.DAT_BIS,GETDATE()) >= GETDATE()" &
                                 " ) ZERT ON ZERT.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID " &
                                 " LEFT JOIN ( " &
                                 "SELECT TOP 1 ADR.ID  " &
                                 " FROM ADR WHERE ID IN ( " &
                                 " SELECT ADR.ID FROM ADR " &
                                 " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID WHERE TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP =2)  " &
                                 " ORDER BY CASE WHEN ADR.ID_ACL_ORG = " & C_SharedData.ID_ACL & " THEN  1 " &
                                 " WHEN ADR.ID_ACL_ORG  IS NULL THEN  0  " &
                                 " ELSE -1 END DESC   " &
                                 " ) AS ADR_EINKAUFER ON 1=1" &
                                 " LEFT JOIN ( " &
                                 "SELECT TOP 1 ADR.ID ADR_ID  " &
                                 " FROM ADR WHERE ID IN ( " &
                                 " SELECT ADR.ID FROM ADR " &
                                 " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID WHERE TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP =9)" &
                                 " )  ADR_LOGISTIKKOORDINATOR ON 1=1 " &
                                 " LEFT JOIN ( " &
                                 " SELECT TOP 1 ADR.ID As ADR_ID FROM VERTRAG_KOPF LEFT JOIN VERTRAG_KOPF_KV  ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_ZU ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF = VERTRAG_KOPF_ZU.ID " &
                                 " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS " &
                                 " LEFT join  T_KAT_ADRESS on T_KAT_ADRESS.ID =   VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS  " &
                                 " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF_ZU.ID_ADR_KU " &
                                 " WHERE VERTRAG_KOPF_ZU.ID_ADR_KU IS NOT NULL AND  VERTRAG_KOPF.ID =0" & _ID_Vertrag & " AND ISNULL( T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0) =1 " &
                                 " ) ADR_LIEFERADRESSE ON 1=1 " &
                                 " LEFT JOIN ( " &
                                 " SELECT TOP 1 ADR.ID As ADR_ID FROM VERTRAG_KOPF LEFT JOIN VERTRAG_KOPF_KV  ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_ZU ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF = VERTRAG_KOPF_ZU.ID " & " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS " &
                                 " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF_ZU.ID_ADR_KU " &
                                 "WHERE  VERTRAG_KOPF.ID =0" & _ID_Vertrag & "  AND ADR.ID IN ( " &
                                 "SELECT ADR_KAT.ID_ADR   " &
                                 " FROM ADR_KAT " &
                                 " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS " &
                                 "WHERE ISNULL(T_KAT_ADRESS.IST_WALDBESITZER,0) = 1" &
                                 " ) " &
                                 " )  ADR_LIEFERANT ON 1=1 " &
                                 " LEFT JOIN ( " &
                                 " SELECT TOP 1 ADR.ID As ADR_ID FROM VERTRAG_KOPF LEFT JOIN VERTRAG_KOPF_KV  ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_ZU ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF = VERTRAG_KOPF_ZU.ID " &
                                 " LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS ON TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = VERTRAG_KOPF_ZU.ID_T_KAT_ADRESS " &
                                 " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF_ZU.ID_ADR_KU " &
                                 "WHERE VERTRAG_KOPF_ZU.ID_ADR_KU IS NOT NULL AND TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP = 6 AND  VERTRAG_KOPF.ID =0" & _ID_Vertrag & " )  ADR_TRANSPORTER ON 1=1 " &
                                 " WHERE VERTRAG_MENGEN.ID = 0" & ID_Vertrag_Mengen)


      ' No matching quantity line: the wait form is closed and no rows are added.
      If dtVerMengen.Rows.Count = 0 Then
        WaitFormDialog.CloseForm()
        Exit Sub
      End If

      drV = dtVerMengen.Rows(0)

      ' Muss die Adresse besucht werden
      Dim IsBesuchspflichtig_Logistikkoordinateor As Boolean
      ' The "0" prefix turns a NULL address into 0, so the check always gets an integer.
      IsBesuchspflichtig_Logistikkoordinateor = CheckAdr_Logistikkoordinateor(CInt("0" & drV("ID_ADR_LIEFERANT").ToString))

      Dim IsBesuchspflichtig_Anlieferung As Boolean
      IsBesuchspflichtig_Anlieferung = CheckAdr_Anlieferung(CInt("0" & drV("ID_ADR_LIEFERUNG").ToString))

      Dim ID_T_ZERT_A1_Vertrag As String = ""
      Dim ID_T_ZERT_A2_Vertrag As String = ""
      Dim ProzentHolzpreis_Vertrag As Decimal = 0

      Dim dtZA As DataTable

      ' Reads at most two certificates of the contract head in database order, with their price
      ' percentages.
      dtZA = C_Data.Table(" SELECT TOP 2 ADR_ZERT.ID_T_ZERT_ART , VERTRAG_ZERT.PROZENT  " &
                          " FROM VERTRAG_ZERT " &
                          " LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT " &
                          " WHERE VERTRAG_ZERT.ID_VERTRAG_KOPF = 0" & _ID_Vertrag)

      ' Kundenzertifikate in Variable speichern NEU
      Dim i As Integer
      ' The first row fills A1 and the second A2, while the percentage is overwritten by each row
      ' with a value, so a second certificate with PROZENT replaces the first one's.
      For i = 0 To dtZA.Rows.Count - 1
        If i > 1 Then Exit For
        If Not dtZA.Rows(i)("PROZENT").ToString = "" Then
          ProzentHolzpreis_Vertrag = dtZA.Rows(i)("PROZENT")
        End If
        If i = 0 Then
          ID_T_ZERT_A1_Vertrag = dtZA.Rows(i)("ID_T_ZERT_ART").ToString
        ElseIf i = 1 Then
          ID_T_ZERT_A2_Vertrag = dtZA.Rows(i)("ID_T_ZERT_ART").ToString
        End If
      Next

      dtZA = Nothing


      'Quickfilter

      Dim ID_HolzArt As Integer = 0
      Dim ID_GKL As Integer = 0
      Dim ID_HolzSorte As Integer = 0

      Dim Selection() As String
      ' SELEKTION_NG is split on semicolons and handed to c_vertrag.IsQuickSelection together with
      ' the strings that the following lookups read.
      Selection = Split(drV("SELEKTION_NG"), ";")
      Dim HolzArt As String = ""
      Dim GKL As String = ""
      Dim Holzsorte As String = ""
      Dim Holzlaenge As String = ""
      Dim Mindeststaerke As String = ""
      Dim Festmeter As String = ""
      Dim Buchungstext As String = ""
      Dim BereitsMeldungFaktur As String = ""
      Dim BestandMast As String = ""
      Dim iciId_GMEIND As String = ""


      c_vertrag.IsQuickSelection(Selection, HolzArt, Holzsorte, GKL, Holzlaenge, Mindeststaerke, Festmeter, Buchungstext, BereitsMeldungFaktur, BestandMast, iciId_GMEIND)

      Dim dtHolzart As DataTable
      ' A code is resolved to an ID by KURZ only when it is a single value; a comma-separated list
      ' or an unknown code leaves the ID at 0. Single quotes are doubled before being put in the
      ' SQL.
      If Not HolzArt = "" AndAlso InStr(HolzArt, ",") = 0 Then
        dtHolzart = C_Data.Table("SELECT ID FROM T_HOLZART WHERE KURZ = '" & Replace(HolzArt, "'", "''") & "' ")
        If dtHolzart.Rows.Count > 0 Then
          ID_HolzArt = dtHolzart.Rows(0)(0)
        End If
        dtHolzart = Nothing
      End If

      Dim dtHolzSorte As DataTable
      If Not Holzsorte = "" AndAlso InStr(Holzsorte, ",") = 0 Then
        dtHolzSorte = C_Data.Table("SELECT ID FROM T_HOLZSORTE WHERE KURZ = '" & Replace(Holzsorte, "'", "''") & "' ")
        If dtHolzSorte.Rows.Count > 0 Then
          ID_HolzSorte = dtHolzSorte.Rows(0)(0)
        End If
        dtHolzSorte = Nothing
      End If

      Dim dtGkl As DataTable
      If Not GKL = "" AndAlso InStr(GKL, ",") = 0 Then
        dtGkl = C_Data.Table("SELECT ID FROM T_GKL WHERE KURZ = '" & Replace(GKL, "'", "''") & "' ")
        If dtGkl.Rows.Count > 0 Then
          ID_GKL = dtGkl.Rows(0)(0)
        End If
        dtGkl = Nothing
      End If

      ' Filled once from the preload below and read by every later row, since the factory lambda
      ' holds this same list.
      Dim lAnliefer As New List(Of Integer)

      ' VB lambdas capture the variables themselves, not their values, so each call sees the
      ' current _Menge and the current contents of lAnliefer.
      Dim NewAnlieferungRow = Function() CreateAnlieferungRow(_ID_Vertrag, toData, ID_Vertrag_Mengen, _Menge, _TranspMenge, drV, IsBesuchspflichtig_Logistikkoordinateor, IsBesuchspflichtig_Anlieferung, ID_T_ZERT_A1_Vertrag, ID_T_ZERT_A2_Vertrag, ProzentHolzpreis_Vertrag, ID_HolzArt, ID_GKL, ID_HolzSorte, lAnliefer)

      ' The first row is created only to drive the PRELOAD call with ID -1; the first column of
      ' each returned row is collected into lAnliefer for the rows built later.
      Dim dtAnliefer As DataTable = ValueDataTable_Anlieferung(-1, "PRELOAD", NewAnlieferungRow())
      For iAnl As Integer = 0 To dtAnliefer.Rows.Count - 1
        lAnliefer.Add(dtAnliefer.Rows(iAnl)(0))
      Next
      dtAnliefer = Nothing

      Dim cou As Integer = 1

      ' Splits the quantity into loads of TranspMenge, e.g. 50 with TranspMenge 20 gives rows
      ' while 50, 30 and 10 remain, three rows in all; a quantity of 0 or less adds none.
      Do While _Menge > 0

        Dim LastTaMenge As Decimal = 0

        If _Menge > _TranspMenge Then
          LastTaMenge = _TranspMenge
        Else
          LastTaMenge = _Menge
        End If

        ' Struktur laden
        Dim drStruct As DataRow = NewAnlieferungRow()

        ' Rows go straight into the grid's shared dtTA table, after any rows already in it.
        dtTA.Rows.Add(drStruct)

        _Menge = _Menge - LastTaMenge
        cou = cou + 1
      Loop

      WaitFormDialog.CloseForm()

    End Sub

    ''' <summary>
    ''' Returns the stored delivery-from date, or the caller's default when none is set.
    ''' </summary>
    Private Function GetDatumVon(ByVal defDatum As Object) As Object
      If DatumLieferVon Is Nothing Then Return defDatum
      Return DatumLieferVon
    End Function

    ''' <summary>
    ''' Same fallback rule as GetDatumVon, applied to the delivery-to date.
    ''' </summary>
    Private Function GetDatumBis(ByVal defDatum As Object) As Object
      If _datumLieferBis Is Nothing Then Return defDatum
      Return _datumLieferBis
    End Function

    ''' <summary>
    ''' Customer sources read the customer contract head column, all others the plain contract head;
    ''' the "0" prefix turns DBNull or an empty value into 0.
    ''' </summary>
    Private Function GetVertragID(ByVal drData As DataRow) As Integer
      If TypSource = "IST_KUNDE" Then Return CInt("0" & drData("ID_VERTRAG_KOPF_KUNDE").ToString()) Else Return CInt("0" & drData("ID_VERTRAG_KOPF").ToString())
    End Function

    ''' <summary>
    ''' Returns 0 for any TypSource other than the three handled below, and when no database row or
    ''' only NULL comes back.
    ''' </summary>
    Private Function GetActualRestMenge(ByVal _Id_Kopf As Integer) As Decimal

      GetActualRestMenge = 0

      Select Case TypSource
        Case "IST_KUNDE", "IST_WB"
          ' A cached entry for this line wins over the database, so quantities already planned in
          ' the grid are not counted again.
          Dim lData = lActualData.Where(Function(xx) xx.ID_Kopf = _Id_Kopf).ToList

          If lData.Count = 0 Then
            ' Open assigned quantity from the database function minus all transport orders of the
            ' line that are not cancelled, e.g. 100 open and orders of 30 and 25 give 45. The KOPF
            ' derived table guarantees one result row even when there are no orders.
            Dim dtVerMengen = C_Data.Table("SELECT ISNULL(dbo.f_midetor_VERTRAG_MENGEN_OFFEN_ZUGEORDNET(" & _Id_Kopf & "," & C_SharedData.ID_ACL & "),0)  - ISNULL(TA_MENGE.MENGE ,0) AS REST   " &
                                           " FROM ( SELECT " & _Id_Kopf & " ID )  KOPF  LEFT JOIN ( " &
                                           " Select SUM(MENGE) As MENGE " &
                                           " FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL AND ID_VERTRAG_MENGE = " & _Id_Kopf & " " &
                                           " ) AS  TA_MENGE on 1=1 ")

            If dtVerMengen.Rows.Count > 0 Then
              GetActualRestMenge = If(IsDBNull(dtVerMengen.Rows(0)("REST")), 0, dtVerMengen.Rows(0)("REST"))
            End If
            dtVerMengen = Nothing
          Else
            GetActualRestMenge = lData(0).RestMenge
          End If

        ' For readiness reports the ID is a BEREITSMELDUNG row rather than a contract line.
        Case "BM"

          Dim lFm = lActualData.Where(Function(xx) xx.ID_Kopf = _Id_Kopf).ToList

          If lFm.Count = 0 Then

            ' Restmengen der Fremdmengen laden
            Dim dtVerMengen = C_Data.Table("SELECT ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT)  - ISNULL(TA_MENGE.MENGE ,0) AS REST   " &
                                           " FROM ( SELECT " & _Id_Kopf & " ID )  KOPF  LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID =  KOPF.ID  LEFT JOIN ( " &
                                           " SELECT SUM(MENGE) As MENGE " &
                                           " FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL AND ID_BEREITSMELDUNG = " & _Id_Kopf & " " &
                                           " ) AS  TA_MENGE on 1=1 ")

            If dtVerMengen.Rows.Count > 0 Then
              GetActualRestMenge = If(IsDBNull(dtVerMengen.Rows(0)("REST")), 0, dtVerMengen.Rows(0)("REST"))
            End If
            dtVerMengen = Nothing

          Else
            GetActualRestMenge = lFm(0).RestMenge
          End If

      End Select

    End Function

    ''' <summary>
    ''' Fills strNumber with a transport-order number not used by any other order and returns True
    ''' on success; intNumber is reset to 0 and passed on to GenerateName, and the pair is stored as
    ''' NUMMER and NUMBER_.
    ''' </summary>
    Private Function generateNumber(ByVal ID_TransAuft As Integer, ByRef strNumber As String, ByRef intNumber As Integer) As Boolean
      intNumber = 0
      If strNumber = "" Then
        intNumber = 0
        strNumber = C_BririvoTransport.GenerateName(True, intNumber)
      End If
      Dim isnumberused As Boolean = True
      Dim startTime As Date = Date.Now
      Dim runningTime As TimeSpan = TimeSpan.FromSeconds(10)
      ' A new order (ID 0) with a number is accepted without a uniqueness check, whether the
      ' number was given or just generated.
      If ID_TransAuft = 0 And strNumber <> "" Then
        Return True
      End If

      ' Retries for at most 10 seconds; the loop ends as soon as a number is free.
      Do While Date.Now - startTime < runningTime AndAlso isnumberused
          'Nummer laden und prüfen, ob Nummer schon vorhanden
          If strNumber = "" Then
            isnumberused = True
          Else
            ' The order's own record is excluded, so an existing order keeps its current number if
            ' no other order uses it.
            isnumberused = Table("SELECT COUNT(T.NUMMER) from TRANSPORTAUFTRAG T where T.ID <> 0" & ID_TransAuft & " AND T.NUMMER ='" & Replace(strNumber, "'", "''") & "'").Rows(0)(0) > 0
          End If


          If isnumberused Then
            ' Waits ID_User milliseconds, capped at 250 for IDs above 1000, e.g. user 400 waits
            ' 400 ms and user 1500 waits 250 ms, so different users retry at different moments.
            Threading.Thread.Sleep(If(ID_User > 1000, 250, ID_User))
            strNumber = C_BririvoTransport.GenerateName(True, intNumber)
            If Not strNumber = "" AndAlso ID_TransAuft > 0 Then
              ' For an existing order each new candidate is written at once, before the next loop
              ' pass checks it.
              ExecuteFormatSQL("TRANSPORTAUFTRAG", "ID", ID_TransAuft, {{"NUMMER", strNumber}, {"NUMBER_", intNumber}})
            End If
          End If

      Loop

      ' False means the 10 seconds ran out while the last candidate was still taken or empty.
      Return Not isnumberused

    End Function
#End Region




  End Class
