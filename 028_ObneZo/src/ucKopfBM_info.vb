' Shows one delivery report header as HTML text in a single label. Run loads the localised
' captions by key, reads five columns of BM_KOPF for the given ID, and appends a caption-and-value
' line for each column that is not empty. It has no edit state, and each Run builds the text anew.
Imports CalbeTra.c_format
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc

''' <summary>
''' The header of a delivery report (BM_KOPF) read-only, as ucAngebotKopf_info shows an offer's
''' header: one label with a line for each filled field.
''' </summary>
Public Class ucKopfBM_info
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lcKopf_Info As New DevExpress.XtraEditors.LabelControl With {.Dock = DockStyle.Fill, .AllowHtmlString = True}

    Public Sub New()
        Controls.Add(lcKopf_Info)
    End Sub

    Public Sub Run(pIdBM_Kopf As Integer)
        ' The caption keys are the ones used below, one for each shown column.
        Dim myStr As Collection = LoadColString(0, "1918,1921,1919,1912,1913", "")
        Dim dtKopf As DataTable = Table("SELECT NAME, DATUM_ABFUHR_VON, DATUM_ABFUHR_BIS, BEMERKUNG_INTERN, BEMERKUNG_EXTERN FROM BM_KOPF WHERE ID = @ID", {ParBindInt32("ID", pIdBM_Kopf)})
        ' For an unknown ID, Run returns before setting the label, so it keeps its previous text.
        If dtKopf.Rows.Count = 0 Then Exit Sub
        Dim r As DataRow = dtKopf.Rows(0)
        Dim myText As String = ""
        ' The name, when present, is a larger bold heading followed by a blank line.
        If r("NAME").ToString <> "" Then myText &= "<size=+1><b>" & myStr.Item("1918") & " " & r("NAME").ToString & "</b><br></size><br>"
        ' Dates are shown as dd.MM.yyyy, and the value is bold after its caption.
        If r("DATUM_ABFUHR_VON").ToString <> "" Then myText &= myStr.Item("1921") & " <b>" & to_string(r("DATUM_ABFUHR_VON").ToString, "dd.MM.yyyy") & "</b><br>"
        If r("DATUM_ABFUHR_BIS").ToString <> "" Then myText &= myStr.Item("1919") & " <b>" & to_string(r("DATUM_ABFUHR_BIS").ToString, "dd.MM.yyyy") & "</b><br>"
        If r("BEMERKUNG_INTERN").ToString <> "" Then myText &= myStr.Item("1912") & " <b>" & r("BEMERKUNG_INTERN").ToString & "</b><br>"
        If r("BEMERKUNG_EXTERN").ToString <> "" Then myText &= myStr.Item("1913") & " <b>" & r("BEMERKUNG_EXTERN").ToString & "</b><br>"
        lcKopf_Info.Text = myText
    End Sub
End Class
