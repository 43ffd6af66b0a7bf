' Hosts an RTF editor showing one numbered supplementary text of a contract header, plus a lookup
' of templates for that text. Run must be called first: it stores the contract ID and text index,
' loads the stored text, then fills the lookup and preselects the template whose ID matches the
' stored one. Picking another template copies its text and ID into the contract row and reloads
' the editor. The bolLoad flag keeps setup from triggering that write.
Imports MidetorLocCore
Imports CalneRio
Imports DorlaVex
Imports JalviVia

Public Class ucVertragZusTextRTF_info
    Private ID_VertragKopf As Integer
    Private bolLoad As Boolean
    ''' <summary>
    ''' Suffix for the column pair used; 2 selects ID_T_ZUSTEXTE2 and ZUS_TEXT_RTF2.
    ''' </summary>
    Private ZusTextIndex As Integer = 1

    Public Sub Run(ByVal _ID_Kopf As Integer, ByVal _bolReadOnly As Boolean, ByVal _ZusTextIndex As Integer)
        ID_VertragKopf = _ID_Kopf
        ZusTextIndex = _ZusTextIndex

        Call C_LOC.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        bolLoad = True
        Me.recRich.ActiveView.ZoomFactor = 0.7

        ' Must run before SetlueVorlage, which matches the lookup against the Tag set here.
        Call RefreshData(Me.ID_VertragKopf)

        Call SetlueVorlage()

        Call SetReadOnly(_bolReadOnly)
        bolLoad = False
    End Sub
    Public Sub SetReadOnly(ByVal bolReadOnly As Boolean)
        Me.lueVorlageZusText.Properties.ReadOnly = bolReadOnly
    End Sub
    Private Sub RefreshData(ByVal ID As Integer)
        Dim tbl As DataTable
        tbl = C_Data.Table("SELECT ID_T_ZUSTEXTE" & ZusTextIndex & ",ZUS_TEXT_RTF" & ZusTextIndex & " FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = 0" & ID)
        ' With no row, the editor and Tag keep their previous contents.
        If tbl.Rows.Count = 0 Then Exit Sub
        Call c_vertrag.FillZustexfRTF(ID, Me.recRich, tbl.Rows(0)("ZUS_TEXT_RTF" & ZusTextIndex), True)
        ' Tag holds the stored template ID, or 0 when that column is empty.
        Me.recRich.Tag = If(tbl.Rows(0)("ID_T_ZUSTEXTE" & ZusTextIndex).ToString = "", 0, tbl.Rows(0)("ID_T_ZUSTEXTE" & ZusTextIndex))

    End Sub
    Private Sub SetlueVorlage()
        Dim bolFound As Boolean
        Dim i As Integer
        Dim tblKatAdress As DataTable
        Dim ID_T_KAT_ADRESS As Integer

        Dim tbl As DataTable

        bolFound = False
        ID_T_KAT_ADRESS = 0

        tblKatAdress = C_DATA.Table("SELECT ID_T_KAT_ADRESS FROM VERTRAG_KOPF WHERE ID=0" & Me.ID_VertragKopf)
        If tblKatAdress.Rows.Count > 0 Then
            ' The "0" prefix turns an empty value into "0", so 0 results; 7 becomes "07", which
            ' converts to 7.
            ID_T_KAT_ADRESS = "0" & tblKatAdress.Rows(0)("ID_T_KAT_ADRESS")
        End If
        tblKatAdress = Nothing


        tbl = C_Data.Table(c_verm.SQL_ZustexfRTF(ZusTextIndex, False, "VERTRAG_KOPF", Me.ID_VertragKopf, ID_T_KAT_ADRESS))

        ' Runs backwards so removing a column doesn't shift the ones still to be checked; only ID
        ' and KURZ remain.
        For i = tbl.Columns.Count - 1 To 0 Step -1
            Select Case tbl.Columns(i).ColumnName
                Case "ID", "KURZ"
                Case Else
                    tbl.Columns.Remove(tbl.Columns(i))
            End Select
        Next

        Call C_Fill.LookUpEdit(Me.lueVorlageZusText, tbl)


        Dim tblSrc As DataTable
        tblSrc = Me.lueVorlageZusText.Properties.DataSource
        For i = 0 To tblSrc.Rows.Count - 1
            If Not bolFound And tblSrc.Rows(i)("ID").ToString = Me.recRich.Tag Then
                Me.lueVorlageZusText.EditValue = tblSrc.Rows(i)("ID")
                bolFound = True
                Exit For
            End If
        Next
        tblSrc = Nothing

        ' No template matches the stored ID, so the lookup shows 0.
        If Not bolFound Then
            Me.lueVorlageZusText.EditValue = 0
        End If

    End Sub

    Private Sub lueVorlageZusText_EditValueChanged(sender As Object, e As EventArgs) Handles lueVorlageZusText.EditValueChanged
        ' Setting EditValue during Run must not write to the database.
        If bolLoad Then Exit Sub
        If Convert.ToString(Me.lueVorlageZusText.GetColumnValue("ID")) = "" Then Exit Sub
        If Me.lueVorlageZusText.GetColumnValue("ID").ToString = "0" Then Exit Sub
        ' Copies the chosen template's rich text and ID into this contract's numbered columns
        ' through the join.
        C_DATA.ExecuteSQL(" UPDATE VERTRAG_KOPF SET " &
                           "  VERTRAG_KOPF.ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH " & ",  ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID " &
                           " FROM VERTRAG_KOPF LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = 0" & CLng(Me.lueVorlageZusText.GetColumnValue("ID")) &
                           " WHERE VERTRAG_KOPF.ID=0" & Me.ID_VertragKopf)
        ' Reloads so the editor shows the newly copied text.
        Me.RefreshData(Me.ID_VertragKopf)
        c_vertrag.VERTRAG_KOPF_ANDERUNG(Me.ID_VertragKopf)
    End Sub
End Class
