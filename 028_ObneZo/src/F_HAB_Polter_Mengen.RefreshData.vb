' Loads the logistics quantities and prices stored for the record identified by IdPolter and shows
' each value twice: once as stored, and once converted by the row's UFAKT_KUBATUR factor.
' RefreshData fills every field; Multi scales the quantities and Divid scales the prices. The
' update button runs a stored procedure, shows any message it returns, and then calls RefreshData
' again so the fields show the new values. The info button looks up the logistics row ID for a
' detail dialog. Closing the form is refused while the close button is disabled.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex
Imports CalneRio

Partial Public Class F_BELLEREL_Polter_Mengen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub RefreshData()
        Dim dt As DataTable
        ' The KURZ of the first T_ME row with FM = 1 becomes the label of the second and fourth
        ' unit fields. With no such row, both labels are blanked.
        dt = C_Data.Table("SELECT KURZ FROM T_ME WHERE FM = 1")
        If dt.Rows.Count > 0 Then
            uchMe2.Value = dt.Rows(0).Item("KURZ").ToString
            uchMe4.Value = dt.Rows(0).Item("KURZ").ToString
        Else
            uchMe2.Value = ""
            uchMe4.Value = ""
        End If
        dt = Nothing

        Dim dr As DataRow
        Dim sb As String
        ' IdPolter is concatenated straight into the SQL text. The LEFT JOIN keeps the logistics
        ' row even when ID_T_ME matches no T_ME row; ME is then DBNull and displays as "".
        sb = "SELECT	" & _
