' Shows and edits the internal and external remarks of one header record and manages the files
' attached to it, inside one user control. Init must run first: it maps the module name to an
' attachment table and its foreign key column, loads localized strings and then fills both parts
' through RefreshData. Remarks are read from and written to the header table by its ID.
' Attachments are listed in a grid with a preview, can be added through a file dialog or drag and
' drop, opened from a temp copy or deleted. Each change reloads the grid from the database.
Imports LanviVo

Imports DevExpress.XtraEditors.Controls
Imports Microsoft.Data.SqlClient

Public Class ucBRIRIVO_ControlsBemDoc

    ''' <summary>
    ''' ID of the header row that the remarks and all attachments belong to; every query in this
    ''' control filters on it.
    ''' </summary>
    Private _IdKopf As Integer = 0
    ''' <summary>
    ''' Header table name, taken directly from the module name passed to Init.
    ''' </summary>
    Dim tableName As String = ""
    ''' <summary>
    ''' Attachment table and its foreign key column to the header; both stay empty when Init gets an
    ''' unknown module name.
    ''' </summary>
    Dim tableDocName As String = ""
    Dim fieldName As String = ""
    ''' <summary>
    ''' Localized captions, looked up by key; "1111" supplies the document column caption.
    ''' </summary>
    Private ColString As Collection = Nothing
    ''' <summary>
    ''' True while the control is in edit mode; it is the inverse of the flag last passed to
    ''' EnableButtons and blocks drag and drop.
    ''' </summary>
    Private bolEditMode As Boolean = False
    ''' <summary>
    ''' Set after a document is added or deleted.
    ''' </summary>
    Private _IsChanged As Boolean = False

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Id_Kopf As Integer
        Get
            Return _IdKopf
        End Get
        Set(value As Integer)
            _IdKopf = value
        End Set
    End Property

    ReadOnly Property IsEditMode As Boolean
        Get
            Return bolEditMode
        End Get
    End Property

    ''' <summary>
    ''' Must run before any other member, because the queries build their table and column names
    ''' from the fields set here.
    ''' </summary>
    Public Sub Init(pID_Kopf As Integer, pModuleName As String, pIsVorlage As Boolean)

        _IdKopf = pID_Kopf
        tableName = pModuleName

        Select Case pModuleName
            Case SoltaRo.JalveviaType.Anlieferung.Table
                fieldName = "ID_ANLIEFERBESTAETIGUNG"
                tableDocName = "ANLIEFERBESTAETIGUNG_ANHANGE"
            Case SoltaRo.JalveviaType.Bereitstellungsmeldung.Table
                fieldName = "ID_BEREITSMELDUNG"
                tableDocName = "BEREITSMELDUNG_ANHANGE"
            Case SoltaRo.JalveviaType.Lieferschein.Table
                fieldName = "ID_LIEFERSCHEIN"
                tableDocName = "LIEFERSCHEIN_ANHANGE"
            Case SoltaRo.JalveviaType.Transport.Table
                fieldName = "ID_TRANSPORTAUFTRAG"
                tableDocName = "TRANSPORTAUFTRAG_ANHANGE"
            Case SoltaRo.JalveviaType.Annahmeschein.Table
                fieldName = "ID_ANNAHMESCHEIN"
                tableDocName = "ANNAHMESCHEIN_ANHANGE"
            ' An unknown module returns before strings load and before any data is read, so the
            ' control stays empty.
            Case Else
                Exit Sub
        End Select

        ColString = MidetorLocCore.C_Loc.LoadColString(1, "1111", "")
        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucBRIRIVO_ControlsBemDoc", True)
        ' Templates hide the document tab entirely.
        xtpKopfDoc.PageVisible = Not pIsVorlage

        EnableButtons(True)
        Me.RefreshData(0)
        ' Column widths are fitted only when no saved grid layout could be restored.
        If Not LanviVo.C_Position.LoadUctDX(Me, {gcDoc}) Then gvDoc.BestFitColumns()


    End Sub

    Public Sub EnableButtons(Value As Boolean)
        ' EnableButtons(True) leaves edit mode off and passes False to the remarks group box, and
        ' False does the reverse.
        bolEditMode = Not Value
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, Me.gcControlsBem)
    End Sub

    ''' <summary>
    ''' Saves the grid layout for the next Init to restore; the result is always True.
    ''' </summary>
    Public Function Close() As Boolean
        Call LanviVo.C_Position.SaveUctDX(Me, {gcDoc})
        Return True
    End Function

    Sub RefreshData(pIdItem As Integer)

        RefreshField(pIdItem)
        RefreshGridDoc(pIdItem)

    End Sub

    Private Sub RefreshField(pIdItem As Integer)

        ' The remark editors are cleared first, so they stay empty when no header row matches.
        ucrBemerkungExtern.Value = ""
        ucrBemerkungIntern.Value = ""

        ' The ID is appended after the literal 0, so ID 42 gives "ID = 042", which SQL Server
        ' compares as the number 42.
        Dim sqlStr As String = String.Format("SELECT ID,BEMERKUNG_INTERN , BEMERKUNG FROM {0} where ID = 0", tableName) & _IdKopf
        Dim myRead As DataTable = DorlaVex.C_Data.Table(sqlStr)
        If myRead.Rows.Count > 0 Then
            ucrBemerkungExtern.Value = myRead.Rows(0)("BEMERKUNG").ToString
            ucrBemerkungIntern.Value = myRead.Rows(0)("BEMERKUNG_INTERN").ToString
        End If
        myRead = Nothing

    End Sub

    Public Function SaveData() As Boolean
        ' Updates the header row whose ID is _IdKopf, stamping the current user and the change
        ' time together with both remark editors.
        LanviVo.C_Layout.ExecuteFormatSQL(tableName, "ID", _IdKopf,
                              {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                               {"DATUM_ANDERUNG", "GETDATE()"},
                               {"BEMERKUNG_INTERN", ucrBemerkungIntern},
                               {"BEMERKUNG", ucrBemerkungExtern}
                              })
        Return True
    End Function

