' Handles the ribbon actions for office documents stored in the DOKUMENTE_OFFICE table: uploading
' a file as a new row, copying a row into another category, renaming it and editing its remark. A
' double-click on a grid row triggers the edit action. The row-based actions share one pattern.
' Each reads the ID of the focused gvMain row and stops with a message when there is none, then
' runs one SQL statement through DorlaVex.C_Data.ExecuteSQL, sets bolChange and refreshes the
' view. Text values are inlined with single quotes doubled, so they stay inside the SQL literal.
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports CalneRio

Partial Public Class F_DokumenteOffice
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Sub"
    Private Sub bbiDocUpload_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocUpload.ItemClick
        Dim strPath As String = ""

        Using dlg As New OpenFileDialog() With {
            .Filter = "Dokumente|*.xls;*.xlsx;*.rtf;*.doc;*.docx;*.txt;*.pdf;*.jpg;*.jpeg;*.png;*.gif;*.jpe;" &
                      "|Excel (.xls, .xlsx)|*.xls;*.xlsx;" &
                      "|Doc (.rtf, .doc, .docx, .txt)|*.rtf;*.doc;*.docx;*.txt;" &
                      "|PDF (.pdf)|*.pdf;" &
                      "|Bild (.jpe, .jpeg, .jpg, .gif, .png)|*.jpg;*.jpeg;*.png;*.gif;*.jpe;"
        }
            If dlg.ShowDialog() = DialogResult.OK Then
                strPath = dlg.FileName
            End If
        End Using

        ' A cancelled dialog leaves strPath empty, so nothing is inserted.
        If strPath = "" Then Exit Sub

        Dim strDokumentTyp As String = ""

        ' ── Typ anhand der Dateiendung ableiten ───────────────────────
        Select Case IO.Path.GetExtension(strPath).ToLower()
            Case ".rtf", ".doc", ".docx", ".txt" : strDokumentTyp = "DOC"
            Case ".jpe", ".jpeg", ".jpg", ".gif", ".png" : strDokumentTyp = "IMG"
            Case ".xls", ".xlsx" : strDokumentTyp = "EXCEL"
            Case ".pdf" : strDokumentTyp = "PDF"
        End Select

        ' ── Datei komplett einlesen ────────────────────────────────────
        Dim bytContent() As Byte
        Using fsInput As New IO.FileStream(strPath, IO.FileMode.Open, IO.FileAccess.Read)
            ' The buffer is sized from the stream length, so a file of n bytes fills indices 0 to
            ' n-1; the length must fit in an Integer for CInt.
            ReDim bytContent(CInt(fsInput.Length) - 1)
            fsInput.ReadExactly(bytContent, 0, CInt(fsInput.Length))
        End Using

        ' ── Dokument in DB ablegen ─────────────────────────────────────
        DorlaVex.C_Data.ExecuteSQL(String.Format(
            "INSERT INTO DOKUMENTE_OFFICE( ID_USERS, ID_USERS_ANDERUNG, ID_ACL,DOKUMENT,DOKUMENT_FILE,DOKUMENT_TYP) " &
            " OUTPUT INSERTED.ID " &
            " VALUES ({0},{0},{1},{2},@pDOKUMENT_FILE,{3}) ",
            C_SharedData.ID_User,
            C_SharedData.ID_ACL,
            "'" & Replace(IO.Path.GetFileName(strPath), "'", "''") & "'",
            "'" & strDokumentTyp & "'"),
            DorlaVex.C_Data.ParBindVarBinary("@pDOKUMENT_FILE", bytContent))

        bolChange = True

        RefreshDocTyp(strDokumentTyp)
    End Sub
    ''' <summary>
    ''' Copies the focused document as a new row into a category the user picks, owned by the
    ''' current user and ACL.
    ''' </summary>
    Private Sub bbiDocCopy_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocCopy.ItemClick
        Dim intID As Integer = 0

        ' A negative handle means no data row is focused, so intID stays 0 and the action stops
        ' with the message.
        If gvMain.FocusedRowHandle >= 0 Then
            intID = CInt(gvMain.GetDataRow(gvMain.FocusedRowHandle)("ID").ToString)
        End If

        If intID = 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        Dim strID_T_DOKUMENTE_OFFICE_KAT As String = ""

        ' The LEFT JOIN to the source row lets the list leave out its current category as well as
        ' categories flagged UNZULASSIG. The 0 prefix turns ID 42 into 042, still the same number.
        Dim strSQL As String = "SELECT T.ID, T.LANG  FROM T_DOKUMENTE_OFFICE_KAT T   LEFT JOIN DOKUMENTE_OFFICE D ON D.ID = 0" & intID & " WHERE ISNULL(T.UNZULASSIG,0) = 0 AND ISNULL(D.ID_T_DOKUMENTE_OFFICE_KAT,0) <> T.ID  ORDER BY T.LDNR "
        ' The copy stops when GridHelp returns False or no category ID comes back.
        If C_Position.GridHelp(Me, ColString("3529"), strID_T_DOKUMENTE_OFFICE_KAT, strSQL) = False Then Exit Sub
        If strID_T_DOKUMENTE_OFFICE_KAT = "" Then Exit Sub

        ' INSERT ... SELECT copies name, content and type on the server, so the file bytes never
        ' pass through the client.
        strSQL = String.Format("INSERT INTO DOKUMENTE_OFFICE ( DOKUMENT,DOKUMENT_FILE,DOKUMENT_TYP,ID_T_DOKUMENTE_OFFICE_KAT, ID_USERS,ID_USERS_ANDERUNG,ID_ACL ) " &
                               " SELECT DOKUMENT,DOKUMENT_FILE,DOKUMENT_TYP,{0},{1},{1},{2} " &
                               " FROM DOKUMENTE_OFFICE " &
                               " WHERE ID =0" & intID, If(strID_T_DOKUMENTE_OFFICE_KAT = "", " NULL ", strID_T_DOKUMENTE_OFFICE_KAT), C_SharedData.ID_User, C_SharedData.ID_ACL)
        DorlaVex.C_Data.ExecuteSQL(strSQL)
        RefreshDocTyp(strID_T_DOKUMENTE_OFFICE_KAT)
        RefreshGrid()
        bolChange = True
    End Sub
    ''' <summary>
    ''' Renames the focused document while keeping its stored extension.
    ''' </summary>
    Private Sub bbiDocRename_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocRename.ItemClick

        Dim intID As Integer = 0

        If gvMain.FocusedRowHandle >= 0 Then
            intID = CInt(gvMain.GetDataRow(gvMain.FocusedRowHandle)("ID").ToString)
        End If

        If intID = 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        Dim strDokument As String = gvMain.GetDataRow(gvMain.FocusedRowHandle)("DOKUMENT").ToString
        ' Only the base name is offered for editing, e.g. "Angebot.final.pdf" shows
        ' "Angebot.final".
        Dim strDokumentName As String = System.IO.Path.GetFileNameWithoutExtension(strDokument)

        If (New F_InputBox).Run(strDokument, ColString("27"), strDokumentName, "FILENAME") AndAlso strDokumentName <> "" Then
            '       ── Umbenennen im DB Feld DOKUMENT ───────────────────────
            DorlaVex.C_Data.ExecuteSQL("UPDATE DOKUMENTE_OFFICE SET " &
                          " DOKUMENT= " & If(strDokumentName = "", " DOKUMENT ", "'" & Replace(strDokumentName, "'", "''") & "' + CASE WHEN CHARINDEX('.',DOKUMENT) = 0 THEN '' ELSE '.' + reverse(left(reverse(DOKUMENT),CHARINDEX('.',reverse(DOKUMENT))-1)) END") &
                          " FROM DOKUMENTE_OFFICE " &
                          " WHERE ID=0" & intID)

            bolChange = True
        End If

        ' The grid is reloaded with intID whether or not anything was saved.
        RefreshGrid(intID)
    End Sub
    Private Sub bbiAddBemerkung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddBemerkung.ItemClick
        Dim intID As Integer = 0

        If gvMain.FocusedRowHandle >= 0 Then
            intID = CInt(gvMain.GetDataRow(gvMain.FocusedRowHandle)("ID").ToString)
        End If

        If intID = 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        Dim strBEMERKUNG As String = gvMain.GetDataRow(gvMain.FocusedRowHandle)("BEMERKUNG").ToString
        Dim strDokument As String = gvMain.GetDataRow(gvMain.FocusedRowHandle)("DOKUMENT").ToString

        ' Edits the remark in a rich-text input box; the 500 is passed to the box as given.
        If (New F_InputBoxRtf).Run(strDokument, ColString("45"), 500, strBEMERKUNG) Then
            ' An empty remark is stored as NULL rather than an empty string.
            DorlaVex.C_Data.ExecuteSQL("UPDATE DOKUMENTE_OFFICE SET BEMERKUNG = " & If(strBEMERKUNG = "", "NULL", "'" & Replace(strBEMERKUNG, "'", "''") & "'") & " WHERE ID=0" & intID)
            bolChange = True
        End If
        RefreshGrid(intID)
    End Sub
    Private Sub gvMain_DoubleClick(sender As Object, e As EventArgs) Handles gvMain.DoubleClick
        If bolReadOnly = False AndAlso bbiBearbeiten.Enabled AndAlso bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)

            ' Hit-testing the mouse position limits the trigger to double-clicks on a row, not on
            ' headers or empty space.
            If view.CalcHitInfo(pt).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
#End Region 'Sub
End Class
