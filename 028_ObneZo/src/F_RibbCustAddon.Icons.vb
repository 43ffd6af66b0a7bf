' A partial ribbon form that edits custom ribbon add-on records. It loads 16- and 32-pixel icons
' into picture editors, tests the SQL command inside a rolled-back transaction, and deletes the
' focused record. It also lets the user insert placeholders and parameters and lock or unlock
' option checkboxes. The chosen form (uchForm) controls whether a module can be set. Both values
' then decide which refresh and event checkboxes stay usable. The edit and copy handlers call
' EnableButtons(False) and set bbiNeu.Tag, and the insert handlers act only while bbiBearbeiten is
' disabled.
Imports ObraBex
Imports LanviVo
Imports WfpLocCore
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DorlaVex
Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraGrid

Partial Public Class F_RibbCustAddon
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Bild bearbeiten Toolbar"
    ''' <summary>
    ''' Lets the user pick an image file and stores its bytes in pPeImg. SVG files are converted
    ''' without a size check. Raster images must be exactly pImgSize by pImgSize. For example, a
    ''' 32x16 file picked for the 16 slot fails on width, shows FE-G1-04 with {32}{16}, and clears
    ''' the editor.
    ''' </summary>
    Private Sub AddIcon(pPeImg As PictureEdit, pImgSize As Integer)
        ' Both localized titles are loaded together. Size 16 uses key 1280, and any other size
        ' uses 1281.
        Dim lCurLoc = C_Loc.LoadColString(0, "1280,1281", "")

        ' Clearing FileName keeps the dialog from preselecting the previously chosen file.
        ofdImage.FileName = ""
        ofdImage.Title = If(pImgSize = 16, lCurLoc("1280"), lCurLoc("1281"))
        ofdImage.Filter = "Alle|*.bmp;*.jpg;*.gif;*.png;*.svg|Bitmap|*.bmp|Jpeg|*.jpg|GIF|*.gif|PNG|*.png|SVG|*.svg"
        If ofdImage.ShowDialog = DialogResult.OK Then
            Dim liImage As Byte()
            ' The lower-cased name is tested, so ".SVG" and ".svg" both take the vector path.
            If ofdImage.FileName.ToLower.EndsWith("svg") Then
                liImage = DevExpress.XtraEditors.Controls.SvgImageBinaryConverter.ConvertToByteArray(DevExpress.Utils.Svg.SvgBitmap.FromFile(ofdImage.FileName).SvgImage, True)
                pPeImg.EditValue = liImage
            Else
                Dim lvImgOriginal As System.Drawing.Image = Nothing
                ' The stream is opened before the Try so that the Finally can always close it. The
                ' bytes are read out inside the Try, before that happens.
                Dim lvStream As New System.IO.FileStream(ofdImage.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

                Try
                    lvImgOriginal = Bitmap.FromStream(lvStream)

                    ' Test auf Bildgroesse
                    If Not (lvImgOriginal.Width = pImgSize) Or Not (lvImgOriginal.Height = pImgSize) Then
                        ' The check fails if either side differs from pImgSize. The Return still
                        ' runs the Finally, so the image and stream are released.
                        C_MssgBox.Meldung("FE-G1-04{" & lvImgOriginal.Width & "}{" & lvImgOriginal.Height & "}", ucMssgBoxTyp.ERR, "", "")
                        pPeImg.EditValue = Nothing
                        Return
                    End If

                    ' Passing RawFormat keeps the file's own encoding, so a PNG stays a PNG in the
                    ' stored bytes.
                    liImage = DevExpress.XtraEditors.Controls.ByteImageConverter.ToByteArray(lvImgOriginal, lvImgOriginal.RawFormat)
                    pPeImg.EditValue = liImage
                Finally
                    If lvImgOriginal IsNot Nothing Then lvImgOriginal.Dispose()
                    lvStream.Close()
                End Try
            End If
        End If
    End Sub

    Private Sub DelIcon(pPeImg As PictureEdit)
        pPeImg.EditValue = Nothing
    End Sub

    Private Sub sbImg16Add_Click(sender As Object, e As EventArgs) Handles sbImg16Add.Click
        AddIcon(peImg16, 16)
    End Sub

    Private Sub sbImg32Add_Click(sender As Object, e As EventArgs) Handles sbImg32Add.Click
        AddIcon(peImg32, 32)
    End Sub

    Private Sub sbImg16Del_Click(sender As Object, e As EventArgs) Handles sbImg16Del.Click
        DelIcon(peImg16)
    End Sub

    Private Sub sbImg32Del_Click(sender As Object, e As EventArgs) Handles sbImg32Del.Click
        DelIcon(peImg32)
    End Sub

#End Region
#Region "Ribbon Button"
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' An empty Tag marks editing of the existing record, in contrast to the copy handler, which
    ''' sets "NEW".
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = C_CONST.C_STR_EMPTY
        gcMain.Focus()
        uctName.Focus()
    End Sub

    Private Sub bbiAbfragePrufen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbfragePrufen.ItemClick
        If CheckSyntax() Then
            C_MssgBox.Meldung("IN-GL-44", ucMssgBoxTyp.OK, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when edit mode is active, the SQL text is not empty, and the query runs
    ''' without an exception. The query runs inside a transaction that is always rolled back, so any
    ''' changes it makes are discarded.
    ''' </summary>
    Private Function CheckSyntax() As Boolean
        Dim lvOK As Boolean = False

        Dim liCount As Integer

        If Not bbiSpeichern.Enabled Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ERR, "", "")
            ' In a Boolean function, Return Nothing yields False.
            Return Nothing
        Else
            If meSQLCommand.Text = "" Then
                C_MssgBox.Meldung("FE-G1-12", ucMssgBoxTyp.ERR, "", "")
                Return Nothing
            End If
        End If

        C_Data.BeginTransaction()

        Try
            ' The command passes through SpecialStrUpd before execution. Success depends only on
            ' Table not throwing.
            liCount = C_Data.Table(C_Comm.SpecialStrUpd(meSQLCommand.Text)).Rows.Count
            lvOK = True
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-08{" + C_CONST.C_STR_DLM_CRLF + C_CONST.C_STR_DLM_CRLF + ex.Message + "}", ucMssgBoxTyp.ERR, "", "")
        End Try

        ' The rollback runs after both success and failure, so testing never commits anything.
        C_Data.Rollback()

        Return lvOK
    End Function

    ''' <summary>
    ''' Only the five listed forms accept a module. For any other form, the module's ID, value and
    ''' long text are cleared and the field is locked. The checkbox rules run last because they read
    ''' the module value that may just have been cleared.
    ''' </summary>
    Private Sub uchForm_ValueChanged() Handles uchForm.ValueChanged
        ' In Abhängigkeit von der Form sind Sonderfälle verfügbar
        uchModule.ValueLock = uchForm.ValueID = C_CONST.C_STR_EMPTY

        Select Case uchForm.Value
            Case "F_Main_Ribb", "F_IZ_Ribb", "F_Rech_Waren", "F_Adresse", "F_HAB"
                uchModule.ValueLock = False
            Case Else
                uchModule.ValueID = C_CONST.C_STR_EMPTY
                uchModule.Value = C_CONST.C_STR_EMPTY
                uchModule.ValueLong = C_CONST.C_STR_EMPTY
                uchModule.ValueLock = True
        End Select
        uchModule.ValueCheck()

        AllowCheckBox_RefreshData()
        AllowCheckBox_ExecuteOn()
    End Sub

    Private Sub uchModule_ValueChanged() Handles uchModule.ValueChanged
        AllowCheckBox_ExecuteOn()
    End Sub

    Private Sub sbChooseExe_Click(sender As Object, e As EventArgs) Handles sbChooseExe.Click
        Dim lvFile As New OpenFileDialog


        If uccIsReport.ValueChecked Then
            lvFile.Filter = "repx|*.repx"
        Else
            lvFile.Filter = ""
        End If

        If lvFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            uctCommand.Value = lvFile.FileName
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' After a successful delete, the row is removed from the grid and DoEvents lets the focus
        ' move. The ID of the newly focused row is then passed to RefreshGrid, or 0 when no row
        ' remains focused.
        Dim liId As Integer = CInt(gvAddon.GetDataRow(gvAddon.FocusedRowHandle).Item("ID").ToString)

        If Delete(liId) Then
            gvAddon.GetFocusedDataRow.Delete()
            Application.DoEvents()

            Dim DR As DataRow = gvAddon.GetDataRow(gvAddon.FocusedRowHandle)
            If gvAddon.FocusedRowHandle < 0 Then
                liId = 0
            Else
                liId = CInt(DR("ID").ToString)
            End If
            DR = Nothing
            RefreshGrid(liId)

            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation; answering No returns False. The ID is split on commas, and each entry
    ''' is deleted in its own transaction. lvAllOK is reset on every success, so the result reflects
    ''' the last entry.
    ''' </summary>
    Private Function Delete(pIdItem As Integer)
        Dim lvAllOK As Boolean = True
        If lvAllOK Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim liEntries() As String = Split(pIdItem, ",")
                If lvAllOK Then
                    For i = 0 To UBound(liEntries)
                        C_Data.BeginTransaction()
                        Try
                            ' The "0" prefix forms a numeric literal: ID 15 becomes "ID=015",
                            ' which SQL reads as 15.
                            C_Data.ExecuteSQL("DELETE FROM CUSTOM_RIBBON_ADDONS WHERE ID=0" & liEntries(i))
                            lvAllOK = True
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & C_CONST.C_STR_DLM_CRLF & ex.Message & "}", ucMssgBoxTyp.ERR, "", "")
                            C_Data.Rollback()
                            lvAllOK = False
                        End Try
                    Next
                End If
            Else
                lvAllOK = False
            End If
        End If

        Return lvAllOK
    End Function

    ''' <summary>
    ''' Inserts the clicked button's Tag text at the caret in the SQL editor, only while
    ''' bbiBearbeiten is disabled. For example, with the caret at 4 and a tag of length 2, the caret
    ''' ends at 6. With the caret at 0, the text is appended after a space and the caret moves to
    ''' the end.
    ''' </summary>
    Private Sub gcSQLCommand_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles gcSQLCommand.CustomButtonClick
        Dim liPosition As Integer

        If Not bbiBearbeiten.Enabled Then
            liPosition = meSQLCommand.SelectionStart
            If liPosition > 0 Then
                meSQLCommand.Text = meSQLCommand.Text.Insert(liPosition, e.Button.Properties.Tag.ToString)
                meSQLCommand.SelectionStart = Len(e.Button.Properties.Tag.ToString()) + liPosition
            Else
                meSQLCommand.Text &= " " & e.Button.Properties.Tag.ToString
                meSQLCommand.SelectionStart = Len(meSQLCommand.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts the chosen parameter text into tbParameter the same way as the SQL placeholders.
    ''' </summary>
    Private Sub cmbParameters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbParameters.SelectedIndexChanged
        If bbiBearbeiten.Enabled Then Exit Sub
        If cmbParameters.SelectedIndex >= 0 Then
            Dim liPosition As Integer = tbParameter.SelectionStart
            Dim lsText As String = CType(cmbParameters.Properties.Items(cmbParameters.SelectedIndex), DevExpress.XtraEditors.Controls.ComboBoxItem).Value.ToString

            If liPosition > 0 Then
                tbParameter.Text = tbParameter.Text.Insert(liPosition, lsText)
                ' The caret goes right after the inserted text: inserting 2 characters at 3 sets it
                ' to 5.
                tbParameter.SelectionStart = Len(lsText) + liPosition
            Else
                tbParameter.Text &= " " & lsText
                tbParameter.SelectionStart = Len(tbParameter.Text) + 1
            End If
        End If
        ' Resetting to -1 lets the same item be chosen again. The change event this raises is
        ' stopped by the SelectedIndex check.
        cmbParameters.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Reports take no parameters, so both parameter controls are disabled and any existing
    ''' parameter text is cleared.
    ''' </summary>
    Private Sub UccIsReport_ValueChanged() Handles uccIsReport.ValueChanged
        tbParameter.Enabled = Not uccIsReport.ValueChecked
        cmbParameters.Enabled = Not uccIsReport.ValueChecked
        cmbParameters.ReadOnly = uccIsReport.ValueChecked
        If uccIsReport.ValueChecked Then tbParameter.Text = C_CONST.C_STR_EMPTY
    End Sub

    ''' <summary>
    ''' The folder dialog starts at the current working directory. If that is empty, it starts at
    ''' the folder of the command file when that file exists; otherwise it uses the dialog default.
    ''' </summary>
    Private Sub SbChooseDir_Click(sender As Object, e As EventArgs) Handles sbChooseDir.Click
        Dim lvDir As New FolderBrowserDialog

        If uctWorkingDir.Value = C_CONST.C_STR_EMPTY Then
            If IO.File.Exists(uctCommand.Value) Then
                lvDir.SelectedPath = IO.Path.GetDirectoryName(uctCommand.Value)
            End If
        Else
            lvDir.SelectedPath = uctWorkingDir.Value
        End If

        If lvDir.ShowDialog = Windows.Forms.DialogResult.OK Then
            uctWorkingDir.Value = lvDir.SelectedPath
        End If
    End Sub

    Private Sub UccWaitProcess_ValueChanged() Handles uccWaitProcess.ValueChanged
        AllowCheckBox_RefreshData()
    End Sub

    ''' <summary>
    ''' Refresh is allowed only when waiting for the process is checked and the form is one of the
    ''' listed five. This list differs from the module list: it includes F_BM and leaves out
    ''' F_IZ_Ribb.
    ''' </summary>
    Private Sub AllowCheckBox_RefreshData()
        uccRefreshData.ValueLock = Not uccWaitProcess.ValueChecked

        ' Sonderfall
        Select Case uchForm.Value
            Case "F_Main_Ribb", "F_Adresse", "F_BM", "F_Rech_Waren", "F_HAB"
            Case Else
                uccRefreshData.ValueLock = True
        End Select

        If uccRefreshData.ValueLock Then uccRefreshData.ValueChecked = False
    End Sub

    ''' <summary>
    ''' Each event checkbox is locked unless the form is in that event's list. Open follows Close,
    ''' and Save follows Edit. For example, F_Rech leaves Close, Open and Print usable and locks
    ''' Delete, Edit and Save.
    ''' </summary>
    Private Sub AllowCheckBox_ExecuteOn()
        Dim lsAllowClose As Boolean

        lsAllowClose = {"APP", "F_Adresse", "F_HAB", "F_Rech", "F_Vertrag", "F_OBRINO_Massnahme",
                        "F_Auftrag", "ucVertragKopf_edit", "ucKopf_edit"}.Any(Function(w) w = uchForm.Value)
        uccOnClose.ValueLock = Not lsAllowClose

        uccOnDelete.ValueLock = Not {"F_Adresse", "F_HAB", "F_OBRINO_Massnahme", "F_Auftrag"}.Any(Function(w) w = uchForm.Value)
        uccOnEdit.ValueLock = Not {"F_Adresse", "F_HAB", "F_OBRINO_Massnahme", "F_Auftrag", "ucVertragKopf_edit", "ucKopf_edit"}.Any(Function(w) w = uchForm.Value)
        uccOnOpen.ValueLock = uccOnClose.ValueLock
        uccOnSave.ValueLock = uccOnEdit.ValueLock
        uccOnPrint.ValueLock = Not {"F_Rech", "F_Vertrag"}.Any(Function(w) w = uchForm.Value)

        ' Sonderfall für Adresse, sobald Modul angegeben ist
        If (uchForm.Value = "F_Adresse" Or uchForm.Value = "F_HAB") And uchModule.Value <> C_CONST.C_STR_EMPTY Then
            ' Inside this branch the module is always non-empty, so each assignment locks its box.
            ' Only Print keeps its earlier state.
            uccOnClose.ValueLock = uchModule.Value <> C_CONST.C_STR_EMPTY
            uccOnDelete.ValueLock = uchModule.Value <> C_CONST.C_STR_EMPTY
            uccOnEdit.ValueLock = uchModule.Value <> C_CONST.C_STR_EMPTY
            uccOnOpen.ValueLock = uchModule.Value <> C_CONST.C_STR_EMPTY
            uccOnSave.ValueLock = uchModule.Value <> C_CONST.C_STR_EMPTY
        End If

        ' Any box locked by the rules above is also unchecked, so a locked event cannot stay
        ' selected.
        If uccOnClose.ValueLock Then uccOnClose.ValueChecked = False
        If uccOnDelete.ValueLock Then uccOnDelete.ValueChecked = False
        If uccOnEdit.ValueLock Then uccOnEdit.ValueChecked = False
        If uccOnOpen.ValueLock Then uccOnOpen.ValueChecked = False
        If uccOnSave.ValueLock Then uccOnSave.ValueChecked = False
        If uccOnPrint.ValueLock Then uccOnPrint.ValueChecked = False
    End Sub

#End Region

    ''' <summary>
    ''' Puts the form in edit mode with the "NEW" tag and an empty name. The other fields keep the
    ''' copied record's values.
    ''' </summary>
    Private Sub BbiCopy_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCopy.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        uctName.Value = C_CONST.C_STR_EMPTY
        uctName.Focus()
    End Sub

#Region "Gruppenname"
    ''' <summary>
    ''' Ctrl on the group-name field opens a lookup of the distinct existing group names. The name
    ''' serves as both ID and LANG, and the value is written back only when GridHelp returns True.
    ''' </summary>
    Private Sub uctGroupName_ValuePressCtrl() Handles uctGroupName.ValuePressCtrl
        Dim lsValue As String = ""
        Dim lsSQL As String = " SELECT " _
            & " CUSTOM_RIBBON_ADDONS.GROUP_NAME [ID] " _
            & " , CUSTOM_RIBBON_ADDONS.GROUP_NAME [LANG] " _
            & " FROM CUSTOM_RIBBON_ADDONS " _
            & "WHERE CUSTOM_RIBBON_ADDONS.GROUP_NAME IS NOT NULL " _
            & " GROUP BY  CUSTOM_RIBBON_ADDONS.GROUP_NAME"

        If C_Position.GridHelp(Me, uctGroupName.ValueCaption, lsValue, lsSQL) Then
            uctGroupName.Value = lsValue
        End If
    End Sub

#End Region

End Class
