' Shows the HAB rows of one HAB_KOPF grouped by LIEFERSCHEIN, lets the user assign a LIEFERSCHEIN
' to each group, then runs C_LieferscheinAbgleich for each accepted assignment. Run stores the
' HAB_KOPF id, fills the grid through RefreshData and restores the saved grid layout before
' showing the form, and closing saves that layout again. RefreshData loads candidate LIEFERSCHEIN
' rows into dataSourceLieferschein and uses them to pre-fill LIEFERSCHEIN_ID wherever FREITEXT1
' equals a NUMMER. bbiAbgleich reads the edited grid and works through the temp table #ID_S, whose
' name it hands to C_LieferscheinAbgleich. It then sets bolCheck and reloads the grid.
Imports ObneZo.C_Setup_Hab

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.ComponentModel

Partial Public Class F_BRIRIVO_AbgleichHAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController

#Region "Lokale Variable "
#End Region
    ''' <summary>
    ''' Opens the form modeless, so the returned bolCheck is read as soon as Show returns, before
    ''' the user can start a reconciliation.
    ''' </summary>
    Public Function Run(ByVal pIdHabKopf As Integer) As Boolean
        Return Run(False, pIdHabKopf)
    End Function


    ''' <summary>
    ''' Opens the form as a dialog, so the returned bolCheck is read only after the form closes and
    ''' reflects any run of bbiAbgleich.
    ''' </summary>
    Public Function RunModal(ByVal pIdHabKopf As Integer) As Boolean
        Return Run(True, pIdHabKopf)
    End Function

    Private Function Run(ByVal RunModal As Boolean, ByVal pIdHabKopf As Integer) As Boolean
        bolReadOnly = False

        IdHabKopf = pIdHabKopf
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim action As New CalneRio.C_FormAction(Me)
        action.InitCustomActionMenu()

        ' ID_HAB_KOPF is hidden in the grid but still present in the data row; when no data row is
        ' focused (handle below zero) the action yields 0.
        action.CustomRibbonAction("HAB_KOPF", Function() If(gvHAB.FocusedRowHandle >= 0, gvHAB.GetDataRow(gvHAB.FocusedRowHandle)("ID_HAB_KOPF").ToString(), 0))


        ' Runs before LoadFormDX so the grid columns exist when the saved layout is applied.
        RefreshData()

        LanviVo.C_Position.LoadFormDX(Me, gcHab)


        If RunModal Then
            Me.ShowDialog()
        Else
            Show()
        End If
        Return bolCheck
    End Function

    Private Sub F_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Counterpart of LoadFormDX in Run, keeping the grid layout between openings.
        LanviVo.C_Position.SaveFormDX(Me, gcHab)
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()
    End Sub

    Private Sub bbiAbgleich_ItemClick(ByVal sender As System.Object, ByVal e As ItemClickEventArgs) Handles bbiAbgleich.ItemClick
        ' Commits a value still being typed into a LIEFERSCHEIN_ID cell, so GetDataRow below sees
        ' it.
        gvHAB.CloseEditor()

        'Bestimmung Anzahl

        DorlaVex.C_Data.ExecuteSQL("CREATE TABLE #ID_S (ID integer)")


        ' The object gets only the name of the temp table; any rows in #ID_S are added through its
        ' calls, since this method itself only creates, reads and drops the table.
        Dim obj As New C_LieferscheinAbgleich("#ID_S")
        Dim al As New ArrayList()
        For i As Integer = 0 To gvHAB.DataRowCount - 1
            If gvHAB.GetDataRow(i)("LIEFERSCHEIN_ID").ToString <> "" Then
                ' The "0" prefix is harmless for the non-empty text checked above: "57" becomes
                ' "057", which converts to 57.
                If obj.AllowAbgleich(CType("0" & gvHAB.GetDataRow(i)("LIEFERSCHEIN_ID").ToString, Integer)) Then

                    ' Each entry pairs the chosen LIEFERSCHEIN id (index 0) with its HAB_KOPF id
                    ' (index 1), in grid row order.
                    al.Add(New Object() {gvHAB.GetDataRow(i)("LIEFERSCHEIN_ID"), gvHAB.GetDataRow(i)("ID_HAB_KOPF")})

                End If
            End If
        Next

        ' With nothing to reconcile the temp table is dropped here, because the normal drop
        ' further down is skipped by Exit Sub.
        If al.Count = 0 Then
            DorlaVex.C_Data.ExecuteSQL("DROP TABLE #ID_S")
            LanviVo.C_MssgBox.Meldung("FE-LG-12{" &
            ColString("432") & "}", LanviVo.ucMssgBoxTyp.MsgWarn, "", "")
            Exit Sub
        End If

        bolCheck = True
        ValvaLia.WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))
        For i As Integer = 0 To al.Count - 1

            ' The counter is one-based, e.g. the third of five entries shows "3/5".
            ValvaLia.WaitFormDialog.SetWaitFormDescription(ColString("2599") & "  " & i + 1 & "/" & al.Count)
            Dim idBririvo As Integer = CType(CType(al(i), Object())(0), Integer)
            Dim idKopf As Integer = CType(CType(al(i), Object())(1), Integer)
            obj.Abgleich(idBririvo, idKopf)
        Next
        ' SetVertragArray is called only when the Abgleich calls left at least one id in #ID_S,
        ' and then only for HAB rows with those ids.
        If DorlaVex.C_Data.Table("SELECT TOP 1 ID FROM #ID_S").Rows.Count > 0 Then
            c_hab.SetVertragArray(Me, "HAB.ID IN (SELECT ID FROM #ID_S) ", 0, "LIEFERSCHEINABGLEICH")
        End If
        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #ID_S")
        ValvaLia.WaitFormDialog.CloseForm()

        ' Reloads the grid so newly linked groups show their LIEFERSCHEIN and drop out of the
        ' candidate list.
        RefreshData()
    End Sub

    'Refresh gcHAB
    Private Sub RefreshData()
        ValvaLia.WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))
        ' The Finally block closes the wait form even if a query or the grid setup throws.
        Try
        ' Candidate LIEFERSCHEIN ids: the LEFT JOIN to HAB combined with
        ' HAB.ID_LIEFERSCHEIN_DETAIL IS NULL keeps only detail rows that no HAB row points to yet,
        ' and the ACL text appended at the end limits the result further.
        Dim sqlSubBririvo = " SELECT  LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN " &
            " FROM LIEFERSCHEIN_DETAIL  " &
            " LEFT JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID =  LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN  " &
            " LEFT JOIN  HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " &
            " WHERE LIEFERSCHEIN.IST_VORLAGE = 0 AND LIEFERSCHEIN.IST_VORFRACHT =0 " &
            " AND LIEFERSCHEIN.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT IS NULL " &
            " AND LIEFERSCHEIN.DATUM_STORNO IS NULL " &
            " AND HAB.ID_LIEFERSCHEIN_DETAIL Is NULL " &
            MidetorNGgen.C_Selection.ACL("LIEFERSCHEIN", LanviVo.C_SharedData.ID_ACL)

        ' STUFF with FOR XML PATH joins the trimmed NUMMER of every LIEFERSCHEIN sharing the same
        ' GUID_GROUPING, the row itself included: numbers A1 and A2 give ", A1, A2", and removing
        ' the first two characters leaves "A1, A2".
        Dim sql = "SELECT  LIEFERSCHEIN.ID,LIEFERSCHEIN.NUMMER,LIEFERSCHEIN.NUMMER_EXTERN, " &
            " LIEFERSCHEIN.DATUM_LIEFERSCHEIN, " &
            " LIEFERSCHEIN_GROUP= STUFF((SELECT ', ' + LTRIM(RTRIM(LI_GROUP.NUMMER)) FROM LIEFERSCHEIN M " &
            "  INNER JOIN LIEFERSCHEIN LI_GROUP ON LI_GROUP.GUID_GROUPING  =M.GUID_GROUPING WHERE M.ID = LIEFERSCHEIN.ID FOR XML PATH('')), 1, 2, '') , " &
            " ADR_KUNDE.NUMMER AS ADR_KUNDE_NUMMER, ADR_KUNDE.KURZBEZEICHNUNG AS ADR_KUNDE_KURZBEZEICHNUNG, " &
            " ADR_TRANSPORTER.NUMMER AS ADR_TRANSPORTER_NUMMER, ADR_TRANSPORTER.KURZBEZEICHNUNG ADR_TRANSPORTER_KURZBEZEICHNUNG,  " &
            " ADR_LIEFERANT.NUMMER AS ADR_LIEFERANT_NUMMER, ADR_LIEFERANT.KURZBEZEICHNUNG AS ADR_LIEFERANT_KURZBEZEICHNUNG  " &
             " FROM LIEFERSCHEIN " &
             " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = LIEFERSCHEIN.ID_ADR_KUNDE " &
             " LEFT JOIN ADR ADR_LIEFERANT ON ADR_LIEFERANT.ID = LIEFERSCHEIN.ID_ADR_LIEFERANT " &
             " LEFT JOIN ADR ADR_TRANSPORTER ON ADR_TRANSPORTER.ID = LIEFERSCHEIN.ID_ADR_TRANSPORTER " &
             " LEFT JOIN ADR ADR_LIEFERUNG ON ADR_LIEFERUNG.ID = LIEFERSCHEIN.ID_ADR_LIEFERUNG " &
             " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = LIEFERSCHEIN.ID_ADR_LAGERPLATZ " &
             " WHERE LIEFERSCHEIN.ID IN (" & sqlSubBririvo & ") " &
             " ORDER BY LIEFERSCHEIN.NUMMER, LIEFERSCHEIN.ID "
        dataSourceLieferschein = DorlaVex.C_Data.Table(sql)

        ' One row per HAB_KOPF and linked LIEFERSCHEIN, with STK and KUBATUR summed;
        ' LIEFERSCHEIN_ID starts as NULL and serves as the user's input column, and EDIT is 1 for
        ' groups that have no LIEFERSCHEIN_DETAIL yet.
        sql = "SELECT HAB.ID_HAB_KOPF," &
        "  HAB_KOPF.NAME" &
        "  ,HAB_KOPF_DEF.FREITEXT1" &
        "  ,SUM(HAB.STK) SUM_STK, SUM(HAB.KUBATUR) SUM_KUBATUR" &
        "  ,LIEFERSCHEIN.NUMMER LIEFERSCHEIN_NUMMER , LIEFERSCHEIN.DATUM_LIEFERSCHEIN" &
        "  ,CAST( NULL AS INT) AS LIEFERSCHEIN_ID  " &
        " ,CAST( CASE WHEN LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN IS NULL THEN 1 ELSE 0 END AS BIT)  EDIT" &
        "  ,LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN " &
        " FROM HAB " &
        " INNER JOIN HAB_KOPF ON HAB_KOPF.ID= HAB.ID_HAB_KOPF " &
        " LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF= HAB_KOPF.ID " &
        " LEFT JOIN LIEFERSCHEIN_DETAIL ON LIEFERSCHEIN_DETAIL.ID= HAB.ID_LIEFERSCHEIN_DETAIL " &
        " LEFT JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID = LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN " &
        " WHERE HAB_KOPF.ID=0" & IdHabKopf & " GROUP BY  HAB.ID_HAB_KOPF," &
        "  HAB_KOPF.NAME, HAB_KOPF_DEF.FREITEXT1,LIEFERSCHEIN.NUMMER,LIEFERSCHEIN.DATUM_LIEFERSCHEIN, LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN " &
        " ORDER BY LIEFERSCHEIN_NUMMER  "

        Dim dt As DataTable = DorlaVex.C_Data.Table(sql)
        For i As Integer = 0 To dt.Rows.Count - 1
            ' For unlinked groups only, the first candidate whose NUMMER equals FREITEXT1 exactly
            ' is pre-selected. The candidates are ordered by NUMMER and then ID, so among
            ' duplicate numbers the lowest ID wins.
            If CType(dt.Rows(i)("EDIT"), Boolean) And dt.Rows(i)("FREITEXT1").ToString <> "" Then
                For ii As Integer = 0 To dataSourceLieferschein.Rows.Count - 1
                    If dataSourceLieferschein.Rows(ii)("NUMMER").ToString = dt.Rows(i)("FREITEXT1").ToString Then
                        dt.Rows(i)("LIEFERSCHEIN_ID") = dataSourceLieferschein.Rows(ii)("ID")
                        Exit For
                    End If
                Next

            End If
        Next

        gcHab.DataSource = dt
        ' Builds the grid columns from the DataTable now, so the loop below can configure them.
        gcHab.ForceInitialize()
        With gvHAB
            For i As Integer = 0 To .Columns.Count - 1
                ' Every column except LIEFERSCHEIN_ID is locked, so the user can change only the
                ' assignment.
                If .Columns(i).FieldName <> "LIEFERSCHEIN_ID" Then
                    .Columns(i).OptionsColumn.AllowEdit = False
                    .Columns(i).OptionsColumn.AllowFocus = False
                    .Columns(i).OptionsColumn.ReadOnly = True
                    .Columns(i).OptionsColumn.TabStop = False
                    JalviVia.C_GridDX.ColumnDisabled(.Columns(i))
                End If
                Select Case .Columns(i).FieldName
                    Case "LIEFERSCHEIN_ID"
                        .Columns(i).Caption = ColString("3227")
                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).OptionsColumn.AllowFocus = True
                        .Columns(i).OptionsColumn.ReadOnly = False
                        .Columns(i).OptionsColumn.TabStop = True
                        ' The input column also cannot be hidden by the user.
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "NAME"
                        .Columns(i).Caption = ColString("432")
                    Case "FREITEXT1"
                        .Columns(i).Caption = ColString("532")
                    Case "SUM_KUBATUR"
                        .Columns(i).Caption = ColString("576")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(i), "0.00")
                    Case "SUM_STK"
                        .Columns(i).Caption = ColString("573")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(i), "0.00")
                    Case "LIEFERSCHEIN_NUMMER"
                        .Columns(i).Caption = ColString("2215")
                    Case "DATUM_LIEFERSCHEIN"
                        .Columns(i).Caption = ColString("2218")
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(i), "dd.MM.YYYY")
                    ' Columns not named above are hidden (ID_HAB_KOPF, EDIT, ID_LIEFERSCHEIN), but
                    ' their values stay in the data rows that Run and bbiAbgleich read.
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        Finally
            ValvaLia.WaitFormDialog.CloseForm()
        End Try
    End Sub
End Class
