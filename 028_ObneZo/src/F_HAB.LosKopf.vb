' Handles lot-number entry and related ribbon actions on the HAB form. When a lot number is typed
' for a new record, it finds the matching lot preset (LOS_VORGABE) and fills the
' wood-classification lookups from it, calling their change handlers so dependent fields follow.
' Ribbon buttons open the order, natural, delivery-note and lot-rebuild actions against the header
' ID IdHabKopf, honour the bolReadOnly flag and reload the grids when an action reports success.
' HRDLosvorgabe checks a saved HAB row against the lot's presets and assigns the first matching
' preset's invoice address. Diameter entry also accepts combined length-and-diameter input, which
' it splits before recalculating volume and strength class.
Imports DevExpress.AIIntegration.WinForms.Chat
Imports DevExpress.Utils.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner.Native
Imports DevExpress.XtraRichEdit.Model
Imports Microsoft.Win32
Imports MidetorAI.C_AzureCall
Imports CalbeTra.c_format
Imports LanviVo.C_SharedData
Imports ObneZo.C_BRIRIVO
Imports MidetorNGcHAB
Imports LanreTo

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' The Tag marks a preset with a leading "-" followed by the LOS_VORGABE ID, e.g. "-42".
    ''' Nothing happens unless CheckLos(True) passes and bbiNeu.Tag is "NEW", so existing records
    ''' are never overwritten from presets.
    ''' </summary>
    Private Sub uctLosKopf_ValueChanged() Handles uctLosKopf.ValueChanged
        Dim strID As String = uctLosKopf.Tag
        If CheckLos(True) Then
            If bbiNeu.Tag = "NEW" Then
                If InStr(strID, "-") = 0 Then
                    If uctLosKopf.Value <> "" Then
                        Dim strWhere As String = ""
                        Dim strSQLtmp As String = "LOSVORGABE"
                        Dim strFromWhere As String = ""
                        ' MainFromWhere fills strWhere with the access filter for "LOSVORGABE"
                        ' under the header's AclID, which the lookup below appends.
                        MidetorNGgen.C_Selection.MainFromWhere(strSQLtmp, strFromWhere, strWhere, ucHabKopf.AclID)
                        ' The "0" before ValueID keeps the SQL valid when no Erfassungsart is
                        ' chosen ("" becomes 0, "7" becomes "07"). Only presets whose Holzsorte is
                        ' permitted and linked to the current Erfassungsart count, and the ORDER
                        ' BY makes the lowest ORDNUNG, then lowest ID, the one taken.
                        Dim dtlLosvorgabe As DataTable = DorlaVex.C_Data.Table("SELECT LOS_VORGABE.ID FROM LOS_VORGABE WHERE LOS_VORGABE.LOSNR = '" & Replace(uctLosKopf.Value, "'", "''") & "' AND " & strWhere & " AND LOS_VORGABE.ID_T_HOLZSORTE IN (SELECT T_HOLZSORTE.ID FROM T_HOLZSORTE INNER JOIN TSP_ERFASSART_HS ON TSP_ERFASSART_HS.ID_T_HOLZSORTE = T_HOLZSORTE.ID WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 And TSP_ERFASSART_HS.ID_T_ERFASSUNGSART = 0" & uchErfassungsart.ValueID & ") ORDER BY LOS_VORGABE.ORDNUNG,LOS_VORGABE.ID")
                        If dtlLosvorgabe.Rows.Count > 0 Then
                            ' Stores the found ID in the same negative form as a Tag, e.g. 42
                            ' becomes "-42", so the block below loads it.
                            strID = "-" & dtlLosvorgabe.Rows(0).Item(0).ToString
                        End If
                        dtlLosvorgabe = Nothing
                    End If
                End If
                If InStr(strID, "-") <> 0 Then
                    ' strID * -1 turns "-42" into 42 by implicit numeric conversion. The LEFT
                    ' JOINs keep the preset row even when lookup IDs are null, leaving their texts
                    ' empty.
                    Dim dtrLosvorgabe As DataRow = DorlaVex.C_Data.Table("SELECT LOS_VORGABE.ID,LOS_VORGABE.LOSNR,LOS_VORGABE.ID_T_HOLZSORTE,T_HOLZSORTE.KURZ AS T_HOLZSORTEKURZ, T_HOLZSORTE.LANG AS T_HOLZSORTELANG,LOS_VORGABE.ID_T_HOLZART,T_HOLZART.KURZ AS T_HOLZARTKURZ, T_HOLZART.LANG AS T_HOLZARTLANG,LOS_VORGABE.ID_T_GKL,T_GKL.KURZ AS T_GKLKURZ, T_GKL.LANG AS T_GKLLANG,LOS_VORGABE.ID_T_STKL_VON,T_STKLVON.KURZ AS T_STKLVONKURZ,LOS_VORGABE.ID_T_STKL_BIS,T_STKLBIS.KURZ AS T_STKLBISKURZ,LOS_VORGABE.LAENGE_VON, LOS_VORGABE.LAENGE_BIS,LOS_VORGABE.ID_T_NA, T_NA.KURZ As T_NA_KURZ, T_NA.LANG As T_NA_LANG,LOS_VORGABE.ID_T_KALAMITAET, T_KALAMITAET.KURZ As T_KALAMITAET_KURZ, T_KALAMITAET.LANG As T_KALAMITAET_LANG,LOS_VORGABE.ID_T_RINDENKENNZ,T_RINDENKENNZ.KURZ AS T_RINDENKENNZKURZ,T_RINDENKENNZ.LANG AS T_RINDENKENNZLANG,LOS_VORGABE.ID_ADR FROM LOS_VORGABE LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LOS_VORGABE.ID_T_HOLZSORTE LEFT JOIN T_HOLZART ON T_HOLZART.ID = LOS_VORGABE.ID_T_HOLZART LEFT JOIN T_GKL ON T_GKL.ID = LOS_VORGABE.ID_T_GKL LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = LOS_VORGABE.ID_T_RINDENKENNZ LEFT JOIN T_KALAMITAET On T_KALAMITAET.ID = LOS_VORGABE.ID_T_KALAMITAET LEFT JOIN T_NA ON T_NA.ID = LOS_VORGABE.ID_T_NA WHERE LOS_VORGABE.ID = " & strID * -1).Rows(0)
                    ' Each lookup is set only when the preset holds a value, so empty preset
                    ' fields keep what the user entered. Holzsorte, Holzart, Stkl, Laenge and
                    ' Rindenkennz also get their change handlers called so dependent fields
                    ' update; GKL, NA and Kalamitaet get ValueCheck only.
                    If dtrLosvorgabe.Item("ID_T_HOLZSORTE").ToString <> "" Then
                        uchHolzsorte.ValueID = dtrLosvorgabe.Item("ID_T_HOLZSORTE").ToString
                        uchHolzsorte.Value = dtrLosvorgabe.Item("T_HOLZSORTEKURZ").ToString
                        uchHolzsorte.ValueLong = dtrLosvorgabe.Item("T_HOLZSORTELANG").ToString
                        uchHolzsorte.ValueCheck()
                        uchHolzsorte_ValueChanged()
                    End If
                    If dtrLosvorgabe.Item("ID_T_HOLZART").ToString <> "" Then
                        uchHolzart.ValueID = dtrLosvorgabe.Item("ID_T_HOLZART").ToString
                        uchHolzart.Value = dtrLosvorgabe.Item("T_HOLZARTKURZ").ToString
                        uchHolzart.ValueLong = dtrLosvorgabe.Item("T_HOLZARTLANG").ToString
                        uchHolzart.ValueCheck()
                        uchHolzart_ValueChanged()
                    End If
                    If dtrLosvorgabe.Item("ID_T_GKL").ToString <> "" Then
                        uchGkl.ValueID = dtrLosvorgabe.Item("ID_T_GKL").ToString
                        uchGkl.Value = dtrLosvorgabe.Item("T_GKLKURZ").ToString
                        uchGkl.ValueLong = dtrLosvorgabe.Item("T_GKLLANG").ToString
                        uchGkl.ValueCheck()
                    End If
                    ' Only the lower bounds, STKL_VON and LAENGE_VON, are copied into the form.
                    If dtrLosvorgabe.Item("ID_T_STKL_VON").ToString <> "" Then
                        uchStkl.ValueID = dtrLosvorgabe.Item("ID_T_STKL_VON").ToString
                        uchStkl.Value = dtrLosvorgabe.Item("T_STKLVONKURZ").ToString
                        uchStkl.ValueCheck()
                        uchStkl_ValueChanged()
                    End If
                    If dtrLosvorgabe.Item("LAENGE_VON").ToString <> "" Then
                        ucnLaenge.Value = dtrLosvorgabe.Item("LAENGE_VON").ToString
                        ucnLaenge_ValueChanged()
                    End If
                    If dtrLosvorgabe.Item("ID_T_NA").ToString <> "" Then
                        uchNA.ValueID = dtrLosvorgabe.Item("ID_T_NA").ToString
                        uchNA.Value = dtrLosvorgabe.Item("T_NA_KURZ").ToString
                        uchNA.ValueLong = dtrLosvorgabe.Item("T_NA_LANG").ToString
                        uchNA.ValueCheck()
                    End If
                    If dtrLosvorgabe.Item("ID_T_KALAMITAET").ToString <> "" Then
                        uchKalamitat.ValueID = dtrLosvorgabe.Item("ID_T_KALAMITAET").ToString
                        uchKalamitat.Value = dtrLosvorgabe.Item("T_KALAMITAET_KURZ").ToString
                        uchKalamitat.ValueLong = dtrLosvorgabe.Item("T_KALAMITAET_LANG").ToString
                        uchKalamitat.ValueCheck()
                    End If
                    If dtrLosvorgabe.Item("ID_T_RINDENKENNZ").ToString <> "" Then
                        uchRindenkennz.ValueID = dtrLosvorgabe.Item("ID_T_RINDENKENNZ").ToString
                        uchRindenkennz.Value = dtrLosvorgabe.Item("T_RINDENKENNZKURZ").ToString
                        uchRindenkennz.ValueLong = dtrLosvorgabe.Item("T_RINDENKENNZLANG").ToString
                        uchRindenkennz.ValueCheck()
                        uchRindenkennz_ValueChanged()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' While lot rebuilding is offered, a lot number may only be typed once an Erfassungsart is
    ''' set, because the preset lookup filters by it; otherwise the key is swallowed and focus moves
    ''' there.
    ''' </summary>
    Private Sub uctLosKopf_ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs) Handles uctLosKopf.ValueKeyPress
        If bbiLosNeubildung.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            If uchErfassungsart.Value = "" Then
                LanviVo.C_MssgBox.Meldung("FE-HE-18", LanviVo.ucMssgBoxTyp.Critical, "", "")
                e.Handled = True
                uchErfassungsart.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the focused HAB row ID, or 0 when no data row is focused (negative handle), together
    ''' with the header ID, read-only flag and active tab name. The dialog is disposed before a True
    ''' result reloads the rows.
    ''' </summary>
    Private Sub bbiAuftrag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuftrag.ItemClick
        Dim lngHAB_ID As Integer = 0
        If gvHabdaten.FocusedRowHandle >= 0 AndAlso gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle).Item("ID").ToString <> "" Then
            lngHAB_ID = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle).Item("ID").ToString
        End If
        Dim frm As New F_HAB_Auftrag
        Dim res As Boolean = frm.Run(IdHabKopf, lngHAB_ID, bolReadOnly, xtcHAB.SelectedTabPage.Name)
        frm.Dispose()
        If res Then
            RefreshHab(0)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the order dialog, using the natural-data dialog.
    ''' </summary>
    Private Sub bbiNatural_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNatural.ItemClick
        Dim lngHAB_ID As Integer = 0
        If gvHabdaten.FocusedRowHandle >= 0 AndAlso gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle).Item("ID").ToString <> "" Then
            lngHAB_ID = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle).Item("ID").ToString
        End If
        Dim frm As New F_HAB_Natural
        Dim res As Boolean = frm.Run(IdHabKopf, lngHAB_ID, bolReadOnly, xtcHAB.SelectedTabPage.Name)
        frm.Dispose()
        If res Then
            RefreshHab(0)
        End If
    End Sub

    ''' <summary>
    ''' In read-only mode the user gets message FE-G1-25. Otherwise runCustProc for
    ''' "HAB_KOPF"/"LIEFERSCHEIN" acts as a gate, and the reconciliation dialog opens only when it
    ''' returns True.
    ''' </summary>
    Private Sub bbiLieferschein_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLieferschein.ItemClick
        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Critical, "", "")
        Else
            If runCustProc("HAB_KOPF", "LIEFERSCHEIN", IdHabKopf) Then
                Dim frm As New F_BRIRIVO_AbgleichHAB
                If frm.RunModal(IdHabKopf) Then
                    RefreshHab(0)
                End If
                frm.Dispose()
            End If
        End If
    End Sub

    Private Sub bbiCIM_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCIM.ItemClick
        c_hab.OnCIM_ItemClick(ParentForm, IdHabKopf)
    End Sub

    Private Sub bbiLosNeubildung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLosNeubildung.ItemClick
        If bolReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Critical, "", "")
        Else
            ' The type ID is the Tag of the first checked HabArt bar item, or 0 when none is
            ' checked.
            Dim ID_T_HABART As Integer = 0
            For i As Integer = 0 To lHabArt.Count - 1 Step 1
                If lHabArt(i).Checked Then
                    ID_T_HABART = CType(lHabArt(i), DevExpress.XtraBars.BarItem).Tag
                    Exit For
                End If
            Next
            If c_hab.OnLosNeubildung_ItemClick(IdHabKopf, ID_T_HABART) Then
                ' On success the lot header is reloaded before the rows. The focus handler then
                ' runs with Nothing arguments to resync the detail fields, and bolChange marks the
                ' form as changed.
                RefreshHabLosKopf(0)
                RefreshHab(0)
                gvHabdaten_FocusedRowChanged(Nothing, Nothing)
                bolChange = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the lot's presets in the same order as the lot lookup and stops at the first one the
    ''' HAB row pIdHab satisfies; that preset's address, if any, becomes the row's invoice address.
    ''' </summary>
    Private Sub HRDLosvorgabe(ByVal pIdHab As Integer)
        Dim strADR As String = ""
        Dim strWhere As String = ""
        Dim strSQLtmp As String = "LOSVORGABE"
        Dim strFromWhere As String = ""
        MidetorNGgen.C_Selection.MainFromWhere(strSQLtmp, strFromWhere, strWhere, ucHabKopf.AclID)
        Dim dtlLosvorgabe As DataTable = DorlaVex.C_Data.Table("SELECT LOS_VORGABE.ID,LOS_VORGABE.ID_T_HOLZSORTE,LOS_VORGABE.ID_T_HOLZART,LOS_VORGABE.ID_T_GKL,T_STKLVON.LDNR AS T_STKLVON,T_STKLBIS.LDNR AS T_STKLBIS,LOS_VORGABE.LAENGE_VON, LOS_VORGABE.LAENGE_BIS,LOS_VORGABE.ID_T_NA,LOS_VORGABE.ID_T_KALAMITAET,LOS_VORGABE.ID_T_RINDENKENNZ,LOS_VORGABE.ID_ADR FROM LOS_VORGABE LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS WHERE " & strWhere & " AND LOS_VORGABE.LOSNR = '" & Replace(uctLosKopf.Value, "'", "''") & "' ORDER BY LOS_VORGABE.ORDNUNG,LOS_VORGABE.ID")
        For i As Integer = 0 To dtlLosvorgabe.Rows.Count - 1 Step 1
            ' Each preset yields a query on the single row pIdHab with one condition per non-null
            ' criterion. Stkl is compared by the LDNR range, and lengths get comma replaced by dot
            ' so SQL parses them (4,5 becomes 4.5). A count of 1 means every set criterion holds,
            ' so a preset with all criteria null matches any existing row.
            If DorlaVex.C_Data.Table("SELECT HAB.ID FROM HAB LEFT JOIN T_STKL ON T_STKL.ID = HAB.ID_T_STKL WHERE HAB.ID = " & pIdHab & If(IsDBNull(dtlLosvorgabe.Rows(i).Item("ID_T_HOLZSORTE")), "", " AND HAB.ID_T_HOLZSORTE = " & dtlLosvorgabe.Rows(i).Item("ID_T_HOLZSORTE").ToString) & If(IsDBNull(dtlLosvorgabe.Rows(i).Item("ID_T_HOLZART")), "", " AND HAB.ID_T_HOLZART = " & dtlLosvorgabe.Rows(i).Item("ID_T_HOLZART").ToString) & If(IsDBNull(dtlLosvorgabe.Rows(i).Item("ID_T_GKL")), "", " AND HAB.ID_T_GKL = " & dtlLosvorgabe.Rows(i).Item("ID_T_GKL").ToString) & If(IsDBNull(dtlLosvorgabe.Rows(i).Item("T_STKLVON")), "", " AND T_STKL.LDNR >= " & dtlLosvorgabe.Rows(i).Item("T_STKLVON").ToString) & If(IsDBNull(dtlLosvorgabe.Rows(i).Item("T_STKLBIS")), "", " AND T_STKL.LDNR <= " & dtlLosvorgabe.Rows(i).Item("T_STKLBIS").ToString) & If(IsDBNull(dtlLosvorgabe.Rows(i).Item("LAENGE_VON")), "", " AND HAB.LAENGE >= " & dtlLosvorgabe.Rows(i).Item("LAENGE_VON").ToString.Replace(",", ".")) & If(IsDBNull(dtlLosvorgabe.Rows(i).Item("LAENGE_BIS")), "", " AND HAB.LAENGE <= " & dtlLosvorgabe.Rows(i).Item("LAENGE_BIS").ToString.Replace(",", ".")) & If(IsDBNull(dtlLosvorgabe.Rows(i).Item("ID_T_NA")), "", " AND HAB.ID_T_NA = " & dtlLosvorgabe.Rows(i).Item("ID_T_NA").ToString) & If(IsDBNull(dtlLosvorgabe.Rows(i).Item("ID_T_KALAMITAET")), "", " AND HAB.ID_T_KALAMITAET = " & dtlLosvorgabe.Rows(i).Item("ID_T_KALAMITAET").ToString) & If(IsDBNull(dtlLosvorgabe.Rows(i).Item("ID_T_RINDENKENNZ")), "", " AND HAB.ID_T_RINDENKENNZ = " & dtlLosvorgabe.Rows(i).Item("ID_T_RINDENKENNZ").ToString)).Rows.Count = 1 Then
                ' A matching preset without ID_ADR still ends the loop, so no later preset is
                ' tried.
                If dtlLosvorgabe.Rows(i).Item("ID_ADR").ToString <> "" Then
                    ' strWhere is reused here for the address filter and strADR receives its FROM
                    ' part. The batch below runs only if the address is visible under that filter.
                    ' It inserts the HAB_RECH_DATA row for this category only when missing (LEFT
                    ' JOIN with IS NULL), then sets ID_ADR. Contract references survive only if
                    ' the address is unchanged, because the CASE reads the pre-update ID_ADR.
                    MidetorNGgen.C_Selection.MainFromWhere("ADR_KUNDE_HELP", strADR, strWhere, ucHabKopf.AclID)
                    Dim lngAdrKat As Integer = DorlaVex.C_Data.Table("SELECT MIN(ID) FROM T_KAT_ADRESS WHERE IST_AUSGANGSRECHNUNG=1").Rows(0).Item(0)
                    'Zuordnung durchführen
                    DorlaVex.C_Data.ExecuteSQL(String.Format("IF 1 = (SELECT COUNT(ADR.ID) CNT FROM " & strADR & " WHERE " & strWhere & If(strWhere = "", "", " AND ") & " ADR.ID = {0})" & vbNewLine & "BEGIN" & vbNewLine & "INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG) SELECT KOPF.ID," & lngAdrKat & "," & ID_User & "," & ID_User & " FROM (SELECT " & pIdHab & " AS ID) KOPF LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = KOPF.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & lngAdrKat & " WHERE HAB_RECH_DATA.ID IS NULL" & vbNewLine & "UPDATE HAB_RECH_DATA SET ID_ADR = {0},ID_VERTRAG_KOPF   = CASE WHEN ID_ADR = {0} THEN ID_VERTRAG_KOPF   ELSE NULL END,ID_VERTRAG_MENGEN = CASE WHEN ID_ADR = {0} THEN ID_VERTRAG_MENGEN ELSE NULL END FROM HAB_RECH_DATA WHERE HAB_RECH_DATA.ID_HAB = " & pIdHab & " AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & lngAdrKat & vbNewLine & "END", dtlLosvorgabe.Rows(i).Item("ID_ADR").ToString))
                End If
                ' The first matching preset wins.
                Exit For
            End If
        Next
        dtlLosvorgabe = Nothing
    End Sub
    ''' <summary>
    ''' Besides plain diameters, the field accepts length and diameter typed together, which are
    ''' split into ucnLaenge and ucnDm.
    ''' </summary>
    Private Sub ucnDm_ValueChanged() Handles ucnDm.ValueChanged
        ' Takes the culture's decimal separator as the second character of 0 formatted "0.0".
        Dim strComSep As String = Mid(to_string(0, "0.0"), 2, 1)
        ' One above the largest whole length the length field holds, e.g. ValueSize 5 and
        ' ValueDecimal 2 give "999" + 1 = 1000. A split is applied only when the resulting length
        ' stays below it.
        Dim dblMindestLaenge As Double = CDbl(StrDup(ucnLaenge.ValueSize - ucnLaenge.ValueDecimal, "9")) + 1
        Dim ikrt As Integer = Microsoft.VisualBasic.InStr(1, ucnDm.Value, strComSep)
        ' Splitting starts only once exactly three digits follow the separator or, without a
        ' separator, at least three characters are present.
        If If(ikrt > 0, Len(Mid(ucnDm.Value, ikrt + 1, Len(ucnDm.Value) - ikrt)) = 3, Len(ucnDm.Value) >= 3) Then
            If Not IsNumeric(ucnDm.Value) Then ucnDm.Value = 0
            Dim dblDm As Double = CDbl(ucnDm.Value)
            If ikrt > 0 Then
                Dim iLaenge As Integer
                Dim lDm As String
                Dim dblLaenge As Double = 0
                Dim dblDm0 As Double = 0
                Dim i As Integer
                Dim ilen As Integer
                ilen = Len(ucnDm.Value) - ikrt
                iLaenge = Fix(ucnDm.Value)
                lDm = Mid(ucnDm.Value, ikrt + 1, ilen)
                ' Trace for "25,345": the loop runs for i = 1 and 2, and the last i with remainder
                ' under 200 wins. With three fraction digits that is i = 2: diameter 345 mod 100 =
                ' 45 and length 25 + Fix(3.45)/10 = 25.3.
                If CDbl(lDm) > 9 Then
                    For i = 1 To Len(lDm) - 1
                        If CDbl(lDm) Mod 10 ^ i < 200 Then
                            dblLaenge = CDbl(lDm) Mod 10 ^ i
                            dblDm0 = Fix(CDbl(lDm) / 10 ^ i)
                            dblDm0 = dblDm0 / 10 ^ (Len(lDm) - i)
                        End If
                    Next i
                    If dblMindestLaenge > iLaenge + dblDm0 Then
                        ucnLaenge.Value = iLaenge + dblDm0
                        ucnDm.Value = dblLaenge
                    End If
                Else
                    ' A fraction of 9 or less, e.g. "25,005", means length only: 25 + 5/10 = 25.5,
                    ' with diameter 0.
                    If dblMindestLaenge > iLaenge + CDbl(lDm) / 10 Then
                        ucnLaenge.Value = iLaenge + CDbl(lDm) / 10
                        ucnDm.Value = 0
                    End If
                End If
                ' Rewrites numeric zeros, such as text "0,0", as plain 0.
                If CDbl(ucnLaenge.Value) = 0 Then
                    ucnLaenge.Value = 0
                End If
                If CDbl(ucnDm.Value) = 0 Then
                    ucnDm.Value = 0
                End If
            ElseIf dblDm > 200 Then
                ' Without a separator, values above 200 hold length and diameter: 2545 gives
                ' length 25 and diameter 45. Values up to 200 stay plain diameters.
                If dblMindestLaenge > CLng(dblDm) \ 100 Then
                    ucnDm.Value = dblDm Mod 100
                    ucnLaenge.Value = CLng(dblDm) \ 100
                End If
            End If
            ' The diameter is written back as a whole-number string, with blank text taken as 0.
            ucnDm.Value = to_string(CDbl(IIf(Trim(ucnDm.Value) = "", "0", ucnDm.Value)), "#0")
        End If
        ' In single-stem mode the bark value is recalculated, then the volume, counting one piece
        ' for class IdKlstFstuck. ucnMenge_ValueChanged passes the new volume on.
        If Erfassungsart_EINZELSTAMM_CALC Then
            cl_HabDll.CalculateRinde(uchRindenkennz.ValueID, ucnRindeWert.Value, uchHolzart.ValueID, tsRindeProzent.IsOn, ucnDm.Value, Me.ucHabKopf.ucdHab.Value)
            ucnMenge.Value = WfpTimber.TimberCalculator.CalculateRundKubatur(IIf(uchKlst.ValueID = IdKlstFstuck, 1, ucnStk.Value), ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, MengeRundungEinzel)
            ucnMenge_ValueChanged()
        End If
        ' The strength class is recalculated on every change, including input too short to split.
        CalculateStkl()
    End Sub
    ''' <summary>
    ''' Limits typing so ValueChanged sees at most three digits after the separator.
    ''' </summary>
    Private Sub ucnDm_ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs) Handles ucnDm.ValueKeyPress
        With e
            Select Case .KeyChar
                ' Enter and other control characters such as Backspace pass through unchanged.
                Case Chr(13)
                Case Chr(0) To Chr(32)
                ' Either separator key is mapped to the culture's separator, and a second
                ' separator is rejected.
                Case "."c, ","c
                    .KeyChar = Mid(to_string(0, "0.0"), 2, 1)
                    If InStr(ucnDm.Value, .KeyChar) Then
                        .Handled = True
                    End If
                Case "0"c To "9"c
                    Dim pos As Integer = InStr(ucnDm.Value, Mid(to_string(0, "0.0"), 2, 1))
                    ' SelectionStart is zero-based and InStr one-based, so in "25,3" a caret at 2
                    ' (before the comma) edits the whole part and a caret at 3 edits the fraction.
                    ' Text up to and including the separator is capped at 10 characters, and the
                    ' fraction at 3 digits.
                    If pos = 0 Or CType(ucnDm.Controls("txtValue"), DevExpress.XtraEditors.TextEdit).SelectionStart < pos Then
                        Dim s As String
                        If pos = 0 Then
                            s = ucnDm.Value
                        Else
                            s = Strings.Left(ucnDm.Value, pos)
                        End If
                        If Len(s) >= 10 Then
                            .Handled = True
                        End If
                    Else
                        If Len(Mid(ucnDm.Value, pos)) - 1 >= 3 Then
                            .Handled = True
                        End If
                    End If
                ' Letters and other symbols are rejected.
                Case Else
                    .Handled = True
            End Select
        End With

    End Sub

    Private Sub uctLosNr_ValueChanged() Handles uctLosNr.ValueChanged
    End Sub
End Class
