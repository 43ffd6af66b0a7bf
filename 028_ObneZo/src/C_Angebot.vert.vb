Imports DorlaVex
Imports LanviVo
Imports CalneRio
Imports CalbeTra
Imports Microsoft.Data.SqlClient

' The offer's steps that the offer form and the wizards call (customer, contract, timber, prices, texts,
' surcharges, taxes), written from their callers after the invoice's and the notice's counterparts.
Partial Public Class C_Angebot

    ''' <summary>The list definitions (generator column ids) that the tax calculation reads.</summary>
    Private Enum tit
        ''' <summary>HAB: the timber items (joins HAB).</summary>
        AngeboteHolztaxierung = 39
        ''' <summary>ANGEBOT: the net price of a goods line after discount.</summary>
        AngeboteWaren = 114
    End Enum

    Private Shared Function ParId(pId As Integer) As SqlParameter
        Return C_Data.ParBindInt32("ID", pId)
    End Function

    ''' <summary>Opens the timber selection of the offer; True when it was confirmed.</summary>
    Public Shared Function ShowHolz(ByRef pParentFormByRef As Object, pIdAngebotKopf As Integer, Optional pAddCaption As String = "") As Boolean
        Dim vfrm As New F_IZ_Ribb
        ShowHolz = vfrm.RunMDI("ANGEBOT_HDS", pIdAngebotKopf, False, pAddCaption)
        vfrm.Dispose()
        If ShowHolz Then SetVertragPreise(pParentFormByRef, pIdAngebotKopf, True)
    End Function

    Public Shared Function GetVertragID(pIdAngebotKopf As Integer) As Integer
        Dim dt As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM ANGEBOT_KOPF WHERE ID = @ID", ParId(pIdAngebotKopf))
        If dt.Rows.Count = 0 Then Return 0
        Return CInt("0" & dt.Rows(0)(0).ToString)
    End Function

    ''' <summary>
    ''' Lets the user choose the customer of the offer. A changed customer drops the contract chosen for the old one.
    ''' With a caption (wizard), leaving without a customer is confirmed first; False when no customer was chosen.
    ''' </summary>
    Public Shared Function AuswahlAdr(pReadOnly As Boolean, pIdAngebotKopf As Integer, pKatTyp As String, pAddCaption As String) As Boolean
        Dim frmAdrS As New F_Adresse_Suchen
        Dim intAdrOld As Integer = 0
        Dim dt As DataTable = C_Data.Table("SELECT ID_ADR_KU FROM ANGEBOT_KOPF WHERE ID = @ID", ParId(pIdAngebotKopf))
        If dt.Rows.Count > 0 Then intAdrOld = CInt("0" & dt.Rows(0)(0).ToString)
        Dim intAdrNew As Integer = intAdrOld
        Dim isOK As Boolean
        Do
            isOK = frmAdrS.Run(pReadOnly, intAdrNew, "ADR_" & pKatTyp & "_HELP", pAddCaption, C_SharedData.ID_ACL) AndAlso intAdrNew <> 0
            If isOK AndAlso intAdrNew <> intAdrOld Then
                C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET ID_ADR_KU = @ADR, ID_VERTRAG_KOPF = NULL WHERE ID = @ID",
                                  C_Data.ParBindInt32("ADR", intAdrNew), ParId(pIdAngebotKopf))
            End If
        Loop While pAddCaption <> "" AndAlso Not isOK AndAlso C_MssgBox.Meldung("SI-RE-02{" & WfpLocCore.C_Loc.MeldungText("FE-HV-06") & vbNewLine & "}", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes
        frmAdrS.Dispose()
        Return isOK
    End Function

    ''' <summary>
    ''' Lets the user choose a released, open contract of the offer's address category whose customer is empty or the
    ''' offer's customer. With no such contract the offer keeps none and True is returned. A changed contract is written
    ''' to the offer and its prices are applied (the user is asked whether to overwrite prices).
    ''' </summary>
    Public Shared Function AuswahlVertrag(ByRef pParentFormByRef As Object, pIdAngebotKopf As Integer, pAddCaption As String) As Boolean
        Dim dt As DataTable = C_Data.Table("SELECT ANGEBOT_KOPF.ID_ACL,ANGEBOT_KOPF.ID_ADR_KU,T_KAT_ADRESS.TYP FROM ANGEBOT_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS WHERE ANGEBOT_KOPF.ID = @ID", ParId(pIdAngebotKopf))
        If dt.Rows.Count = 0 Then Return False
        Dim intAcl As Integer = CInt("0" & dt.Rows(0)("ID_ACL").ToString)
        Dim intAdr As Integer = CInt("0" & dt.Rows(0)("ID_ADR_KU").ToString)
        Dim strTyp As String = dt.Rows(0)("TYP").ToString.Replace("'", "''")

        Dim strFrom As String = WfpNGgen.C_GenOld.GetFrom("VERTRAG", 25, WfpNGgen.C_GenOld.GetFrom("VERTRAG", 22, ""))
        Dim strWhere As String = " T_KAT_ADRESS.TYP= '" & strTyp & "' AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL AND (ID_ADR_KU IS NULL OR ID_ADR_KU = " & intAdr & ")" &
            WfpNGgen.C_Selection.ACL("VERTRAG_KOPF", intAcl)
        If C_Data.Table("SELECT VERTRAG_KOPF.ID FROM " & strFrom & " WHERE " & strWhere).Rows.Count = 0 Then
            C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET ID_VERTRAG_KOPF = NULL WHERE ID = @ID", ParId(pIdAngebotKopf))
            Return True
        End If

        Dim strIdAuswahl As String = GetVertragID(pIdAngebotKopf).ToString
        Dim fAuswahl As New F_Vertrag_Auswahl
        Dim bolModified As Boolean = fAuswahl.Run(strIdAuswahl, strFrom, strWhere, "'" & strTyp & "'", True, pAddCaption)
        fAuswahl.Dispose()
        If bolModified Then
            Dim intId As Integer = CInt("0" & strIdAuswahl)
            C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET ID_VERTRAG_KOPF = " & If(intId = 0, "NULL", "@VERTRAG") & " WHERE ID = @ID",
                              C_Data.ParBindInt32("VERTRAG", intId), ParId(pIdAngebotKopf))
            ApplyVertragPreise(pParentFormByRef, pIdAngebotKopf, 0)
        End If
        Return bolModified
    End Function

    ''' <summary>Applies the prices of the offer's contract to its timber lines; pOnlyNullPreis fills only lines without a price.</summary>
    Public Shared Sub SetVertragPreise(ByRef pParentFormByRef As Object, pIdAngebotKopf As Integer, pOnlyNullPreis As Boolean)
        ApplyVertragPreise(pParentFormByRef, pIdAngebotKopf, If(pOnlyNullPreis, 2, 1))
    End Sub

    ''' <summary>
    ''' The offer's customer, contract and line prices go to the billing data of its lots; the contract prices are found
    ''' there (pStatus 1 overwrites, 2 fills zero prices, 0 asks), and a line whose lots agree on one price takes it.
    ''' </summary>
    Private Shared Sub ApplyVertragPreise(ByRef pParentFormByRef As Object, pIdAngebotKopf As Integer, pStatus As Integer)
        If GetVertragID(pIdAngebotKopf) = 0 Then Exit Sub
        SaveHAB_ANGEBOT_DATA(pIdAngebotKopf)
        Dim frm As Form = TryCast(pParentFormByRef, Form)
        Dim strWhere As String = "HAB_RECH_DATA.ID_T_KAT_ADRESS = (SELECT ID_T_KAT_ADRESS FROM ANGEBOT_KOPF WHERE ID = " & pIdAngebotKopf &
            ") AND HAB.ID IN (SELECT ID_HAB FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF = " & pIdAngebotKopf & ")"
        If c_hab.SetVertragArray(frm, strWhere, pStatus, "") Then
            C_Data.ExecuteSQL("UPDATE ANGEBOT_HOLZ SET PREIS_EINH = P.PREIS_EINH FROM ANGEBOT_HOLZ INNER JOIN (" &
                "SELECT ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ, MAX(HAB_RECH_DATA.PREIS_EINH) AS PREIS_EINH FROM ANGEBOT_KOPF" &
                " INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID" &
                " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = ANGEBOT_HOLZ_HAB.ID_HAB AND HAB_RECH_DATA.ID_T_KAT_ADRESS = ANGEBOT_KOPF.ID_T_KAT_ADRESS" &
                " WHERE ANGEBOT_KOPF.ID = @ID GROUP BY ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ" &
                " HAVING MIN(ISNULL(HAB_RECH_DATA.PREIS_EINH,0)) = MAX(ISNULL(HAB_RECH_DATA.PREIS_EINH,0))) P ON P.ID_ANGEBOT_HOLZ = ANGEBOT_HOLZ.ID", ParId(pIdAngebotKopf))
        End If
    End Sub

    ''' <summary>Puts the standard additional text of kind pZusTextIndex (1, 2, ...) of the address category on the offer.</summary>
    Public Shared Sub SetZusTextStandard(pIdAngebotKopf As Integer, pIdTkatAdress As Integer, pZusTextIndex As Integer)
        Dim dt As DataTable = C_Data.Table(c_verm.SQL_ZustexfRTF(pZusTextIndex, True, "ANGEBOT_KOPF", pIdAngebotKopf, pIdTkatAdress))
        If dt.Rows.Count > 0 Then
            C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET ZUS_TEXT_RTF" & pZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH, ID_T_ZUSTEXTE" & pZusTextIndex & " = T_ZUSTEXTE.ID" &
                              " FROM ANGEBOT_KOPF LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = @ZT WHERE ANGEBOT_KOPF.ID = @ID",
                              C_Data.ParBindInt32("ZT", dt.Rows(0)("ID")), ParId(pIdAngebotKopf))
        End If
    End Sub

    ''' <summary>
    ''' The surcharge lines of a new offer: those of its contract in LINE order, else those of the standard template of
    ''' its address category ("ABSCHLAG_" and the category's TYP).
    ''' </summary>
    Public Shared Sub InsAbschlag(pIdAngebotKopf As Integer)
        Const cols As String = "ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT"
        C_Data.ExecuteSQL("INSERT INTO ANGEBOT_ABSCHLAG (ID_ANGEBOT_KOPF," & cols & ") SELECT ANGEBOT_KOPF.ID,VERTRAG_ABSCHLAG." & cols.Replace(",", ",VERTRAG_ABSCHLAG.") &
                          " FROM ANGEBOT_KOPF INNER JOIN VERTRAG_ABSCHLAG ON VERTRAG_ABSCHLAG.ID_VERTRAG_KOPF = ANGEBOT_KOPF.ID_VERTRAG_KOPF WHERE ANGEBOT_KOPF.ID = @ID ORDER BY VERTRAG_ABSCHLAG.LINE", ParId(pIdAngebotKopf))
        If C_Data.Table("SELECT TOP 1 ID FROM ANGEBOT_ABSCHLAG WHERE ID_ANGEBOT_KOPF = @ID", ParId(pIdAngebotKopf)).Rows.Count > 0 Then Exit Sub
        Dim dtTyp As DataTable = C_Data.Table("SELECT T_KAT_ADRESS.TYP FROM ANGEBOT_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS WHERE ANGEBOT_KOPF.ID = @ID", ParId(pIdAngebotKopf))
        If dtTyp.Rows.Count = 0 Then Exit Sub
        Dim dtModel As DataTable = C_Data.Table(C_Uni.StandardModel("ABSCHLAG_" & dtTyp.Rows(0)(0).ToString))
        If dtModel.Rows.Count > 0 Then
            C_Abschlag.SaveAngebotAbschlag(pIdAngebotKopf, CInt(dtModel.Rows(0)(0)))
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the VAT rows (ANGEBOT_MWST: PREIS_GRUND the net base, PREIS the tax) and the totals of the offer from its
    ''' timber lines, goods lines and gross-relevant surcharges, per tax rate. Prices are net when IST_NETTO is set, else
    ''' they include the tax, which is then taken out: 119.00 at 19 % gives 19.00 tax on 100.00.
    ''' </summary>
    Private Shared Sub MakeMwst(ID_ANGEBOT_KOPF As Integer)
        Dim dtKopf As DataTable = C_Data.Table("SELECT ISNULL(IST_NETTO,0) AS IST_NETTO FROM ANGEBOT_KOPF WHERE ID = @ID", ParId(ID_ANGEBOT_KOPF))
        If dtKopf.Rows.Count = 0 Then Exit Sub
        Dim istNetto As Boolean = CBool(dtKopf.Rows(0)("IST_NETTO"))
        Dim prozent As New Dictionary(Of Integer, Decimal)
        For Each r As DataRow In C_Data.Table("SELECT ID,ISNULL(PROZENT,0) AS PROZENT FROM T_MWST").Rows
            prozent(CInt(r("ID"))) = CDec(r("PROZENT"))
        Next
        ' Amounts as entered, per tax id (0: none), and the net sums of the three kinds.
        Dim amounts As New Dictionary(Of Integer, Decimal)
        Dim netto(2) As Decimal
        Dim sqls() As String = {
            "SELECT ANGEBOT_HOLZ.ID_T_MWST,SUM(ANGEBOT_HOLZ.PREIS_EINH*(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR WHEN T_ME.RM=1 THEN HAB.MENGE_RM WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE ELSE NULL END)) AS PREIS" &
                " FROM ANGEBOT_HOLZ_HAB INNER JOIN ANGEBOT_HOLZ ON ANGEBOT_HOLZ.ID = ANGEBOT_HOLZ_HAB.ID_ANGEBOT_HOLZ LEFT JOIN T_ME ON T_ME.ID = ANGEBOT_HOLZ.ID_T_ME INNER JOIN HAB ON HAB.ID = ANGEBOT_HOLZ_HAB.ID_HAB" &
                " WHERE ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = @ID GROUP BY ANGEBOT_HOLZ.ID_T_MWST",
            "SELECT ANGEBOT_WAREN.ID_T_MWST," & WfpNGgen.C_Gen.GetColumn("ANGEBOT", CInt(tit.AngeboteWaren), True, False) & " AS PREIS FROM " &
                WfpNGgen.C_Gen.GetFrom("ANGEBOT", CInt(tit.AngeboteWaren), "") & " WHERE ANGEBOT_KOPF.ID = @ID GROUP BY ANGEBOT_WAREN.ID_T_MWST",
            "SELECT ANGEBOT_ABSCHLAG.ID_T_MWST,SUM(ANGEBOT_ABSCHLAG.PREIS) AS PREIS FROM ANGEBOT_ABSCHLAG INNER JOIN T_ABSCHLAG_TYP ON T_ABSCHLAG_TYP.ID = ANGEBOT_ABSCHLAG.ID_T_ABSCHLAG_TYP AND T_ABSCHLAG_TYP.IST_BRUTTO_CALC = 1" &
                " WHERE ANGEBOT_ABSCHLAG.ID_ANGEBOT_KOPF = @ID GROUP BY ANGEBOT_ABSCHLAG.ID_T_MWST"}
        For kind As Integer = 0 To 2
            For Each r As DataRow In C_Data.Table(sqls(kind), ParId(ID_ANGEBOT_KOPF)).Rows
                If IsDBNull(r("PREIS")) Then Continue For
                Dim idMwst As Integer = CInt("0" & r("ID_T_MWST").ToString)
                Dim betrag As Decimal = CDec(r("PREIS"))
                Dim p As Decimal = If(prozent.ContainsKey(idMwst), prozent(idMwst), 0D)
                ' Goods lines (kind 1) are net already (the list column takes the tax out of gross prices).
                If kind = 1 AndAlso Not istNetto Then betrag = Math.Round(betrag * (1 + p / 100), 2)
                amounts(idMwst) = If(amounts.ContainsKey(idMwst), amounts(idMwst), 0D) + betrag
                netto(kind) += If(istNetto, betrag, betrag - Math.Round(betrag / (100 + p) * p, 2))
            Next
        Next

        C_Data.ExecuteSQL("DELETE FROM ANGEBOT_MWST WHERE ID_ANGEBOT_KOPF = @ID", ParId(ID_ANGEBOT_KOPF))
        Dim summeNetto As Decimal = 0, summeMwst As Decimal = 0
        For Each kv In amounts
            Dim p As Decimal = If(prozent.ContainsKey(kv.Key), prozent(kv.Key), 0D)
            Dim mwst As Decimal = If(istNetto, Math.Round(kv.Value * p / 100, 2), Math.Round(kv.Value / (100 + p) * p, 2))
            Dim grund As Decimal = If(istNetto, kv.Value, kv.Value - mwst)
            summeNetto += grund : summeMwst += mwst
            If kv.Key = 0 Then Continue For
            C_Data.ExecuteSQL("INSERT INTO ANGEBOT_MWST (ID_ANGEBOT_KOPF,ID_T_MWST,PREIS_GRUND,PREIS) VALUES (@ID,@MWST,@GRUND,@PREIS)",
                              ParId(ID_ANGEBOT_KOPF), C_Data.ParBindInt32("MWST", kv.Key),
                              New SqlParameter("GRUND", SqlDbType.Decimal) With {.Value = grund}, New SqlParameter("PREIS", SqlDbType.Decimal) With {.Value = mwst})
        Next
        C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET NETTOPREIS_HOLZ = @NH, NETTOPREIS_WAREN = @NW, NETTOPREIS_ABSCHLAG = @NA, NETTOPREIS = @N, BRUTTOPREIS = @B WHERE ID = @ID",
                          New SqlParameter("NH", SqlDbType.Decimal) With {.Value = netto(0)}, New SqlParameter("NW", SqlDbType.Decimal) With {.Value = netto(1)},
                          New SqlParameter("NA", SqlDbType.Decimal) With {.Value = netto(2)}, New SqlParameter("N", SqlDbType.Decimal) With {.Value = summeNetto},
                          New SqlParameter("B", SqlDbType.Decimal) With {.Value = summeNetto + summeMwst}, ParId(ID_ANGEBOT_KOPF))
    End Sub

End Class
