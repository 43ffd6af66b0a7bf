' Handles the ribbon's edit and delete buttons for a forest-care contract form, and links
' Gemarkung and Quasator records to a plan. Each click is routed first by the outer tab (planning
' or proof) and then by the inner tab, and the focused grid row's "ID" column supplies every key.
' Adding a link inserts a row only if none exists yet, fills an empty ORTSNAME, and can add the
' linked area to HEKTAR after a prompt; removing a link can subtract that area again, never below
' zero. The values in uctOrtname and ucnHektar are written back to WPV_PLAN as soon as they
' change, and sortiment changes re-derive the plan's head fields from its sortiment rows.
Imports System.Data
Imports System.Globalization
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports LanviVo
Imports LanviVo.C_SharedData

Partial Public Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Acts only on the planning tab. After the material or sortiment dialog, focus is cleared and
    ''' the plan is reloaded, whatever the dialog returned and whichever inner tab is selected.
    ''' </summary>
    Private Sub bbiEditData_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEditData.ItemClick

        If xtcWpv.SelectedTabPage.Name = xtpWpvPlanung.Name Then


            ' A negative handle means no data row is focused, for example in an empty grid or on a
            ' group row, so the user gets a notice and nothing else happens.
            If gvPlanung.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
                Exit Sub
            End If


            Dim ID_PLAN As Integer = CInt(gvPlanung.GetDataRow(gvPlanung.FocusedRowHandle)("ID").ToString)


            Select Case xtcPlanungTables.SelectedTabPage.Name

                Case xtpPlanMaterial.Name
                    If gvMaterial.FocusedRowHandle < 0 Then
                        C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
                        Exit Sub
                    End If

                    Dim iD_PLAN_MATERIAL As Integer = CInt(gvMaterial.GetDataRow(gvMaterial.FocusedRowHandle)("ID").ToString)

                    Dim frmWPVPlanMaterial As New F_WPV_Material
                    ' The material list is reloaded only when Run returns True, but the dialog is
                    ' disposed in both cases.
                    If frmWPVPlanMaterial.Run(bolReadOnly, ID_PLAN, iD_PLAN_MATERIAL) Then

                        RefreshPlanMaterial(ID_PLAN)

                    End If
                    frmWPVPlanMaterial.Dispose()


                Case xtpPlanSort.Name

                    If gvSort.FocusedRowHandle < 0 Then
                        C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
                        Exit Sub
                    End If

                    Dim iD_PLAN_SORT As Integer = CInt(gvSort.GetDataRow(gvSort.FocusedRowHandle)("ID").ToString)

                    Dim frmWPVPlanSort As New F_WPV_Sortiment
                    If frmWPVPlanSort.Run(bolReadOnly, ID_PLAN, iD_PLAN_SORT) Then

                        ' A changed sortiment re-derives the plan's quantity and assortment fields
                        ' instead of only reloading a list.
                        UpdatePlanSortiment(ID_PLAN)

                    End If
                    frmWPVPlanSort.Dispose()


            End Select


            gvPlanung.FocusInvalidRow()
            RefreshPlanung(ID_PLAN)

        End If

    End Sub

    ''' <summary>
    ''' Deletes in the planning or proof tab. Each branch needs its own focused row, and any Exit
    ''' Sub also skips WPV_changed at the end.
    ''' </summary>
    Private Sub bbiDelData_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelData.ItemClick

        Select Case xtcWpv.SelectedTabPage.Name
            Case xtpWpvPlanung.Name

                If gvPlanung.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
                    Exit Sub
                End If

                Dim ID_PLAN As Integer = CInt(gvPlanung.GetDataRow(gvPlanung.FocusedRowHandle)("ID").ToString)


                Select Case xtcPlanungTables.SelectedTabPage.Name
                    Case xtpPlanGem.Name
                        ' The Gemarkung and Quasator helpers ask for confirmation themselves. The
                        ' plan is reloaded again below.
                        GemarkungDeleteFromPlan(ID_PLAN)

                    Case xtpPlanWO.Name
                        QuasatorDeleteFromPlan(ID_PLAN)

                    Case xtpPlanMaterial.Name
                        If gvMaterial.FocusedRowHandle < 0 Then
                            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
                            Exit Sub
                        End If

                        Dim iD_PLAN_MATERIAL As Integer = CInt(gvMaterial.GetDataRow(gvMaterial.FocusedRowHandle)("ID").ToString)

                        ' The return value is not checked here, unlike the sortiment branch, which
                        ' re-derives the plan head only when C_Delete reports success.
                        C_Delete.WPV_PLAN_MATERIAL(iD_PLAN_MATERIAL)

                    Case xtpPlanSort.Name

                        If gvSort.FocusedRowHandle < 0 Then
                            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
                            Exit Sub
                        End If

                        Dim ID_PLAN_SORT As Integer = CInt(gvSort.GetDataRow(gvSort.FocusedRowHandle)("ID").ToString)

                        If C_Delete.WPV_PLAN_SORTIMENT(ID_PLAN_SORT) Then
                            UpdatePlanSortiment(ID_PLAN)
                        End If


                End Select


                gvPlanung.FocusInvalidRow()
                RefreshPlanung(ID_PLAN)


            ' On the proof tab, only the Gemarkung and Quasator inner tabs delete anything; other
            ' tabs only reload the proof row.
            Case xtpWpvNachweis.Name

                If gvNachweis.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
                    Exit Sub
                End If

                Dim ID_NACH As Integer = CInt(gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle)("ID").ToString)


                Select Case xtcLNWTables.SelectedTabPage.Name

                    Case xtpLNWGem.Name
                        GemarkungDeleteFromLNW(ID_NACH)

                    Case xtpLNWWO.Name
                        QuasatorDeleteFromLNW(ID_NACH)

                End Select


                gvNachweis.FocusInvalidRow()
                RefreshNachweis(ID_NACH)


        End Select

        ' Runs after every branch that reaches this point, including when the outer tab matches
        ' neither case.
        WPV_changed()

    End Sub


    ''' <summary>
    ''' The flag goes straight to ValueLock, so passing True locks all four planning fields.
    ''' </summary>
    Private Sub EnablePlanungField(bolValue As Boolean)
        uchHaGr.ValueLock = bolValue
        uchHsGr.ValueLock = bolValue
        uchEinheit.ValueLock = bolValue
        ucnMengePlan.ValueLock = bolValue

    End Sub

#Region "Menu Planung Gemarkung und Quasator"

    Private Sub GemarkungAddToPlan(ID_PLAN As Integer)

        Dim Frm As New F_A_T_GEMARKUNG

        Dim ID_GEM As String = ""

        ' ID_GEM is checked after RunHelp returns True; it stays empty unless the dialog sets it.
        If Frm.RunHelp(ID_GEM, uchWaldbesitzer.ValueID, "WPV") Then

            If ID_GEM <> "" Then

                Dim sSQL As String

                ' The "0" prefix keeps the SQL valid: ID_PLAN 57 yields "ID_WPV_PLAN=057", which
                ' SQL reads as 57. A non-zero count means the Gemarkung is already linked, so
                ' FE-AD-12 is shown and nothing is inserted.
                If DorlaVex.C_Data.Table(" Select COUNT(ID) FROM WPV_PLAN_T_GEMARKUNG WHERE ID_WPV_PLAN=0" & ID_PLAN & " And ID_T_GEMARKUNG=0" & ID_GEM).Rows(0)(0) = 0 Then

                    sSQL = " INSERT INTO WPV_PLAN_T_GEMARKUNG (DATUM_ANDERUNG, DATUM,ID_USERS,ID_USERS_ANDERUNG,ID_WPV_PLAN,ID_T_GEMARKUNG) VALUES (GETDATE(),GETDATE()," & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & "," & ID_PLAN & " , " & ID_GEM & ") "
                    DorlaVex.C_Data.ExecuteSQL(sSQL)

                    ' Only the first link made while the name is empty fills ORTSNAME. Single
                    ' quotes are doubled before the value is written.
                    If uctOrtname.Value = "" Then
                        sSQL = "Select T_GEMARKUNG.ORTSNAME FROM T_GEMARKUNG WHERE T_GEMARKUNG.ID = 0" & ID_GEM
                        uctOrtname.Value = DorlaVex.C_Data.Table(sSQL).Rows(0)("ORTSNAME").ToString
                        sSQL = "UPDATE WPV_PLAN Set ORTSNAME = " & IIf(uctOrtname.Value = "", "NULL", "'" & Replace(uctOrtname.Value, "'", "''") & "'") & "  WHERE ID =0" & ID_PLAN
                        DorlaVex.C_Data.ExecuteSQL(sSQL)
                    End If

                    sSQL = "SELECT T_GEMARKUNG.HEKTAR FROM T_GEMARKUNG WHERE T_GEMARKUNG.ID =0" & ID_GEM
                    Dim dtTableGemHa As DataTable = DorlaVex.C_Data.Table(sSQL)

                    If dtTableGemHa.Rows.Count > 0 Then

                        If dtTableGemHa.Rows(0)("HEKTAR").ToString <> "" Then

                            ' The area is added only if the Gemarkung has a HEKTAR value and the
                            ' user agrees.
                            If C_MssgBox.Meldung("SI-VE-01{" & ColString("998") & "}", ucMssgBoxTyp.YesNo, "", "") = vbYes Then

                                If ucnHektar.Value = "" Then
                                    ucnHektar.Value = dtTableGemHa.Rows(0)("HEKTAR").ToString
                                Else
                                    ' For example, a field value of 12.5 plus a Gemarkung area of
                                    ' 3.25 gives 15.75.
                                    ucnHektar.Value = CDec(ucnHektar.Value) + CDec(dtTableGemHa.Rows(0)("HEKTAR").ToString)
                                End If

                                ' The invariant culture makes the decimal separator a point, so
                                ' the SQL reads HEKTAR = 15.75 whatever the user's locale.
                                sSQL = "UPDATE WPV_PLAN SET HEKTAR = " & If(ucnHektar.Value = "", "NULL", CDec(ucnHektar.Value).ToString(CultureInfo.InvariantCulture)) & "  WHERE ID =0" & ID_PLAN

                                DorlaVex.C_Data.ExecuteSQL(sSQL)

                            End If

                        End If

                    End If

                    dtTableGemHa = Nothing

                    RefreshPlanung(ID_PLAN)

                Else
                    C_MssgBox.Meldung("FE-AD-12", ucMssgBoxTyp.Info, "", "")
                End If


            End If

        End If

        Frm.Dispose()

    End Sub

    Private Sub GemarkungDeleteFromPlan(ID_PLAN As Integer)
        Dim sSQL As String


        If gvGem.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        Dim ID_GEM As Integer = CInt(gvGem.GetDataRow(gvGem.FocusedRowHandle)("ID").ToString)

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = vbYes Then

            ' The Gemarkung's area is read before the stored procedure runs, so it can be
            ' subtracted afterwards.
            Dim dtTableGemHa As DataTable = DorlaVex.C_Data.Table("SELECT T_GEMARKUNG.HEKTAR FROM T_GEMARKUNG WHERE T_GEMARKUNG.ID =0" & ID_GEM)

            Try
                DorlaVex.C_Data.ExecuteSQL("wfp_WPV_PLAN_T_GEMARKUNG_DEL", New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID_GEM", ID_GEM), DorlaVex.C_Data.ParBindInt32("ID_PLAN", ID_PLAN), DorlaVex.C_Data.ParBindInt32("ID_USERS", ID_User)})

            Catch ex As Exception
                ' If the procedure fails, the error text is shown, the plan is reloaded and the
                ' area is left unchanged.
                C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Info, "", "")
                RefreshPlanung(ID_PLAN)
                Exit Sub
            End Try


            If dtTableGemHa.Rows.Count > 0 Then

                If dtTableGemHa.Rows(0)("HEKTAR").ToString <> "" Then

                    If C_MssgBox.Meldung("SI-VE-01{" & ColString("998") & "}", ucMssgBoxTyp.YesNo, "", "") = vbYes Then

                        If ucnHektar.Value = "" Then
                            ' An empty field becomes 0, so HEKTAR is stored as 0 rather than NULL.
                            ucnHektar.Value = 0
                        Else
                            ' The result is clamped at zero: 2 minus 3.5 gives 0, while 10 minus
                            ' 3.5 gives 6.5.
                            ucnHektar.Value = If((CDec(ucnHektar.Value) - CDec(dtTableGemHa.Rows(0)("HEKTAR").ToString)) < 0, 0, CDec(ucnHektar.Value) - CDec(dtTableGemHa.Rows(0)("HEKTAR").ToString))
                        End If

                        sSQL = "UPDATE WPV_PLAN SET HEKTAR = " & If(ucnHektar.Value = "", "NULL", CDec(ucnHektar.Value).ToString(CultureInfo.InvariantCulture)) & "  WHERE ID =0" & ID_PLAN
                        DorlaVex.C_Data.ExecuteSQL(sSQL)

                    End If

                End If

            End If

            dtTableGemHa = Nothing

            RefreshPlanung(ID_PLAN)

        End If

    End Sub

    Private Sub QuasatorAddToPlan(ID_PLAN As Integer)

        ' Defaults to the current user's ID_ACL; the contract header's ID_ACL replaces it when
        ' that value is set.
        Dim ID_ACL As Integer = LanviVo.C_SharedData.ID_ACL

        Dim sSQL As String = "SELECT WPV_KOPF.ID_ACL FROM WPV_PLAN INNER JOIN WPV_KOPF ON WPV_KOPF.ID = WPV_PLAN.ID_WPV_KOPF" &
                             " WHERE WPV_PLAN.ID = " & ID_PLAN

        Dim dtTable As DataTable = DorlaVex.C_Data.Table(sSQL)

        ' The row count is used as a Boolean, so any non-zero count counts as true.
        If dtTable.Rows.Count Then

            If dtTable.Rows(0)("ID_ACL").ToString <> "" Then
                ID_ACL = CInt(dtTable.Rows(0)("ID_ACL").ToString)
            End If

        End If

        dtTable = Nothing


        Dim Frm As New F_A_T_QUASATOR

        Dim ID_WO As String = ""

        If Frm.RunHelp(ID_WO, uchWaldbesitzer.ValueID, ID_ACL) Then

            If ID_WO <> "" Then

                ' Same duplicate check as for Gemarkung; an existing link shows FE-AD-11 instead.
                If DorlaVex.C_Data.Table(" SELECT COUNT(ID) FROM WPV_PLAN_T_QUASATOR WHERE ID_WPV_PLAN=0" & ID_PLAN & " AND ID_T_QUASATOR=0" & ID_WO).Rows(0)(0) = 0 Then

                    sSQL = " INSERT INTO WPV_PLAN_T_QUASATOR (DATUM_ANDERUNG, DATUM,ID_USERS,ID_USERS_ANDERUNG,ID_WPV_PLAN,ID_T_QUASATOR) VALUES (GETDATE(),GETDATE()," & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & "," & ID_PLAN & " , " & ID_WO & ") "
                    DorlaVex.C_Data.ExecuteSQL(sSQL)

                    If uctOrtname.Value = "" Then
                        sSQL = "SELECT T_QUASATOR.ORTSNAME FROM T_QUASATOR WHERE T_QUASATOR.ID = 0" & ID_WO
                        ' The name is read by column position, since the query selects only
                        ' ORTSNAME.
                        uctOrtname.Value = DorlaVex.C_Data.Table(sSQL).Rows(0)(0).ToString
                        ' Unlike the Gemarkung variant, this update also stamps the change date
                        ' and user.
                        sSQL = "UPDATE WPV_PLAN SET DATUM_ANDERUNG =GETDATE(), ID_USERS_ANDERUNG=" & LanviVo.C_SharedData.ID_User & ",  ORTSNAME = " & IIf(uctOrtname.Value = "", "NULL", "'" & Replace(uctOrtname.Value, "'", "''") & "'") & "  WHERE ID =0" & ID_PLAN
                        DorlaVex.C_Data.ExecuteSQL(sSQL)
                    End If

                    sSQL = "SELECT T_QUASATOR.HEKTAR FROM T_QUASATOR WHERE T_QUASATOR.ID =0" & ID_WO

                    Dim dtTableWoHa As DataTable = DorlaVex.C_Data.Table(sSQL)

                    If dtTableWoHa.Rows.Count > 0 Then

                        If dtTableWoHa.Rows(0)("HEKTAR").ToString <> "" Then

                            If C_MssgBox.Meldung("SI-VE-01{" & ColString("326") & "}", ucMssgBoxTyp.YesNo, "", "") = vbYes Then

                                If ucnHektar.Value = "" Then
                                    ucnHektar.Value = dtTableWoHa.Rows(0)("HEKTAR").ToString
                                Else
                                    ucnHektar.Value = CDec(ucnHektar.Value) + CDec(dtTableWoHa.Rows(0)("HEKTAR").ToString)
                                End If

                                sSQL = "UPDATE WPV_PLAN SET DATUM_ANDERUNG =GETDATE(), ID_USERS_ANDERUNG=" & LanviVo.C_SharedData.ID_User & ", HEKTAR = " & If(ucnHektar.Value = "", "NULL", CDec(ucnHektar.Value).ToString(CultureInfo.InvariantCulture)) & "  WHERE ID =0" & ID_PLAN
                                DorlaVex.C_Data.ExecuteSQL(sSQL)

                            End If

                        End If

                    End If

                    dtTableWoHa = Nothing

                    RefreshPlanung(ID_PLAN)

                Else
                    C_MssgBox.Meldung("FE-AD-11", ucMssgBoxTyp.Info, "", "")
                End If


            End If

        End If

        Frm.Dispose()

    End Sub
#End Region

    ''' <summary>
    ''' The inner query finds each plan's largest and total MENGE. Joining back on MENGE = largest
    ''' keeps the sortiment row or rows with the biggest quantity. STANDRT_ME attaches the first
    ''' T_ME with FM = 1 to every row, or NULL if there is none.
    ''' </summary>
    Private Sub UpdatePlanSortiment(ID_PLAN As Integer)

        Dim dtTable As DataTable = DorlaVex.C_Data.Table(
            " SELECT S.ID_WPV_PLAN, S.ID_TSM_HAG_WPV,S.ID_TSM_HSG_WPV,S.MENGE,MAX_SORT.TOTAL_MENGE ,STANDRT_ME.ID as ID_T_ME " &
            " FROM WPV_PLAN_SORTIMENT S " &
            " INNER JOIN (" &
            "   SELECT ID_WPV_PLAN, MAX(MENGE) MENGE, SUM(MENGE) AS TOTAL_MENGE  " &
            " FROM WPV_PLAN_SORTIMENT  " &
            " GROUP BY ID_WPV_PLAN " &
            " ) MAX_SORT ON S.ID_WPV_PLAN = MAX_SORT.ID_WPV_PLAN AND S.MENGE = MAX_SORT.MENGE " &
            " LEFT JOIN ( SELECT TOP 1 ID FROM T_ME WHERE ISNULL(FM,0) =1) AS STANDRT_ME on 1=1 " &
            " WHERE S.ID_WPV_PLAN = 0" & ID_PLAN)

        ' With no sortiment rows the plan keeps its old values and WPV_changed is not raised. When
        ' several rows tie for the largest quantity, the first row returned is used.
        If dtTable.Rows.Count Then

            ' For sortiments with quantities 4, 10 and 6, HAG and HSG come from the row with 10
            ' and MENGE_PLAN becomes 20. Commas are replaced with points so the SQL parses the
            ' number.
            DorlaVex.C_Data.ExecuteSQL(
                " UPDATE WPV_PLAN SET " &
                " ID_TSM_HAG_WPV = " & If(dtTable.Rows(0)("ID_TSM_HAG_WPV").ToString = "", " NULL", dtTable.Rows(0)("ID_TSM_HAG_WPV").ToString) & " ," &
                " ID_TSM_HSG_WPV = " & If(dtTable.Rows(0)("ID_TSM_HSG_WPV").ToString = "", " NULL", dtTable.Rows(0)("ID_TSM_HSG_WPV").ToString) & " ," &
                " ID_T_ME = " & If(dtTable.Rows(0)("ID_T_ME").ToString = "", " NULL", dtTable.Rows(0)("ID_T_ME").ToString) & " ," &
                " MENGE_PLAN = " & If(dtTable.Rows(0)("TOTAL_MENGE").ToString = "", " NULL", Replace(dtTable.Rows(0)("TOTAL_MENGE").ToString, ",", ".")) & " ," &
                " DATUM_ANDERUNG= GETDATE() ," &
                " ID_USERS_ANDERUNG = " & ID_User &
                " WHERE ID=0" & ID_PLAN)

            WPV_changed()

        End If

        dtTable = Nothing

    End Sub

End Class
