' Lists the stored documents of one address in a grid and moves their binary content between the
' database and files in the Windows temp folder. New files come from a file dialog or a drop and
' are inserted as rows. Opening a document to edit writes it to temp and records it in alOpenFile
' as {path, write time text, row ID, "ADR_DOCUMENT"}. Closing later compares each recorded write
' time with the file on disk and writes changed files back before the tab may close. Run must come
' first, because it creates alOpenFile and colString, which the other methods use.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports Microsoft.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo

Partial Public Class ucAdrTabDokumente
    Inherits XtraUserControl
    Implements IAdrTabControls

#Region "property-declarations"

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The tab is read-only when either the owning form's main flag or this control's own
            ' flag is set, so setting this property to False cannot override the form.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property
    ''' <summary>
    ''' Only ActionDelete sets the backing flag, so adding or editing documents does not mark the
    ''' tab as changed.
    ''' </summary>
    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' Documents are stored the moment they are added or edited, so the tab never has an
            ' edit mode to enter or cancel.
            Return False
        End Get
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(ByVal value As String)
            _AdrTab = value
        End Set
    End Property


#End Region

#Region "interface-implementations"
    Public Sub Run() Implements IAdrTabControls.Run
        ' Captions are loaded before the menu and grid are built, so the controls created below
        ' get their localized text.
        Call C_Loc.LoadFormStrings(Me, "ucAdrTabDokumente", True)

        'Menu einrichten ====================================================================================================================================================
        Dim f As New C_FormAction(Me, "F_Adresse")
        f.InitCustomActionMenu()
        ' The ID is handed over as a lambda, so the ribbon action reads the current IdAdr when it
        ' runs rather than the value at setup time.
        f.CustomRibbonAction("ADR_TAB_DOKUMENTE", Function() IdAdr)
        ' After any custom add-on runs, jl reloads the grid so that changes made by the add-on
        ' appear.
        AddHandler f.ActionAfterAddonExecuted, New C_FormAction.AddonExecuted(Sub(msgID As Integer)
                                                                                  jl()
                                                                              End Sub)
        'Menu einrichten  ende ==============================================================================================================================================
        ' Load Programm Parameters
        colString = C_Loc.LoadColString(2, "27", "")
        ' alOpenFile must exist before Closing, ActionEdit or ActionDelete run, since all of them
        ' walk it.
        alOpenFile = New ArrayList
        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)

        Call ValueData()

        ' Loads the rows and then focuses the row whose ID was passed in by the form.
        Call RefreshData(frmParameter.ID_Item)
        Call EnableButtons(True)
        ' Restores the saved grid layout; Closing stores it again with SaveUctDX, so the two calls
        ' must stay paired.
        Call C_Position.LoadUctDX(Me, {gcDokumente})

        C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvDokumente)
    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        'Datei die zwar auf bereich Save/change Daten 
        ' geöffnet bleiben kann und wird eingelessen
        For x As Integer = alOpenFile.Count - 1 To 0 Step -1
            ' First pass, going backwards so removals do not shift entries still to be visited:
            ' entries whose file is gone are dropped, and a file still open elsewhere blocks
            ' closing.
            If System.IO.File.Exists(alOpenFile(x)(0)) Then
                If C_File.IsFileInUse(alOpenFile(x)(0)) Then
                    ' Returning False here stops the close, so the user must close the document
                    ' first; nothing is written back yet.
                    C_MssgBox.Meldung("FE-AD-30", ucMssgBoxTyp.Critical, "", "")
                    Return False
                End If
            Else
                alOpenFile.Remove(alOpenFile(x))
            End If
        Next
        Dim fiFileInfo As IO.FileInfo
        ' Second pass, also backwards: only files whose write time no longer matches the recorded
        ' text are uploaded again.
        For x As Integer = alOpenFile.Count - 1 To 0 Step -1
            fiFileInfo = New IO.FileInfo(alOpenFile(x)(0))
            If System.IO.File.Exists(alOpenFile(x)(0)) Then
                ' The comparison uses the formatted text, so it works to the second; a file
                ' rewritten within the same second as its extraction counts as unchanged.
                If c_format.to_string(fiFileInfo.LastWriteTime, "dd.MM.yyyy HH:mm:ss") <> alOpenFile(x)(1) Then
                    If alOpenFile(x)(3) = "ADR_DOCUMENT" Then
                        Try
                            Dim fs As FileStream
                            Dim tmpFileRead As Byte()
                            fs = New FileStream(alOpenFile(x)(0), FileMode.Open, FileAccess.Read)
                            ' ReDim takes an upper bound, so the array gets fs.Length + 1
                            ' elements, and ReadExactly fills only the first fs.Length of them.
                            ReDim tmpFileRead(fs.Length)
                            fs.ReadExactly(tmpFileRead, 0, fs.Length)
                            fs.Close()
                            ' The edited file is stored unpacked, so IST_ZIP is reset to 0 even
                            ' when the row was a zip before. With a row ID of 57 the filter reads
                            ' "ID =057", which SQL reads as 57.
                            C_Data.ExecuteSQL("UPDATE ADR_DOKUMENTE" _
                             & " SET IST_ZIP = 0  " _
                             & ",ID_USERS_ANDERUNG =" & C_SharedData.ID_User _
                             & " ,DATUM_ANDERUNG = GETDATE() " _
                             & " ,DOKUMENT_FILE =  @DOKUMENT_FILE" _
                             & " WHERE ID =0" & alOpenFile(x)(2), _
                             C_Data.ParBindVarBinary("DOKUMENT_FILE", tmpFileRead))
                            ' Stamps the parent address so that its sub-data counts as changed.
                            DorlaVex.C_Data.ExecuteSQL(" UPDATE ADR SET " _
                                   & " DATUM_ANDERUNG_SUBDATA  = GETDATE() " _
                                   & " WHERE ID = " & IdAdr)

                        Catch ex As Exception
                            ' A failed write-back is reported and Closing returns False, so the
                            ' tab stays open and the entry is kept for the next attempt.
                            C_MssgBox.ucMssgBox(ex.ToString, ucMssgBoxTyp.Critical, "", "")
                            Return False
                        End Try
                    End If
                End If
            End If
        Next
        ' The layout is saved only when every tracked file was handled; each early Return above
        ' skips it.
        Call C_Position.SaveUctDX(Me, {gcDokumente})
        Return True
    End Function

    Public Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons
        'Button enabled
        bbiNeu.Enabled = pValue
        bbiBearbeiten.Enabled = pValue
        bbiLoschen.Enabled = pValue
        bbiInfo.Enabled = pValue
        bbiAlert.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAusdruck.Enabled = pValue
        bbiDocOpen.Enabled = pValue
        'zusätzliche Reports
        bbiR_ADR01.Visibility = BarItemVisibility.Never

        ' The special-actions group is shown only while the alert button itself is fully visible.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = BarItemVisibility.Always

        bbiClose.Enabled = pValue

        If pValue Then gcDokumente.Focus()

        ' Visibility rules from the menu configuration run after the enabling above, so they have
        ' the last word on which items show.
        C_Menu.SetRibbonObjectVisibility(rcAdr)


        ' Lets the host react each time the button state changes.
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData
    End Sub

    Public Sub RefreshData(ByVal pIdItem As Integer) Implements IAdrTabControls.RefreshData
        ' The grid is rebound from the stored procedure on every call, so any column settings must
        ' be made again below.
        gcDokumente.DataSource = C_Data.Table("wfp_ADR_DOKUMENTE_SEL", {C_Data.ParBindInt32("ID_ADR", IdAdr)})

        With gvDokumente
            .OptionsSelection.MultiSelect = True
            With gvDokumente
                ' DOKUMENT is the only column left visible, and the other columns are also removed
                ' from the customization form, so the user cannot show them again.
                For x As Integer = 0 To .Columns.Count - 1
                    Select Case .Columns(x).FieldName
                        Case "DOKUMENT"
                            .Columns(x).Caption = colString("27")
                        Case Else
                            .Columns(x).Visible = False
                            .Columns(x).OptionsColumn.ShowInCustomizationForm = False
                    End Select
                Next
            End With

        End With

        gvDokumente.ClearGrouping()
        ' The view has to be initialized before row focus can be set by ID.
        gcDokumente.ForceInitialize()
        gvDokumente.OptionsSelection.EnableAppearanceFocusedCell = False

        C_Adr.SetGridRowFocus(pIdItem, gvDokumente)
    End Sub

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
    End Sub

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If
        If gvDokumente.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' Custom add-ons run before the confirmation dialog, so they also run when the user then
        ' answers No.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", gvDokumente)
        Dim strGridEntry As String = gvDokumente.GetDataRow(gvDokumente.FocusedRowHandle).Item("ID").ToString()
        ' ADR_DOKUMENTE asks for confirmation and runs the delete; tracking entries for the row ID
        ' are removed only when it reports success.
        If ADR_DOKUMENTE(CInt(strGridEntry)) Then
            For x As Integer = alOpenFile.Count - 1 To 0 Step -1
                If alOpenFile(x)(2) = strGridEntry Then
                    alOpenFile.Remove(alOpenFile(x))
                End If
            Next
            ' The row is also removed from the bound table, so the grid moves its focus to a
            ' neighbouring row before the reload.
            gvDokumente.GetFocusedDataRow.Delete()
            Application.DoEvents()

            ' The ID of the newly focused row is kept so RefreshData can focus it again after
            ' reloading; with no rows left the handle is negative and 0 is used.
            Dim drFocused As DataRow = gvDokumente.GetDataRow(gvDokumente.FocusedRowHandle)
            If gvDokumente.FocusedRowHandle < 0 Then
                strGridEntry = CStr(0)
            Else
                strGridEntry = drFocused.Item("ID").ToString()
            End If
            drFocused = Nothing

            ' The ID string is converted to Integer implicitly on this call.
            RefreshData(strGridEntry)
            EnableButtons(True)
            _IsChanged = True
            Return True
        End If

        Return False
    End Function

    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave

        ' There is nothing pending to save, because every change is written when it happens; the
        ' address ID is returned as the saved key.
        Return IdAdr
    End Function

    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        ActionEdit = False
        ' The new button's Tag records whether this call adds or edits.
        bbiNeu.Tag = If(isNew = True, "NEW", "")

        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' isNew = 0 compares the Boolean with 0, so this branch is the edit case; the edit button
        ' passes 0, which becomes False.
        If isNew = 0 Then
            If gvDokumente.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                Return False
            End If
            ' A custom check can veto editing an existing document.
            If C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) = False Then Return False
        End If
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", gvDokumente)
        If isNew Then
            Dim opfdDateiauswahl = New OpenFileDialog()
            opfdDateiauswahl.Multiselect = True
            If opfdDateiauswahl.ShowDialog() = DialogResult.OK Then
                For x As Integer = 0 To opfdDateiauswahl.FileNames.Length - 1
                    ' Files are inserted one by one, and the loop stops at the first path that no
                    ' longer exists; files inserted before it stay in the database.
                    If AdrDokumenteSave(opfdDateiauswahl.FileNames(x)) = False Then Return False
                Next
                RefreshData(0)
                C_MssgBox.Meldung("IN-AD-03", ucMssgBoxTyp.Information, "", "")

                EnableButtons(True)
            End If
        Else
            Dim _GridEntry As Integer
            With gvDokumente
                If .FocusedRowHandle >= 0 Then
                    _GridEntry = .GetRow(.FocusedRowHandle)("ID")
                    Dim FileName As String = ""

                    ' The document is written to the temp folder, and FileName receives its full
                    ' path.
                    If AdrDokumenteCreate(_GridEntry, FileName) Then
                        Dim fiFileInfo As IO.FileInfo
                        fiFileInfo = New System.IO.FileInfo(FileName)
                        ' An older entry for the same path is dropped so that only the write time
                        ' of this extraction is compared on closing.
                        For x As Integer = alOpenFile.Count - 1 To 0 Step -1
                            If alOpenFile(x)(0) = FileName Then
                                alOpenFile.Remove(alOpenFile(x))
                            End If
                        Next
                        ' The write time recorded here is the baseline Closing compares against to
                        ' find out whether the user saved the file.
                        alOpenFile.Add({FileName, c_format.to_string(fiFileInfo.LastWriteTime, "dd.MM.yyyy HH:mm:ss"), _GridEntry, "ADR_DOCUMENT"})
                        C_PrintXtra.OpenFile(FileName)
                    End If

                End If
            End With
        End If

        EnableButtons(True)
        Return True
    End Function


