' Builds transport-order rows in the shared dtTA table from one of three sources: a BEREITSMELDUNG
' record, a VERTRAG_MENGEN line or an ANLIEFERBESTAETIGUNG record. It also supplies the contract
' lookup and the SQL for picking delivery confirmations. AssistantFromBereitstellung and
' AssistantFromVertragMenge read the remaining quantity and the per-vehicle load, and let the user
' confirm them in a dialog. They can then top up existing grid rows of the same source before
' passing what is left to FillFromBereitstellung or FillFromVertrag. CreateTransport reaches those
' fill methods directly, without the dialog or the top-up step.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports WfpNGgen

Partial Public Class ucGridTaAssitent
    Inherits DevExpress.XtraEditors.XtraUserControl

    Partial Private Class BmRowContext
        ''' <summary>
        ''' State for a single FillFromBereitstellung call, set up there before its NewTaRow method
        ''' is first invoked as the row factory.
        ''' </summary>
        Friend Owner As ucGridTaAssitent
        Friend ID_Transportmittel As String
        Friend toData As BririvoAssistentData
        ''' <summary>
        ''' ID of the BEREITSMELDUNG record being expanded, copied from toData.ID_Kopf.
        ''' </summary>
        Friend ID_BundelMeldung As Integer
        ''' <summary>
        ''' Quantity still to be split into rows. It starts as toData.RestMenge, is capped by
        ''' toData.CalcMenge and drops by one load for each row added.
        ''' </summary>
        Friend MaxMenge As Decimal
        ''' <summary>
        ''' Load per vehicle; each added row takes at most this much from MaxMenge.
        ''' </summary>
        Friend MengeTrans As Decimal
        ''' <summary>
        ''' First row returned by wfp_BRIRIVO_BEREITSMELDUNG_SEL for ID_BundelMeldung.
        ''' </summary>
        Friend dr As DataRow
        ''' <summary>
        ''' First-column values of the PRELOAD table returned by ValueDataTable_Anlieferung.
        ''' </summary>
        Friend ListIDTAO As List(Of Integer)
        ''' <summary>
        ''' Result of CheckAdr_Logistikkoordinateor for the source row's ID_ADR_LIEFERANT.
        ''' </summary>
        Friend bolIsLogKoo As Boolean
        ''' <summary>
        ''' Result of CheckAdr_Anlieferung for the source row's ID_ADR_LIEFERUNG.
        ''' </summary>
        Friend bolIsAn As Boolean
    End Class

