' Lists, previews, adds, opens and deletes the documents attached to one record, shown as a tab.
' frmParameter.ActionName ("KOPF", "LOS", "HAB" or "POLTER") decides which tables, stored
' procedures or C_Dok_File_Polter calls every load, insert, open and delete uses. Run must be
' called first, because it loads the ColString texts that RefreshData and the preview context menu
' read, and then fills the grid. Each add or delete writes to the database at once and then calls
' RefreshData. The host's save and cancel actions therefore only reload the grid and set the
' _IsChanged flag.
Imports Microsoft.Data.SqlClient
Imports System.IO
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports DorlaVex
Imports MidetorSVGImageGallery
Imports WfpSVGImageGallery

''' <summary>
''' Tab page for the IHabTabControls host. frmParameter must be set, through the constructor or
''' SetFrmParamaters, before Run, IsReadOnly or IdItem is read, because they use it without a null
''' check.
''' </summary>
Public Class ucHabDokument
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
    Sub New(ByVal pfrmParameter As C_HabFormParameter)
        ' Chains to the designer constructor so the grid and preview controls exist before the
        ' parameters are stored.
        Me.New()

        frmParameter = pfrmParameter

    End Sub
    Private _Id_HabKopf As Int32 = 0
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdHabKopf As Integer Implements IHabTabControls.IdHabKopf
        Get
            IdHabKopf = _Id_HabKopf
        End Get
        Set(value As Integer)
            _Id_HabKopf = value
        End Set
    End Property
    Private _IsReadOnly As Boolean = False
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IHabTabControls.IsReadOnly
        Get
            ' The form-wide read-only flag always wins: setting this property to False cannot lift
            ' frmParameter.IsReadOnlyMain.
            IsReadOnly = frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Only ever set to True here: after an insert, a delete or ActionSave. The host reads it
    ''' through IsChanged.
    ''' </summary>
    Private _IsChanged As Boolean = False

    Private _TabName As String = ""
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property HabTab As String Implements IHabTabControls.HabTab
        Get
            HabTab = _TabName
        End Get
        Set(value As String)
            _TabName = value
        End Set
    End Property


    Dim bolEditMode As Boolean = False
    Dim frmParameter As C_HabFormParameter
    ''' <summary>
    ''' Holds the localized texts keyed "11", "227", "1111" and "1030", loaded in Run. It is Nothing
    ''' until Run has been called.
    ''' </summary>
    Dim ColString As Collection = Nothing

    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property SetFrmParamaters As C_HabFormParameter
        Set(value As C_HabFormParameter)
            frmParameter = value
        End Set
    End Property

    ReadOnly Property IsChanged As Boolean Implements IHabTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    ReadOnly Property IsEditMode As Boolean Implements IHabTabControls.IsEditMode
        Get
            Return bolEditMode
        End Get
    End Property

    ReadOnly Property IdItem As Integer Implements IHabTabControls.IdItem
        Get
            Return frmParameter.ID_Item
        End Get
    End Property

    Public Event OnButtonCloseClick As IHabTabControls.OnButtonCloseClickEventHandler Implements IHabTabControls.OnButtonCloseClick
    Public Event OnButtonCancelEditClick As IHabTabControls.OnButtonCancelEditClickEventHandler Implements IHabTabControls.OnButtonCancelEditClick
    Public Event OnButtonSaveClick As IHabTabControls.OnButtonSaveClickEventHandler Implements IHabTabControls.OnButtonSaveClick
    Public Event OnCustomAction As LanreTo.DataAction Implements IHabTabControls.OnCustomAction

    Public Sub Run() Implements IHabTabControls.Run
        C_Position.LoadUctDX(Me)
        ' Loads exactly the keys used later: the grid caption (1111) and the delete, new and open
        ' menu texts (11, 227, 1030).
        ColString = MidetorLocCore.C_Loc.LoadColString(0, "11,227,1111,1030", "")
        ValueData()
        EnableButtons(True)
        RefreshData(frmParameter.ID_Item)

    End Sub

    Public Function RefreshData(pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData

        ' Keeps the old focused handle, so that after rebinding it can be compared with the new
        ' one.
        Dim l_RowIndex As Integer = -1

        If Not IsNothing(gvDoc) Then
            l_RowIndex = gvDoc.FocusedRowHandle
        End If

        Dim DTD As New DataTable

        ' The rows come from ActionName together with IdHabKopf or IdItem. An ActionName outside
        ' the four cases leaves an empty table bound to the grid.
        Select Case frmParameter.ActionName
            Case = "KOPF"
                DTD = C_Data.Table("midetor_HAB_KOPF_DOKUMENTE_SEL", {C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf)})
            Case = "LOS"
                ' The string "0" & IdItem turns, for example, 42 into "042" before it is handed to
                ' ParBindInt32.
                DTD = C_Data.Table("midetor_HAB_LOS_KOPF_DOKUMENTE_SEL", {C_Data.ParBindInt32("ID_HAB_LOS_KOPF", "0" & IdItem)})
            Case = "HAB"
                DTD = C_Data.Table("midetor_HAB_DOKUMENTE_SEL", {C_Data.ParBindInt32("ID_HAB", "0" & IdItem)})
            Case = "POLTER"
                ' For POLTER only ID, ID_POLTER, DOKUMENT and BEMERKUNG are selected, with no file
                ' bytes. That is why the preview and open code fetch POLTER bytes separately.
                DTD = C_Data.Table("SELECT ID, ID_POLTER, DOKUMENT,BEMERKUNG FROM POLTER_DOKUMENTE  WHERE ID_POLTER = " & "0" & IdItem)
        End Select

        gcDoc.DataSource = DTD

        With gvDoc
            ' Columns 
            For intC = 0 To .Columns.Count - 1
                Select Case .Columns(intC).FieldName
                    Case = "DOKUMENT"
                        .Columns(intC).Caption = ColString.Item("1111")
                    Case Else
                        .Columns(intC).Visible = False
                        .Columns(intC).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gcDoc.ForceInitialize()
        gvDoc.OptionsSelection.EnableAppearanceFocusedCell = False

        ' When the focused handle is the same as before the rebind, FocusedRowChanged does not
        ' fire. It is called directly so the preview shows the reloaded row.
        If l_RowIndex = gvDoc.FocusedRowHandle Then gvDoc_FocusedRowChanged(Nothing, Nothing)

        Return DTD


    End Function

    Public Sub ValueData() Implements IHabTabControls.ValueData

    End Sub

    Public Sub EnableButtons(Value As Boolean) Implements IHabTabControls.EnableButtons

    End Sub
    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel
        EnableButtons(True)
        ' Nothing is staged while editing, so cancelling only re-enables the buttons and reloads
        ' the grid from the database.
        RefreshData(IdHabKopf)
    End Sub
    Public Function Closing() As Boolean Implements IHabTabControls.Closing
        C_Position.SaveUctDX(Me)
        Closing = True
    End Function
    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave
        ' Documents are already stored when they are added, so saving only marks the tab as
        ' changed, reloads, and returns the header id to the host.
        _IsChanged = True
        EnableButtons(True)
        RefreshData(IdHabKopf)
        Return IdHabKopf
    End Function

    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit

        Return True

    End Function
    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete

        Return True

    End Function

    Public Function OnActionDocOpen() As Boolean

        Dim IdDocument As Int32

        ' A negative handle means no data row is focused, for example in an empty grid.
        If gvDoc.FocusedRowHandle < 0 Then
            Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            OnActionDocOpen = False
            Exit Function
        End If

        IdDocument = gvDoc.GetDataRow(gvDoc.FocusedRowHandle).Item("ID")

        Dim strTemp As String = C_SharedData.WindowsTempPath

        ' An empty or missing temp folder is reported with the path embedded in the message, and
        ' nothing is written.
        If (strTemp = "") Or Not Directory.Exists(strTemp) Then
            Meldung("FE-GL-47{" & strTemp & "}", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' Drops one trailing backslash, so appending "\" & file name gives a single separator. For
        ' example, C:\Temp\ plus a.pdf gives C:\Temp\a.pdf.
        If Strings.Right(strTemp, 1) = "\" Then strTemp = strTemp.Substring(0, strTemp.Length - 1)

        Dim Arr_DocFile As Byte()

        ' KOPF, LOS and HAB read the bytes directly by ID. The "0" prefix turns id 15 into "ID
        ' =015", which SQL Server reads as 15. POLTER documents come through C_Dok_File_Polter.
        Select Case frmParameter.ActionName
            Case = "KOPF"
                Arr_DocFile = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM HAB_KOPF_DOKUMENTE WHERE ID =0" & IdDocument)
            Case = "LOS"
                Arr_DocFile = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM HAB_LOS_KOPF_DOKUMENTE WHERE ID =0" & IdDocument)
            Case = "POLTER"
                Dim doc As New LanreTo.C_Dok_File_Polter
                Arr_DocFile = doc.GetDocumentByte(IdDocument)
            Case = "HAB"
                Arr_DocFile = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM HAB_DOKUMENTE WHERE ID =0" & IdDocument)
        End Select


        ' With no bytes, or an ActionName outside the cases, the function falls through and
        ' returns False without a message.
        If Not Arr_DocFile Is Nothing Then

            Dim strFullFilename As String

            ' The file keeps the stored name from the DOKUMENT column, so its extension decides
            ' which program OpenFile launches.
            strFullFilename = strTemp & "\" & gvDoc.GetFocusedRowCellValue("DOKUMENT").ToString

            Dim fsNew As FileStream
            Try

                ' A copy left over from an earlier open of a document with the same name is
                ' removed before it is rewritten.
                If File.Exists(strFullFilename) Then
                    File.Delete(strFullFilename)
                End If

                fsNew = New FileStream(strFullFilename, FileMode.Create, FileAccess.Write)
                fsNew.Write(Arr_DocFile, 0, If(frmParameter.ActionName = "POLTER", Arr_DocFile.Length, UBound(Arr_DocFile)))
                fsNew.Close()

                JalviVia.C_PrintXtra.OpenFile(strFullFilename)
                Return True

            Catch ex As Exception
                ' Any failure while deleting, writing or opening is shown with the target path and
                ' the exception text, and then False is returned.
                Meldung("FE-GL-66{" & strFullFilename & "}{" & vbNewLine & ex.ToString & "}", ucMssgBoxTyp.Critical, "", "")
            End Try

        End If

        Return False

    End Function
    Public Function OnActionDocDelete() As Boolean

        ' Read-only tabs refuse the delete before any row or confirmation is checked.
        If IsReadOnly Then
            Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        If gvDoc.FocusedRowHandle < 0 Then
            Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If


        ' The hidden ID column identifies the document row in its table.
        Dim Id As Int32 = gvDoc.GetDataRow(gvDoc.FocusedRowHandle).Item("ID")

        If deleteDocument(Id) Then

            ' The local row is removed at once, and the grid is then reloaded from the database so
            ' it matches the stored state.
            gvDoc.GetFocusedDataRow.Delete()
            Application.DoEvents()
            RefreshData(0)
            EnableButtons(True)
            _IsChanged = True
            Return True

        End If

        Return False

    End Function
    Public Function OnActionDocNew() As Boolean

        If IsReadOnly Then
            Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' A record id of zero or less means there is no parent to attach documents to, so adding
        ' is refused.
        If IdItem <= 0 Then
            Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        Dim openFileDialog1 As New OpenFileDialog

        openFileDialog1.Multiselect = True

        If openFileDialog1.ShowDialog() = vbOK Then
            For intI = 0 To openFileDialog1.FileNames.Length - 1
                ' Each selected file is inserted on its own, and the grid is reloaded once after
                ' all of them.
                DokumenteSave(openFileDialog1.FileNames(intI))
            Next
            EnableButtons(True)
            RefreshData(0)
            Return True
        End If

        Return False

    End Function
    ''' <summary>
    ''' Returns True only when the user confirms and the delete succeeds. Declining the prompt
    ''' returns False with no message.
    ''' </summary>
    Private Function deleteDocument(pIdDokumente As Int32) As Boolean

        If (Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes) Then

            If frmParameter.ActionName = "POLTER" Then

                Dim doc As New LanreTo.C_Dok_File_Polter

                ' POLTER deletes go entirely through C_Dok_File_Polter, outside the transaction
                ' used for the other kinds.
                Return doc.DeleteDocument(pIdDokumente)


            Else

                ' KOPF, LOS and HAB deletes run in a transaction. An exception shows the error,
                ' rolls back and returns False.
                C_Data.BeginTransaction()

                Try
                    Select Case frmParameter.ActionName
                        Case = "KOPF"
                            C_Data.ExecuteSQL("midetor_HAB_KOPF_DOKUMENTE_DEL", {C_Data.ParBindInt32("ID", pIdDokumente)})
                        Case = "LOS"
                            C_Data.ExecuteSQL("midetor_HAB_LOS_KOPF_DOKUMENTE_DEL", {C_Data.ParBindInt32("ID", pIdDokumente)})
                        Case = "HAB"
                            C_Data.ExecuteSQL("midetor_HAB_DOKUMENTE_DEL", {C_Data.ParBindInt32("ID", pIdDokumente)})
                    End Select
                    C_Data.Commit()
                    Return True
                Catch ex As Exception
                    Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                    C_Data.Rollback()
                End Try


            End If

        End If

        Return False

    End Function

    ''' <summary>
    ''' Fills the preview from the focused row. It is also called with Nothing arguments from
    ''' RefreshData, and it uses only the view's state, never sender or e.
    ''' </summary>
    Private Sub gvDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvDoc.FocusedRowChanged

        Dim row As DataRow = gvDoc.GetDataRow(gvDoc.FocusedRowHandle)

        If gvDoc.FocusedRowHandle < 0 Then

            peDoc.EditValue = Nothing

        Else
            ' POLTER rows hold no DOKUMENT_FILE column, so the bytes are loaded by ID. The file
            ' name is passed along so ToImage can treat the bytes by file type.
            If frmParameter.ActionName = "POLTER" Then
                Dim doc As New LanreTo.C_Dok_File_Polter
                peDoc.EditValue = JalviVia.c_convertFile.ToImage(row("DOKUMENT").ToString, doc.GetDocumentByte("0" & row("ID").ToString))
            Else
                peDoc.EditValue = JalviVia.c_convertFile.ToImage(row("DOKUMENT").ToString, row("DOKUMENT_FILE"))
            End If
        End If

        row = Nothing

    End Sub

    Private Sub gvDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvDoc.DoubleClick
        ' A double-click on the grid opens the focused document exactly like the Open menu entry.
        OnActionDocOpen()
    End Sub

    Private Sub peDoc_PopupMenuShowing(sender As Object, e As DevExpress.XtraEditors.Events.PopupMenuShowingEventArgs) Handles peDoc.PopupMenuShowing

        If e.PopupMenu IsNot Nothing Then

            With e.PopupMenu

                ' The loop runs backwards so that RemoveAt does not shift the indexes still to be
                ' visited. Untagged items are removed, and Copy, Paste, Load and Clear are only
                ' hidden.
                For i = .Items.Count - 1 To 0 Step -1
                    If .Items(i).Tag Is Nothing Then
                        e.PopupMenu.Items.RemoveAt(i)
                    Else
                        Select Case .Items(i).Tag
                            Case = DevExpress.XtraEditors.Controls.StringId.PictureEditMenuCopy,
                               DevExpress.XtraEditors.Controls.StringId.PictureEditMenuPaste,
                               DevExpress.XtraEditors.Controls.StringId.PictureEditMenuLoad,
                               DevExpress.XtraEditors.Controls.StringId.PictureEditMenuClear
                                e.PopupMenu.Items(i).Visible = False
                        End Select
                    End If
                Next
                ' Create a new menu item, and add this item to the Pictures context menu:
                Dim menuItem As New DevExpress.Utils.Menu.DXMenuItem(ColString.Item("11"),
                                    Sub() OnActionDocDelete(), C_ResIconsSVG.GetImageByName("snapdeletelist"))

                Dim menuItemOpen As New DevExpress.Utils.Menu.DXMenuItem(ColString.Item("1030"),
                                    Sub() OnActionDocOpen(), C_ResIconsSVG.GetImageByName("open2"))

                Dim menuItemNew As New DevExpress.Utils.Menu.DXMenuItem(ColString.Item("227"),
                                    Sub() OnActionDocNew(), C_ResIconsSVG.GetImageByName("addfile"))


                ' Each entry is inserted at index 0, so the last one inserted ends up on top. The
                ' final order is New, Open, Delete, and they are shown only for a saved, writable
                ' record that is not in edit mode.
                If IdItem > 0 AndAlso Not IsEditMode AndAlso Not IsReadOnly Then
                    .Items.Insert(0, menuItem)
                End If

                If IdItem > 0 AndAlso Not IsEditMode AndAlso Not IsReadOnly Then
                    .Items.Insert(0, menuItemOpen)
                End If

                If IdItem > 0 AndAlso Not IsEditMode AndAlso Not IsReadOnly Then
                    .Items.Insert(0, menuItemNew)
                End If


            End With

        End If
    End Sub


    ''' <summary>
    ''' Reads the whole file into memory and inserts it for the current ActionName. It returns False
    ''' only when CheckFileSize rejects the file, and True otherwise.
    ''' </summary>
    Private Function DokumenteSave(pFilePath As String) As Boolean

        Dim fi_Dok As New FileInfo(pFilePath)

        ' Prüfen wegen Datum oder Größe
        Dim Filename As String = fi_Dok.FullName
        If Not LanreTo.C_File.CheckFileSize(Filename) Then Return False

        ' Dokument öffnen
        Dim fs_Dok As FileStream = New FileStream(Filename, FileMode.Open, FileAccess.Read)

        ' Image as Bytearray in memory übertragen
        Dim mybyteArr_DocFile(fs_Dok.Length - 1) As Byte
        ' The array is sized to the file length, so ReadExactly fills it completely. A 1,000-byte
        ' file gives indexes 0 to 999.
        fs_Dok.ReadExactly(mybyteArr_DocFile, 0, fs_Dok.Length)
        fs_Dok.Close()

        Select Case frmParameter.ActionName
            Case = "KOPF"
                C_Data.ExecuteSQL("INSERT INTO HAB_KOPF_DOKUMENTE (ID_HAB_KOPF, DOKUMENT, DOKUMENT_FILE)" &
                                  " VALUES(" & IdHabKopf & ", @DOKUMENT, @DOKUMENT_FILE)", {C_Data.ParBindVarBinary("DOKUMENT_FILE", mybyteArr_DocFile), New SqlParameter("@DOKUMENT", SqlDbType.NVarChar) With {.Value = fi_Dok.Name.ToString}})
            Case = "LOS"
                C_Data.ExecuteSQL("INSERT INTO HAB_LOS_KOPF_DOKUMENTE (ID_HAB_LOS_KOPF, DOKUMENT, DOKUMENT_FILE)" &
                                  " VALUES(" & frmParameter.ID_Item & ", @DOKUMENT, @DOKUMENT_FILE)", {C_Data.ParBindVarBinary("DOKUMENT_FILE", mybyteArr_DocFile), New SqlParameter("@DOKUMENT", SqlDbType.NVarChar) With {.Value = fi_Dok.Name.ToString}})
            Case = "HAB"
                C_Data.ExecuteSQL("INSERT INTO HAB_DOKUMENTE (ID_HAB, DOKUMENT, DOKUMENT_FILE)" &
                                  " VALUES(" & frmParameter.ID_Item & ", @DOKUMENT, @DOKUMENT_FILE)", {C_Data.ParBindVarBinary("DOKUMENT_FILE", mybyteArr_DocFile), New SqlParameter("@DOKUMENT", SqlDbType.NVarChar) With {.Value = fi_Dok.Name.ToString}})
            Case = "POLTER"

                Dim doc As New LanreTo.C_Dok_File_Polter
                ' POLTER passes the file path, not the bytes read above, to SavePolter.
                doc.SavePolter(IdItem, pFilePath, False)

        End Select


        ' Reached for every kind, including an ActionName that matches no case.
        _IsChanged = True
        Return True


    End Function


    Private Sub gcDoc_DragDrop(sender As Object, e As DragEventArgs) Handles gcDoc.DragDrop

        If IsReadOnly Then
            Exit Sub
        End If

        ' Only the effects set in DragEnter lead to inserts. None, which DragEnter sets for
        ' read-only tabs or non-file data, does nothing.
        Select Case e.Effect
            Case = DragDropEffects.Copy, DragDropEffects.Move
                Dim files() As String = e.Data.GetData(DataFormats.FileDrop)

                If files.Length > 0 Then
                    For Each Item In files
                        ' The first file rejected by the size check stops the loop. Files inserted
                        ' before it stay stored, but no refresh or confirmation follows.
                        If Not DokumenteSave(Item) Then
                            Exit Sub
                        End If
                    Next
                    EnableButtons(True)
                    RefreshData(0)
                    ' The information message appears only after every dropped file was inserted
                    ' and the grid was reloaded.
                    Meldung("IN-AD-03", ucMssgBoxTyp.Information, "", "")
                End If
        End Select

    End Sub
    Private Sub gcDoc_DragEnter(sender As Object, e As DragEventArgs) Handles gcDoc.DragEnter

        ' Only files are taken: the drop reads the dragged data as a file list.
        If IsReadOnly OrElse Not e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.None
        Else
            ' A KeyState of exactly 2 means only the right mouse button is held, with no modifier
            ' keys. That case requests Move. Any other state requests Copy, and both are handled
            ' the same way on drop.
            If e.KeyState = 2 Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.Copy
            End If
        End If
    End Sub
End Class