#End Region

#Region "events"
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' 0 becomes False on conversion, so this opens the selected document for editing.
        ActionEdit(0)
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Call ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' When a host has subscribed to OnButtonCloseClick, closing is left to the host; otherwise
        ' the parent form is closed directly.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            ParentForm.Close()
        End If
    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' The same handler serves every export format; c_grid.Export picks the format from the
        ' clicked item.
        Call c_grid.Export(gcDokumente, gcDokumente.MainView, e.Item)
    End Sub


    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcDokumente, Me.Text & "      ", 1)
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim fAlert As New F_Alert()
        fAlert.RunInForm("ADR", IdAdr)
        fAlert.Dispose()
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(IdAdr, AdrTab, gvDokumente)
    End Sub

    ''' <summary>
    ''' Opens a view-only copy: the file is not added to alOpenFile, so edits made to it are never
    ''' written back on closing.
    ''' </summary>
    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        If gvDokumente.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return
        End If
        With gvDokumente
            If .FocusedRowHandle >= 0 Then
                Dim _GridEntry As Integer = .GetRow(.FocusedRowHandle)("ID")
                Dim FileName As String = ""
                If AdrDokumenteCreate(_GridEntry, FileName) Then
                    C_PrintXtra.OpenFile(FileName)
                End If
            End If
        End With
    End Sub

    Private Sub bbiEmail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEmail.ItemClick
        Dim _strTempPath As String = C_SharedData.WindowsTempPath
        ' The temp folder is checked here, before any document is written, so a bad path is
        ' reported once and not once per selected row.
        If _strTempPath = "" Or Directory.Exists(_strTempPath) = False Then
            C_MssgBox.Meldung("FE-GL-47{" & _strTempPath & "}", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim strAttachFileList As String = ""
        Dim strMissingFile As String = ""
        ' Every selected row is sent, since RefreshData turns on multi-select.
        Dim _GridRows() As Integer = gvDokumente.GetSelectedRows()

        For x As Integer = 0 To _GridRows.Length - 1
            Dim _GridEntry As Integer = gvDokumente.GetRowCellValue(_GridRows(x), "ID").ToString()
            Dim FileName As String = ""
            ' Each document written to temp joins a semicolon-separated attachment list, for
            ' example "C:\Temp\a.pdf;C:\Temp\b.docx".
            If AdrDokumenteCreate(_GridEntry, FileName) Then
                If strAttachFileList <> "" Then strAttachFileList = strAttachFileList & ";"
                strAttachFileList = strAttachFileList & FileName
            Else
                If FileName = "" Then FileName = gvDokumente.GetRowCellValue(_GridRows(x), "DOKUMENT").ToString()
                If FileName <> "" Then
                    If strMissingFile <> "" Then strMissingFile = strMissingFile & " ; "
                    strMissingFile = strMissingFile & FileName
                End If
            End If
        Next
        ' The mail opens only when every selected document was written; a single failure shows the
        ' message instead and sends nothing.
        If strMissingFile = "" Then
            Dim strMailAdr As String = ""
            ' The mail goes to the address's EMAIL field; if no row is found the recipient stays
            ' empty.
            Dim _dtAdr As DataTable = C_Data.Table("SELECT ADR.EMAIL, ADR.RECHNUNG_EMAIL FROM ADR WHERE ID=0" & IdAdr)
            If _dtAdr.Rows.Count > 0 Then
                strMailAdr = _dtAdr.Rows(0).Item("EMAIL").ToString
            End If
            _dtAdr = Nothing
            ' The mail template key is built from the address category type.
            Dim oMail As New c_eMail(IdAdr, "ADR_" & frmParameter.AdrKatTyp & "_EMAIL")
            oMail.ShowEmail(strAttachFileList, strMailAdr)
        Else
            ' Failed documents appear here by their temp path, or by their stored name when no
            ' path was set.
            C_MssgBox.ucMssgBox("Dokument " & strMissingFile & " konnte nicht gefunden werden.$", ucMssgBoxTyp.Information, "", "")
        End If
    End Sub


    Private Sub gcDokumente_DragDrop(sender As Object, e As DragEventArgs) Handles gcDokumente.DragDrop
        ' Read-only tabs reject drops, just as the new button does.
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        'Use the DragEventArgs.
        If bbiNeu.Visibility = BarItemVisibility.Always AndAlso bbiNeu.Enabled = True Then
            Select Case e.Effect
                Case DragDropEffects.Copy, DragDropEffects.Move
                Case Else
                    Exit Sub
            End Select
        End If
        'Pass the dropped files to the arrString variable and specify the
        'DataFormats.FileDrop.
        Dim arrString As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
        'Use the length property for the array to ensure that you have
        'assigned an array.
        If arrString IsNot Nothing AndAlso arrString.Length > 0 Then
            For Each arrString_item As String In arrString
                ' As with the file dialog, insertion stops at the first path that no longer
                ' exists; a dropped folder fails that check because it is not a file.
                If AdrDokumenteSave(arrString_item) = False Then Exit Sub

            Next
            RefreshData(0)
            C_MssgBox.Meldung("IN-AD-03", ucMssgBoxTyp.Information, "", "")

        End If
    End Sub

    Private Sub gcDokumente_DragEnter(sender As Object, e As DragEventArgs) Handles gcDokumente.DragEnter
        'Use the DragEventArgs.
        If bbiNeu.Visibility = BarItemVisibility.Always AndAlso bbiNeu.Enabled = True Then
            'Check the KeyState of the incoming Drag and Drop. The following e.KeyState value indicates
            ' that the right mouse button was pressed. 
            If (e.KeyState = 2) Then
                'Specify the DragEffect.
                e.Effect = DragDropEffects.Move
            Else
                'Specify the DragEffect.
                e.Effect = DragDropEffects.Copy
            End If

        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub gvDokumente_DoubleClick(sender As Object, e As EventArgs) Handles gvDokumente.DoubleClick
        ' A double click acts like the edit button, and only when that button is enabled and
        ' visible and a row is focused.
        If bbiBearbeitenEnabled() = True And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub

#End Region

#Region "sonstiges"
    Private Function bbiBearbeitenEnabled() As Boolean
        ' Combines the button state with read-only mode and focused-row state, since the button's
        ' Enabled flag alone does not reflect them.
        Return bbiBearbeiten.Enabled = True AndAlso Not (IsReadOnly OrElse gvDokumente.FocusedRowHandle < 0)
    End Function

#End Region

#Region "Functions"
    ''' <summary>
    ''' Returns True only when the user confirms and the stored procedure succeeds; a No answer or a
    ''' database error both give False, and the error is shown.
    ''' </summary>
    Private Function ADR_DOKUMENTE(ByVal pIdAdrDokumente As Integer) As Boolean
        ADR_DOKUMENTE = False

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            Try
                C_Data.ExecuteSQL("wfp_ADR_DOKUMENTE_DEL", _
                                 C_Data.ParBindInt32("ID", pIdAdrDokumente), _
                C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User) _
                )

                ADR_DOKUMENTE = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            End Try
        End If

    End Function

    ''' <summary>
    ''' Reads the whole file into memory and inserts it as a new row. Only the file name without its
    ''' folder is stored as DOKUMENT. It returns False only when the path is not an existing file,
    ''' and database errors reach the caller.
    ''' </summary>
    Private Function AdrDokumenteSave(strFilePath As String) As Boolean
        Dim result As Boolean = False

        If File.Exists(strFilePath) Then
            Dim strFileName As String = strFilePath
            Dim fiFileInfo As FileInfo
            fiFileInfo = New FileInfo(strFileName)

            Dim tmpFileSave As Byte()
            Using fs As New FileStream(strFileName, FileMode.Open, FileAccess.Read)
                ' As in Closing, the buffer is one byte longer than the file, so the stored binary
                ' ends with one extra zero byte.
                ReDim tmpFileSave(fs.Length)
                fs.ReadExactly(tmpFileSave, 0, fs.Length)
            End Using


            ' IST_ZIP is not set here, so new rows take whatever the table gives that column.
            C_Data.ExecuteSQL("INSERT INTO ADR_DOKUMENTE (ID_ADR, DOKUMENT, ID_USERS,ID_USERS_ANDERUNG,DATUM, DATUM_ANDERUNG,DOKUMENT_FILE) VALUES(" _
                & IdAdr _
                & ", " _
                & "@DOKUMENT" _
                & "," _
                & C_SharedData.ID_User _
                & " ," _
                & C_SharedData.ID_User _
                & " ," _
                & " GETDATE() ," _
                & " GETDATE(), " _
                & " @DOKUMENT_FILE" & ")",
                New SqlParameter("@DOKUMENT", SqlDbType.NVarChar) With {.Value = fiFileInfo.Name.ToString()},
                C_Data.ParBindVarBinary("DOKUMENT_FILE", tmpFileSave))
            result = True
        End If

        Return result
    End Function

    ''' <summary>
    ''' Writes a stored document to the temp folder and returns its path in FileName. Unpacked rows
    ''' become temp\name, while zipped rows are written as a zip and extracted. It returns False
    ''' with FileName still empty when the temp folder, the binary or the row is missing.
    ''' </summary>
    Private Function AdrDokumenteCreate(pIdAdrDokumente As Integer, ByRef FileName As String) As Boolean
        AdrDokumenteCreate = False
        FileName = ""

        Dim strTempPath As String = C_SharedData.WindowsTempPath
        If strTempPath = "" Or Directory.Exists(strTempPath) = False Then
            C_MssgBox.Meldung("FE-GL-47{" & strTempPath & "}", ucMssgBoxTyp.Critical, "", "")
            Exit Function
        End If
        ' The trailing backslash is removed because the zip branch joins parts with "\" itself.
        If Strings.Right(strTempPath, 1) = "\" Then
            strTempPath = strTempPath.Substring(0, strTempPath.Length - 1)
        End If

        ' Checking for a missing binary first means a row without content never creates a file in
        ' temp.
        Dim blDocument As Byte() = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM ADR_DOKUMENTE WHERE ID = " & pIdAdrDokumente)
        If blDocument Is Nothing Then
            Exit Function
        End If

        Dim strDocument As String = ""
        Dim dtGetData As DataTable = C_Data.Table("SELECT DOKUMENT, IST_ZIP FROM  ADR_DOKUMENTE DOC WHERE ID=0" & pIdAdrDokumente)
        If dtGetData.Rows.Count = 0 Then
            Exit Function
        Else
            strDocument = dtGetData.Rows(0)("DOKUMENT").ToString()
            Dim bIstZip As Boolean = CBool(dtGetData.Rows(0)("IST_ZIP"))
            dtGetData = Nothing

            If bIstZip = False Then
                ' An existing temp file with the same name is replaced, so the copy always holds
                ' the database content.
                Dim strDocumentPath As String = Path.Combine(strTempPath, strDocument)
                Try
                    If File.Exists(strDocumentPath) Then File.Delete(strDocumentPath)
                    Using fs = New FileStream(strDocumentPath, FileMode.Create, FileAccess.Write)
                        ' UBound is one less than the array length, so the last element is not
                        ' written; for buffers stored by AdrDokumenteSave this drops the extra
                        ' byte that ReDim added.
                        fs.Write(blDocument, 0, UBound(blDocument))
                    End Using
                    FileName = strDocumentPath
                    AdrDokumenteCreate = True
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-66{" & strDocumentPath & "}{" & vbCrLf & ex.ToString() & "}", ucMssgBoxTyp.Critical, "", "")
                    Exit Function
                End Try
            Else
                Dim strDocumentZipPath As String
                Dim strDocumentPath As String
                ' Example: "Vertrag.docx" gives temp\Vertrag.zip and the folder temp\Vertrag, and
                ' the document is expected at temp\Vertrag\Vertrag.docx; a name without a dot uses
                ' the whole name for both.
                If strDocument.Contains(".") Then
                    strDocumentZipPath = strTempPath & "\" & strDocument.Substring(0, strDocument.LastIndexOf(".")) & ".zip"
                    strDocumentPath = strTempPath & "\" & strDocument.Substring(0, strDocument.LastIndexOf(".")).Trim
                Else
                    strDocumentZipPath = strTempPath & "\" & strDocument & ".zip"
                    strDocumentPath = strTempPath & "\" & strDocument
                End If
                ' FileName is set before extraction, so on failure callers still get this path;
                ' bbiEmail uses it to name the failed document.
                FileName = strDocumentPath & "\" & strDocument

                ' A copy that is still open cannot be replaced, because the folder is deleted
                ' below.
                If File.Exists(FileName) AndAlso C_File.IsFileInUse(FileName) Then
                    C_MssgBox.Meldung("FE-GL-66{" & FileName & "}{" & vbCrLf & "Datei wird geöffnet." & "}", ucMssgBoxTyp.Critical, "", "")
                    Exit Function
                End If
                Try
                    ' The old folder is deleted before extraction because ExtractToDirectory fails
                    ' when an extracted file already exists.
                    If Directory.Exists(strDocumentPath) Then Directory.Delete(strDocumentPath, True)
                    If File.Exists(strDocumentZipPath) Then File.Delete(strDocumentZipPath)
                    Dim fs = New FileStream(strDocumentZipPath, FileMode.Create, FileAccess.Write)
                    fs.Write(blDocument, 0, UBound(blDocument))
                    fs.Close()

                    ' Success means only that the archive was extracted; the path in FileName
                    ' exists only if the archive holds an entry with the stored name at its top
                    ' level.
                    ZipFile.ExtractToDirectory(strDocumentZipPath, strDocumentPath)
                    AdrDokumenteCreate = True
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-66{" & FileName & "}{" & vbCrLf & ex.ToString() & "}", ucMssgBoxTyp.Critical, "", "")
                    Exit Function
                End Try
            End If
        End If
    End Function

#End Region


    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub jl()
        ' Reloads the rows using IdItem for the focus, so the grid shows what the add-on changed.
        RefreshData(IdItem)
    End Sub
End Class
