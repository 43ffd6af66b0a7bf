' Checks the transport order grid before it is used and orders one of its columns by its visible
' text. Validation runs in two passes: each grid row must have every required field filled,
' otherwise the first empty cell gets focus and an alarm stops the check. After that, each row's
' dates in dtTA are compared with its contract's delivery window. A mismatch only triggers an
' information message and still returns True.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports LanviVo
Imports DorlaVex

Partial Public Class ucGridTaAssitent
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' prüft ob die Transportaufträge gültig sind
    ''' </summary>
    Public Function ValidateTransportAuftrag() As Boolean
        Dim lRtn As Boolean = False
        gvTransAuft.FocusInvalidRow()

        ' Rows are checked in order and columns in grid order, so only the first empty required
        ' cell is reported.
        For i As Integer = 0 To gvTransAuft.DataRowCount - 1
            For c As Integer = 0 To gvTransAuft.Columns.Count - 1
                Select Case gvTransAuft.Columns(c).FieldName
                    Case "DATUM_VON",
                         "DATUM_BIS",
                         "ID_ADR_LIEFERANT",
                         "ID_ADR_LOGISTIKKOORDINATOR",
                         "ID_ADR_LIEFERUNG",
                         "ID_ADR_KUNDE",
                         "ID_ACL_ORG"
                        If gvTransAuft.GetRowCellValue(i, gvTransAuft.Columns(c).FieldName).ToString = "" Then
                            gvTransAuft.FocusedColumn = gvTransAuft.Columns(c)
                            gvTransAuft.FocusedRowHandle = i
                            ' The message key carries the column caption in braces, so the alarm
                            ' names the field the user sees.
                            C_MssgBox.Meldung("FE-GL-49{" & gvTransAuft.Columns(gvTransAuft.Columns(c).FieldName).Caption & "}", ucMssgBoxTyp.Alarm, "", "")
                            lRtn = False
                            Return lRtn
                        End If
                End Select
            Next
        Next

        Dim istHeuteKleinerSpediteurBestIstVon As Boolean = False
        For i As Integer = 0 To dtTA.Rows.Count - 1
            ' The contract window is only consulted when DatumLieferVon is unset.
            If DatumLieferVon Is Nothing Then
                Dim vertragId As Long = 0
                ' If the contract ID cannot be parsed, vertragId stays 0 and the query runs with
                ' ID = 0.
                Long.TryParse(CStr(GetVertragID(dtTA.Rows(i))), vertragId)
                Dim dtVertrag As DataTable = C_Data.Table("SELECT  DATUM_LIEFER_VON,DATUM_LIEFER_BIS FROM VERTRAG_KOPF WHERE ID = " & vertragId)
                If dtVertrag.Rows.Count > 0 Then
                    ' AndAlso binds tighter than OrElse, so either bound triggers alone. For
                    ' example, a contract starting 1 March flags a row whose DATUM_VON is 25
                    ' February.
                    If Not IsDBNull(dtVertrag.Rows(0)("DATUM_LIEFER_VON")) AndAlso dtVertrag.Rows(0)("DATUM_LIEFER_VON") > CDate(dtTA.Rows(i)("DATUM_VON")) OrElse
                    Not IsDBNull(dtVertrag.Rows(0)("DATUM_LIEFER_BIS")) AndAlso dtVertrag.Rows(0)("DATUM_LIEFER_BIS") < CDate(dtTA.Rows(i)("DATUM_BIS")) Then
                        istHeuteKleinerSpediteurBestIstVon = True
                    End If
                End If
                dtVertrag = Nothing
            End If
        Next
        ' The flag gathers all rows, so the information message appears at most once.
        If istHeuteKleinerSpediteurBestIstVon Then C_MssgBox.Meldung("IN-LG-01", ucMssgBoxTyp.Information, "", "")
        lRtn = True
        Return lRtn
    End Function


#Region "Sortierung"

    Private Sub gvTransAuft_CustomColumnSort(sender As Object, e As CustomColumnSortEventArgs) Handles gvTransAuft.CustomColumnSort
        Dim view As GridView = DirectCast(sender, GridView)
        If view Is Nothing Then Exit Sub
        Try
            ' Only this column is compared by its displayed text instead of its stored ID. Other
            ' columns keep the default sort because Handled stays False.
            If e.Column.FieldName = "ID_ANLIEFERBESTAETIGUNG" Then
                ' The event supplies list source indices, which are converted to row handles
                ' before reading the display text.
                Dim v1 As Object = view.GetRowCellDisplayText(view.GetRowHandle(e.ListSourceRowIndex1), e.Column)
                Dim v2 As Object = view.GetRowCellDisplayText(view.GetRowHandle(e.ListSourceRowIndex2), e.Column)
                e.Handled = True
                e.Result = System.Collections.Comparer.Default.Compare(v1, v2)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