#Region "Grid Doc"

    Private Sub RefreshGridDoc(pIdItem As Integer)
        ' The focused handle is remembered so that the preview can be refreshed even when
        ' rebinding leaves the focus on the same handle.
        Dim currentRow As Integer = -1
        If Not IsNothing(gvDoc) Then currentRow = gvDoc.FocusedRowHandle
        Dim sqlStr As String = String.Format("SELECT ID,DOKUMENT,DOKUMENT_FILE FROM {0} where {1} = 0", tableDocName, fieldName) & _IdKopf
        Dim dtb As DataTable = DorlaVex.C_Data.Table(sqlStr)

        gcDoc.DataSource = dtb
        With gvDoc
            ' Only the file name column stays visible and selectable in the customization form;
            ' the ID and binary content columns are hidden.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "DOKUMENT"
                        .Columns(i).Caption = ColString.Item("1111")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gcDoc.ForceInitialize()
        gvDoc.OptionsSelection.EnableAppearanceFocusedCell = False
        ' FocusedRowChanged does not fire when the handle is unchanged, so the handler is called
        ' directly to reload the preview from the new data.
        If currentRow = gvDoc.FocusedRowHandle Then gvDoc_FocusedRowChanged(Nothing, Nothing)


    End Sub

    ''' <summary>
    ''' Switches to the document tab so that an action always works on the visible grid.
    ''' </summary>
    Private Sub GotoTabDoc()
        If xtcData.SelectedTabPage.Name <> xtpKopfDoc.Name Then
            xtcData.SelectedTabPage = xtpKopfDoc
        End If
    End Sub

    Public Function OnActionDocOpen() As Boolean
        Dim myId_Dokumente As Integer

        Call GotoTabDoc()

        If gvDoc.FocusedRowHandle < 0 Then
            Call LanviVo.C_MssgBox.Meldung("FE-GL-01", vbCritical, "", "")
            Return False
        End If

        myId_Dokumente = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)("ID")

        Dim Verzeichnis As String = C_SharedData.WindowsTempPath
        If Verzeichnis = "" Or Not System.IO.Directory.Exists(Verzeichnis) Then
            Call C_MssgBox.Meldung("FE-GL-47{" & Verzeichnis & "}", vbCritical, "", "")
            Return False
        End If
        ' A trailing backslash is trimmed so that the join below adds exactly one, e.g. "C:\Temp\"
        ' becomes "C:\Temp" and then "C:\Temp\a.pdf".
        If Strings.Right(Verzeichnis, 1) = "\" Then Verzeichnis = Verzeichnis.Substring(0, Verzeichnis.Length - 1)

        Dim sqlStr As String = String.Format("SELECT DOKUMENT_FILE FROM {0} WHERE ID =0", tableDocName) & myId_Dokumente
        Dim myField() As Byte = DorlaVex.C_Data.VarBinaryValue(sqlStr)

        ' A NULL blob returns False without showing any message.
        If Not myField Is Nothing Then

            ' The temp file takes the stored display name, so an earlier copy with that name is
            ' deleted and replaced.
            Dim myPfadFileName As String = Verzeichnis & "\" & gvDoc.GetFocusedRowCellValue("DOKUMENT").ToString
            Try
                If System.IO.File.Exists(myPfadFileName) Then
                    System.IO.File.Delete(myPfadFileName)
                End If

                Dim fs As New System.IO.FileStream(myPfadFileName, IO.FileMode.Create, IO.FileAccess.Write)
                fs.Write(myField, 0, UBound(myField))
                fs.Close()

                JalviVia.C_PrintXtra.OpenFile(myPfadFileName)
                Return True
            Catch ex As Exception
                ' Any write or open failure is reported together with the path, and the method
                ' returns False.
                Call LanviVo.C_MssgBox.Meldung("FE-GL-66{" & myPfadFileName & "}{" & vbCrLf & ex.ToString & "}", vbCritical, "", "")
            End Try

        End If
        Return False

    End Function

    Public Function OnActionDocDelete() As Boolean

        Call GotoTabDoc()

        If gvDoc.FocusedRowHandle < 0 Then
            Call LanviVo.C_MssgBox.Meldung("FE-GL-01", vbCritical, "", "")
            Return False
        End If

        Dim myId_Dokumente As Integer = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)("ID")

        ' The row is removed from the grid only after the user confirms and the database delete
        ' commits; DoEvents lets the grid process the removal before it is reloaded.
        If deleteDocument(myId_Dokumente) Then
            gvDoc.GetFocusedDataRow.Delete()
            Application.DoEvents()
            RefreshGridDoc(0)

            EnableButtons(True)
            _IsChanged = True
            Return True
        End If
        Return False

    End Function

    Public Function OnActionDocNew() As Boolean
        Call GotoTabDoc()

        ' Each chosen file is saved on its own and DokumenteSave's result is ignored, so one file
        ' that fails the size check does not stop the others.
        Dim fileDialog As New System.Windows.Forms.OpenFileDialog
        fileDialog.Multiselect = True
        If fileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            For i As Integer = 0 To fileDialog.FileNames.Length - 1
                Call DokumenteSave(fileDialog.FileNames(i))
            Next
            EnableButtons(True)
            RefreshGridDoc(0)
            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' Returns False when the user declines; on error the transaction is rolled back and the
    ''' message shows the exception text.
    ''' </summary>
    Private Function deleteDocument(pIdDokumente As Integer) As Boolean

        If (C_MssgBox.Meldung("SI-GL-02", vbQuestion, "", "") = vbYes) Then

            DorlaVex.C_Data.BeginTransaction()
            Try
                DorlaVex.C_Data.ExecuteSQL(String.Format("DELETE FROM {0} WHERE ID =", tableDocName) & pIdDokumente)
                DorlaVex.C_Data.Commit()
                Return True
            Catch ex As Exception
                Call C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", MsgBoxStyle.Critical, "", "")
                DorlaVex.C_Data.Rollback()
            End Try
        End If
        Return False

    End Function

    Private Sub gvDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvDoc.FocusedRowChanged

        ' When no row is focused the preview is cleared; otherwise it is rendered from the stored
        ' file name and bytes.
        Dim Row As DataRow = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)

        If gvDoc.FocusedRowHandle < 0 Then
            peDoc.EditValue = Nothing
        Else
            peDoc.EditValue = JalviVia.c_convertFile.ToImage(Row.Item("DOKUMENT").ToString, Row.Item("DOKUMENT_FILE"))
        End If
        Row = Nothing

    End Sub


    Private Sub gvDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvDoc.DoubleClick
        OnActionDocOpen()
    End Sub

    ''' <summary>
    ''' The loop runs backwards because RemoveAt shifts every later index; untagged items are
    ''' removed and the edit commands are hidden, so the preview stays read-only.
    ''' </summary>
    Private Sub peDoc_PopupMenuShowing(sender As Object, e As DevExpress.XtraEditors.Events.PopupMenuShowingEventArgs) Handles peDoc.PopupMenuShowing
        If Not e.PopupMenu Is Nothing Then
            With e.PopupMenu
                For i As Integer = .Items.Count - 1 To 0 Step -1
                    If .Items(i).Tag Is Nothing Then
                        e.PopupMenu.Items.RemoveAt(i)
                    Else
                        Select Case .Items(i).Tag
                            Case StringId.CutMenuCaption, StringId.PasteMenuCaption, StringId.CopyMenuCaption, StringId.SetImageMenuCaption
                                e.PopupMenu.Items(i).Visible = False
                        End Select
                    End If
                Next
            End With
        End If
    End Sub
    ''' <summary>
    ''' Returns False (Nothing in a Boolean function) when the size check fails, and nothing is
    ''' inserted in that case.
    ''' </summary>
    Private Function DokumenteSave(pFilePath As String) As Boolean
        Dim f As New System.IO.FileInfo(pFilePath)

        If Not LanreTo.C_File.CheckFileSize(f.FullName) Then Return Nothing

        Dim fs As System.IO.FileStream = New System.IO.FileStream(f.FullName, IO.FileMode.Open, IO.FileAccess.Read)
        ' The buffer is exactly the file length, and ReadExactly throws if fewer bytes arrive.
        Dim myField(fs.Length - 1) As Byte
        fs.ReadExactly(myField, 0, fs.Length)
        fs.Close()

        DorlaVex.C_Data.ExecuteSQL(
        String.Format("INSERT INTO {0} ", tableDocName) &
        String.Format("({0},", fieldName) & " DOKUMENT, DOKUMENT_FILE, ID_USERS, DATUM )" _
        & " VALUES" &
        String.Format("({0}, '{1}', @DOKUMENT_FILE, {2}, GETDATE())", Me.Id_Kopf, f.Name.ToString.Replace("'", "''"), LanviVo.C_SharedData.ID_User),
        New SqlParameter() {DorlaVex.C_Data.ParBindVarBinary("DOKUMENT_FILE", myField)})

        _IsChanged = True
        Return True
    End Function

    Private Sub gcDoc_DragDrop(sender As Object, e As Windows.Forms.DragEventArgs) Handles gcDoc.DragDrop
        If IsEditMode Then Exit Sub

        Select Case e.Effect
            Case Windows.Forms.DragDropEffects.Move, Windows.Forms.DragDropEffects.Copy
                Dim myControlToDrop() As String = e.Data.GetData(Windows.Forms.DataFormats.FileDrop)

                If myControlToDrop IsNot Nothing AndAlso 0 < myControlToDrop.Length Then

                    ' The first file that fails stops the loop, so files saved before it remain
                    ' stored but the grid is not refreshed and no confirmation appears.
                    For Each pfile As String In myControlToDrop
                        If Not DokumenteSave(pfile) Then
                            Exit Sub
                        End If
                    Next
                    EnableButtons(True)
                    RefreshGridDoc(0)
                    Call LanviVo.C_MssgBox.Meldung("IN-AD-03", vbInformation, "", "")
                End If
        End Select


    End Sub

    Private Sub gcDoc_DragEnter(sender As Object, e As Windows.Forms.DragEventArgs) Handles gcDoc.DragEnter
        If IsEditMode Then
            e.Effect = Windows.Forms.DragDropEffects.None
            Exit Sub
        End If
        ' KeyState equal to 2 means only the right mouse button is held, which is shown as Move;
        ' every other state is shown as Copy, and the drop accepts both.
        If e.KeyState = 2 Then
            e.Effect = Windows.Forms.DragDropEffects.Move
        Else
            e.Effect = Windows.Forms.DragDropEffects.Copy
        End If
    End Sub

#End Region

End Class
