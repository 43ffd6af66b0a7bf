' Shows a read-only summary of one contract header in a label. Run stores the id, loads the form's
' localized strings and its action menu, then calls RefreshData. RefreshData fetches the header
' through a stored procedure and builds tagged text from the first returned row. Each recognized
' column with a non-empty value adds one line: a localized caption, then the value in bold, with
' date columns reformatted as day.month.year.
Imports MidetorLocCore
Imports CalneRio
Imports DorlaVex
Imports CalbeTra

Public Class ucVertragKopf_info
    ''' <summary>
    ''' Id of the contract header being shown; it stays zero until Run sets it.
    ''' </summary>
    Dim IdVertragKopf As Integer = 0
    Public Sub Run(pIdVertragKopf As Integer)
        IdVertragKopf = pIdVertragKopf
        c_Loc.LoadFormStrings(Me, True)
        Dim objAction As New C_FormAction(Me)
        objAction.InitCustomActionMenu()
        ' Passes the stored field, so the query uses the same id that Run just recorded.
        RefreshData(IdVertragKopf)
    End Sub
    Private Sub RefreshData(pIdVertragKopf As Integer)
        ' Loads captions from a comma-separated list of numeric keys. Every key used in the Select
        ' Case below must be in this list, because a lookup by a missing key fails.
        Dim ColString As Collection = c_Loc.LoadColString(0, "762,763,764,765,766,767,768,769,770,771,772,773,774,775,776,777,778,779,780,781,782,883,857", "")

        ' One Int32 parameter selects the header; the result may hold zero or more rows.
        Dim dtVK As DataTable = c_Data.Table("midetor_VERTRAG_KOPF_SEL", {c_Data.ParBindInt32("pIdVertragKopf", pIdVertragKopf)})
        ' A count of zero counts as False, so without a row the label is cleared.
        ' Only the first row is shown.
        If dtVK.Rows.Count Then
            Dim rowVK As DataRow = dtVK.Rows(0)
            Dim strUserInfo As String = ""
            ' Loops by index so each value and its column name come from the same position. The
            ' label lines therefore follow the result's column order, not the order of the Case
            ' branches.
            For Each col As Integer In Enumerable.Range(0, rowVK.Table.Columns.Count)
                Dim strWert As String = rowVK(col).ToString
                ' A null field also gives an empty string from ToString, so null and blank values
                ' are both skipped and get no caption line.
                If strWert = "" Then Continue For
                Dim strSpalte As String = rowVK.Table.Columns(col).ColumnName
                ' Columns not named in a Case are left out of the summary.
                Select Case strSpalte
                    Case "NUMMER"
                        ' The number is the headline: only this line is wrapped in a size tag, and
                        ' the size tag closes after the line break.
                        strUserInfo += "<size=+8>" & ColString("762") & " " & "<b>" & rowVK(col).ToString & "</b><br></size>"
                    Case "LANG"
                        strUserInfo += ColString("763") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "DATUM_VERTRAG"
                        ' The value is turned to text first and then passed to c_format.to_string
                        ' with the day.month.year pattern; the other date branches do the same.
                        strUserInfo += ColString("764") & " " & "<b>" & c_format.to_string(rowVK(col).ToString, "dd.MM.yyyy") & "</b><br>"
                    Case "DATUM_NETTO"
                        strUserInfo += ColString("765") & " " & "<b>" & c_format.to_string(rowVK(col).ToString, "dd.MM.yyyy") & "</b><br>"
                    Case "LIEFERART_LANG"
                        strUserInfo += ColString("857") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "DATUM_SKONTO1"
                        strUserInfo += ColString("766") & " " & "<b>" & c_format.to_string(rowVK(col).ToString, "dd.MM.yyyy") & "</b><br>"
                    Case "DATUM_SKONTO2"
                        strUserInfo += ColString("883") & " " & "<b>" & c_format.to_string(rowVK(col).ToString, "dd.MM.yyyy") & "</b><br>"
                    Case "DATUM_LIEFER_VON"
                        strUserInfo += ColString("767") & " " & "<b>" & c_format.to_string(rowVK(col).ToString, "dd.MM.yyyy") & "</b><br>"
                    Case "DATUM_LIEFER_BIS"
                        strUserInfo += ColString("768") & " " & "<b>" & c_format.to_string(rowVK(col).ToString, "dd.MM.yyyy") & "</b><br>"
                    Case "FREIDATUM1"
                        strUserInfo += ColString("769") & " " & "<b>" & c_format.to_string(rowVK(col).ToString, "dd.MM.yyyy") & "</b><br>"
                    Case "FREIDATUM2"
                        strUserInfo += ColString("770") & " " & "<b>" & c_format.to_string(rowVK(col).ToString, "dd.MM.yyyy") & "</b><br>"
                    Case "FREIDATUM3"
                        strUserInfo += ColString("771") & " " & "<b>" & c_format.to_string(rowVK(col).ToString, "dd.MM.yyyy") & "</b><br>"
                    Case "FREITEXT1"
                        strUserInfo += ColString("772") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "FREITEXT2"
                        strUserInfo += ColString("773") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "FREITEXT3"
                        strUserInfo += ColString("774") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "FREINUM1"
                        strUserInfo += ColString("775") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "FREINUM2"
                        strUserInfo += ColString("776") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "FREINUM3"
                        strUserInfo += ColString("777") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "T_RELTABLE1_LANG"
                        strUserInfo += ColString("778") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "T_RELTABLE2_LANG"
                        strUserInfo += ColString("779") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "T_RELTABLE3_LANG"
                        strUserInfo += ColString("780") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "BEMERKUNG_INTERN"
                        ' The internal remark uses caption key 782 and the external remark uses
                        ' 781, the reverse of their order in the key list.
                        strUserInfo += ColString("782") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                    Case "BEMERKUNG_EXTERN"
                        strUserInfo += ColString("781") & " " & "<b>" & rowVK(col).ToString & "</b><br>"
                End Select
            Next
            ' The whole summary is built first and then set in a single assignment, so each
            ' refresh replaces earlier text instead of adding to it.
            LabelControl1.Text = strUserInfo
        Else
            LabelControl1.Text = ""
        End If


    End Sub
End Class