#Region "GetValueData"
    ''' <summary>
    ''' Loads contract data through a stored procedure, filtered by the current user, ACL, the
    ''' control's TypSource and the given address category type.
    ''' </summary>
    Public Function ValueData_Vertrag(pKatTyp As String) As DataTable

        Dim dt As New DataTable
        Try


            Dim Stored As String = "cust_wfp_BRIRIVO_VERTRAG_DATA_SEL"
            Dim par() As SqlParameter = {C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                         C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                         C_Data.ParBindNVarCh("pTYP", 50, TypSource),
                                         C_Data.ParBindNVarCh("pT_KAT_ADRESS_TYP", 50, pKatTyp)}

            dt = C_Data.Table(Stored, par)
        Catch ex As Exception
            ' On any failure a critical message with the exception text is shown and the empty
            ' table is returned, so callers get zero rows instead of an exception.
            C_MssgBox.Meldung("FE-G1-14{" & vbCrLf &
                              "SQL Cust Stored procedure [cust_wfp_BRIRIVO_VERTRAG_DATA_SEL]" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            Return dt
        End Try
        Return dt

    End Function


    ''' <summary>
    ''' Returns a SELECT string for ANLIEFERBESTAETIGUNG records that could be linked to grid row
    ''' rowHandle; the SQL is returned, not executed.
    ''' </summary>
    Private Function ValueData_AnlieferungOld(rowHandle As Integer, bolPrefiil As Boolean) As String

        Dim ListIdAnl As String = ""
        ' With bolPrefiil, collects the confirmation IDs already used by every other grid row as a
        ' comma list, e.g. "12,15". These are excluded later so one confirmation is not offered
        ' twice.
        If bolPrefiil Then
            For i = 0 To gvTransAuft.DataRowCount - 1
                If i <> rowHandle Then
                    If gvTransAuft.GetDataRow(i).Item("ID_ANLIEFERBESTAETIGUNG").ToString <> "" Then
                        ListIdAnl = ListIdAnl & IIf(ListIdAnl = "", "", ",") & gvTransAuft.GetDataRow(i).Item("ID_ANLIEFERBESTAETIGUNG").ToString
                    End If
                End If

            Next

        End If


        ' Prefixing "0" in the SQL below keeps an empty delivery address valid: "" becomes 0 and
        ' "37" becomes 037, which SQL reads as 37.
        Dim Id_ad_l As String = gvTransAuft.GetDataRow(rowHandle).Item("ID_ADR_LIEFERUNG").ToString
        Dim strSelZ As String = ""
        ' The date-window filter applies only in assistant mode and only for TypSource IST_KUNDE
        ' or IST_WB; otherwise strSelZ stays empty and no date condition is added.
        If IsAssistent Then

            Select Case TypSource
                Case "IST_KUNDE", "IST_WB"
                    ' Both ends default to today when the grid row has no DATUM_VON or DATUM_BIS.
                    Dim DTVS As String = DateTime.Now.ToString("dd.MM.yyyy")
                    If Not IsDBNull(gvTransAuft.GetDataRow(rowHandle).Item("DATUM_VON")) AndAlso
                       Not gvTransAuft.GetDataRow(rowHandle).Item("DATUM_VON") = Nothing AndAlso
                       gvTransAuft.GetDataRow(rowHandle).Item("DATUM_VON").ToString <> "" Then
                        DTVS = CDate(gvTransAuft.GetDataRow(rowHandle).Item("DATUM_VON")).ToString("dd.MM.yyyy")
                    End If

                    Dim DTBS As String = DateTime.Now.ToString("dd.MM.yyyy")
                    If Not IsDBNull(gvTransAuft.GetDataRow(rowHandle).Item("DATUM_BIS")) AndAlso
                       Not gvTransAuft.GetDataRow(rowHandle).Item("DATUM_BIS") = Nothing AndAlso
                       gvTransAuft.GetDataRow(rowHandle).Item("DATUM_BIS").ToString <> "" Then
                        DTBS = CDate(gvTransAuft.GetDataRow(rowHandle).Item("DATUM_BIS")).ToString("dd.MM.yyyy")

                    End If
                    ' The row's start date and its end date must each fall inside the
                    ' confirmation's DATUM_VON..DATUM_BIS range. A missing bound on the
                    ' confirmation is replaced by DateTime.MinValue or DateTime.MaxValue, so an
                    ' open-ended confirmation matches on that side.
                    strSelZ = " ( " & c_format.TransDate_toSQL(DTVS) & " BETWEEN  ISNULL(CONVERT(DATE,ANLIEFERBESTAETIGUNG.DATUM_VON), " & c_format.TransDate_toSQL(DateTime.MinValue.ToString("dd.MM.yyyy")) & ") AND ISNULL(CONVERT(DATE,ANLIEFERBESTAETIGUNG.DATUM_BIS)," & c_format.TransDate_toSQL(DateTime.MaxValue.ToString("dd.MM.yyyy")) & " )" &
                     " AND " & c_format.TransDate_toSQL(DTBS) & " BETWEEN  ISNULL(CONVERT(DATE,ANLIEFERBESTAETIGUNG.DATUM_VON), " & c_format.TransDate_toSQL(DateTime.MinValue.ToString("dd.MM.yyyy")) & ") AND ISNULL(CONVERT(DATE,ANLIEFERBESTAETIGUNG.DATUM_BIS)," & c_format.TransDate_toSQL(DateTime.MaxValue.ToString("dd.MM.yyyy")) & " ) ) "

            End Select
        End If

        ' Keeps only released, non-template confirmations that no TRANSPORTAUFTRAG references (the
        ' LEFT JOIN plus ID IS NULL). The delivery address must be empty or equal to the row's.
        ' The optional date window, the C_Selection.ACL fragment and the exclusion list are
        ' appended after that. With the list "12,15" the clause reads NOT IN (012,15). Rows are
        ' sorted with 'Ja' (matching address) before 'Nein', then newest release first.
        Dim sql As String = "SELECT ANLIEFERBESTAETIGUNG.ID, " &
                            "ANLIEFERBESTAETIGUNG.NUMMER, " &
                            " CASE WHEN ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG = " & " 0" & Id_ad_l & " THEN 'Ja' else 'Nein' end IST_ZUGEORGNET, " &
                            " ANLIEFERBESTAETIGUNG.DATUM_FREIGABE , " &
                            " VERTRAG_KOPF.NUMMER AS VERTRAG_KOPF_NUMMER, " &
                            " BEREITSMELDUNG.NUMMER AS BER_NR, " &
                            " ANLIEFERBESTAETIGUNG.DATUM_VON, ANLIEFERBESTAETIGUNG.DATUM_BIS , " &
                            " ADR_KUNDE.KURZBEZEICHNUNG  ADR_KUNDE_KURZBEZEICHNUNG , " &
                            " ADR_EINKAUFER.KURZBEZEICHNUNG ADR_EINKAUFER_KURZBEZEICHNUNG ,  " &
                            "  ADR_LIEFERANT.KURZBEZEICHNUNG ADR_LIEFERANT_KURZBEZEICHNUNG , " &
                            "ADR_SUBLIEFERANT.KURZBEZEICHNUNG ADR_SUBLIEFERANT_KURZBEZEICHNUNG  , " &
                            " ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG , " &
                            " ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG " &
                            " FROM ANLIEFERBESTAETIGUNG " &
                            "  LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = ANLIEFERBESTAETIGUNG.ID_VERTRAG_KOPF " &
                            " LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = ANLIEFERBESTAETIGUNG.ID_BEREITSMELDUNG " &
                            " LEFT JOIN ADR ADR_LIEFERANT ON ADR_LIEFERANT.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERANT " &
                            " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = ANLIEFERBESTAETIGUNG.ID_ADR_KUNDE " &
                            " LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = ANLIEFERBESTAETIGUNG.ID_ADR_EINKAUFER " &
                            " LEFT JOIN ADR ADR_SUBLIEFERANT ON ADR_SUBLIEFERANT.ID = ANLIEFERBESTAETIGUNG.ID_ADR_SUBLIEFERANT " &
                            " LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR ON ADR_LOGISTIKKOORDINATOR.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LOGISTIKKOORDINATOR " &
                            " LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER ON ADR_LOGISTIKANSPRECHPARTNER.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LOGISTIKANSPRECHPARTNER " &
                            " LEFT JOIN TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID " &
                            " WHERE ANLIEFERBESTAETIGUNG.IST_VORLAGE = 0 " &
                             " AND  ANLIEFERBESTAETIGUNG.DATUM_FREIGABE IS NOT NULL " &
                            " AND TRANSPORTAUFTRAG.ID IS NULL " &
                             " AND ( ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG IS NULL OR ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG = " & "0" & Id_ad_l & " )   " &
                            If(strSelZ = "", "", " AND " & strSelZ) &
                            C_Selection.ACL("ANLIEFERBESTAETIGUNG", C_SharedData.ID_ACL) &
                            If(ListIdAnl = "", "", " AND ANLIEFERBESTAETIGUNG.ID NOT IN (0" & Trim(ListIdAnl) & ") ") &
                            " ORDER BY IST_ZUGEORGNET, ANLIEFERBESTAETIGUNG.DATUM_FREIGABE DESC "


        Return sql
    End Function


#End Region

#Region "Assistant"
    ''' <summary>
    ''' Entry point that skips the quantity dialog. A zero TranspMenge does nothing. Source "BM"
    ''' expands a BEREITSMELDUNG; any other source resolves the contract of the VERTRAG_MENGEN line
    ''' tdata.ID_Kopf and fills from that contract.
    ''' </summary>
    Public Sub CreateTransport(ID_Transportmittel As String, tdata As BririvoAssistentData)
        If tdata.TranspMenge = 0 Then Exit Sub
        If tdata.TableSource = "BM" Then
            FillFromBereitstellung(ID_Transportmittel, tdata)
        Else

            Dim idVertrag As Integer = 0
            Dim dtidV As DataTable = C_Data.Table("SELECT VERTRAG_MENGEN.ID_VERTRAG " &
                                                  "  FROM VERTRAG_MENGEN " &
                                            " WHERE  ID =" & tdata.ID_Kopf)

            If dtidV.Rows.Count > 0 Then
                ' The "0" prefix turns an empty ID_VERTRAG into 0; if no row is found, idVertrag
                ' also stays 0.
                idVertrag = "0" & dtidV.Rows(0).Item("ID_VERTRAG").ToString
            End If
            dtidV = Nothing
            FillFromVertrag(ID_Transportmittel, idVertrag, tdata)
        End If
    End Sub

    ''' <summary>
    ''' Splits the remaining quantity of one BEREITSMELDUNG into transport rows, sized by the load
    ''' that the given transport means carries for that wood type, unit and grade.
    ''' </summary>
    Public Sub AssistantFromBereitstellung(ID_Transportmittel As String, ID_BmKopf As Integer)
        Dim MengeTrans As Decimal = 0
        Dim MaxMenge As Decimal
        MaxMenge = 0
        MaxMenge = GetActualRestMenge(ID_BmKopf)

        Dim bol_Aggr As Boolean = False
        Dim bol_D As Boolean = False

        Dim ActRestMenge As Decimal
        ' TRANS_MENGE is the per-vehicle load returned by the database function; the Val and "0"
        ' prefix make an empty or non-numeric ID_Transportmittel read as 0.
        Dim dt As DataTable = C_Data.Table("SELECT dbo.cust_f_wfp_TSP_TRANSPORTMITTEL_HOLZART_MENGE(isnull(BM.ID_T_HOLZART,0),0" & Val(ID_Transportmittel) & ",BM.ID_VERTRAG_KOPF,BM.ID_T_ME, BM.ID_T_HOLZSORTE) TRANS_MENGE,   ISNULL(BM.MENGE_FREIG_ABFRACHT,BM.MENGE_GESAMT) MENGE FROM BEREITSMELDUNG BM WHERE BM.ID =0" & ID_BmKopf)

        If dt.Rows.Count > 0 Then
            MengeTrans = If(IsDBNull(dt.Rows(0).Item("TRANS_MENGE")), 0, dt.Rows(0).Item("TRANS_MENGE"))

        End If
        dt = Nothing
        ActRestMenge = MaxMenge
        ' Without a load size there is nothing to divide by, so the user gets error FE-LG-03 and
        ' no rows are created.
        If MengeTrans = 0 Then
            C_MssgBox.Meldung("FE-LG-03", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim dlg As New F_ImputMengeAnzahl
        ' Cancelling the dialog ends the assistant with no changes to dtTA.
        If Not dlg.Run(ColString("4695"), "Max Menge:" & ActRestMenge, ActRestMenge, MengeTrans) Then Exit Sub

        ' If ActRestMenge is below MaxMenge after the dialog, MaxMenge is lowered to it, rounded
        ' to two decimals with halves away from zero.
        If IsNumeric(ActRestMenge) AndAlso ActRestMenge < MaxMenge Then
            MaxMenge = Math.Round(ActRestMenge, 2, MidpointRounding.AwayFromZero)
        End If
        ' Tops up existing rows of the same BEREITSMELDUNG whose MENGE is below one full load.
        ' Example: load 25, row MENGE 10, MaxMenge 40 gives dif 15, the row becomes 25 and
        ' MaxMenge 25. With MaxMenge 5 instead, the row becomes 15 and MaxMenge 0.
        For i As Integer = 0 To dtTA.Rows.Count - 1
            If ID_BmKopf = CInt("0" & dtTA.Rows(i).Item("ID_BEREITSMELDUNG").ToString) AndAlso CDec(dtTA.Rows(i).Item("MENGE")) < MengeTrans Then
                ' The user is asked at most once, at the first under-filled row, because bol_D is
                ' set after it. A Yes sets bol_Aggr so later rows are topped up silently; a No
                ' leaves all rows unchanged.
                If bol_Aggr OrElse (Not bol_D AndAlso C_MssgBox.Meldung("SI-LG-03", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes) Then
                    bol_Aggr = True
                    Dim dif As Decimal = 0
                    dif = MengeTrans - CDec(dtTA.Rows(i).Item("MENGE"))

                    If dif > MaxMenge Then
                        dif = MaxMenge
                        dtTA.Rows(i).Item("MENGE") = CDec(dtTA.Rows(i).Item("MENGE")) + dif
                    Else
                        dtTA.Rows(i).Item("MENGE") = MengeTrans
                    End If
                    MaxMenge -= dif
                End If
                bol_D = True

            End If
        Next

        ' CountTA is the number of full or partial loads in the requested quantity, e.g. 50 / 20
        ' rounds up to 3. RestMenge passes only the quantity the top-up did not consume.
        FillFromBereitstellung(ID_Transportmittel, New BririvoAssistentData("BM", "TO") With {.ID_Kopf = ID_BmKopf, .CountTA = CInt(Math.Ceiling(ActRestMenge / MengeTrans)), .TranspMenge = MengeTrans, .RestMenge = MaxMenge})

    End Sub

    ''' <summary>
    ''' Adds exactly one transport row of type "DC" built from the given ANLIEFERBESTAETIGUNG, with
    ''' no quantity split and no dialog. If the record is not found, the wait form is closed and
    ''' nothing is added.
    ''' </summary>
    Public Sub AssistantFromAnlieferbestatig(IDAnKopf As Integer)
        WaitFormDialog.ShowForm(Me.ParentForm, ColString("311"), ColString("205"))
        Dim dt As DataTable = C_Data.Table("wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_SEL", {C_Data.ParBindInt32("pID_ANLIEFERBESTAETIGUNG", IDAnKopf)})
        If dt.Rows.Count = 0 Then WaitFormDialog.CloseForm() : Exit Sub
        Dim dr As DataRow = dt.Rows(0)
        Dim bolIsLogKoo As Boolean = CheckAdr_Logistikkoordinateor("0" & dr.Item("ID_ADR_LIEFERANT").ToString)
        Dim ListIDTAO As New List(Of Integer)
        ' A fresh GUID identifies the unsaved row; TA_NUMMER "~" is the value set for every new
        ' row created here.
        Dim tadr As DataRow = dtTA.NewRow
        tadr.Item("GUID") = Guid.NewGuid.ToString
        tadr.Item("TA_NUMMER") = "~"
        tadr.Item("TYP") = "DC"
        tadr.Item("ID_BEREITSMELDUNG") = dr.Item("ID_BEREITSMELDUNG")
        tadr.Item("BEREITSMELDUNG_NR") = dr.Item("BER_NR")
        tadr.Item("ID_VERTRAG_KOPF") = dr.Item("ID_VERTRAG_KOPF")
        tadr.Item("VERTRAG_NR") = dr.Item("VERTRAG_KOPF_NUMMER")
        tadr.Item("ID_VERTRAG_KOPF_KUNDE") = dr.Item("ID_VERTRAG_KOPF_KUNDE")
        tadr.Item("VERTRAG_NR_KUNDE") = dr.Item("VERTRAG_KOPF_KUNDE_NUMMER")
        tadr.Item("ID_T_ME") = dr.Item("ID_T_ME")
        tadr.Item("MENGE") = dr.Item("MENGE")
        tadr.Item("ID_T_TRANSPORTMITTEL") = dr.Item("ID_T_TRANSPORTMITTEL")
        tadr.Item("DATUM_VON") = GetDatumVon(dr.Item("DATUM_VON"))
        tadr.Item("DATUM_BIS") = GetDatumBis(dr.Item("DATUM_BIS"))
        tadr.Item("ID_ADR_KUNDE") = dr.Item("ID_ADR_KUNDE")
        tadr.Item("ID_ADR_TRANSPORTER") = dr.Item("ID_ADR_TRANSPORTER")
        tadr.Item("ID_ADR_ABHOLADRESSE") = dr.Item("ID_ADR_ABHOLADRESSE")
        tadr.Item("ID_ADR_LIEFERANT") = dr.Item("ID_ADR_LIEFERANT")
        ' When the confirmation has no delivery address, the customer address is used as the
        ' delivery address.
        tadr.Item("ID_ADR_LIEFERUNG") = If(IsDBNull(dr.Item("ID_ADR_LIEFERUNG")), dr.Item("ID_ADR_KUNDE"), dr.Item("ID_ADR_LIEFERUNG"))
        tadr.Item("ID_ADR_SUBLIEFERANT") = dr.Item("ID_ADR_SUBLIEFERANT")
        tadr.Item("ID_ADR_LOGISTIKANSPRECHPARTNER") = dr.Item("ID_ADR_LOGISTIKANSPRECHPARTNER")
        tadr.Item("ID_ACL_ORG") = dr.Item("ID_ACL_ORG")
        tadr.Item("ID_ADR_EINKAUFER") = dr.Item("ID_ADR_EINKAUFER")
        ' When the supplier passes CheckAdr_Logistikkoordinateor, the supplier is also stored as
        ' the logistics coordinator and IST_LOGISTIKKOORDINATOR is set.
        tadr.Item("ID_ADR_LOGISTIKKOORDINATOR") = If(bolIsLogKoo, dr.Item("ID_ADR_LIEFERANT"), dr.Item("ID_ADR_LOGISTIKKOORDINATOR"))
        tadr.Item("ID_T_HOLZART") = dr.Item("ID_T_HOLZART")
        tadr.Item("ID_T_HOLZSORTE") = dr.Item("ID_T_HOLZSORTE")
        tadr.Item("ID_T_GKL") = dr.Item("ID_T_GKL")
        tadr.Item("ID_T_STKL") = dr.Item("ID_T_STKL")
        tadr.Item("LAENGE") = dr.Item("LAENGE")
        tadr.Item("LATITUDE") = dr.Item("LATITUDE")
        tadr.Item("LONGITUDE") = dr.Item("LONGITUDE")
        tadr.Item("SRID") = dr.Item("SRID")
        tadr.Item("IST_LOGISTIKKOORDINATOR") = bolIsLogKoo
        tadr.Item("ID_ANLIEFERBESTAETIGUNG") = IDAnKopf
        tadr.Item("IST_ANLIEFERUNG") = True


        ' The row is added to dtTA only after every column is filled, and the wait form is closed
        ' afterwards.
        dtTA.Rows.Add(tadr)
        WaitFormDialog.CloseForm()
    End Sub

    ''' <summary>
    ''' Same flow as AssistantFromBereitstellung, but for one VERTRAG_MENGEN line; existing rows are
    ''' matched on ID_VERTRAG_MENGEN and filling goes through FillFromVertrag.
    ''' </summary>
    Public Sub AssistantFromVertragMenge(ID_Transportmittel As String, ID_VertragMenge As Integer)
        Dim ID_Vertrag As Integer = 0
        Dim MengeTrans As Decimal = 0
        Dim MaxMenge As Decimal
        MaxMenge = 0
        MaxMenge = GetActualRestMenge(ID_VertragMenge)

        Dim bol_Aggr As Boolean = False
        Dim bol_D As Boolean = False

        Dim ActRestMenge As Decimal
        ' Takes the first TSP_TRANSPORTMITTEL_HOLZART_MENGE entry for this transport means whose
        ' unit equals the contract line's unit, ordered by ID_T_HOLZSORTE. It also returns the
        ' line's contract ID.
        Dim dt As DataTable = C_Data.Table("SELECT TOP 1 TSP.MENGE AS TRANS_MENGE, VERTRAG_MENGEN.MENGE,VERTRAG_MENGEN.ID_VERTRAG , dbo.f_wfp_VERTRAG_MENGEN_OFFEN_ZUGEORDNET(" & ID_VertragMenge & "," & C_SharedData.ID_ACL & ")  REST_MENGE  " &
                                            "FROM TSP_TRANSPORTMITTEL_HOLZART_MENGE TSP " &
                                            "LEFT JOIN VERTRAG_MENGEN ON VERTRAG_MENGEN.ID =" & ID_VertragMenge &
                                            " WHERE  TSP.ID_T_TRANSPORTMITTEL = 0" & Val(ID_Transportmittel) & " AND VERTRAG_MENGEN.ID_T_ME = TSP.ID_T_ME  " &
                                            " ORDER BY  TSP.ID_T_HOLZSORTE")
        If dt.Rows.Count > 0 Then
            ' The "0" prefix makes a missing contract ID convert to 0.
            ID_Vertrag = "0" & dt.Rows(0).Item("ID_VERTRAG").ToString
            MengeTrans = If(IsDBNull(dt.Rows(0).Item("TRANS_MENGE")), 0, dt.Rows(0).Item("TRANS_MENGE"))
        End If
        dt = Nothing
        ActRestMenge = MaxMenge
        If MengeTrans = 0 Then
            C_MssgBox.Meldung("FE-LG-03", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim dlg As New F_ImputMengeAnzahl
        If Not dlg.Run(ColString("4695"), "Max Menge:" & ActRestMenge, ActRestMenge, MengeTrans) Then Exit Sub

        If IsNumeric(ActRestMenge) AndAlso ActRestMenge < MaxMenge Then
            MaxMenge = Math.Round(ActRestMenge, 2, MidpointRounding.AwayFromZero)
        End If
        ' Same one-time prompt and top-up as in AssistantFromBereitstellung; a row's MENGE grows
        ' only by what MaxMenge still allows.
        For i As Integer = 0 To dtTA.Rows.Count - 1
            If ID_VertragMenge = CInt("0" & dtTA.Rows(i).Item("ID_VERTRAG_MENGEN").ToString) AndAlso CDec(dtTA.Rows(i).Item("MENGE")) < MengeTrans Then
                If bol_Aggr OrElse (Not bol_D AndAlso C_MssgBox.Meldung("SI-LG-03", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes) Then
                    bol_Aggr = True
                    Dim dif As Decimal = 0
                    dif = MengeTrans - CDec(dtTA.Rows(i).Item("MENGE"))

                    If dif > MaxMenge Then
                        dif = MaxMenge
                        dtTA.Rows(i).Item("MENGE") = CDec(dtTA.Rows(i).Item("MENGE")) + dif
                    Else
                        dtTA.Rows(i).Item("MENGE") = MengeTrans
                    End If
                    MaxMenge -= dif
                End If
                bol_D = True

            End If
        Next

        ' CountTA is the requested quantity divided by the load, rounded up; the top-up's leftover
        ' is passed on as RestMenge.
        FillFromVertrag(ID_Transportmittel, ID_Vertrag, New BririvoAssistentData("VM", "TO") With {.ID_Kopf = ID_VertragMenge, .CountTA = CInt(Math.Ceiling(ActRestMenge / MengeTrans)), .TranspMenge = MengeTrans, .RestMenge = MaxMenge})

    End Sub

    ''' <summary>
    ''' Adds one dtTA row per vehicle load until the remaining quantity is used up, taking each row
    ''' from BmRowContext.NewTaRow.
    ''' </summary>
    Private Sub FillFromBereitstellung(ID_Transportmittel As String, toData As BririvoAssistentData)
        Dim Cong As New BmRowContext With {.Owner = Me, .ID_Transportmittel = ID_Transportmittel, .toData = toData}
        Cong.ID_BundelMeldung = Cong.toData.ID_Kopf
        Cong.MaxMenge = Cong.toData.RestMenge
        Cong.MengeTrans = Cong.toData.TranspMenge

        ' A CalcMenge below RestMenge lowers the quantity to distribute, so fewer rows are
        ' created.
        If Cong.toData.CalcMenge < Cong.toData.RestMenge Then Cong.MaxMenge = Cong.toData.CalcMenge


        WaitFormDialog.ShowForm(Me.ParentForm, ColString("311"), ColString("205"))
        Dim dt As DataTable = C_Data.Table("wfp_BRIRIVO_BEREITSMELDUNG_SEL", {C_Data.ParBindInt32("pID_BEREITSMELDUNG", Cong.ID_BundelMeldung)})
        ' If the BEREITSMELDUNG is not found, the wait form is closed and no rows are added.
        If dt.Rows.Count = 0 Then WaitFormDialog.CloseForm() : Exit Sub
        Cong.dr = dt.Rows(0)

        Cong.ListIDTAO = New List(Of Integer)
        Cong.bolIsLogKoo = CheckAdr_Logistikkoordinateor("0" & Cong.dr.Item("ID_ADR_LIEFERANT").ToString)
        Cong.bolIsAn = CheckAdr_Anlieferung("0" & Cong.dr.Item("ID_ADR_LIEFERUNG").ToString)

        ' The delegate is called once for the PRELOAD query below and once for each row added in
        ' the loop, so every call produces a separate DataRow.
        Dim GetRow As Func(Of DataRow) = AddressOf Cong.NewTaRow

        ' Fills ListIDTAO from the PRELOAD result before any row is created in the loop.
        Dim dtA As DataTable = ValueDataTable_Anlieferung(-1, "PRELOAD", GetRow.Invoke())
        For i = 0 To dtA.Rows.Count - 1
            Cong.ListIDTAO.Add(dtA.Rows(i).Item(0))
        Next
        dtA = Nothing

        Dim zeile As Integer = 1
        ' Each pass takes a full load, or whatever remains if that is smaller. Example: MaxMenge
        ' 50 with load 20 takes 20, 20 and 10, giving three rows, and ends at 0.
        While Cong.MaxMenge > 0

            Dim MeUsed As Decimal = 0
            If Cong.MaxMenge > Cong.MengeTrans Then
                MeUsed = Cong.MengeTrans
            Else
                MeUsed = Cong.MaxMenge
            End If
            Dim tadr As DataRow = GetRow.Invoke()


            dtTA.Rows.Add(tadr)
            Cong.MaxMenge = Cong.MaxMenge - MeUsed

            zeile = zeile + 1
        End While

        WaitFormDialog.CloseForm()
    End Sub


#End Region
End Class
