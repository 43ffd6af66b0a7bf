' Builds the planning grid by loading two result sets from the same stored procedure, a MAIN set
' of contract rows and a DETAIL set of report rows, both filtered by user, ACL, delivery date
' range, transport means, wood type and carrier. Values held in dTransport for a row ID are
' written over the matching DETAIL row; rows without such values take the current interval and a
' carrier looked up from free-text fields. Both tables replace their earlier copies in dsSource,
' joined on ROW_KEY. Contract rows without any detail row are dropped, and the grid columns are
' then captioned, formatted or hidden.
Imports Microsoft.Data.SqlClient
Imports ValvaLia
Imports DorlaVex
Imports LanviVo
Imports JalviVia.C_GridDX


Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub RefreshGrid_TA()

        ' Returns without any query while bolLoad is set, so filter controls changing during form
        ' load do not trigger reloads.
        If bolLoad Then Exit Sub

        WaitFormDialog.ShowForm(Me, CStr(ColString.Item("311")), CStr(ColString.Item("205")))

        ' Prefixing "0" turns an empty filter text into 0 and keeps a number unchanged, e.g. "17"
        ' becomes "017" and then 17, so 0 is passed when no filter is chosen.
        Dim iID_T_TRANSPORTMITTEL As Integer = CInt("0" & If(beiFilterTransportMittel.EditValue Is Nothing, 0, beiFilterTransportMittel.EditValue.ToString))
        Dim iID_T_HOLZART As Integer = CInt("0" & If(beiFilterHolzart.EditValue Is Nothing, 0, beiFilterHolzart.EditValue.ToString))
        Dim iID_ADR_TRANSPORTER As Integer = CInt("0" & If(beiFilteriFrachter.EditValue Is Nothing, 0, beiFilteriFrachter.EditValue.ToString))

        Dim dt As DataTable
        Dim cStore As String

        cStore = "cust_wfp_PLAN_WERK_ASSISTENT"
        ' The MAIN call supplies the parent rows shown in gcVertrag. It takes the same parameters
        ' as the DETAIL call below, so both sets cover the same filter.
        Dim dtVertrag As DataTable = C_Data.Table(cStore, New SqlParameter() { _
                      C_Data.ParBindNVarCh("pTYPE", 50, "MAIN"), _
                      C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                      C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                      C_Data.ParBindDateTime("pDATUM_VON", GetDatumLieferVon()),
                      C_Data.ParBindDateTime("pDATUM_BIS", GetDatumLieferBis()),
                      C_Data.ParBindInt32("pTM_ID", iID_T_TRANSPORTMITTEL),
                      C_Data.ParBindInt32("pHA_ID", iID_T_HOLZART),
                      C_Data.ParBindInt32("pADR_ID", iID_ADR_TRANSPORTER)})

        cStore = "cust_wfp_PLAN_WERK_ASSISTENT"
        dt = C_Data.Table(cStore, New SqlParameter() { _
                          C_Data.ParBindNVarCh("pTYPE", 50, "DETAIL"), _
                          C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                          C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                          C_Data.ParBindDateTime("pDATUM_VON", GetDatumLieferVon()),
                          C_Data.ParBindDateTime("pDATUM_BIS", GetDatumLieferBis()),
                          C_Data.ParBindInt32("pTM_ID", iID_T_TRANSPORTMITTEL),
                          C_Data.ParBindInt32("pHA_ID", iID_T_HOLZART),
                          C_Data.ParBindInt32("pADR_ID", iID_ADR_TRANSPORTER)})

        ' These flag columns are not returned by the procedure and start as DBNull in every row.
        dt.Columns.Add("IS_CHANGED_MENGE", GetType(Boolean))
        dt.Columns.Add("IS_CHANGED_BEMERKUNG", GetType(Boolean))
        dt.Columns.Add("IS_CHANGED_ID_ADR_TRANSPORTER", GetType(Boolean))

        For i As Integer = 0 To dt.Rows.Count - 1

            Dim id As Integer = CInt("0" & dt.Rows(i).Item("ID").ToString())

            ' dTransport is keyed by the DETAIL row ID and holds at least five decimals per entry.
            ' Only positive entries replace the row's value, so a 0 leaves the database value in
            ' place.
            If dTransport.ContainsKey(id) Then

                Dim dV() As Decimal = dTransport.Item(id)

                If dV(0) > 0 Then
                    dt.Rows(i).Item("VALUE_MENGE") = dV(0)
                End If
                If dV(1) > 0 Then
                    dt.Rows(i).Item("VALUE_STK") = dV(1)
                End If
                If dV(2) > 0 Then
                    dt.Rows(i).Item("VALUE_ID_ADR_TRANSPORTER") = dV(2)
                End If
                If dV(3) > 0 Then
                    dt.Rows(i).Item("ID_T_HOLZSORTE") = dV(3)
                End If
                If dV(4) > 0 Then
                    ' dV(4) is read as milliseconds since 1970-01-01 UTC. One millisecond is 10000
                    ' ticks, so 86400000 gives 1970-01-02 00:00 UTC.
                    dt.Rows(i).Item("DATUM_PERIOD") = New DateTime(CLng(dV(4) * 10000 + New DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc).Ticks), DateTimeKind.Utc)
                End If

            Else

                ' Rows with no dTransport entry take the period currently selected in
                ' beiLieferInterval.
                dt.Rows(i).Item("DATUM_PERIOD") = beiLieferInterval.EditValue

                Dim drData As DataTable
                ' The carrier is found by matching ADR.KURZBEZEICHNUNG against FREITEXT1. Because
                ' of the LEFT JOIN, a missing match yields a DBNull ID_ADR, which is then written
                ' into the row.
                drData = C_Data.Table(" SELECT ADR.ID ID_ADR, T_HOLZSORTE.ID ID_T_HOLZSORTE  " & _
                                      " from BEREITSMELDUNG_FREE " & _
                                      " LEFT JOIN ADR ON ADR.KURZBEZEICHNUNG = BEREITSMELDUNG_FREE.FREITEXT1 " & _
                                      " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.KURZ = BEREITSMELDUNG_FREE.FREITEXT2 " & _
                                      " where BEREITSMELDUNG_FREE.ID_BEREITSMELDUNG =0" & id.ToString())

                If drData.Rows.Count > 0 Then
                    ' Only the first matching row is used when several exist.
                    dt.Rows(i).Item("VALUE_ID_ADR_TRANSPORTER") = drData.Rows(0).Item("ID_ADR")
                End If
                drData = Nothing

            End If

        Next

        dtVertrag.TableName = "VERTRAG"
        dt.TableName = "BM"

        ' Relations are cleared first because a DataSet will not remove a table that still takes
        ' part in a relation.
        dsSource.Relations.Clear()

        If dsSource.Tables.Contains("VERTRAG") Then
            dsSource.Tables.Remove("VERTRAG")
        End If
        If dsSource.Tables.Contains("BM") Then
            dsSource.Tables.Remove("BM")
        End If

        dsSource.Tables.Add(dtVertrag)
        dsSource.Tables.Add(dt)

        Try

            Dim listDataRow As New List(Of DataRow)()
            Dim colKey1 As DataColumn = dsSource.Tables("VERTRAG").Columns("ROW_KEY")
            Dim colKey2 As DataColumn = dsSource.Tables("BM").Columns("ROW_KEY")
            ' The relation nests BM rows under VERTRAG rows by ROW_KEY. Passing False creates no
            ' unique or foreign-key constraints, so duplicate keys on either side are allowed.
            dsSource.Relations.Add("BM_DATA", colKey1, colKey2, False)

            Dim bFound As Boolean

            ' Each contract row is compared with every detail row. This costs contract count times
            ' detail count comparisons.
            For Each dataRow As DataRow In dsSource.Tables("VERTRAG").Rows
                bFound = False
                For Each dataRowVertrag As DataRow In dsSource.Tables("BM").Rows
                    If dataRowVertrag("ROW_KEY").Equals(dataRow("ROW_KEY")) Then
                        bFound = True
                    End If
                Next
                If bFound = False Then
                    listDataRow.Add(dataRow)
                End If
            Next
            ' Rows are removed only after the loop, since removing from a Rows collection while
            ' enumerating it throws.
            For Each dr As DataRow In listDataRow
                dsSource.Tables("VERTRAG").Rows.Remove(dr)
            Next

        Catch ex As Exception
            ' The wait form is closed before the message box so it does not stay over the error.
            ' The grid keeps its previous data source.
            WaitFormDialog.CloseForm()
            C_MssgBox.ucMssgBox("Relation Error: Ungültige Datenquelle" & vbNewLine & ex.Message, ucMssgBoxTyp.UnterbruchFehler, "", "")
            Exit Sub
        End Try

        gcVertrag.DataSource = dsSource.Tables("VERTRAG")
        gcVertrag.ForceInitialize()

        ' The unbound column is added only once, because later refreshes reuse the same view
        ' columns.
        If gvVertrag.Columns.Item("CALC_WALDLAGER_MENGE") Is Nothing Then
            Dim gc As New DevExpress.XtraGrid.Columns.GridColumn
            gc.FieldName = "CALC_WALDLAGER_MENGE"
            gc.UnboundDataType = GetType([Decimal])
            ' Nulls count as 0, so SUMME_GEMELDET 120.5 and BEREITS_SUMME_DISPO 40 give 80.5, and
            ' a null reported sum with 40 dispatched gives -40.
            gc.UnboundExpression = "ISNULL([SUMME_GEMELDET],0) -  ISNULL([BEREITS_SUMME_DISPO],0)"
            gc.ShowUnboundExpressionMenu = True
            gc.Visible = True
            gvVertrag.Columns.Add(gc)

        End If

        With gvVertrag
            For iCol As Integer = 0 To .Columns.Count - 1

                Dim strFieldName As String = .Columns(iCol).FieldName
                With .Columns(iCol)

                    .Visible = True
                    .Name = strFieldName
                    ' AUSWAHL is the only editable column, so selection is the only change users
                    ' make in this view.
                    .OptionsColumn.AllowEdit = (strFieldName = "AUSWAHL")

                    Select Case strFieldName
                        Case "AUSWAHL"
                            .Caption = "Auswahl"
                        Case "SUMME_GEMELDET"
                            .Caption = "Summe Gemeldet"
                            gvColumnFormat(gvVertrag.Columns(iCol), "0.00")
                        Case "ANZAHL_GEMELDET"
                            .Caption = "Anzahl Gemeldet"
                            gvColumnFormat(gvVertrag.Columns(iCol), "0.00")
                        Case "PLAN_SUMME_DISPO"
                            .Caption = "geplant Summe Disponiert"
                            gvColumnFormat(gvVertrag.Columns(iCol), "0.00")
                        Case "PLAN_ANZAHL_DISPO"
                            .Caption = "geplant Anzahl Disponiert"
                            gvColumnFormat(gvVertrag.Columns(iCol), "0.00")
                        Case "BEREITS_SUMME_DISPO"
                            .Caption = "Summe bereits Disponiert"
                            gvColumnFormat(gvVertrag.Columns(iCol), "0.00")
                        Case "BEREITS_ANZAHL_DISPO"
                            .Caption = "Anzahl bereits Disponiert"
                            gvColumnFormat(gvVertrag.Columns(iCol), "0.00")
                        Case "MENGE_GELIEFERT"
                            .Caption = "gelieferte Menge"
                            gvColumnFormat(gvVertrag.Columns(iCol), "0.00")
                        Case "ANZAHL_GELIEFERT"
                            .Caption = "gelieferte Anzahl"
                            gvColumnFormat(gvVertrag.Columns(iCol), "0.00")
                        Case "ADR_KU_ORTTEIL"
                            .Caption = ColString.Item("796") & " " & ColString.Item("869")
                        Case "ADR_KU_NUMMER"
                            .Caption = ColString.Item("796") & " " & ColString.Item("1000")
                        Case "T_NATIONEN_KURZ"
                            .Caption = ColString.Item("796") & " " & ColString.Item("1011")
                        Case "ADR_FREE_KU_FREITEXT2"
                            .Caption = "Vendor-Group"
                        Case "ADR_KU_KURZBEZEICHNUNG"
                            .Caption = CStr(ColString.Item("295"))
                        Case "ADR_EINKAUFER_KURZBEZEICHNUNG"
                            .Caption = CStr(ColString.Item("2200"))
                        Case "HS_KURZ"
                            .Caption = CStr(ColString.Item("2211"))
                        Case "CALC_WALDLAGER_MENGE"
                            .Caption = "Waldlager Menge"
                            gvColumnFormat(gvVertrag.Columns(iCol), "0.00")

                        ' Any field not listed here is hidden and cannot be shown through the
                        ' customization form, so new procedure columns stay invisible until a case
                        ' is added.
                        Case Else
                            .OptionsColumn.ShowInCustomizationForm = False
                            .Visible = False
                    End Select

                End With
            Next

        End With

        ' The wait form opened at the start is closed here on the normal path.
        WaitFormDialog.CloseForm()

    End Sub


End Class
