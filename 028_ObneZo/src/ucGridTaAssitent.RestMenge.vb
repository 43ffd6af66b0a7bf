' Computes remaining quantities for the assistant grid gvTransAuft and controls which of its cells
' can be edited and how missing values are flagged. RecalculateRestMenge groups the in-memory rows
' of dtTA by TYP and ID. It compares each summed MENGE with what the database still leaves open,
' records the IDs that are reached in the temp table #IZ_TA, and rebuilds lActualData. Closing the
' MENGE editor triggers that recalculation, so both follow every quantity edit. The remaining grid
' handlers suppress the grid's own invalid-row handling, draw error markers on empty or unresolved
' cells, and block editors that the row flags forbid.
Imports System.ComponentModel
Imports System.Security
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports LanreTo

Partial Public Class ucGridTaAssitent
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Returns False for columns the grid marks non-editable and for the listed key, quantity and
    ''' coordinate fields. The two head-ID columns depend on TypSource: for example, ID_VERTRAG_KOPF
    ''' is locked only when TypSource is "IST_WB". Any other field is changeable.
    ''' </summary>
    Private Function AllowChangeColumn(ByVal gvColumn As GridColumn) As Boolean

        If Not gvColumn.OptionsColumn.AllowEdit Then
            Return False
        End If
        Select Case gvColumn.FieldName
            Case "ID",
                 "GUID",
                 "TA_NUMMER",
                 "NUMBER_",
                 "ID_BEREITSMELDUNG",
                 "VERTRAG_NR",
                 "ID_VERTRAG_MENGEN",
                 "ID_T_ZERT_ART1",
                 "PROZENT",
                 "ID_T_ZERT_ART2",
                 "LATITUDE",
                 "LONGITUDE",
                 "SRID",
                 "MENGE",
                 "VERTRAG_NR_KUNDE",
                 "ID_ANLIEFERBESTAETIGUNG"
                Return False
            Case "ID_VERTRAG_KOPF"
                Return (TypSource <> "IST_WB")

            Case "ID_VERTRAG_KOPF_KUNDE"
                Return (TypSource <> "IST_KUNDE")
        End Select
        Return True
    End Function
    Public Sub RecalculateRestMenge()
        ' #IZ_TA is emptied and lActualData replaced first, so each call rebuilds both from the
        ' current grid rows instead of adding to a previous run.
        C_Data.ExecuteSQL("DELETE FROM  #IZ_TA ")
        lActualData = New List(Of BririvoAssistentData)
        Dim DataSource As DataTable
        Dim c = From x As DataRow In dtTA
                Where x.Field(Of String)("TYP") = "VM"

        ' Rows with a null MENGE are dropped before grouping. Rows with the same ID_VERTRAG_MENGEN
        ' string share one sum: for example, rows of 30 and 50 for ID "17" give SumMenge 80.
        Dim groupedByMengeID = From liefer In c
                               Where liefer.Field(Of Decimal?)("MENGE").HasValue
                               Group liefer By ID_VertMenge = liefer.Field(Of String)("ID_VERTRAG_MENGEN") Into g = Group
                               Select New With {.VertMengeID = ID_VertMenge, .SumMenge = g.Sum(Function(transp) transp.Field(Of Decimal)("MENGE"))}

        ' Das Ergebnis kann dann weiterverarbeitet werden

        For Each obj In groupedByMengeID.ToList
            Dim vmID = CLng(Val(obj.VertMengeID))
            Dim sumMenege = obj.SumMenge
            ' REST is the open amount from the database function minus all non-cancelled
            ' TRANSPORTAUFTRAG quantities for this ID. The aggregate subquery joined ON 1=1 yields
            ' one row, and ISNULL turns "no orders" into 0. The 0 placed before vmID in the WHERE
            ' clause still parses as the same number, so =042 matches 42.
            DataSource = C_Data.Table("SELECT ISNULL(dbo.f_midetor_VERTRAG_MENGEN_OFFEN_ZUGEORDNET(" & vmID & "," & ID_ACL & "),0) " &
                " - ISNULL(TA_MENGE.MENGE ,0) AS REST " &
                "  FROM VERTRAG_MENGEN " &
                " LEFT JOIN (" &
                " Select SUM(MENGE) As MENGE " &
                " FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL AND ID_VERTRAG_MENGE = " & vmID &
                "    ) TA_MENGE" &
                " ON 1=1" &
                " WHERE VERTRAG_MENGEN.ID =0" & vmID)
            If DataSource.Rows.Count > 0 Then
                Dim RestMenge As Decimal = CDec(DataSource.Rows(0)("REST"))
                ' An ID whose grid sum reaches or exceeds REST goes into #IZ_TA. For example, REST
                ' 100 with sum 120 inserts the ID and stores RestMenge -20, while sum 60 inserts
                ' nothing and stores 40.
                If sumMenege >= RestMenge Then
                    C_Data.ExecuteSQL("INSERT INTO #IZ_TA (ID) VALUES (" & vmID & ") ")

                End If
                ' Every ID found in the database is added to lActualData, inserted or not,
                ' carrying the remainder left after the grid rows are deducted.
                lActualData.Add(New BririvoAssistentData("VM", "TO") With {.ID_Kopf = CInt(obj.VertMengeID), .UsedMenge = sumMenege, .RestMenge = RestMenge - sumMenege})
            End If
            DataSource = Nothing

        Next


        c = From x As DataRow In dtTA
            Where x.Field(Of String)("TYP") = "BM"
        Dim groupedByBM = From liefer In c
                          Where liefer.Field(Of Decimal?)("MENGE").HasValue
                          Group liefer By ID_Bm = liefer.Field(Of String)("ID_BEREITSMELDUNG") Into g = Group
                          Select New With {.BmId = ID_Bm, .SumMenge = g.Sum(Function(transp) transp.Field(Of Decimal)("MENGE"))}
        For Each obj In groupedByBM.ToList
            Dim BMID = CLng(Val(obj.BmId))
            Dim sumMenege = obj.SumMenge
            ' BM rows follow the same pattern. The base quantity is MENGE_FREIG_ABFRACHT, or
            ' MENGE_GESAMT when that is null, minus the non-cancelled orders for this
            ' BEREITSMELDUNG.
            DataSource = C_Data.Table("SELECT ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) " &
                " - ISNULL(TA_MENGE.MENGE ,0) AS REST " &
                "  FROM BEREITSMELDUNG " &
                " LEFT JOIN (" &
                " Select SUM(MENGE) As MENGE " &
                " FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL AND ID_BEREITSMELDUNG = 0" & BMID &
                "    ) TA_MENGE" &
                " ON 1=1" &
                " WHERE " &
                " BEREITSMELDUNG.ID =0" & BMID)
            If DataSource.Rows.Count > 0 Then
                ' A null REST, which occurs when both base quantities are null, counts as 0, so
                ' any grid sum of 0 or more inserts the ID.
                Dim RestMenge As Decimal = If(IsDBNull(DataSource.Rows(0)("REST")), 0, DataSource.Rows(0)("REST"))
                If sumMenege >= RestMenge Then
                    C_Data.ExecuteSQL("INSERT INTO #IZ_TA (ID) VALUES (" & BMID & ") ")
                End If
                lActualData.Add(New BririvoAssistentData("BM", "TO") With {.ID_Kopf = CInt(obj.BmId), .UsedMenge = sumMenege, .RestMenge = RestMenge - sumMenege})
            End If
            DataSource = Nothing
        Next

        c = From x As DataRow In dtTA
            Where x.Field(Of String)("TYP") = "DC"
        ' DC rows are neither summed nor compared. Each row's ID_ANLIEFERBESTAETIGUNG goes
        ' straight into #IZ_TA, once per row, so an ID shared by several rows is inserted several
        ' times.
        For n = 0 To c.Count - 1

            C_Data.ExecuteSQL("INSERT INTO #IZ_TA (ID) VALUES (" & CLng(Val(c(n)!ID_ANLIEFERBESTAETIGUNG)) & ") ")
        Next

    End Sub
    ''' <summary>
    ''' Fires whenever a cell editor closes. Only leaving the MENGE editor recalculates, which keeps
    ''' #IZ_TA and lActualData in step with quantity edits.
    ''' </summary>
    Private Sub gvTransAuft_HiddenEditor(sender As Object, e As EventArgs) Handles gvTransAuft.HiddenEditor
        If gvTransAuft.FocusedColumn Is gvTransAuft.Columns("MENGE") Then
            RecalculateRestMenge()

        End If
    End Sub
    Private Sub gvLiefer_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles gvTransAuft.InvalidRowException
        ' NoAction stops the grid from handling an invalid row itself, for example by showing its
        ' own error message.
        e.ExceptionMode = ExceptionMode.NoAction

    End Sub
    Private Sub gvTransAuft_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvTransAuft.CustomDrawCell
        ' Negative handles, such as group rows, have no data row to check.
        If e.RowHandle < 0 Then Exit Sub
        Select Case e.Column.FieldName
            Case "DATUM_VON",
                "DATUM_BIS",
                "ID_ADR_LIEFERANT",
                "ID_ADR_LOGISTIKKOORDINATOR",
                "ID_ADR_LIEFERUNG",
                "ID_ADR_KUNDE",
                "ID_ACL_ORG"

                ' Required fields: an empty value, including DBNull (which converts to an empty
                ' string), gets a critical marker naming the column caption.
                If gvTransAuft.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
                    C_GridDX.ErrorCell(e,
                                        ErrorType.Critical,
                                        String.Format(GetMeldung("FE-GL-10"), gvTransAuft.Columns(e.Column.FieldName).Caption))
                End If

            Case "ID_ANLIEFERBESTAETIGUNG"
                ' The marker is cleared to None first, so only the test below decides it. The
                ' warning applies only to rows with IST_ANLIEFERUNG set, the same rows
                ' ShowingEditor lets edit this cell.
                C_GridDX.ErrorCell(e,
                                        ErrorType.None,
                                        "")
                If CBool(gvTransAuft.GetRowCellValue(e.RowHandle, "IST_ANLIEFERUNG")) Then
                    If gvTransAuft.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
                        C_GridDX.ErrorCell(e,
                                            ErrorType.Warning,
                                            String.Format(GetMeldung("IN-G1-05"), gvTransAuft.Columns(e.Column.FieldName).Caption))
                    End If
                End If
            Case "ID_VERTRAG_KOPF",
                "ID_VERTRAG_KOPF_KUNDE"
                C_GridDX.ErrorCell(e,
                                        ErrorType.None,
                                        "")
                ' A stored key whose DisplayText is empty has no matching display entry in the
                ' column editor, so the cell gets an information marker. The message gets an empty
                ' first argument and the caption as its second.
                If gvTransAuft.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString <> "" Then
                    If e.DisplayText = "" Then
                        C_GridDX.ErrorCell(e,
                                            ErrorType.Information,
                                            String.Format(GetMeldung("FE-G1-40"), "", gvTransAuft.Columns(e.Column.FieldName).Caption))
                    End If
                End If
        End Select
    End Sub

    Private Sub gvTransAuft_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvTransAuft.ShowingEditor

        Dim View As GridView = TryCast(sender, GridView)
        Dim Value As String = View.GetFocusedRowCellValue(View.FocusedColumn).ToString
        ' The ID_ANLIEFERBESTAETIGUNG editor opens only when IST_ANLIEFERUNG is true.
        ' ID_ADR_LOGISTIKKOORDINATOR is blocked when IST_LOGISTIKKOORDINATOR is true. Other
        ' columns are not restricted here.
        If View.FocusedColumn.FieldName = "ID_ANLIEFERBESTAETIGUNG" Then
            If CBool(gvTransAuft.GetRowCellValue(View.FocusedRowHandle, "IST_ANLIEFERUNG")) Then
            Else
                e.Cancel = True
            End If
        ElseIf View.FocusedColumn.FieldName = "ID_ADR_LOGISTIKKOORDINATOR" Then
            If CBool(gvTransAuft.GetRowCellValue(View.FocusedRowHandle, "IST_LOGISTIKKOORDINATOR")) Then
                e.Cancel = True
            End If
        End If

    End Sub
End Class
