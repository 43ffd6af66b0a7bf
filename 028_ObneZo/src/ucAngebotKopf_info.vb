' Loads one header record by ID and renders its non-empty fields as localized captions with
' formatted values, using inline markup tags, in lcKopf_Info. Run stores the ID, loads the form
' strings and the custom action menu, then calls RefreshData to build and show the text.
Imports CalbeTra.c_format
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports CalneRio

Public Class ucAngebotKopf_info
    Private ID_Kopf As Integer

    Public Sub Run(_ID_Kopf As Integer)
        ID_Kopf = _ID_Kopf
        LoadFormStrings(Me, True)

        Dim myFormAction = New C_FormAction(Me)
        myFormAction.InitCustomActionMenu()

        RefreshData(ID_Kopf)
    End Sub

    Private Sub RefreshData(Id As Integer)
        Dim myText As String
        Dim dtKopf As DataTable, r As DataRow
        Dim myStr As Collection


        ' Each Case below looks up its caption by one of these keys, so a new field needs its key
        ' added here, or the Collection lookup throws.
        myStr = LoadColString(0, "1920,1918,1921,1922,1923,1919,1917,1893,1892,1912,1913", "")
        dtKopf = Table("midetor_ANGEBOT_KOPF_SEL", {ParBindInt32("ID_ANGEBOT_KOPF", Id)})

        ' With no row, the text is left as it was before.
        If dtKopf.Rows.Count = 0 Then
            Exit Sub
        End If

        ' die Daten aneinander haengen aus der Query 
        r = dtKopf.Rows(0)
        myText = ""

        ' Output follows the query's column order, not the Case order. DBNull and empty values
        ' give "" and are skipped, and columns without a Case add nothing.
        For i As Integer = 0 To r.Table.Columns.Count - 1
            If (r(i).ToString() = "") Then Continue For

            Dim _FieldName = r.Table.Columns(i).ColumnName
            Select Case _FieldName
                Case "NUMMER"
                    ' The number becomes a larger bold heading followed by an extra blank line.
                    myText = String.Format("{0}<size=+1><b>" & myStr.Item("1920") & " {1}</b><br></size><br>", myText, r(i))
                Case "LANG"
                    myText = String.Format("{0}" & myStr.Item("1918") & "  <b>{1}</b><br>", myText, r(i))
                Case "T_ANGEBOTSTATUS_LANG"
                    myText = String.Format("{0}" & myStr.Item("1923") & "  <b>{1}</b><br>", myText, r(i))
                Case "DATUM_RECH"
                    ' Date columns go through to_string as strings with a day.month.year pattern,
                    ' so their display does not depend on the current culture's default date
                    ' format.
                    myText = String.Format("{0}" & myStr.Item("1919") & " <b>{1}</b><br>", myText, to_string(r(i).ToString(), "dd.MM.yyyy"))
                Case "DATUM_VON"
                    myText = String.Format("{0}" & myStr.Item("1921") & " <b>{1}</b><br>", myText, to_string(r(i).ToString(), "dd.MM.yyyy"))
                Case "DATUM_BIS"
                    myText = String.Format("{0}" & myStr.Item("1922") & " <b>{1}</b><br>", myText, to_string(r(i).ToString(), "dd.MM.yyyy"))
                Case "DATUM_NETTO"
                    myText = String.Format("{0}" & myStr.Item("1917") & " <b>{1}</b><br>", myText, to_string(r(i).ToString(), "dd.MM.yyyy"))
                Case "DATUM_SKONTO1"
                    myText = String.Format("{0}" & myStr.Item("1893") & " <b>{1}</b><br>", myText, to_string(r(i).ToString(), "dd.MM.yyyy"))
                Case "DATUM_SKONTO2"
                    myText = String.Format("{0}" & myStr.Item("1892") & " <b>{1}</b><br>", myText, to_string(r(i).ToString(), "dd.MM.yyyy"))
                Case "BEMERKUNG_INTERN"
                    myText = String.Format("{0}" & myStr.Item("1912") & " <b>{1}</b><br>", myText, r(i))
                Case "BEMERKUNG_EXTERN"
                    myText = String.Format("{0}" & myStr.Item("1913") & " <b>{1}</b><br>", myText, r(i))
            End Select
        Next

        ' The text is assigned once, after all fields are appended.
        lcKopf_Info.Text = myText
    End Sub
End Class