"T_ME.KURZ ME,POLTER_LOGISTIK.UFAKT_KUBATUR,POLTER_LOGISTIK.URSPRUNG_MENGE,POLTER_LOGISTIK.DISPO_MENGE,POLTER_LOGISTIK.LIEFERSCHEIN_MENGE,POLTER_LOGISTIK.LAGER_MENGE,POLTER_LOGISTIK.VERFUEGBAR_MENGE,POLTER_LOGISTIK.GEMELDET_RESTMANGE,POLTER_LOGISTIK.VERKAUF_MENGE,POLTER_LOGISTIK.FREI1_MENGE	," & _
"POLTER_LOGISTIK.FREI2_MENGE,POLTER_LOGISTIK.FREI3_MENGE,POLTER_LOGISTIK.DPR_VERKAUF,POLTER_LOGISTIK.DPR_EINKAUF,POLTER_LOGISTIK.DPR_EINSCHLAG,POLTER_LOGISTIK.DPR_RUECKUNG,POLTER_LOGISTIK.DPR_DL1_SONST,POLTER_LOGISTIK.DPR_DL2_SONST,POLTER_LOGISTIK.DPR_DL3_SONST,POLTER_LOGISTIK.DPR_GESAMT_LAGER,POLTER_LOGISTIK.LAGERWERT_EUR	" & _
" FROM POLTER_LOGISTIK LEFT JOIN T_ME ON T_ME.ID = POLTER_LOGISTIK.ID_T_ME" & _
" WHERE POLTER_LOGISTIK.ID_POLTER = " & IdPolter

        dt = C_Data.Table(sb)
        ' With no row, a blank NewRow stands in. Its columns read as DBNull, whose ToString is "",
        ' so every field is cleared and Multi and Divid return "". Only the first row is used when
        ' there are several.
        If dt.Rows.Count = 0 Then
            dr = dt.NewRow
        Else
            dr = dt.Rows(0)
        End If
        ' Only the table variable is cleared. dr still holds its row, so the reads below keep
        ' working.
        dt = Nothing

        uchMe.Value = dr.Item("ME").ToString
        uchMe3.Value = dr.Item("ME").ToString

        ucnUFAKT_KUBATUR.Value = dr.Item("UFAKT_KUBATUR").ToString

        ucnURSPRUNG_MENGE.Value = dr.Item("URSPRUNG_MENGE").ToString
        ' Quantities are multiplied by the factor. For example, URSPRUNG_MENGE 10 with
        ' UFAKT_KUBATUR 1.5 shows 15 in the second field.
        ucnURSPRUNG_MENGE2.Value = Multi(dr.Item("URSPRUNG_MENGE").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnDISPO_MENGE.Value = dr.Item("DISPO_MENGE").ToString
        ucnDISPO_MENGE2.Value = Multi(dr.Item("DISPO_MENGE").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnLIEFERSCHEIN_MENGE.Value = dr.Item("LIEFERSCHEIN_MENGE").ToString
        ucnLIEFERSCHEIN_MENGE2.Value = Multi(dr.Item("LIEFERSCHEIN_MENGE").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnLAGER_MENGE.Value = dr.Item("LAGER_MENGE").ToString
        ucnLAGER_MENGE2.Value = Multi(dr.Item("LAGER_MENGE").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnVERFUEGBAR_MENGE.Value = dr.Item("VERFUEGBAR_MENGE").ToString
        ucnVERFUEGBAR_MENGE2.Value = Multi(dr.Item("VERFUEGBAR_MENGE").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnGEMELDET_RESTMANGE.Value = dr.Item("GEMELDET_RESTMANGE").ToString
        ucnGEMELDET_RESTMANGE2.Value = Multi(dr.Item("GEMELDET_RESTMANGE").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnVERKAUF_MENGE.Value = dr.Item("VERKAUF_MENGE").ToString
        ucnVERKAUF_MENGE2.Value = Multi(dr.Item("VERKAUF_MENGE").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnFREI1_MENGE.Value = dr.Item("FREI1_MENGE").ToString
        ucnFREI1_MENGE2.Value = Multi(dr.Item("FREI1_MENGE").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnFREI2_MENGE.Value = dr.Item("FREI2_MENGE").ToString
        ucnFREI2_MENGE2.Value = Multi(dr.Item("FREI2_MENGE").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnFREI3_MENGE.Value = dr.Item("FREI3_MENGE").ToString
        ucnFREI3_MENGE2.Value = Multi(dr.Item("FREI3_MENGE").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnDPR_VERKAUF.Value = dr.Item("DPR_VERKAUF").ToString
        ' Prices go the opposite way and are divided by the factor. For example, DPR_VERKAUF 30
        ' with factor 1.5 shows 20.
        ucnDPR_VERKAUF2.Value = Divid(dr.Item("DPR_VERKAUF").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnDPR_EINKAUF.Value = dr.Item("DPR_EINKAUF").ToString
        ucnDPR_EINKAUF2.Value = Divid(dr.Item("DPR_EINKAUF").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnDPR_EINSCHLAG.Value = dr.Item("DPR_EINSCHLAG").ToString
        ucnDPR_EINSCHLAG2.Value = Divid(dr.Item("DPR_EINSCHLAG").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnDPR_RUECKUNG.Value = dr.Item("DPR_RUECKUNG").ToString
        ucnDPR_RUECKUNG2.Value = Divid(dr.Item("DPR_RUECKUNG").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnDPR_DL1_SONST.Value = dr.Item("DPR_DL1_SONST").ToString
        ucnDPR_DL1_SONST2.Value = Divid(dr.Item("DPR_DL1_SONST").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnDPR_DL2_SONST.Value = dr.Item("DPR_DL2_SONST").ToString
        ucnDPR_DL2_SONST2.Value = Divid(dr.Item("DPR_DL2_SONST").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnDPR_DL3_SONST.Value = dr.Item("DPR_DL3_SONST").ToString
        ucnDPR_DL3_SONST2.Value = Divid(dr.Item("DPR_DL3_SONST").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ucnDPR_GESAMT_LAGER.Value = dr.Item("DPR_GESAMT_LAGER").ToString
        ucnDPR_GESAMT_LAGER2.Value = Divid(dr.Item("DPR_GESAMT_LAGER").ToString, dr.Item("UFAKT_KUBATUR").ToString)

        ' The stock value has no converted counterpart.
        ucnLAGERWERT_EUR.Value = dr.Item("LAGERWERT_EUR").ToString
    End Sub

    ''' <summary>
    ''' Returns "" if either string is empty. Otherwise both strings are parsed with CDec under the
    ''' current culture, and the Decimal product is implicitly converted back to a String.
    ''' </summary>
    Private Function Multi(ByVal p1 As String, ByVal p2 As String) As String
        If p1 <> "" And p2 <> "" Then
            Multi = CDec(p1) * CDec(p2)
        Else
            Multi = ""
        End If
    End Function

    Private Function Divid(ByVal p1 As String, ByVal p2 As String) As String
        If p1 <> "" And p2 <> "" Then
            ' A zero factor returns "" here, before the Decimal division, which would otherwise
            ' throw DivideByZeroException.
            If CDbl(p2) = 0 Then Return ""
            Divid = CDec(p1) / CDec(p2)
        Else
            Divid = ""
        End If
    End Function

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub F_HAB_Polter_Mengen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While bbiClose is disabled, every close attempt is cancelled, including the window's own
        ' close box. The form position is saved only when the close goes ahead.
        If bbiClose.Enabled Then
            C_Position.SaveFormDX(Me)
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub bbiAktualisieren_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        Dim cmd As String
        cmd = "cust_wfp_POLTER_LOGISTIK_UPD"
        Dim dt As DataTable
        ' The procedure receives the IdPolter value, the current user ID and the ACL ID, each
        ' bound as a 32-bit integer.
        Dim pars() As SqlParameter = {C_Data.ParBindInt32("pID_POLTER", IdPolter), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
        dt = C_Data.Table(cmd, pars)
        ' Only the first result row's MSG_RESULT is read. A non-empty message appears as a Hinweis
        ' box, and the data is reloaded whether or not a message was shown.
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("MSG_RESULT").ToString <> "" Then
                C_MssgBox.ucMssgBox(dt.Rows(0).Item("MSG_RESULT").ToString, ucMssgBoxTyp.Hinweis, "", "")
            End If
        End If
        dt = Nothing

        RefreshData()

    End Sub

    Private Sub bbiInfo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim dt As DataTable
        Dim Id As Integer = 0
        ' Id stays 0 when no logistics row exists, so Run is then passed "0". The first column is
        ' implicitly converted to Integer.
        dt = C_Data.Table("SELECT POLTER_LOGISTIK.ID FROM POLTER_LOGISTIK WHERE POLTER_LOGISTIK.ID_POLTER = " & IdPolter)
        If dt.Rows.Count > 0 Then
            Id = dt.Rows(0).Item(0)
        End If
        dt = Nothing

        Dim f As New F_DetailInfo
        f.Run(CStr(Id), "POLTER_LOGISTIK")
        f.Dispose()
    End Sub
End Class
