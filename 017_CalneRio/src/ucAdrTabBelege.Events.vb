' Lists the documents linked to one address in a DevExpress grid and lets the user open, e-mail,
' export, print or inspect them. RefreshData fills gvBelege from a stored procedure, and every
' document action then reads the focused or selected rows. Each row goes through GetBelegDokument,
' which turns it into a local file path, either by writing stored bytes into the Windows temp
' folder or by joining a stored directory with the file name. Of the tab interface's edit actions,
' ActionEdit and ActionDelete just return False and ActionSave returns IdAdr.
Imports System.IO
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit.Commands
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports MidetorLocCore
Imports LanreTo
Imports Microsoft.Data.SqlClient

Partial Public Class ucAdrTabBelege
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' The query is keyed by the control's IdAdr. IdItem is used only at the end, to put focus back
    ''' on that row after the reload.
    ''' </summary>
    Public Sub RefreshData(IdItem As Integer) Implements IAdrTabControls.RefreshData
        ' The stored procedure name can be overridden by the option SQLspAdrDokumente. An empty
        ' option falls back to the built-in procedure name.
        Dim sSQLsp As String = C_Optionen.GetText("SQLspAdrDokumente")
        If sSQLsp = "" Then sSQLsp = "midetor_ADR_MIDETOR32_DOCUMENTE_SEL"

        Dim DTDok As DataTable = C_Data.Table(sSQLsp, {C_Data.ParBindInt32("ID_ADR", IdAdr), C_Data.ParBindInt32("ID_ACL_USER", C_SharedData.ID_ACL)})
        ' Results without DOC_TABLE get the four routing columns that GetBelegDokument reads, so
        ' later code can index them on any result. This needs the result to have an ID column.
        If Not DTDok.Columns.Contains("DOC_TABLE") Then
            DTDok.Columns.Add("DOC_TABLE", GetType(String))
            DTDok.Columns.Add("DOC_COLUMN", GetType(String))
            DTDok.Columns.Add("DOC_ID", GetType(String))
            DTDok.Columns.Add("MODULE", GetType(String))
            For I As Integer = 0 To DTDok.Rows.Count - 1
                ' On such results, every row with a non-empty ID is routed through the RECH module
                ' branch in GetBelegDokument. Rows with an empty ID keep an empty MODULE and fall
                ' through to the directory lookup.
                If DTDok.Rows(I)("ID").ToString <> "" Then
                    DTDok.Rows(I)("MODULE") = "RECH"
                End If
            Next
        End If
        gcBelege.DataSource = DTDok
        ' Multi-select is needed by bbiEmail_ItemClick, which handles every selected row.
        gvBelege.OptionsSelection.MultiSelect = True

        ' Captions are looked up in colString by key. Columns not named in a case keep their
        ' default captions.
        With gvBelege
            For I As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(I).FieldName
                    Case "ART"
                        .Columns(I).Caption = colString.Item("314")
                    Case "DATUM"
                        .Columns(I).Caption = colString.Item("315")
                    Case "DOC_NUMMER"
                        .Columns(I).Caption = colString.Item("316")
                    Case "BEMERKUNG"
                        .Columns(I).Caption = colString.Item("358")
                    Case "VERTRAG"
                        .Columns(I).Caption = colString.Item("602")
                    Case "DOC_FILENAME"
                        .Columns(I).Caption = colString.Item("612")
                    Case "BRUTTOZAHLBETRAG"
                        .Columns(I).Caption = colString.Item("4154")
                        ' Both amount columns are shown with two decimals, for example 12.5 as
                        ' 12.50.
                        C_GridDX.gvColumnFormat(.Columns(I), "0.00")
                    Case "NETTOZAHLBETRAG"
                        .Columns(I).Caption = colString.Item("5263")
                        C_GridDX.gvColumnFormat(.Columns(I), "0.00")
                    Case "NETTOZAHLDATUM"
                        .Columns(I).Caption = colString.Item("4155")
                    Case "ZAHLBETRAG"
                        .Columns(I).Caption = colString.Item("603")
                    Case "ERSTES_ZAHLDATUM"
                        .Columns(I).Caption = colString.Item("4156")
                    Case "LETZTES_ZAHLDATUM"
                        .Columns(I).Caption = colString.Item("4157")
                    ' These routing columns stay in the data source for GetBelegDokument but are
                    ' hidden, and cannot be brought back through the customization form.
                    Case "MODULE", "DOC_TABLE", "DOC_COLUMN", "DOC_ID", "DOC_DIRECTORY", "ID_ADR"
                        .Columns(I).Visible = False
                        .Columns(I).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' Grouping is cleared and the grid is initialized before refocusing, so the focus call
        ' works on the flat, freshly bound rows.
        gvBelege.ClearGrouping()
        gcBelege.ForceInitialize()
        gvBelege.OptionsSelection.EnableAppearanceFocusedCell = False

        C_Adr.SetGridRowFocus(IdItem, gvBelege)
    End Sub
    ''' <summary>
    ''' Cancelling an edit only re-enables the toolbar buttons; no data is reloaded.
    ''' </summary>
    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
    End Sub
    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        Return False
    End Function
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        Return IdAdr
    End Function
    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        Return False
    End Function

    ''' <summary>
    ''' A double-click runs the same code path as the Open button.
    ''' </summary>
    Private Sub gvBelege_DoubleClick(sender As Object, e As EventArgs) Handles gvBelege.DoubleClick
        bbiOpenDoc.PerformClick()
    End Sub
    ''' <summary>
    ''' Returns the full path of the row's document, or "" when it cannot be resolved. Most failures
    ''' show a message first. An unknown MODULE value, or a file name with no row in
    ''' MIDETOR32_DOKUMENTE, returns "" with no message.
    ''' </summary>
    Private Function GetBelegDokument(pGridRowHandle As Integer) As String
        Dim sEML_QMSfilename As String
        ' Writes the given bytes to the temp folder under the row's file name and returns that
        ' path, or "" on failure. sEML_QMSfilename is captured here but is assigned before any
        ' call.
        Dim GetDocumentByte As New Func(Of Byte(), String)(Function(objPositions As Byte()) As String
                                                               Dim sDocumentFullname = ""
                                                               Dim sfileName As String = C_SharedData.WindowsTempPath
                                                               ' A missing or blank temp path stops the write and
                                                               ' is reported with the path.
                                                               If sfileName = "" Or Not Directory.Exists(sfileName) Then
                                                                   C_MssgBox.Meldung("FE-GL-47{" & sfileName & "}")
                                                                   Return ""
                                                               End If
                                                               ' One trailing backslash is removed so the path gets
                                                               ' exactly one separator. For example, C:\Temp\ plus
                                                               ' a.pdf gives C:\Temp\a.pdf.
                                                               If Strings.Right(sfileName, 1) = "\" Then sfileName = sfileName.Substring(0, sfileName.Length - 1)
                                                               sDocumentFullname = sfileName & "\" & sEML_QMSfilename
                                                               Try
                                                                   ' An older file with the same name is deleted and
                                                                   ' replaced, so the last document opened under a
                                                                   ' given name wins.
                                                                   If File.Exists(sDocumentFullname) Then File.Delete(sDocumentFullname)
                                                                   Using fs As FileStream = New FileStream(sDocumentFullname, FileMode.Create, FileAccess.Write)
                                                                       fs.Write(objPositions, 0, objPositions.Length)
                                                                       fs.Close()
                                                                   End Using
                                                                   Return sDocumentFullname
                                                               Catch ex As Exception
                                                                   C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & "Path: " & sDocumentFullname & vbNewLine & vbNewLine & ex.Message)
                                                                   Return ""
                                                               End Try
                                                           End Function)

        Dim securityDocumentFullname As String = ""

        ' A negative handle means no data row, for example a group row or an empty grid.
        If pGridRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
        Else
            sEML_QMSfilename = gvBelege.GetDataRow(pGridRowHandle)("DOC_FILENAME").ToString

            ' The file name is needed by all three lookup routes, because it also names the temp
            ' file.
            If sEML_QMSfilename = "" Then
                C_MssgBox.Meldung("FE-AD-21")
            Else

                ' Files are found in this order. ID plus MODULE loads bytes through the module's
                ' document class. Otherwise DOC_TABLE, DOC_COLUMN and DOC_ID read a binary column.
                ' Otherwise the path comes from DOC_DIRECTORY in MIDETOR32_DOKUMENTE for the same
                ' file name.
                If gvBelege.GetDataRow(pGridRowHandle)("ID").ToString <> "" _
                        AndAlso gvBelege.GetDataRow(pGridRowHandle)("MODULE").ToString <> "" Then
                    Dim sModule As String = gvBelege.GetDataRow(pGridRowHandle)("MODULE").ToString
                    ' These two strings are appended to the not-found message, chosen by whether
                    ' the document class reports file-system storage.
                    Dim colString = C_Loc.LoadColString(1, "2634,2635", "")
                    Select Case sModule
                        Case "RECH"
                            Dim cdok As New LanreTo.C_Dok_File_Rech
                            ' Prefixing "0" lets an empty ID convert to 0 instead of throwing. For
                            ' example, "42" becomes "042", which is 42.
                            Dim objPositions() As Byte = cdok.GetAddressRechDokumentByte(CInt("0" & gvBelege.GetDataRow(pGridRowHandle)("ID").ToString))
                            If objPositions IsNot Nothing Then
                                securityDocumentFullname = GetDocumentByte(objPositions)
                            Else
                                If cdok.IsFileSystem Then
                                    C_MssgBox.Meldung("FE-GL-61{[" & sEML_QMSfilename & "] " & colString.Item("2634") & "}")
                                Else
                                    C_MssgBox.Meldung("FE-GL-61{[" & sEML_QMSfilename & "] " & colString.Item("2635") & "}")
                                End If
                            End If
                        Case "BM_KUNDE"
                            Dim cdok As New LanreTo.C_Dok_File_BM
                            Dim objPositions() As Byte = cdok.GetKundeDokumentByte(CInt("0" & gvBelege.GetDataRow(pGridRowHandle)("ID").ToString))
                            If objPositions IsNot Nothing Then
                                securityDocumentFullname = GetDocumentByte(objPositions)
                            Else
                                If cdok.IsFileSystem Then
                                    C_MssgBox.Meldung("FE-GL-61{[" & sEML_QMSfilename & "] " & colString.Item("2634") & "}")
                                Else
                                    C_MssgBox.Meldung("FE-GL-61{[" & sEML_QMSfilename & "] " & colString.Item("2635") & "}")
                                End If
                            End If
                        Case "BM_SPEDITEUR"
                            Dim cdok As New LanreTo.C_Dok_File_BM
                            Dim objPositions() As Byte = cdok.GetSpediteurDokumentByte(CInt("0" & gvBelege.GetDataRow(pGridRowHandle)("ID").ToString))
                            If objPositions IsNot Nothing Then
                                securityDocumentFullname = GetDocumentByte(objPositions)
                            Else
                                If cdok.IsFileSystem Then
                                    C_MssgBox.Meldung("FE-GL-61{[" & sEML_QMSfilename & "] " & colString.Item("2634") & "}")
                                Else
                                    C_MssgBox.Meldung("FE-GL-61{[" & sEML_QMSfilename & "] " & colString.Item("2635") & "}")
                                End If
                            End If
                    End Select
                Else
                    ' All three fields must be non-empty before a row is read straight from a
                    ' binary column.
                    If gvBelege.GetDataRow(pGridRowHandle)("DOC_TABLE").ToString <> "" _
                            AndAlso gvBelege.GetDataRow(pGridRowHandle)("DOC_COLUMN").ToString <> "" _
                            AndAlso gvBelege.GetDataRow(pGridRowHandle)("DOC_ID").ToString <> "" Then
                        Dim col_table As String = gvBelege.GetDataRow(pGridRowHandle)("DOC_TABLE").ToString
                        Dim col_column As String = gvBelege.GetDataRow(pGridRowHandle)("DOC_COLUMN").ToString
                        Dim col_ID As String = gvBelege.GetDataRow(pGridRowHandle)("DOC_ID").ToString

                        ' The read runs inside a transaction. It is committed only when bytes were
                        ' written, and otherwise rolled back and reported.
                        C_Data.BeginTransaction()
                        ' sTyp holds the pending error text. Clearing it marks success, so no
                        ' rows, null bytes, or an exception each leave it set and lead to a
                        ' rollback.
                        Dim sTyp As String = "Fehler - Datei aus der DB" & "$" & vbNewLine & vbNewLine _
                                & "DOC_TABLE: " & col_table.ToString _
                                & vbNewLine & "DOC_COLUMN: " & col_column.ToString _
                                & vbNewLine & "DOC_ID: " & col_ID.ToString
                        Try
                            Dim DT As DataTable
                            ' The column, table and ID come from the grid row. The ID must convert
                            ' to Long, or the conversion throws and is caught below.
                            DT = C_Data.Table(String.Format(" SELECT {0} FROM {1} WHERE ID = {2}", col_column, col_table, CLng(col_ID)))
                            If DT.Rows.Count <> 0 Then
                                Dim DokumentParameter() As Byte = DT.Rows(0).Item(0)
                                If DokumentParameter IsNot Nothing Then
                                    securityDocumentFullname = GetDocumentByte(DokumentParameter)
                                    sTyp = ""
                                End If
                            End If
                            DT = Nothing
                        Catch ex As Exception
                            sTyp = sTyp & vbNewLine & vbNewLine & ex.Message
                        End Try
                        If sTyp = "" Then
                            C_Data.Commit()
                        Else
                            C_Data.Rollback()
                            C_MssgBox.ucMssgBox(sTyp, , , )
                            ' On failure this returns "" at once, even if an earlier step had
                            ' produced a path.
                            Return ""
                        End If
                    Else
                        ' Single quotes in the file name are doubled for the SQL literal. For
                        ' example, O'Neil.pdf becomes 'O''Neil.pdf'.
                        Dim sSQL As String = " SELECT MIDETOR32_DOKUMENTE.DOC_DIRECTORY, MIDETOR32_DOKUMENTE.DOC_FILENAME " _
                            & " FROM MIDETOR32_DOKUMENTE" _
                            & " WHERE MIDETOR32_DOKUMENTE.DOC_FILENAME ='" & sEML_QMSfilename.Replace("'", "''") & "'"
                        Dim dt As DataTable = C_Data.Table(sSQL)
                        If dt.Rows.Count <> 0 Then
                            ' Only the first matching row's directory is used. An empty directory
                            ' leaves the result empty instead of a bare file name.
                            securityDocumentFullname = C_Data.Table(sSQL).Rows(0)("DOC_DIRECTORY").ToString
                            If securityDocumentFullname <> "" Then securityDocumentFullname = IO.Path.Combine(securityDocumentFullname, sEML_QMSfilename)
                        End If
                    End If
                End If
            End If
        End If
        ' A path from the directory route is not checked here, so callers test File.Exists
        ' themselves.
        Return securityDocumentFullname
    End Function
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' The event is raised only when a handler is attached. Otherwise the hosting form, if any,
        ' is closed.
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            ParentForm?.Close()
        End If
    End Sub
    Private Sub bbiOpenDoc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOpenDoc.ItemClick
        Dim sFile As String = ""
        ' These checks repeat the ones inside GetBelegDokument so that the message shows before
        ' any lookup work starts.
        If gvBelege.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If
        If gvBelege.GetDataRow(gvBelege.FocusedRowHandle)("DOC_FILENAME").ToString = "" Then
            C_MssgBox.Meldung("FE-AD-21")
            Exit Sub
        End If

        sFile = GetBelegDokument(gvBelege.FocusedRowHandle)
        ' An empty result needs no message here, because GetBelegDokument has already reported it
        ' where it reports anything.
        If sFile <> "" Then
            ' The existence check matters mainly for the directory route, whose path is never
            ' probed before this point.
            If File.Exists(sFile) Then
                Try
                    C_PrintXtra.OpenFile(sFile)
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-66{" & sFile & "}{" & vbCrLf & ex.Message & "}")
                End Try
            Else
                C_MssgBox.Meldung("FE-AD-08{" & sFile & "}")
            End If
        End If
    End Sub
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) _
    Handles bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToRTF.ItemClick _
    , bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick _
    , bbiExportToMHT.ItemClick
        ' One handler serves all seven export buttons. The clicked item is passed on, so the
        ' export format follows the button that was clicked.
        C_grid.Export(gcBelege, gcBelege.MainView, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcBelege, Text & "      ", 1)
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim frmAlert As New F_Alert
        ' The alert form is run for the ADR context with this address ID and disposed right after
        ' RunInForm returns.
        frmAlert.RunInForm("ADR", CStr(IdAdr))
        frmAlert.Dispose()
    End Sub
    Private Sub bbiEmail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEmail.ItemClick
        Dim selectedRows() As Integer = gvBelege.GetSelectedRows
        If selectedRows.Length = 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If
        Dim securityDocumentFullname As String = ""
        Dim securityDocumentFullnameString As String = ""
        Dim securityDocumentFullnameError As String = ""
        Dim securityDocumentFullnameRECH As Integer = 0
        ' Two counters track the attachments: the number of selected rows still in play, and how
        ' many of them are RECH rows. Each unresolved row lowers both as they apply, so recipients
        ' follow only the documents actually attached.
        Dim securitySelectedRows As Integer = gvBelege.GetSelectedRows.Length
        For i As Integer = 0 To selectedRows.Length - 1
            ' One selected row with no file name stops the whole e-mail.
            If gvBelege.GetDataRow(selectedRows(i))("DOC_FILENAME").ToString = "" Then
                C_MssgBox.Meldung("FE-AD-21")
                Exit Sub
            End If
            If gvBelege.GetDataRow(selectedRows(i))("MODULE").ToString = "RECH" Then
                securityDocumentFullnameRECH = securityDocumentFullnameRECH + 1
            End If
            ' Documents are written or resolved one by one. Found paths are joined with ";" into a
            ' single attachment string.
            securityDocumentFullname = GetBelegDokument(selectedRows(i))
            If securityDocumentFullname <> "" Then
                Try
                    If File.Exists(securityDocumentFullname) Then
                        securityDocumentFullnameString = securityDocumentFullnameString & If(securityDocumentFullnameString = "", "", ";") & securityDocumentFullname
                    Else
                        ' A resolved path that does not exist is added to the error list, which
                        ' later blocks the e-mail completely. An empty result only lowers the
                        ' counters.
                        securityDocumentFullnameError = securityDocumentFullnameError & If(securityDocumentFullnameError = "", "", " ; ") & gvBelege.GetDataRow(selectedRows(i))("DOC_FILENAME").ToString
                        If gvBelege.GetDataRow(selectedRows(i))("MODULE").ToString = "RECH" Then
                            securityDocumentFullnameRECH = securityDocumentFullnameRECH - 1
                        End If
                        securitySelectedRows = securitySelectedRows - 1
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else
                If gvBelege.GetDataRow(selectedRows(i))("MODULE").ToString = "RECH" Then
                    securityDocumentFullnameRECH = securityDocumentFullnameRECH - 1
                End If
                securitySelectedRows = securitySelectedRows - 1
            End If
        Next
        ' The e-mail opens only when every resolved path exists.
        If securityDocumentFullnameError = "" Then
            Dim securityEMail As New C_eMail(CStr(IdAdr), "ADR_" & frmParameter.AdrKatTyp & "_EMAIL")
            Dim securityEMail_TO As String = ""
            Dim securityEMail_RECH As String = ""
            Dim securityEMail_SPED As String = ""
            ' The "0" prefix keeps the literal numeric. For example, IdAdr 15 gives ID=015.
            Dim dtADR As DataTable = C_Data.Table("SELECT ADR.EMAIL, ADR.RECHNUNG_EMAIL FROM ADR WHERE ID=0" & CStr(IdAdr))
            If dtADR.Rows.Count > 0 Then
                securityEMail_RECH = dtADR.Rows(0)("EMAIL").ToString
                securityEMail_SPED = dtADR.Rows(0)("RECHNUNG_EMAIL").ToString
            End If
            dtADR = Nothing
            ' With no RECH rows, the recipient comes from the EMAIL column. When every counted row
            ' is RECH, it comes from RECHNUNG_EMAIL. A mix joins both with ";". For example, 3
            ' selected rows with 2 RECH, where one RECH row fails to resolve, give RECH=1 and
            ' rows=2, so both addresses are used.
            If securityDocumentFullnameRECH = 0 Then
                securityEMail_TO = securityEMail_RECH
            ElseIf securityDocumentFullnameRECH = securitySelectedRows Then
                securityEMail_TO = securityEMail_SPED
            ElseIf securityDocumentFullnameRECH < securitySelectedRows Then
                securityEMail_TO = securityEMail_RECH & ";" & securityEMail_SPED
            End If
            securityEMail.ShowEmail(securityDocumentFullnameString, securityEMail_TO)
        Else
            ' The message names every file name whose resolved path was missing.
            C_MssgBox.ucMssgBox("Dokument " & securityDocumentFullnameError & " konnte nicht gefunden werden." & "$", ucMssgBoxTyp.Information)
        End If
    End Sub
    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' Address info is shown for this address and tab, with the grid passed along.
        C_Adr.RunAdrInfo(IdAdr, AdrTab, gvBelege)
    End Sub

End Class
