' Handles the time-entry grid and the lookup fields that depend on the chosen order. Grid events
' tie row navigation, double-click editing and refresh to the ribbon buttons' state. Choosing an
' order in uchAuftrag_Kopf runs one query per dependent lookup, all filtered by that order's ID.
' Each lookup is then cleared, auto-filled from a single match, or kept only if its current ID is
' still offered. Worker, machine and goods lookups are locked against each other so only one kind
' is picked, and every lookup is re-checked before RequiredGeoPosition runs.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports DorlaVex
Imports DorlaVex.C_Data
Imports LanviVo.C_Comm
Imports WfpNGgen
Imports MidetorNGgen
Imports CalneRio

Partial Public Class F_Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub gv_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvArbeitsZeit.BeforeLeaveRow
        ' Focus can leave the current grid row only while bbiClose is enabled, so row navigation
        ' follows that button's state.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' The detail dialog gets the focused row's ID and the table name "ZEIT_ERFASSUNG", and is
        ' disposed as soon as Run returns.
        Dim fi As New F_DetailInfo()
        fi.Run(gvArbeitsZeit.GetFocusedRowCellValue("ID"), "ZEIT_ERFASSUNG")
        fi.Dispose()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' The save runs first. The form is closed only if bbiBearbeiten is enabled afterwards, so
        ' a save that leaves it disabled keeps the form open.
        bbiSpeichern.PerformClick()
        If bbiBearbeiten.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    '**************************************************************************************************************************************************
    '* Grid Variablen
    Private Sub gvArbeitsZeit_DoubleClick(sender As Object, e As EventArgs) Handles gvArbeitsZeit.DoubleClick
        ' A double-click starts editing only when the edit button is both enabled and visible.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim lv As GridView = CType(sender, GridView)
            ' MousePosition is in screen coordinates, so it is converted to the grid control's
            ' client coordinates before the hit test.
            Dim pt As Point = CType(lv.GridControl, Control).PointToClient(System.Windows.Forms.Control.MousePosition)
            Dim info As GridHitInfo = lv.CalcHitInfo(pt)
            ' Only double-clicks on a data row trigger editing. Clicks on headers or empty grid
            ' space are ignored.
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvStamm_RowCountChanged(sender As Object, e As EventArgs) Handles gvArbeitsZeit.RowCountChanged
        ' The sender is late-bound here. When the row count changes and a data row is still
        ' focused, the focused-row handler runs again with Nothing as its event args, so the
        ' dependent fields follow the changed data.
        Dim row = sender.GetDataRow(sender.FocusedRowHandle)
        If Not IsNothing(row) Then
            gvStamm_FocusedRowChanged(gvArbeitsZeit, Nothing)
        End If
    End Sub


    Private Sub uchAuftrag_Kopf_ValueDataSource() Handles uchAuftrag_Kopf.ValueDataSource
        Dim s As String = ""

        ' The inner query collects orders that have an assigned address of category type 'ARBEI'
        ' that is not flagged UNZULASSIG and passes the ACL filter for IdAcl. GROUP BY reduces
        ' this to one row per order. The outer join drops orders that have a DATUM_ABSCHLIESEN,
        ' and the list is sorted by NUMMER.
        s = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG FROM (" _
            & "SELECT AUFTRAG_ADR_ARB.ID_AUFTRAG_KOPF FROM ADR INNER JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID INNER JOIN T_KAT_ADRESS On T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS And T_KAT_ADRESS.TYP = 'ARBEI' INNER JOIN AUFTRAG_ADR_ARB ON AUFTRAG_ADR_ARB.ID_ADR = ADR.ID " _
            & "WHERE ADR.UNZULASSIG = 0" & C_Selection.ACL("ADR", IdAcl) _
            & " GROUP BY AUFTRAG_ADR_ARB.ID_AUFTRAG_KOPF" _
            & ") KOPF INNER JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = KOPF.ID_AUFTRAG_KOPF AND AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " _
            & "ORDER BY AUFTRAG_KOPF.NUMMER"

        uchSQL(uchAuftrag_Kopf, s)
    End Sub

    ''' <summary>
    ''' Cascades a newly chosen order into every dependent lookup. Each lookup follows the same
    ''' three-way rule: no candidate rows clears the value, one row fills ID, number and long text,
    ''' and several rows keep the current choice only if its ID is among them.
    ''' </summary>
    Private Sub uchAuftrag_Kopf_ValueChanged() Handles uchAuftrag_Kopf.ValueChanged
        Dim dt As DataTable
        ' Prefixing "0" keeps the SQL valid when no order is chosen: an empty ValueID gives "= 0",
        ' and ValueID "15" gives "= 015", which SQL reads as 15.
        dt = Table("SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG As KURZ FROM AUFTRAG_ADR_ARB INNER JOIN ADR ON ADR.ID = AUFTRAG_ADR_ARB.ID_ADR WHERE  AUFTRAG_ADR_ARB.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " ORDER BY ADR.NUMMER")
        ' With no workers assigned to the order, the worker lookup is cleared and locked. With
        ' exactly one, it is filled and unlocked.
        If dt.Rows.Count = 0 Then
            uchArbeiter.Value = ""
            uchArbeiter.ValueLock = True
        ElseIf dt.Rows.Count = 1 Then
            uchArbeiter.ValueID = dt.Rows(0)("ID").ToString
            uchArbeiter.Value = dt.Rows(0)("NUMMER").ToString
            uchArbeiter.ValueLong = dt.Rows(0)("KURZ").ToString
            uchArbeiter.ValueLock = False
        Else
            ' CInt("0" & ValueID) turns an empty selection into 0. Field(Of Integer) expects the
            ' ID column to be typed as Integer.
            If (From r As DataRow In dt
                Where r.Field(Of Integer)("ID") = CInt("0" & uchArbeiter.ValueID)).Any = False Then
                uchArbeiter.Value = ""
            End If
            uchArbeiter.ValueLock = False
        End If
        dt = Nothing

        dt = Table("SELECT MASCHINENBUCH.ID,MASCHINENBUCH.NUMMER,MASCHINENBUCH.NAME As KURZ FROM AUFTRAG_MASCHINENBUCH INNER JOIN MASCHINENBUCH ON MASCHINENBUCH.ID = AUFTRAG_MASCHINENBUCH.ID_MASCHINENBUCH LEFT JOIN T_KLR_LOHNARTEN ON T_KLR_LOHNARTEN.ID = MASCHINENBUCH.ID_T_KLR_LOHNARTEN WHERE ISNULL(MASCHINENBUCH.UNZULASSIG,0)=0 AND AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " ORDER BY MASCHINENBUCH.NUMMER")
        If dt.Rows.Count = 0 Then
            uchMaschinenbuch.Value = ""
            uchMaschinenbuch.ValueLock = True
        ElseIf dt.Rows.Count = 1 AndAlso uchArbeiter.ValueLock Then
            uchMaschinenbuch.ValueID = dt.Rows(0)("ID").ToString
            uchMaschinenbuch.Value = dt.Rows(0)("NUMMER").ToString
            uchMaschinenbuch.ValueLong = dt.Rows(0)("KURZ").ToString
            uchMaschinenbuch.ValueLock = False
        Else
            If (From r As DataRow In dt
                Where r.Field(Of Integer)("ID") = CInt("0" & uchMaschinenbuch.ValueID)).Any = False Then
                uchMaschinenbuch.Value = ""
            End If
            uchMaschinenbuch.ValueLock = False
        End If
        dt = Nothing

        dt = Table(" SELECT WARENKATALOG.ID,WARENKATALOG.NUMMER,WARENKATALOG.LANG FROM WARENKATALOG WHERE ISNULL(WARENKATALOG.UNZULASSIG, 0) = 0 " _
            & "AND WARENKATALOG.ID IN (SELECT ID_WARENKATALOG_NUR_INFO FROM AUFTRAG_WAREN WHERE ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & ")")
        If dt.Rows.Count = 0 Then
            uchWarenkatalog.Value = ""
            uchWarenkatalog.ValueLock = True
        ElseIf dt.Rows.Count = 1 AndAlso uchArbeiter.ValueLock AndAlso uchMaschinenbuch.ValueLock Then
            uchWarenkatalog.ValueID = dt.Rows(0)("ID").ToString
            uchWarenkatalog.Value = dt.Rows(0)("NUMMER").ToString
            uchWarenkatalog.ValueLong = dt.Rows(0)("LANG").ToString
            uchWarenkatalog.ValueLock = False
        Else
            If (From r As DataRow In dt
                Where r.Field(Of Integer)("ID") = CInt("0" & uchWarenkatalog.ValueID)).Any = False Then
                uchWarenkatalog.Value = ""
            End If
            uchWarenkatalog.ValueLock = False
        End If
        dt = Nothing


        ' Stores the locks as derived from the order's assignments, before the exclusivity step
        ' below changes them.
        bolLockArbeit = uchArbeiter.ValueLock
        bolLockmasch = uchMaschinenbuch.ValueLock
        bolLockWK = uchWarenkatalog.ValueLock

        ' When exactly one of worker, machine or goods has an ID, the other two are locked. When
        ' none or more than one is set, the locks stay as computed above.
        If uchArbeiter.ValueID <> "" And uchMaschinenbuch.ValueID = "" And uchWarenkatalog.ValueID = "" Then
            uchMaschinenbuch.ValueLock = True
            uchWarenkatalog.ValueLock = True
        ElseIf uchArbeiter.ValueID = "" And uchMaschinenbuch.ValueID <> "" And uchWarenkatalog.ValueID = "" Then
            uchArbeiter.ValueLock = True
            uchWarenkatalog.ValueLock = True
        ElseIf uchArbeiter.ValueID = "" And uchMaschinenbuch.ValueID = "" And uchWarenkatalog.ValueID <> "" Then
            uchArbeiter.ValueLock = True
            uchMaschinenbuch.ValueLock = True
        End If

        '***************************************************************
        '* Lohnarten
        uchLohnarten.ValueLock = uchMaschinenbuch.ValueID <> "" Or uchWarenkatalog.ValueID <> ""

        ' The wage-type lookup is locked once a machine or goods entry is chosen. With a machine
        ' chosen, wage type, cost rate and unit are read from that machine-book entry. Otherwise
        ' they come from the order's assigned wage types.
        If uchMaschinenbuch.ValueID <> "" Then
            ' The filter is on a single MASCHINENBUCH.ID. The row's SATZ goes into the cost-rate
            ' field, and the unit short name goes into both unit labels.
            dt = Table(" SELECT T_KLR_LOHNARTEN.ID, T_KLR_LOHNARTEN.NUMMER,T_KLR_LOHNARTEN.LANG AS KURZ, MASCHINENBUCH.SATZ , T_ME.KURZ AS T_MEKURZ FROM MASCHINENBUCH  " _
                & " LEFT JOIN T_KLR_LOHNARTEN ON T_KLR_LOHNARTEN.ID = MASCHINENBUCH.ID_T_KLR_LOHNARTEN  " _
                & " LEFT JOIN T_ME ON T_ME.ID = MASCHINENBUCH.ID_T_ME " _
                & " WHERE MASCHINENBUCH.ID = 0" & uchMaschinenbuch.ValueID)
            If dt.Rows.Count = 0 Then
                uchLohnarten.Value = ""
            ElseIf dt.Rows.Count = 1 Then
                uchLohnarten.ValueID = dt.Rows(0)("ID").ToString
                uchLohnarten.Value = dt.Rows(0)("NUMMER").ToString
                uchLohnarten.ValueLong = dt.Rows(0)("KURZ").ToString
                ucnKostenSatz.Value = dt.Rows(0)("SATZ").ToString
                lcME.Text = dt.Rows(0)("T_MEKURZ").ToString
                lcME2.Text = lcME.Text
            Else
                If (From r As DataRow In dt
                    Where r.Field(Of Integer)("ID") = CInt("0" & uchLohnarten.ValueID)).Any = False Then
                    uchLohnarten.Value = ""
                End If
            End If
            dt = Nothing
        Else
            ' Offers only the wage types assigned to the order. It uses the same three-way rule,
            ' but leaves the lock unchanged.
            dt = Table(" SELECT T_KLR_LOHNARTEN.ID, T_KLR_LOHNARTEN.NUMMER,T_KLR_LOHNARTEN.LANG AS KURZ " _
                & "FROM T_KLR_LOHNARTEN INNER JOIN AUFTRAG_T_KLR_LOHNARTEN ON AUFTRAG_T_KLR_LOHNARTEN.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_LOHNARTEN.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_LOHNARTEN.ID_T_KLR_LOHNARTEN = T_KLR_LOHNARTEN.ID WHERE AUFTRAG_T_KLR_LOHNARTEN.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
                & " ORDER BY T_KLR_LOHNARTEN.NUMMER")
            If dt.Rows.Count = 0 Then
                uchLohnarten.Value = ""
            ElseIf dt.Rows.Count = 1 Then
                uchLohnarten.ValueID = dt.Rows(0)("ID").ToString
                uchLohnarten.Value = dt.Rows(0)("NUMMER").ToString
                uchLohnarten.ValueLong = dt.Rows(0)("KURZ").ToString
            Else
                If (From r As DataRow In dt
                    Where r.Field(Of Integer)("ID") = CInt("0" & uchLohnarten.ValueID)).Any = False Then
                    uchLohnarten.Value = ""
                End If
            End If
            dt = Nothing
        End If

        ' Cost carriers assigned to the order use the same fill rule as the other lookups. Like
        ' the following lookups, this one never changes ValueLock.
        dt = Table(" SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG As KURZ FROM T_KLR_KOSTENTRAEGER INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER ON AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
        & " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER")
        If dt.Rows.Count = 0 Then
            uchKostenTraeger.Value = ""
        ElseIf dt.Rows.Count = 1 Then
            uchKostenTraeger.ValueID = dt.Rows(0)("ID").ToString
            uchKostenTraeger.Value = dt.Rows(0)("NUMMER").ToString
            uchKostenTraeger.ValueLong = dt.Rows(0)("KURZ").ToString
        Else
            If (From r As DataRow In dt
                Where r.Field(Of Integer)("ID") = CInt("0" & uchKostenTraeger.ValueID)).Any = False Then
                uchKostenTraeger.Value = ""
            End If
        End If
        dt = Nothing

        ' The extra condition keeps activities with no ID_ACL_ORG or with the current one. With
        ' IdAcl 3, rows with ID_ACL_ORG NULL or 3 pass, and rows with ID_ACL_ORG 5 are dropped.
        dt = Table(" SELECT T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG As KURZ FROM T_KLR_TAETIGKEIT INNER JOIN AUFTRAG_T_KLR_TAETIGKEIT ON AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = T_KLR_TAETIGKEIT.ID WHERE AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
        & " AND ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & IdAcl & ") = " & IdAcl _
        & " ORDER BY T_KLR_TAETIGKEIT.NUMMER")
        If dt.Rows.Count = 0 Then
            uchTaetigKeit.Value = ""
        ElseIf dt.Rows.Count = 1 Then
            uchTaetigKeit.ValueID = dt.Rows(0)("ID").ToString
            uchTaetigKeit.Value = dt.Rows(0)("NUMMER").ToString
            uchTaetigKeit.ValueLong = dt.Rows(0)("KURZ").ToString
        Else
            If (From r As DataRow In dt
                Where r.Field(Of Integer)("ID") = CInt("0" & uchTaetigKeit.ValueID)).Any = False Then
                uchTaetigKeit.Value = ""
            End If
        End If
        dt = Nothing


        ' Projects assigned to the order, sorted by number.
        dt = Table(" SELECT T_KLR_PROJEKT.ID,  T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG As KURZ FROM T_KLR_PROJEKT INNER JOIN AUFTRAG_T_KLR_PROJEKT ON AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
        & " ORDER BY T_KLR_PROJEKT.NUMMER")
        If dt.Rows.Count = 0 Then
            uchProjekt.Value = ""
        ElseIf dt.Rows.Count = 1 Then
            uchProjekt.ValueID = dt.Rows(0)("ID").ToString
            uchProjekt.Value = dt.Rows(0)("NUMMER").ToString
            uchProjekt.ValueLong = dt.Rows(0)("KURZ").ToString
        Else
            If (From r As DataRow In dt
                Where r.Field(Of Integer)("ID") = CInt("0" & uchProjekt.ValueID)).Any = False Then
                uchProjekt.Value = ""
            End If
        End If
        dt = Nothing


        ' Revenue groups assigned to the order, sorted by number.
        dt = Table(" SELECT T_KLR_ERLOESGRUPPE.ID,  T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG As KURZ FROM T_KLR_ERLOESGRUPPE INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE ON AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID WHERE AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
        & " ORDER BY T_KLR_ERLOESGRUPPE.NUMMER")
        If dt.Rows.Count = 0 Then
            uchErloesGruppe.Value = ""
        ElseIf dt.Rows.Count = 1 Then
            uchErloesGruppe.ValueID = dt.Rows(0)("ID").ToString
            uchErloesGruppe.Value = dt.Rows(0)("NUMMER").ToString
            uchErloesGruppe.ValueLong = dt.Rows(0)("KURZ").ToString
        Else
            If (From r As DataRow In dt
                Where r.Field(Of Integer)("ID") = CInt("0" & uchErloesGruppe.ValueID)).Any = False Then
                uchErloesGruppe.Value = ""
            End If
        End If
        dt = Nothing


        ' Operation numbers assigned to the order, sorted by number.
        dt = Table(" SELECT T_KLR_BETRIEBSNR.ID,T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG As KURZ FROM T_KLR_BETRIEBSNR INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR ON AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
        & " ORDER BY T_KLR_BETRIEBSNR.NUMMER")
        If dt.Rows.Count = 0 Then
            uchBetriebsNr.Value = ""
        ElseIf dt.Rows.Count = 1 Then
            uchBetriebsNr.ValueID = dt.Rows(0)("ID").ToString
            uchBetriebsNr.Value = dt.Rows(0)("NUMMER").ToString
            uchBetriebsNr.ValueLong = dt.Rows(0)("KURZ").ToString
        Else
            If (From r As DataRow In dt
                Where r.Field(Of Integer)("ID") = CInt("0" & uchBetriebsNr.ValueID)).Any = False Then
                uchBetriebsNr.Value = ""
            End If
        End If
        dt = Nothing


        ' For measures, NAME is aliased as NUMMER and BEMERKUNG serves as the long text. The LEFT
        ' JOIN on T_OBRINO_MASSNAHMEN adds no selected column.
        dt = Table("SELECT OBRINO_KOPF.ID, OBRINO_KOPF.NAME NUMMER, OBRINO_KOPF.BEMERKUNG FROM OBRINO_KOPF LEFT JOIN  T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN INNER JOIN AUFTRAG_OBRINO_MASSNAHME ON AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF AND AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
        & " ORDER BY OBRINO_KOPF.NAME")
        If dt.Rows.Count = 0 Then
            uchObrinoMassnahme.Value = ""
        ElseIf dt.Rows.Count = 1 Then
            uchObrinoMassnahme.ValueID = dt.Rows(0)("ID").ToString
            uchObrinoMassnahme.Value = dt.Rows(0)("NUMMER").ToString
            uchObrinoMassnahme.ValueLong = dt.Rows(0)("BEMERKUNG").ToString
        Else
            If (From r As DataRow In dt
                Where r.Field(Of Integer)("ID") = CInt("0" & uchObrinoMassnahme.ValueID)).Any = False Then
                uchObrinoMassnahme.Value = ""
            End If
        End If
        dt = Nothing

        ' Reads WO_KURZ and WO_LANG instead of NUMMER and KURZ. The query has no ORDER BY, so the
        ' database decides the row order.
        dt = Table("SELECT T_QUASATOR.ID, T_QUASATOR.WO_KURZ, T_QUASATOR.WO_LANG FROM AUFTRAG_T_QUASATOR INNER JOIN T_QUASATOR ON T_QUASATOR.ID = AUFTRAG_T_QUASATOR.ID_T_QUASATOR WHERE AUFTRAG_T_QUASATOR.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID)
        If dt.Rows.Count = 0 Then
            uchQuasator.Value = ""
        ElseIf dt.Rows.Count = 1 Then
            uchQuasator.ValueID = dt.Rows(0)("ID").ToString
            uchQuasator.Value = dt.Rows(0)("WO_KURZ").ToString
            uchQuasator.ValueLong = dt.Rows(0)("WO_LANG").ToString
        Else
            If (From r As DataRow In dt
                Where r.Field(Of Integer)("ID") = CInt("0" & uchQuasator.ValueID)).Any = False Then
                uchQuasator.Value = ""
            End If
        End If
        dt = Nothing

        ' Each lookup is checked again after the values set above. The wage-type change handler is
        ' called directly, so its follow-up runs for the wage type chosen here.
        ' RequiredGeoPosition runs last, once all lookups are settled.
        uchArbeiter.ValueCheck()
        uchMaschinenbuch.ValueCheck()
        uchLohnarten.ValueCheck()
        uchLohnarten_ValueChanged()
        uchKostenTraeger.ValueCheck()
        uchTaetigKeit.ValueCheck()
        uchProjekt.ValueCheck()
        uchErloesGruppe.ValueCheck()
        uchBetriebsNr.ValueCheck()
        uchObrinoMassnahme.ValueCheck()
        uchQuasator.ValueCheck()
        RequiredGeoPosition()
    End Sub

    ''' <summary>
    ''' Lists the workers assigned to the chosen order, using the same join and sort as the worker
    ''' query in the order cascade. With no order chosen, the filter becomes "= 0".
    ''' </summary>
    Private Sub uchArbeiter_ValueDataSource() Handles uchArbeiter.ValueDataSource
        Dim s As String = "SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG As KURZ FROM AUFTRAG_ADR_ARB INNER JOIN ADR ON ADR.ID = AUFTRAG_ADR_ARB.ID_ADR WHERE AUFTRAG_ADR_ARB.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
        & " ORDER BY ADR.NUMMER"

        uchSQL(uchArbeiter, s)
    End Sub

    ''' <summary>
    ''' Lists the order's machines that are not flagged UNZULASSIG. This matches the candidate set
    ''' the order cascade uses when deciding whether to auto-fill the machine.
    ''' </summary>
    Private Sub uchMaschinenbuch_ValueDataSource() Handles uchMaschinenbuch.ValueDataSource
        Dim s As String

        s = "SELECT MASCHINENBUCH.ID,MASCHINENBUCH.NUMMER,MASCHINENBUCH.NAME As KURZ FROM AUFTRAG_MASCHINENBUCH INNER JOIN MASCHINENBUCH ON MASCHINENBUCH.ID = AUFTRAG_MASCHINENBUCH.ID_MASCHINENBUCH WHERE ISNULL(MASCHINENBUCH.UNZULASSIG,0)=0 AND AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID _
        & " ORDER BY MASCHINENBUCH.NUMMER"

        uchSQL(uchMaschinenbuch, s)
    End Sub

End Class
