' Shows one numbered additional text of a document header as read-only-style RTF and lets the user
' replace it by choosing a stored template. Run records the header ID, table name and text slot,
' then loads the text into recRich while bolLoad is set. RefreshData places the header's current
' template ID in recRich.Tag. SetlueVorlage then fills the template lookup and preselects the
' entry matching that Tag. After loading, a lookup change copies the template's rich text and ID
' into the header row and reloads the view.
Imports DorlaVex
Imports JalviVia
Imports DevExpress.XtraRichEdit
Imports CalneRio
Imports WfpLocCore

Partial Public Class ucZusTextRTF_info

    Private ID_Kopf As Integer
    ''' <summary>
    ''' Filled from the header only for ANGEBOT_KOPF and RECH_KOPF and otherwise stays 0; it is
    ''' passed on to the template query.
    ''' </summary>
    Private Id_T_KatAdr As Integer = 0
    ''' <summary>
    ''' True during Run, so setting the lookup's EditValue while filling it cannot trigger a
    ''' database update.
    ''' </summary>
    Private bolLoad As Boolean
    ''' <summary>
    ''' Selects the numbered column pair, e.g. 2 means ID_T_ZUSTEXTE2 and ZUS_TEXT_RTF2.
    ''' </summary>
    Private ZusTextIndex As Integer = 1
    Private strTable As String = ""

    Public Sub Run(ByVal _ID_Kopf As Integer, ByVal _Table As String, ByVal _ZusTextIndex As Integer, ByVal _bolReadOnly As Boolean)

        ID_Kopf = _ID_Kopf
        ZusTextIndex = _ZusTextIndex
        strTable = _Table

        C_Loc.LoadFormStrings(Me, True)

        Call New C_FormAction(Me).InitCustomActionMenu()

        bolLoad = True

        recRich.ActiveView.ZoomFactor = 0.7
        ' RefreshData must run before SetlueVorlage, because the preselection matches against the
        ' recRich.Tag value set here.
        RefreshData(ID_Kopf)
        SetlueVorlage()
        SetReadOnly(_bolReadOnly)
        bolLoad = False

    End Sub

    ''' <summary>
    ''' Only the template lookup is locked; recRich is not touched here.
    ''' </summary>
    Public Sub SetReadOnly(ByVal bolReadOnly As Boolean)
        lueVorlageZusText.Properties.ReadOnly = bolReadOnly
    End Sub

    Private Sub RefreshData(_ID As Integer)
        Dim strSelect As String = ""
        Select Case strTable
            Case "ANGEBOT_KOPF"
                ' BM_KOPF and AUFTRAG_KOPF_WAREN select NULL for the address column so every query
                ' has the same three columns. The "0" prefix keeps the number intact, e.g. ID 57
                ' becomes "057".
                strSelect = "SELECT  ID_T_ZUSTEXTE" & ZusTextIndex & ",ZUS_TEXT_RTF" & ZusTextIndex & " , ID_T_KAT_ADRESS" _
                            & " FROM ANGEBOT_KOPF WHERE ANGEBOT_KOPF.ID = 0" & _ID

            Case "RECH_KOPF"
                strSelect = "SELECT  ID_T_ZUSTEXTE" & ZusTextIndex & ",ZUS_TEXT_RTF" & ZusTextIndex & " , ID_T_KAT_ADRESS" _
                            & " FROM RECH_KOPF WHERE RECH_KOPF.ID = 0" & _ID

            Case "BM_KOPF"
                strSelect = "SELECT ID_T_ZUSTEXTE" & ZusTextIndex & ",ZUS_TEXT_RTF" & ZusTextIndex & " , NULL ID_T_KAT_ADRESS" _
                            & " FROM BM_KOPF WHERE BM_KOPF.ID = 0" & _ID

            Case "AUFTRAG_KOPF_WAREN"
                strSelect = "SELECT ID_T_ZUSTEXTE" & ZusTextIndex & ",ZUS_TEXT_RTF" & ZusTextIndex & ", NULL ID_T_KAT_ADRESS" _
                            & " FROM AUFTRAG_KOPF_WAREN WHERE ID = " & _ID

        End Select

        ' An unrecognised table leaves strSelect empty.
        Dim DT_Data As DataTable = C_Data.Table(strSelect)
        If DT_Data.Rows.Count <> 0 Then
            Select Case strTable
                Case "ANGEBOT_KOPF"
                    ' Prefixing "0" turns an empty value into "0", which converts to 0; "12"
                    ' becomes "012", which converts to 12.
                    Id_T_KatAdr = "0" & DT_Data.Rows(0).Item("ID_T_KAT_ADRESS").ToString
                    c_verm.FillZustexfRTF(_ID, "ANGEBOT_KOPF", recRich, DT_Data.Rows(0).Item("ZUS_TEXT_RTF" & ZusTextIndex), True)

                Case "RECH_KOPF"
                    Id_T_KatAdr = "0" & DT_Data.Rows(0).Item("ID_T_KAT_ADRESS").ToString
                    c_verm.FillZustexfRTF(_ID, "RECH_KOPF", recRich, DT_Data.Rows(0).Item("ZUS_TEXT_RTF" & ZusTextIndex), True)

                Case "BM_KOPF"
                    c_verm.FillZustexfRTF(_ID, "BM_KOPF", recRich, DT_Data.Rows(0).Item("ZUS_TEXT_RTF" & ZusTextIndex), True)

                Case "AUFTRAG_KOPF_WAREN"
                    ' Index 1 is the ZUS_TEXT_RTF column of the order query.
                    c_verm.FillZustexfRTF(_ID, "AUFTRAG_KOPF_WAREN", recRich, DT_Data.Rows(0).Item(1), True)
            End Select
            ' A NULL template ID gives an empty string, so Tag becomes 0 instead.
            recRich.Tag = If(DT_Data.Rows(0).Item(0).ToString = "", 0, DT_Data.Rows(0).Item(0))
        End If

    End Sub


    Private Sub SetlueVorlage()
        Dim bolFound As Boolean = False

        Dim DT_Data As DataTable = C_Data.Table(c_verm.SQL_ZustexfRTF(ZusTextIndex, False, strTable, ID_Kopf, Id_T_KatAdr))

        ' The loop runs backwards so that removing a column does not shift the indexes still to be
        ' visited. Only ID and KURZ are kept for the lookup.
        For i As Integer = DT_Data.Columns.Count - 1 To 0 Step -1
            Select Case DT_Data.Columns.Item(i).ColumnName
                Case "ID", "KURZ"
                Case Else
                    DT_Data.Columns.Remove(DT_Data.Columns.Item(i))
            End Select
        Next

        C_Fill.LookUpEdit(lueVorlageZusText, DT_Data)

        With DirectCast(lueVorlageZusText.Properties.DataSource, DataTable)
            For zeile As Integer = 0 To .Rows.Count - 1
                ' The ID is compared as text with recRich.Tag. The first match is selected.
                If Not bolFound And .Rows(zeile).Item("ID").ToString = recRich.Tag Then
                    lueVorlageZusText.EditValue = .Rows(zeile).Item("ID")
                    bolFound = True
                    Exit For
                End If
            Next
        End With

        ' No match, e.g. Tag 0, selects 0 as the lookup's value.
        If Not bolFound Then
            lueVorlageZusText.EditValue = 0
        End If
    End Sub

    Private Sub lueVorlageZusText_EditValueChanged(sender As Object, e As EventArgs) Handles lueVorlageZusText.EditValueChanged
        If Not bolLoad Then
            ' An empty or "0" ID means no template is chosen, so nothing is written.
            If Convert.ToString(lueVorlageZusText.GetColumnValue("ID")) <> "" And Convert.ToString(lueVorlageZusText.GetColumnValue("ID")) <> "0" Then
                Dim strUpdate As String = ""

                Select Case strTable
                    Case "ANGEBOT_KOPF"
                        ' The join copies the chosen template's ZUSTEXT_RICH and ID into the
                        ' header's numbered slot. For example, slot 1, template 5 and header 57
                        ' fill ZUS_TEXT_RTF1 and ID_T_ZUSTEXTE1 of header 57.
                        strUpdate = "UPDATE ANGEBOT_KOPF SET ANGEBOT_KOPF.ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH " _
                                    & ",  ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID " _
                                & " FROM ANGEBOT_KOPF LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = 0" _
                                & lueVorlageZusText.GetColumnValue("ID") _
                                & " WHERE ANGEBOT_KOPF.ID=0" _
                                & ID_Kopf

                    Case "RECH_KOPF"
                        strUpdate = "UPDATE RECH_KOPF SET RECH_KOPF.ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH " _
                                    & ",  ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID " _
                                & " FROM RECH_KOPF LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = 0" _
                                & lueVorlageZusText.GetColumnValue("ID") _
                                & " WHERE RECH_KOPF.ID=0" _
                                & ID_Kopf

                    Case "BM_KOPF"
                        strUpdate = "UPDATE BM_KOPF SET BM_KOPF.ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH " _
                                    & ",  ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID " _
                                & " FROM BM_KOPF LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = 0" _
                                & lueVorlageZusText.GetColumnValue("ID") _
                                & " WHERE BM_KOPF.ID=0" _
                                & ID_Kopf

                    Case "AUFTRAG_KOPF_WAREN"
                        strUpdate = "UPDATE AUFTRAG_KOPF_WAREN SET ZUS_TEXT_RTF" & ZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH" _
                                    & ",ID_T_ZUSTEXTE" & ZusTextIndex & " = T_ZUSTEXTE.ID " _
                                & " FROM AUFTRAG_KOPF_WAREN LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = 0" _
                                & lueVorlageZusText.GetColumnValue("ID") _
                                & " WHERE AUFTRAG_KOPF_WAREN.ID = " & ID_Kopf

                End Select
                C_Data.ExecuteSQL(strUpdate)

                ' Reloading shows the new text and sets recRich.Tag to the new template ID.
                RefreshData(ID_Kopf)
            End If
        End If
    End Sub

End Class
