' Fills the change form's lookup controls from the HAB rows whose IDs are listed in the temporary
' table #tmp_Ander. It first works out a shared ACL id and a shared HAB_KOPF id, each kept only
' when the selection maps to exactly one. It then loads fifteen relation-table lookups, all
' restricted by that ACL. Erfassungsart, Waldbesitzer, WaldbesitzerLos and Holzsorte are prefilled
' with a value only when every selected row agrees on it, and are blanked otherwise. The
' ValueCheck calls run last, and Holzsorte is prefilled only after Erfassungsart has been
' resolved.
Imports DevExpress.XtraEditors
Imports LanviVo
Imports DorlaVex
Imports WfpNGgen

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Daten pro Werttyp verknüpfen"
    Public Sub ValueDataRelated()

        ' Stays 0 unless the selected rows' headers share exactly one ACL, so a mixed selection
        ' gets the filter for ACL 0.
        Dim ID_ACL As Integer = 0
        Dim dt As DataTable

        dt = C_Data.Table("SELECT DISTINCT ID_ACL FROM HAB_KOPF WHERE HAB_KOPF.ID IN (SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander))")

        ' Prefixing "0" turns an empty or NULL value into 0 instead of failing; for example "12"
        ' becomes "012", which converts to 12.
        If dt.Rows.Count = 1 Then ID_ACL = CInt("0" & dt.Rows(0)("ID_ACL").ToString)

        dt = Nothing

        ' Sets the form field IDHabKopf_ifOnlyOne. It holds a header id only when all selected
        ' rows belong to one HAB_KOPF, and 0 when they span several headers or the temp table is
        ' empty.
        dt = C_Data.Table("SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)")
        If dt.Rows.Count = 1 Then
            IDHabKopf_ifOnlyOne = CInt(dt.Rows(0)("ID_HAB_KOPF"))
        Else
            IDHabKopf_ifOnlyOne = 0
        End If

        dt = Nothing

        ' The same filter text is pasted between the type condition and ORDER BY in all fifteen
        ' lookups below, so changing it changes every one of them.
        Dim ACL_FILTER As String = C_Selection.ACL("T_RELTABLE", ID_ACL)

        ' Header lookups for positions 1 to 5 of module HAB_KOPF. ISNULL treats a NULL UNZULASSIG
        ' as allowed, and entries are shown in LDNR order.
        C_Comm.uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 1) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 2) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 3) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG  , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 4) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 5) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")

        ' The lot lookups reuse the HAB_KOPF position configuration, so positions 1 to 5 here list
        ' the same entries as the header controls above.
        C_Comm.uchSQL(uchRelTable1Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 1) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable2Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 2) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable3Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 3) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable4Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 4) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable5Los, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB_KOPF' AND POS = 5) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")

        ' Row-level lookups read their position configuration from module HAB instead of HAB_KOPF.
        C_Comm.uchSQL(uchRelTable1Hab, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB' AND POS = 1) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable2Hab, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB' AND POS = 2) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable3Hab, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB' AND POS = 3) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable4Hab, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB' AND POS = 4) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")
        C_Comm.uchSQL(uchRelTable5Hab, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'HAB' AND POS = 5) " & ACL_FILTER & " ORDER BY T_RELTABLE.LDNR")


        ' A control is refilled only when it is locked or still empty, so an unlocked value the
        ' user already chose is kept.
        If uchErfassungsart.ValueLock Or uchErfassungsart.Value = "" Then
            ' DISTINCT over id, short and long text yields one row only when every selected row
            ' has the same Erfassungsart. If all of them are NULL, the LEFT JOIN still returns one
            ' row, and ToString gives empty strings.
            dt = C_Data.Table("SELECT DISTINCT HAB.ID_T_ERFASSUNGSART,T_ERFASSUNGSART.KURZ,T_ERFASSUNGSART.LANG FROM HAB LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART WHERE HAB.ID IN (SELECT ID FROM #tmp_Ander)")

            If dt.Rows.Count = 1 Then
                uchErfassungsart.ValueID = dt.Rows(0)("ID_T_ERFASSUNGSART").ToString
                uchErfassungsart.Value = dt.Rows(0)("KURZ").ToString
                uchErfassungsart.ValueLong = dt.Rows(0)("LANG").ToString
            Else
                uchErfassungsart.ValueID = ""
                uchErfassungsart.Value = ""
                uchErfassungsart.ValueLong = ""
            End If

            dt = Nothing
        End If

        If uchWaldbesitzer.ValueLock Or uchWaldbesitzer.Value = "" Then
            ' The owner is read from HAB_KOPF_DEF through each selected row's header, so rows
            ' under different headers with the same owner still give a single row.
            dt = C_Data.Table("SELECT DISTINCT HAB_KOPF_DEF.ID_ADR_WB,ADR.NUMMER,ADR.KURZBEZEICHNUNG FROM HAB_KOPF_DEF LEFT JOIN ADR ON ADR.ID = HAB_KOPF_DEF.ID_ADR_WB WHERE HAB_KOPF_DEF.ID_HAB_KOPF IN( SELECT HAB.ID_HAB_KOPF FROM HAB WHERE HAB.ID IN (SELECT ID FROM #tmp_Ander))")

            If dt.Rows.Count = 1 Then
                uchWaldbesitzer.ValueID = dt.Rows(0)("ID_ADR_WB").ToString
                uchWaldbesitzer.Value = dt.Rows(0)("NUMMER").ToString
                uchWaldbesitzer.ValueLong = dt.Rows(0)("KURZBEZEICHNUNG").ToString
            Else
                uchWaldbesitzer.ValueID = ""
                uchWaldbesitzer.Value = ""
                uchWaldbesitzer.ValueLong = ""
            End If

            dt = Nothing
        End If

        If uchWaldbesitzerLos.ValueLock Or uchWaldbesitzerLos.Value = "" Then
            ' The LEFT JOIN keeps rows that have no lot header; they add a NULL-owner row. A
            ' selection that mixes such rows with lot rows therefore returns two rows and blanks
            ' the control.
            dt = C_Data.Table("SELECT DISTINCT HAB_LOS_KOPF.ID_ADR_WB,ADR.NUMMER,ADR.KURZBEZEICHNUNG FROM HAB LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF LEFT JOIN ADR ON ADR.ID = HAB_LOS_KOPF.ID_ADR_WB WHERE  HAB.ID IN (SELECT ID FROM #tmp_Ander)")

            If dt.Rows.Count = 1 Then
                uchWaldbesitzerLos.ValueID = dt.Rows(0)("ID_ADR_WB").ToString
                uchWaldbesitzerLos.Value = dt.Rows(0)("NUMMER").ToString
                uchWaldbesitzerLos.ValueLong = dt.Rows(0)("KURZBEZEICHNUNG").ToString
            Else
                uchWaldbesitzerLos.ValueID = ""
                uchWaldbesitzerLos.Value = ""
                uchWaldbesitzerLos.ValueLong = ""
            End If

            dt = Nothing
        End If

        ' Called after all owner fields are settled and before the Holzsorte prefill.
        uchQuasator.ValueCheck()

        ' Holzsorte is prefilled only once Erfassungsart has an id. If Erfassungsart was cleared
        ' above because the selection was mixed, Holzsorte keeps its current value.
        If uchErfassungsart.ValueID <> "" And (uchHolzsorte.ValueLock Or uchHolzsorte.Value = "") Then
            dt = C_Data.Table("SELECT DISTINCT HAB.ID_T_HOLZSORTE,T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG FROM HAB LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE WHERE HAB.ID IN (SELECT ID FROM #tmp_Ander)")

            ' As with Erfassungsart, a single distinct row means all selected rows share one
            ' Holzsorte.
            If dt.Rows.Count = 1 Then
                uchHolzsorte.ValueID = dt.Rows(0)("ID_T_HOLZSORTE").ToString
                uchHolzsorte.Value = dt.Rows(0)("KURZ").ToString
                uchHolzsorte.ValueLong = dt.Rows(0)("LANG").ToString
            Else
                uchHolzsorte.ValueID = ""
                uchHolzsorte.Value = ""
                uchHolzsorte.ValueLong = ""
            End If

            dt = Nothing
        End If
        ' Runs on every call, whether or not the prefill above changed the control.
        uchHolzsorte.ValueCheck()

        ' These checks also run on every call, in this fixed order, after Holzsorte has been set
        ' or left as it was.
        uchHolzart.ValueCheck()

        uchGkl.ValueCheck()

        uchStkl.ValueCheck()

    End Sub
#End Region



End Class
