' A user control that lists the documents attached to one task as tiles and shows a preview image
' of the focused document. It lets the user add files by dialog or drag and drop, open a document
' from a temp folder, save a copy elsewhere, or delete it. LoadData must run first with the task
' id; while that id is not positive, adding is disabled, drops are refused and the empty-view hint
' is not drawn. Document bytes are loaded lazily through GetFile, which caches one file keyed by
' item id, so preview, open and download of the same item share one load. Every successful add or
' delete reloads the list and raises DokumenteChanged.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Tile
Imports LanviVo

Public Class ucAufgabeNGDokumente
    Public Event DokumenteChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' The count label reads as the item count, a space, then this text, e.g. "3 " followed by it.
    ''' </summary>
    Dim _txtCount As String = "Dokumente$"
    Dim _txtEmpty As String = "Dateien hierher ziehen oder + klicken$"

    ''' <summary>
    ''' Zero means no task is loaded.
    ''' </summary>
    Dim _idAufgabe As Integer = 0
    ''' <summary>
    ''' Bound as the grid's data source and replaced on each LoadData call.
    ''' </summary>
    Dim _items As New List(Of AufgabeNGDokumentItem)
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' Skipped in the designer so the runtime image lookups do not run there.
        If DesignMode Then Return

        btnAdd.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage("actions_add")
        GetContextButton("cbDownload").ImageOptionsCollection.ItemNormal.SvgImage = C_AufgabeNGImages.GetImage("saveas")
        GetContextButton("cbDelete").ImageOptionsCollection.ItemNormal.SvgImage = C_AufgabeNGImages.GetImage("actions_trash")

        lblCount.Appearance.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.DisabledText
    End Sub

    ''' <summary>
    ''' First throws InvalidOperationException if no context button carries the given name.
    ''' </summary>
    Private Function GetContextButton(pName As String) As ContextButton
        Return tvMain.ContextButtons.Cast(Of ContextItem).First(Function(x) x.Name = pName)
    End Function

    ''' <summary>
    ''' Clears the file cache before rebinding so bytes of a replaced or deleted item are not
    ''' reused. FindIndex returns -1 when pFocusId matches nothing, e.g. the default 0, and then
    ''' focus is left as the grid sets it. The list index is converted to a row handle because the
    ''' view's order can differ from the list. UpdatePreview runs explicitly since rebinding need
    ''' not raise FocusedRowChanged.
    ''' </summary>
    Public Sub LoadData(pIdAufgabe As Integer, Optional pFocusId As Integer = 0)
        _idAufgabe = pIdAufgabe
        _items = C_AufgabeNG.LoadDokumente(pIdAufgabe)
        ClearFile()

        gcMain.DataSource = _items
        lblCount.Text = $"{_items.Count} {_txtCount}"

        Me.btnAdd.Enabled = _idAufgabe > 0

        Dim i As Integer = _items.FindIndex(Function(x) x.Id = pFocusId)
        If i >= 0 Then
            tvMain.FocusedRowHandle = tvMain.GetRowHandle(i)
        End If

        UpdatePreview()

    End Sub

    ''' <summary>
    ''' Single-entry cache for GetFile: the id and bytes of the last loaded document.
    ''' </summary>
    Dim _fileId As Integer = 0
    Dim _file As Byte()
    Private ReadOnly Property FocusedItem As AufgabeNGDokumentItem
        Get
            Return TryCast(tvMain.GetFocusedRow, AufgabeNGDokumentItem)
        End Get
    End Property

    ''' <summary>
    ''' Returns the cached bytes when the item id matches, otherwise loads the item's file and
    ''' replaces the cache entry.
    ''' </summary>
    Private Function GetFile(pItem As AufgabeNGDokumentItem) As Byte()
        If pItem Is Nothing Then Return Nothing

        If _fileId <> pItem.Id Then
            _file = C_AufgabeNG.LoadDokumentFile(pItem)
            _fileId = pItem.Id
        End If
        Return _file
    End Function

    Private Sub ClearFile()
        _fileId = 0
        _file = Nothing
    End Sub

    Private Sub tvMain_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles tvMain.FocusedRowChanged
        UpdatePreview()
    End Sub

    Private Sub UpdatePreview()
        ' The old image is taken before the editor gets the new one and disposed only afterwards,
        ' so the editor never holds a disposed image.
        Dim img = TryCast(peDoc.EditValue, Image)

        peDoc.EditValue = ToPreviewImage(FocusedItem)

        img?.Dispose()
    End Sub

    Private Function ToPreviewImage(pItem As AufgabeNGDokumentItem) As Image
        Dim file = GetFile(pItem)
        If file Is Nothing Then Return Nothing

        ' Converts the document to image bytes; Nothing means no preview and leaves the editor
        ' empty.
        Dim ba = JalviVia.c_convertFile.ToImage(pItem.Name, file)
        If ba Is Nothing Then Return Nothing

        Try
            Using ms As New MemoryStream(ba)
                ' Image.FromStream needs its stream open for the image's lifetime, so a Bitmap
                ' copy is returned that stays valid after both Using blocks close. Any decode
                ' error yields no preview.
                Using orgImg = Image.FromStream(ms)
                    Return New Bitmap(orgImg)
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Using d As New OpenFileDialog With {.Multiselect = True}
            If d.ShowDialog(Me) <> DialogResult.OK Then Return
            AddFiles(d.FileNames)
        End Using
    End Sub

    ''' <summary>
    ''' Paths that no longer exist or fail the size check are skipped silently. A failed add with a
    ''' message shows one box per file, and the list is reloaded once at the end only if at least
    ''' one add succeeded.
    ''' </summary>
    Private Sub AddFiles(pFiles As IEnumerable(Of String))
        If _idAufgabe <= 0 Then Return

        Dim wasChanged As Boolean = False
        For Each fileName In pFiles.Where(Function(x) File.Exists(x))
            Dim datei As String = Path.GetFileName(fileName)

            Dim fn As String = fileName

            If Not LanreTo.C_File.CheckFileSize(fn) Then
                Continue For
            End If

            Dim msg As String = ""
            If C_AufgabeNG.AddDokument(_idAufgabe, fn, datei, msg) Then
                wasChanged = True
            ElseIf msg <> "" Then
                C_MssgBox.Meldung("FE-G1-14{" & vbNewLine & msg & "}", ucMssgBoxTyp.Achtung, "", "")
            End If
        Next

        If wasChanged Then
            LoadData(_idAufgabe)
            RaiseEvent DokumenteChanged(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub OpenDokument(pItem As AufgabeNGDokumentItem)
        Dim file = GetFile(pItem)
        If file Is Nothing Then Return

        Dim windowsTemp As String = C_SharedData.WindowsTempPath
        ' An empty or missing temp path is reported and opening stops.
        If windowsTemp = "" OrElse Not Directory.Exists(windowsTemp) Then
            C_MssgBox.Meldung("FE-GL-47{" & windowsTemp & "}", ucMssgBoxTyp.Achtung, "", "")
            Return
        End If

        ' Writes to a per-item subfolder, e.g. AufgabeNG_42\report.pdf under the temp path, so
        ' equal names of different documents do not collide. A file already there is overwritten
        ' on each open.
        Dim ret As String = Path.Combine(windowsTemp, "AufgabeNG_" & pItem.Id, pItem.Name)
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(ret))
            IO.File.WriteAllBytes(ret, file)
            JalviVia.C_PrintXtra.OpenFile(ret)

        Catch ex As Exception
            C_MssgBox.Meldung("FE-GL-66{" & ret & "}{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Achtung, "", "")
        End Try

    End Sub

    Private Sub DownloadDokument(pItem As AufgabeNGDokumentItem)
        Dim file = GetFile(pItem)
        If file Is Nothing Then Return

        ' For a name ending in ".pdf" the filter becomes "*.pdf|*.pdf|*.*|*.*"; without an
        ' extension the dialog keeps its default filter.
        Dim ext = Path.GetExtension(pItem.Name)
        Using sfd = New SaveFileDialog With {.FileName = pItem.Name, .OverwritePrompt = True}
            If ext <> "" Then
                sfd.DefaultExt = ext
                sfd.Filter = $"*{ext}|*{ext}|*.*|*.*"
            End If
            If sfd.ShowDialog(Me) <> DialogResult.OK Then Return

            Try
                IO.File.WriteAllBytes(sfd.FileName, file)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-66{" & sfd.FileName & "}{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Achtung, "", "")
                Return
            End Try
        End Using
    End Sub

    Private Sub DeleteDokument(pItem As AufgabeNGDokumentItem)
        If pItem Is Nothing Then Return
        ' Nothing is deleted unless the user confirms with Yes.
        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Return

        Dim msg As String = ""
        ' On success LoadData also clears the file cache and refreshes the preview.
        If C_AufgabeNG.DeleteDokument(pItem, msg) Then
            LoadData(_idAufgabe)
            RaiseEvent DokumenteChanged(Me, EventArgs.Empty)
        ElseIf msg <> "" Then
            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & msg & "}", ucMssgBoxTyp.Achtung, "", "")

        End If
    End Sub

    Private Sub tvMain_ContextButtonClick(sender As Object, e As DevExpress.Utils.ContextItemClickEventArgs) Handles tvMain.ContextButtonClick
        ' The clicked tile comes in as the event's data item; without one nothing happens.
        Dim tvI As TileViewItem = TryCast(e.DataItem, TileViewItem)
        If tvI Is Nothing Then Return

        Dim i As AufgabeNGDokumentItem = TryCast(tvMain.GetRow(tvI.RowHandle), AufgabeNGDokumentItem)
        Select Case e.Item.Name
            Case "cbDownload"
                DownloadDokument(i)
            Case "cbDelete"
                DeleteDokument(i)
        End Select
    End Sub

    Private Sub tvMain_ContextButtonCustomize(sender As Object, e As TileViewContextButtonCustomizeEventArgs) Handles tvMain.ContextButtonCustomize
        ' A negative row handle is not a data row, so its context buttons are hidden.
        If e.RowHandle < 0 Then
            e.Item.Visibility = ContextItemVisibility.Hidden
        End If
    End Sub

    Private Sub tvMain_ItemDoubleClick(sender As Object, e As TileViewItemClickEventArgs) Handles tvMain.ItemDoubleClick
        Dim i As AufgabeNGDokumentItem = TryCast(tvMain.GetRow(e.Item.RowHandle), AufgabeNGDokumentItem)
        OpenDokument(i)
    End Sub

    Private Sub gcMain_KeyDown(sender As Object, e As KeyEventArgs) Handles gcMain.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                OpenDokument(FocusedItem)
                e.Handled = True
            Case Keys.Delete
                DeleteDokument(FocusedItem)
                e.Handled = True
        End Select
    End Sub

    Private Sub gcMain_DragEnter(sender As Object, e As DragEventArgs) Handles gcMain.DragEnter
        ' The copy cursor appears only when a task is loaded and the drag carries a file list.
        e.Effect = If(_idAufgabe > 0 AndAlso e.Data.GetDataPresent(DataFormats.FileDrop), DragDropEffects.Copy, DragDropEffects.None)
    End Sub

    Private Sub gcMain_DragDrop(sender As Object, e As DragEventArgs) Handles gcMain.DragDrop
        Dim files = TryCast(e.Data.GetData(DataFormats.FileDrop), String())
        If files Is Nothing Then Return

        AddFiles(files)
    End Sub


    Private Sub tvMain_CustomDrawEmptyForeground(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles tvMain.CustomDrawEmptyForeground
        ' With no task loaded, the view draws its default empty content instead of the hint.
        If _idAufgabe <= 0 Then Return

        e.Appearance.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.DisabledText
        e.Appearance.TextOptions.HAlignment = HorzAlignment.Center
        e.Appearance.TextOptions.VAlignment = VertAlignment.Center
        e.Appearance.TextOptions.WordWrap = WordWrap.NoWrap
        e.Appearance.DrawString(e.Cache, _txtEmpty, e.Bounds)
        ' Handled stops the view from drawing its own empty-area content over the hint.
        e.Handled = True
    End Sub

End Class
