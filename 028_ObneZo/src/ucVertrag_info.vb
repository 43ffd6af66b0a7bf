' Shows a summary of one contract header as formatted markup in lcHtmlInfo on a wizard page. Each
' Run overload stores the contract id in IdVertragKopf and then calls htmlVertrag, which reads the
' row through a stored procedure and turns its non-empty columns into labeled lines. Localized
' labels come from C_Loc, keyed by number.
Imports DorlaVex
Imports WfpLocCore
Imports CalbeTra

Public Class ucVertrag_info
    Inherits BaseWizzardPage

    ''' <summary>
    ''' Holds the id that htmlVertrag reads, so every Run sets it before rendering.
    ''' </summary>
    Private IdVertragKopf As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Uses the contract id directly.
    ''' </summary>
    Public Overloads Sub Run(ByVal pIdVertragKopf As Integer)
        IdVertragKopf = pIdVertragKopf
        Me.lcHtmlInfo.Text = htmlVertrag()
    End Sub

    ''' <summary>
    ''' Resolves the contract id from another record, named by pTable, and then renders the same way
    ''' as the other overload.
    ''' </summary>
    Public Overloads Sub Run(ByVal pIdVermKopf As Integer, ByVal pTable As String)
        ' idVermKopf get IdVertragKopf
        Dim lIdVertragKopf As Integer = 0

        ' get IdVertragKopf with IdVermKopf
        Select Case pTable
            ' Only ANGEBOT_KOPF is handled, so any other table name leaves the id at 0 before
            ' rendering.
            Case "ANGEBOT_KOPF"
                ' The id is appended after a literal 0, so for example 42 gives "ID = 042", which
                ' still compares as 42.
                Dim lDt As DataTable = C_Data.Table($"SELECT ANGEBOT_KOPF.ID_VERTRAG_KOPF   FROM ANGEBOT_KOPF WHERE ANGEBOT_KOPF.ID = 0{pIdVermKopf}")
                If lDt.Rows.Count > 0 Then
                    ' A null column gives an empty string, so "0" becomes 0; a value of 15 gives
                    ' "015", which converts implicitly to 15.
                    lIdVertragKopf = ("0" & lDt.Rows(0).Item("ID_VERTRAG_KOPF").ToString)
                End If

        End Select

        IdVertragKopf = lIdVertragKopf

        Me.lcHtmlInfo.Text = htmlVertrag()
    End Sub

    Private Function htmlVertrag() As String
        Dim lRC As String = ""
        ' The labels are fetched in one call and then read by their number as a string key, such
        ' as lList("762").
        Dim lList As Collection = C_Loc.LoadColString(0, " 762, 763, 764, 765, 766, 767, 768, 769, 770, 771, 772, 773, 774, 775, 776, 777, 778, 779, 780, 781, 782, 4358, 4359, 4360, 4361, 4362, 4363, 4364, 4365", "")
        Dim lMProc As String = "midetor_VERTRAG_KOPF_SEL"

        Dim lDt As DataTable = C_Data.Table(lMProc, {C_Data.ParBindInt32("pIdVertragKopf", IdVertragKopf)})

        ' When no row is found, the label is set to an empty string.
        If lDt.Rows.Count = 0 Then
            Return lRC
        End If

        Dim lRow As DataRow = lDt.Rows.Item(0)
        Dim lRcLine1 As New List(Of String)
        Dim lRcLine2 As New List(Of String)

        ' Lines are added in the column order of the result set, not in the order of the Case
        ' branches.
        For i As Integer = 0 To lRow.Table.Columns.Count - 1
            ' Nulls also convert to "", so absent fields produce no line at all.
            If lRow(i).ToString = "" Then
                Continue For
            End If
            Select Case lRow.Table.Columns(i).ColumnName
                Case "NUMMER"
                    ' The number is shown enlarged and carries its own trailing break, so one more
                    ' break follows it after the join.
                    lRcLine1.Add("<size=+1><b>" & lList("762") & ": " & lRow(i).ToString & "</b><size=-1><br>")
                Case "LANG"
                    lRcLine1.Add("" & lList("763") & ": <b>" & lRow(i).ToString & "</b>")
                Case "DATUM_VERTRAG"
                    ' Each date column is formatted as day.month.year.
                    lRcLine1.Add("" & lList("764") & ": <b>" & c_format.to_string(lRow(i).ToString, "dd.MM.yyyy") & "</b>")
                Case "DATUM_NETTO"
                    lRcLine1.Add("" & lList("765") & ": <b>" & c_format.to_string(lRow(i).ToString, "dd.MM.yyyy") & "</b>")
                Case "DATUM_SKONTO"
                    lRcLine1.Add("" & lList("766") & ": <b>" & c_format.to_string(lRow(i).ToString, "dd.MM.yyyy") & "</b>")
                Case "DATUM_LIEFER_VON"
                    lRcLine1.Add("" & lList("767") & ": <b>" & c_format.to_string(lRow(i).ToString, "dd.MM.yyyy") & "</b>")
                Case "DATUM_LIEFER_BIS"
                    lRcLine1.Add("" & lList("768") & ": <b>" & c_format.to_string(lRow(i).ToString, "dd.MM.yyyy") & "</b>")

                ' The free date, text and number fields and the related-table texts form a second
                ' group that appears after the first.
                Case "FREIDATUM1"
                    lRcLine2.Add("" & lList("769") & ": <b>" & c_format.to_string(lRow(i).ToString, "dd.MM.yyyy") & "</b>")
                Case "FREIDATUM2"
                    lRcLine2.Add("" & lList("770") & ": <b>" & c_format.to_string(lRow(i).ToString, "dd.MM.yyyy") & "</b>")
                Case "FREIDATUM3"
                    lRcLine2.Add("" & lList("771") & ": <b>" & c_format.to_string(lRow(i).ToString, "dd.MM.yyyy") & "</b>")
                Case "FREIDATUM4"
                    lRcLine2.Add("" & lList("4358") & ": <b>" & c_format.to_string(lRow(i).ToString, "dd.MM.yyyy") & "</b>")
                Case "FREIDATUM5"
                    lRcLine2.Add("" & lList("4359") & ": <b>" & c_format.to_string(lRow(i).ToString, "dd.MM.yyyy") & "</b>")

                Case "FREITEXT1"
                    lRcLine2.Add("" & lList("772") & ": <b>" & lRow(i).ToString & "</b>")
                Case "FREITEXT2"
                    lRcLine2.Add("" & lList("773") & ": <b>" & lRow(i).ToString & "</b>")
                Case "FREITEXT3"
                    lRcLine2.Add("" & lList("774") & ": <b>" & lRow(i).ToString & "</b>")
                Case "FREITEXT4"
                    lRcLine2.Add("" & lList("4360") & ": <b>" & lRow(i).ToString & "</b>")
                Case "FREITEXT5"
                    lRcLine2.Add("" & lList("4361") & ": <b>" & lRow(i).ToString & "</b>")

                Case "FREINUM1"
                    lRcLine2.Add("" & lList("775") & ": <b>" & lRow(i).ToString & "</b>")
                Case "FREINUM2"
                    lRcLine2.Add("" & lList("776") & ": <b>" & lRow(i).ToString & "</b>")
                Case "FREINUM3"
                    lRcLine2.Add("" & lList("777") & ": <b>" & lRow(i).ToString & "</b>")

                Case "T_RELTABLE1_LANG"
                    lRcLine2.Add("" & lList("778") & ": <b>" & lRow(i).ToString & "</b>")
                Case "T_RELTABLE2_LANG"
                    lRcLine2.Add("" & lList("779") & ": <b>" & lRow(i).ToString & "</b>")
                Case "T_RELTABLE3_LANG"
                    lRcLine2.Add("" & lList("780") & ": <b>" & lRow(i).ToString & "</b>")

                ' Remarks stay in the first group and put their text on a new line under the
                ' label.
                Case "BEMERKUNG_INTERN"
                    lRcLine1.Add("" & lList("782") & "<br><b>" & lRow(i).ToString & "</b>")
                Case "BEMERKUNG_EXTERN"
                    lRcLine1.Add("" & lList("781") & "<br><b>" & lRow(i).ToString & "</b>")
            End Select
        Next
        Dim lrc1 As String = String.Join("<br>", lRcLine1.Where(Function(s) Not String.IsNullOrEmpty(s)))
        ' Both groups are joined by "<br>", so the result is just "<br>" when no lines were
        ' collected.
        Return $"{lrc1}<br>{String.Join("<br>", lRcLine2.Where(Function(s) Not String.IsNullOrEmpty(s)))}"
    End Function

End Class
