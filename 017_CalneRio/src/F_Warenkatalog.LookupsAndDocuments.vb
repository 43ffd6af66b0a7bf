' Supplies the form's lookup controls with their SQL row sources and manages the documents
' attached to the current catalogue item. Lookups that depend on the organisation use uchACLorg's
' value, or C_SharedData.ID_ACL when it is empty, and changing the organisation re-checks both
' account lookups. Documents live in WARENKATALOG_DOKUMENTE, keyed by the form's IdWarenKatalog.
' DokumenteSave inserts a row and then writes the file bytes; drag-and-drop and the new button
' feed it, and RefreshHabKopfDoc reloads the grid ordered by ORDNUNG. Deleting renumbers ORDNUNG
' inside a transaction, and the up/down buttons swap ORDNUNG with the neighbouring row, so the
' stored order stays 1..n.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports DorlaVex
Imports LanreTo
Imports MidetorNGgen


Partial Public Class F_Warenkatalog
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rows with a NULL ID_ACL_ORG are matched through ISNULL, so unassigned activities appear
    ''' alongside those of the selected organisation. Example: with no organisation chosen and a
    ''' shared ID_ACL of 5, the filter becomes ISNULL(ID_ACL_ORG,5) = 5. The long text is returned
    ''' under the column name KURZ.
    ''' </summary>
    Private Sub uchTaetigKeit_ValueDataSource() Handles uchTaetigKeit.ValueDataSource
        Dim StrSql As String

        StrSql = "Select T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG As KURZ " &
                 "From T_KLR_TAETIGKEIT " &
                 "WHERE " &
                 "ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & IIf(uchACLorg.ValueID = "", C_SharedData.ID_ACL, uchACLorg.ValueID) & ") = " &
                 IIf(uchACLorg.ValueID = "", C_SharedData.ID_ACL, uchACLorg.ValueID) &
                 " ORDER BY T_KLR_TAETIGKEIT.NUMMER"

        C_Comm.uchSQL(uchTaetigKeit, StrSql)
    End Sub

    ''' <summary>
    ''' Address categories flagged UNZULASSIG are left out; a NULL flag counts as 0 and the category
    ''' stays listed, in LDNR order.
    ''' </summary>
    Private Sub uchAdrKat_ValueDataSource() Handles uchAdrKat.ValueDataSource
        Dim StrSQl As String

        StrSQl = " SELECT T_KAT_ADRESS.ID, T_KAT_ADRESS.KURZ, " & _
             "  T_KAT_ADRESS.LANG  " & _
             " FROM T_KAT_ADRESS " & _
             " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0) = 0 " & _
             " ORDER BY T_KAT_ADRESS.LDNR "

        C_Comm.uchSQL(uchAdrKat, StrSQl)
    End Sub


    ''' <summary>
    ''' WO_KURZ and WO_LANG are aliased to KURZ and LANG, the column names the other lookups return.
    ''' Flagged rows are excluded and the rest are sorted by LDNR.
    ''' </summary>
    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource
        Dim StrSQL As String = " SELECT T_QUASATOR.ID, T_QUASATOR.WO_KURZ KURZ, " & _
                               "  T_QUASATOR.WO_LANG  LANG " & _
                               " FROM T_QUASATOR " & _
                               " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0 " & _
                               " ORDER BY T_QUASATOR.LDNR "


        C_Comm.uchSQL(uchQuasator, StrSQL)
    End Sub

    ''' <summary>
    ''' Ctrl on the lookup opens the F_A_T_QUASATOR help form with the current value and the
    ''' effective organisation. ValuePressCtrlOK is set to "ID" only when RunHelp returns True, and
    ''' the help form is disposed afterwards in both cases.
    ''' </summary>
    Private Sub uchQuasator_ValuePressCtrl() Handles uchQuasator.ValuePressCtrl
        Dim F_T_Quasator As New F_A_T_QUASATOR

        If F_T_Quasator.RunHelp(uchQuasator.ValueID, "", IIf(uchACLorg.ValueID = "", C_SharedData.ID_ACL, uchACLorg.ValueID)) Then
            uchQuasator.ValuePressCtrlOK = "ID"
        End If

        F_T_Quasator.Dispose()
    End Sub

    ''' <summary>
    ''' Only informs and never blocks: with a unit selected, it counts machine-book entries and wage
    ''' types for this item whose unit differs. A nonzero count converts to True and shows its own
    ''' message. Both checks run independently, so both messages can appear. An empty unit skips
    ''' both checks.
    ''' </summary>
    Private Sub CheckEinheitEqual()
        If uchEinheit.ValueID <> "" Then
            'ME pro Warel im Fzg-Verb       
            If DorlaVex.C_Data.Table("SELECT COUNT(MASCHINENBUCH.ID) AS POCET " +
                                       "FROM MASCHINENBUCH " +
                                       "WHERE MASCHINENBUCH.ID_WARENKATALOG = " & IdWarenKatalog & " AND MASCHINENBUCH.ID_T_ME != @ID_T_ME",
                                       New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID_T_ME", uchEinheit.ValueID)}).Rows(0).Item("POCET") Then

                LanviVo.C_MssgBox.Meldung("IN-HV-03{" & colString("3233") & "}", LanviVo.ucMssgBoxTyp.ucMssgBoxInformation, "", "")
            End If

            'ME pro Warel Fzg-Lohnaten
            If DorlaVex.C_Data.Table("SELECT COUNT(T_KLR_LOHNARTEN.ID) AS POCET " +
                                       " FROM T_KLR_LOHNARTEN " +
                                       " WHERE T_KLR_LOHNARTEN.ID_WARENKATALOG = " & IdWarenKatalog & " AND T_KLR_LOHNARTEN.ID_T_ME != @ID_T_ME",
                                       New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID_T_ME", uchEinheit.ValueID)}).Rows(0).Item("POCET") Then

                LanviVo.C_MssgBox.Meldung("IN-HV-03{" & colString("3234") & "}", LanviVo.ucMssgBoxTyp.ucMssgBoxInformation, "", "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Revenue accounts are KONTOART 3. Prefixing "0" gives C_Selection.ACL_ORG the text "0" when
    ''' no organisation is chosen, and for example "012" for organisation 12, which keeps the same
    ''' numeric value.
    ''' </summary>
    Private Sub uchKontoErlos_ValueDataSource() Handles uchKontoErlos.ValueDataSource
        Dim StrSQl As String

        StrSQl = "SELECT T_KONTO.ID, " &
             "T_KONTO.NUMMER, " &
             "T_KONTO.LANG, " &
             "T_KONTO.STANDART AS _STANDART " &
             "FROM T_KONTO " &
             "WHERE T_KONTO.UNZULASSIG=0 " &
             "AND KONTOART=3 " &
             C_Selection.ACL_ORG("T_KONTO", "0" & uchACLorg.ValueID) &
             " ORDER BY T_KONTO.LDNR"

        C_Comm.uchSQL(uchKontoErlos, StrSQl)
    End Sub

    ''' <summary>
    ''' Same query as the revenue lookup, but for KONTOART 4 accounts.
    ''' </summary>
    Private Sub uchKontoAufwand_ValueDataSource() Handles uchKontoAufwand.ValueDataSource
        Dim StrSQl As String

        StrSQl = "SELECT T_KONTO.ID, " &
             "T_KONTO.NUMMER, " &
             "T_KONTO.LANG, " &
             "T_KONTO.STANDART AS _STANDART " &
             "FROM T_KONTO " &
             "WHERE T_KONTO.UNZULASSIG=0 " &
             "AND KONTOART=4 " &
             C_Selection.ACL_ORG("T_KONTO", "0" & uchACLorg.ValueID) &
             " ORDER BY T_KONTO.LDNR"

        C_Comm.uchSQL(uchKontoAufwand, StrSQl)
    End Sub

    ''' <summary>
    ''' Both account lists are filtered by organisation, so their current values are re-validated
    ''' against the new organisation.
    ''' </summary>
    Private Sub uchACLorg_ValueChanged() Handles uchACLorg.ValueChanged
        uchKontoErlos.ValueCheck()
        uchKontoAufwand.ValueCheck()
    End Sub

    Private Sub uchKommastellen_ValueChanged() Handles uchKommastellen.ValueChanged
    End Sub

    ''' <summary>
    ''' A fixed list of 0 to 4 is built with UNION ALL, so no table is read.
    ''' </summary>
    Private Sub uchKommastellen_ValueDataSource() Handles uchKommastellen.ValueDataSource
        Dim StrSQL As String = "SELECT 0 AS ID,'0' AS NUMMER " &
                               "UNION ALL SELECT 1 ,'1' " &
                               "UNION ALL SELECT 2 ,'2' " &
                               "UNION ALL SELECT 3 ,'3' " &
                               "UNION ALL SELECT 4 ,'4'"

        C_Comm.uchSQL(uchKommastellen, StrSQL)
    End Sub

    ''' <summary>
    ''' Passes the inverse of the save button's current enabled state to EnableButtons.
    ''' </summary>
    Private Sub xtcVertragData_Click(sender As Object, e As EventArgs) Handles xtcVertragData.Click
        EnableButtons(Not bbiSpeichern.Enabled)
    End Sub

    ''' <summary>
    ''' A double-click on a document row runs the same code as the open button.
    ''' </summary>
    Private Sub gvKopfDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvKopfDoc.DoubleClick
        bbiDocOpen.PerformClick()
    End Sub

    ''' <summary>
    ''' A negative handle means no data row is focused, so the preview is cleared. Otherwise the
    ''' stored name and bytes are turned into a preview image.
    ''' </summary>
    Private Sub gvKopfDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKopfDoc.FocusedRowChanged
        Dim dr As DataRow = gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)

        If gvKopfDoc.FocusedRowHandle < 0 Then
            peKopfDoc.EditValue = Nothing
            Exit Sub
        End If

        peKopfDoc.EditValue = JalviVia.c_convertFile.ToImage(dr("DOKUMENT").ToString, dr("DOKUMENT_FILE"))

        dr = Nothing
    End Sub

    ''' <summary>
    ''' Returns the new document ID, or 0 after showing a message when the file cannot be read. The
    ''' whole file is read into memory before anything is written, so a read failure leaves no row
    ''' behind.
    ''' </summary>
    Private Function DokumenteSave(pFilePath As String) As Integer
        Dim FileStream As System.IO.FileStream
        Dim FileData() As Byte
        Dim NewDokumentenID As Integer

        ' Insert a Blank Record First
        Dim pFilePath_info As New IO.FileInfo(pFilePath)
        Dim FullName As String = pFilePath_info.FullName

        FileStream = Nothing
        Try
            ' Get Length of the Selected File
            FileStream = New System.IO.FileStream(FullName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ReDim FileData(FileStream.Length)

            FileStream.ReadExactly(FileData, 0, FileStream.Length)
            FileStream.Close()
        Catch ex As Exception
            If FileStream IsNot Nothing Then FileStream.Close()
            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.ucMssgBoxExclamation, "", "")
            Return 0
        End Try

        ' Inserts the row first so OUTPUT returns the new ID for the binary update below. The
        ' highest stored ORDNUNG + 1 places it after the existing documents. Quotes in the file
        ' name are doubled for the SQL literal.
        NewDokumentenID = DorlaVex.C_Data.Table("INSERT INTO WARENKATALOG_DOKUMENTE (ID_WARENKATALOG,DOKUMENT,ORDNUNG) OUTPUT INSERTED.ID " &
                                                  " SELECT " & IdWarenKatalog & ", '" & pFilePath_info.Name.ToString.Replace("'", "''") & "', ISNULL(MAX(ORDNUNG),0) + 1" &
                                                  " FROM WARENKATALOG_DOKUMENTE WHERE ID_WARENKATALOG = " & IdWarenKatalog).Rows(0)(0)

        ' The bytes go in as a VarBinary parameter in a second statement, using the ID returned by
        ' the insert.
        DorlaVex.C_Data.ExecuteSQL("UPDATE WARENKATALOG_DOKUMENTE SET DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID = " & NewDokumentenID, New Microsoft.Data.SqlClient.SqlParameter() {
                                                          DorlaVex.C_Data.ParBindVarBinary("DOKUMENT_FILE", FileData)})

        Return NewDokumentenID
    End Function

    ''' <summary>
    ''' Each dropped file is saved in turn. The loop stops at the first file that returns 0, and
    ''' files already saved stay stored. Passing 0 to the refresh reloads the grid without
    ''' refocusing a row.
    ''' </summary>
    Private Sub gcDokumente_DragDrop(sender As Object, e As DragEventArgs) Handles gcKopfDoc.DragDrop

        If bbiDocNeu.Visibility = DevExpress.XtraBars.BarItemVisibility.Always _
            AndAlso bbiDocNeu.Enabled AndAlso
            Not (e.Effect = DragDropEffects.Copy OrElse e.Effect = DragDropEffects.Move) _
        Then Exit Sub


        ' For the FileDrop format the data is a string array of full file paths.
        Dim FileList As String() = e.Data.GetData(DataFormats.FileDrop)

        If FileList.Length > 0 Then
            For Each pFilePath In FileList
                If DokumenteSave(pFilePath) = 0 Then
                    Exit Sub
                End If
            Next
            RefreshHabKopfDoc(0)
        End If

    End Sub

    ''' <summary>
    ''' KeyState 2 is the right mouse button with no modifier keys, which gives Move; any other
    ''' state gives Copy. While the new-document button is hidden or disabled the effect is None, so
    ''' nothing can be dropped.
    ''' </summary>
    Private Sub gcDokumente_DragEnter(sender As Object, e As DragEventArgs) Handles gcKopfDoc.DragEnter

        If bbiDocNeu.Visibility = DevExpress.XtraBars.BarItemVisibility.Always AndAlso bbiDocNeu.Enabled Then
            If e.KeyState = 2 Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.Copy
            End If
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Refused in read-only mode. Several files can be chosen, and each is saved through
    ''' DokumenteSave with its return value ignored. DoEdit stays 0, so the refresh refocuses no
    ''' row. Afterwards the buttons are enabled and the form is marked changed.
    ''' </summary>
    Private Sub bbiDocNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        Dim OpenFileDlg As New OpenFileDialog With {.Multiselect = True}
        Dim DoEdit As Integer

        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.ucMssgBoxExclamation, "", "")
            Exit Sub
        End If

        If OpenFileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            DoEdit = 0
            For i As Integer = 0 To OpenFileDlg.FileNames.Length - 1

                DokumenteSave(OpenFileDlg.FileNames(i))

            Next

            RefreshHabKopfDoc(DoEdit)

            EnableButtons(True)
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the stored bytes, writes them to the Windows temp folder under the stored file name,
    ''' and opens that file with C_PrintXtra.OpenFile. A row without stored bytes does nothing.
    ''' </summary>
    Private Sub bbiDocOpen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        Dim IDWARENKATALOG_DOKUMENTE As Integer
        Dim strTemp As String

        Dim ByteName As Byte()

        Dim strFile As String
        Dim FileName As String


        If gvKopfDoc.FocusedRowHandle < 0 Then
            Call C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.ucMssgBoxExclamation, "", "")
            Exit Sub
        End If

        IDWARENKATALOG_DOKUMENTE = gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID")
        strTemp = C_SharedData.WindowsTempPath

        ByteName = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE" &
                                         " FROM WARENKATALOG_DOKUMENTE" &
                                         " WHERE ID = " & IDWARENKATALOG_DOKUMENTE)

        If Not ByteName Is Nothing Then
            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT DOKUMENT" &
                                                          " FROM WARENKATALOG_DOKUMENTE" &
                                                          " WHERE ID = " & IDWARENKATALOG_DOKUMENTE)

            FileName = System.IO.Path.Combine(strTemp, dt.Rows(0).Item("DOKUMENT").ToString())

            Try

                ' Any existing temp file with the same name is deleted first, so the new copy
                ' replaces it.
                If System.IO.File.Exists(FileName) Then
                    System.IO.File.Delete(FileName)
                End If

                Dim myFileStream = New System.IO.FileStream(FileName, IO.FileMode.Create, IO.FileAccess.Write)

                myFileStream.Write(ByteName, 0, UBound(ByteName))
                myFileStream.Close()

                strFile = FileName

                JalviVia.C_PrintXtra.OpenFile(strFile)

            Catch ex As Exception
                ' The message includes the full exception text and the target path.
                C_MssgBox.Meldung("FE-GL-66{" & FileName & "}{" & vbNewLine & ex.ToString & "}", LanviVo.ucMssgBoxTyp.ucMssgBoxExclamation, "", "")
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Needs a writable form, a focused row and a Yes answer.
    ''' </summary>
    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        Dim ID As Integer

        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.ucMssgBoxExclamation, "", "")
            Exit Sub
        End If

        If gvKopfDoc.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.ucMssgBoxExclamation, "", "")
            Exit Sub
        End If

        If C_MssgBox.Meldung("SI-GL-02", LanviVo.ucMssgBoxTyp.ucMssgBoxYesNo, "", "") <> vbYes Then
            Exit Sub
        End If

        ID = gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID")

        ' The delete and the renumbering share one transaction, so a failure rolls both back and
        ' leaves the grid untouched.
        C_Data.BeginTransaction()

        Try
            C_Data.ExecuteSQL("DELETE" &
                              " FROM WARENKATALOG_DOKUMENTE" &
                              " WHERE ID = @ID", New Microsoft.Data.SqlClient.SqlParameter() {
                              C_Data.ParBindInt32("ID", ID)})

            ' RANK over the item's remaining documents compacts ORDNUNG to 1..n. Example: orders
            ' 1,2,3 with 2 deleted become 1,3 and then 1,2. Equal ORDNUNG values receive equal
            ' ranks.
            C_Data.ExecuteSQL("UPDATE WARENKATALOG_DOKUMENTE" &
                " SET ORDNUNG = A.RANK" &
                " FROM WARENKATALOG_DOKUMENTE" &
                " INNER JOIN (SELECT ID,RANK() OVER (PARTITION BY ID_WARENKATALOG ORDER BY ORDNUNG) AS RANK" &
                " FROM WARENKATALOG_DOKUMENTE" &
                " WHERE ID_WARENKATALOG = " & IdWarenKatalog & ") A ON A.ID = WARENKATALOG_DOKUMENTE.ID")

            C_Data.Commit()
            ' The grid row is removed locally rather than reloaded. DoEdits lets the grid settle,
            ' and the focus handler is then called directly to update the preview for the newly
            ' focused row.
            gvKopfDoc.GetFocusedDataRow.Delete()
            System.Windows.Forms.Application.DoEvents()

            gvKopfDoc_FocusedRowChanged(Nothing, Nothing)
            bolChange = True

        Catch ex As Exception
            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.ucMssgBoxExclamation, "", "")
            C_Data.Rollback()
        End Try

    End Sub

    ''' <summary>
    ''' Editing is allowed only for rows whose file name ends in ".PDF", compared without regard to
    ''' case. Every other row, and a missing focus, cancels the editor.
    ''' </summary>
    Private Sub gvKopfDoc_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvKopfDoc.ShowingEditor
        If gvKopfDoc.FocusedRowHandle < 0 Then
            e.Cancel = True

        Else
            If Not Strings.Right(gvKopfDoc.GetFocusedRowCellValue("DOKUMENT"), 4).Equals(".PDF", StringComparison.CurrentCultureIgnoreCase) Then
                LanviVo.C_MssgBox.ucMssgBox("Nur PDF!", ucMssgBoxTyp.ucMssgBoxInformation, "", "")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swaps ORDNUNG with the row above. This relies on ORDNUNG equalling the data-source index +
    ''' 1, which the MAX+1 insert and the RANK renumbering maintain. Example: at index 2, the
    ''' previous row gets 3 and the focused row gets 2. Index 0, or no focus, does nothing.
    ''' </summary>
    Private Sub bbiDocUp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocUp.ItemClick
        If Not Me.gvKopfDoc.GetFocusedDataSourceRowIndex() < 1 Then

            Dim MaxValueTemp As String = Me.gvKopfDoc.GetFocusedDataSourceRowIndex()

            ' The focused row is set to NULL first, so its old value is cleared before the
            ' neighbour takes it.
            C_Data.ExecuteSQL("UPDATE WARENKATALOG_DOKUMENTE" &
                               " SET ORDNUNG = NULL" &
                               " WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID"))

            C_Data.ExecuteSQL("UPDATE WARENKATALOG_DOKUMENTE" &
                               " SET ORDNUNG = " & (Me.gvKopfDoc.GetFocusedDataSourceRowIndex() + 1) &
                               " WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.GetRowHandle(Me.gvKopfDoc.GetFocusedDataSourceRowIndex() - 1))("ID"))

            C_Data.ExecuteSQL("UPDATE WARENKATALOG_DOKUMENTE" &
                               " SET ORDNUNG = " & MaxValueTemp &
                               " WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID"))

            ' The reload refocuses the moved document by its ID.
            RefreshHabKopfDoc(gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID"))

            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the up button for the row below. Example: at index 1, MaxValueTemp is 3, the next
    ''' row gets 2 and the focused row gets 3. The last row and a missing focus are skipped.
    ''' </summary>
    Private Sub bbiDocDown_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDocDown.ItemClick
        If Not Me.gvKopfDoc.FocusedRowHandle < 0 AndAlso Not Me.gvKopfDoc.GetFocusedDataSourceRowIndex() = gvKopfDoc.RowCount - 1 Then

            Dim MaxValueTemp As String = Me.gvKopfDoc.GetFocusedDataSourceRowIndex() + 2

            C_Data.ExecuteSQL("UPDATE WARENKATALOG_DOKUMENTE" &
                               " SET ORDNUNG = NULL" &
                               " WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID"))

            C_Data.ExecuteSQL("UPDATE WARENKATALOG_DOKUMENTE" &
                               " SET ORDNUNG = " & (Me.gvKopfDoc.GetFocusedDataSourceRowIndex() + 1) &
                               " WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.GetRowHandle(Me.gvKopfDoc.GetFocusedDataSourceRowIndex() + 1))("ID"))


            C_Data.ExecuteSQL("UPDATE WARENKATALOG_DOKUMENTE" &
                               " SET ORDNUNG = " & MaxValueTemp &
                               " WHERE ID = " & gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID"))

            RefreshHabKopfDoc(gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)("ID"))

            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads the current item's documents in ORDNUNG order. Clearing DataSource first forces a
    ''' full rebind. Only the DOKUMENT column stays visible, captioned from colString, and moving,
    ''' sorting and filtering are turned off for it. SelID picks the row to focus afterwards.
    ''' </summary>
    Private Sub RefreshHabKopfDoc(SelID As Integer)
        Dim RowLocater As Integer
        Dim i As Integer
        Dim ColCaption As String

        gcKopfDoc.DataSource = Nothing

        gcKopfDoc.DataSource = C_Data.Table("Select WARENKATALOG_DOKUMENTE.ID,WARENKATALOG_DOKUMENTE.DOKUMENT,WARENKATALOG_DOKUMENTE.DOKUMENT_FILE,WARENKATALOG_DOKUMENTE.BEMERKUNG " &
                                            "FROM WARENKATALOG_DOKUMENTE " &
                                            "WHERE WARENKATALOG_DOKUMENTE.ID_WARENKATALOG = @ID ORDER BY WARENKATALOG_DOKUMENTE.ORDNUNG",
                                            New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("ID", IdWarenKatalog)})

        With gvKopfDoc
            For i = 0 To .Columns.Count - 1
                ColCaption = .Columns(i).FieldName

                Select Case ColCaption
                    Case "DOKUMENT"
                        .Columns(i).Caption = colString("1733")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowEdit = False

                    Case Else
                        .Columns(i).Visible = False
                End Select

            Next
        End With

        ' SelID 0 keeps the grid's default focus. Otherwise the ID column is searched by display
        ' text starting from handle 0. Int32.MinValue means no match, and the focus is then left
        ' unchanged.
        If SelID <> 0 Then
            RowLocater = gvKopfDoc.LocateByDisplayText(RowLocater, gvKopfDoc.Columns("ID"), SelID)
            If RowLocater <> Int32.MinValue Then
                gvKopfDoc.FocusedRowHandle = RowLocater
            End If
        End If

    End Sub


End Class
