' Edits the header record in RECH_KOPF on a wizard page, covering its close, info and next
' actions, the payment-term dates, the two skonto switches, input filtering for one text field,
' and the attached documents in RECH_KOPF_ANHANGE. Most actions work on either one header or
' several: when alID holds IDs, every ID in it is affected, and when it is empty only ID_RechKopf
' is. The skonto and net due dates are always derived from ucdDatumRech plus a day count, so the
' day-count handlers, the date handler and the term lookup all repeat the same calculation.
' bolLoad keeps database writes from firing while the page loads, and bolChange records that
' something was written. Documents are inserted row by row, and the grid is then reloaded through
' RefreshRechDoc.
Option Explicit On
Imports DorlaVex.C_Data
Imports C_Layout = LanviVo.C_Layout
#Region "Imports"

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports GMap.NET
Imports GMap.NET.CacheProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports Microsoft.Data.SqlClient
Imports System.ComponentModel.DataAnnotations
Imports System.IO
Imports System.Linq.Expressions
Imports CalbeTra.C_format
Imports ObraBex.c_ControlText
Imports ObraBex.ucTextBox
Imports ObraBex.ucTextBoxTyp
Imports DorlaVex
Imports ValvaLia
Imports LanviVo
Imports JalviVia
Imports MidetorLocCore
#End Region

Partial Public Class ucKopf_edit
    Inherits BaseWizzardPage

#Region "Barmanager"
    ''' <summary>
    ''' The add-on hook runs before any closing. A nonzero alID count counts as True, so with
    ''' several headers the parent XtraForm is closed directly; otherwise a system command is posted
    ''' to the window that hosts the widget container's document control.
    ''' </summary>
    Private Sub bbiclose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ExecuteCustomAddon("CLOSE")
        If alID.Count Then
            CType(Me.Parent, XtraForm).Close()
        Else
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, CType(Me.Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document.Control.Parent.Handle, &HF060)

        End If
    End Sub
    ''' <summary>
    ''' Shows the detail info for the single ID_RechKopf under the name RECH_KOPF and disposes the
    ''' dialog once Run returns.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim Info = New CalneRio.F_DetailInfo
        Info.Run(CStr(ID_RechKopf), "RECH_KOPF")
        Info.Dispose()
    End Sub

#End Region
#Region "Basisdaten"

    ''' <summary>
    ''' With a storno date, the caption is string 3209 followed by string 3211 and the date as
    ''' dd.MM.yyyy in parentheses; without one it is string 3209 alone.
    ''' </summary>
    Private Sub RefreshCaption()
        If DatumStorno.HasValue Then
            ucrBemerkungStorno.ValueCaption = $"{ColString.Item("3209")} ({ColString.Item("3211")} : {to_string(DatumStorno, "dd.MM.yyyy")} )"
        Else
            ucrBemerkungStorno.ValueCaption = CStr(ColString.Item("3209"))
        End If
    End Sub
    Private Sub ucKopf_edit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshCaption()
        ' For new records, pending window messages are processed first so that focus is set on
        ' uctNummer after the page has finished loading.
        If bolNew Then
            Application.DoEvents()
            uctNummer.Focus()
        End If
    End Sub

    ''' <summary>
    ''' If saving is possible it is done first; save still being enabled after the click is taken to
    ''' mean the save did not go through, and the page stays open. Only then is bolWeiter set and
    ''' the parent form closed.
    ''' </summary>
    Private Sub bbiWeiter_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        If bbiSpeichern.Enabled Then
            bbiSpeichern.PerformClick
            If bbiSpeichern.Enabled Then
                Exit Sub
            End If
        End If
        bolWeiter = True
        CType(Me.Parent, XtraForm).Close()
    End Sub
    Private Sub ucnSkontoTage1_ValueChanged() Handles ucnSkontoTage1.ValueChanged
        ' Skonto date 1 is the invoice date plus the day count, for example 10 days on a ValueDate
        ' of the 3rd gives the 13th of the same month; if either field is empty, the date is
        ' cleared.
        If ucnSkontoTage1.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumSkonto1.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage1.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumSkonto1.Value = ""
        End If

        ' The dependent tag and lock state are refreshed after the date, so they see the new
        ' value.
        Call fill_Tag()
        Call Locked_Skonto()
    End Sub

    Private Sub ucnSkontoTage2_ValueChanged() Handles ucnSkontoTage2.ValueChanged
        If ucnSkontoTage2.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumSkonto2.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage2.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumSkonto2.Value = ""
        End If
        Call fill_Tag()
        Call Locked_Skonto()
    End Sub
    ''' <summary>
    ''' Unlike the two skonto handlers, this one refreshes the tag and lock state before the net
    ''' date is recomputed.
    ''' </summary>
    Private Sub ucnNettoTage_ValueChanged() Handles ucnNettoTage.ValueChanged
        Call fill_Tag()
        Call Locked_Skonto()
        If ucnNettoTage.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumNetto.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnNettoTage.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumNetto.Value = ""
        End If
    End Sub
    ''' <summary>
    ''' Only the three derived dates are recalculated here; the day counts stay as they are, and
    ''' each date is cleared on its own when its day count is empty.
    ''' </summary>
    Private Sub ucdDatumRech_ValueChanged() Handles ucdDatumRech.ValueChanged
        If ucnSkontoTage1.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumSkonto1.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage1.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumSkonto1.Value = ""
        End If
        If ucnSkontoTage2.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumSkonto2.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage2.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumSkonto2.Value = ""
        End If
        If ucnNettoTage.Value <> "" And ucdDatumRech.Value <> "" Then
            ucdDatumNetto.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnNettoTage.Value), ucdDatumRech.ValueDate)
        Else
            ucdDatumNetto.Value = ""
        End If

    End Sub

    Private Sub ucnNettoTage_DoubleClick(sender As Object, e As EventArgs) Handles ucnNettoTage.DoubleClick
        ucnNettoTage_ValuePressCtrl()
    End Sub

    ''' <summary>
    ''' Offers a grid lookup of T_NETTOTAGE, excluding rows flagged UNZULASSIG and ordered by LDNR,
    ''' with column headings taken from the editors' captions and string 264. Picking a row copies
    ''' its net and skonto terms into the editors and recalculates all three dates.
    ''' </summary>
    Private Sub ucnNettoTage_ValuePressCtrl() Handles ucnNettoTage.ValuePressCtrl
        Dim ColString As Collection = Nothing
        ColString = LoadColString(0, "264", "")
        Dim Sql As String = "SELECT ID, NUMMER,  LANG as '" & ColString.Item("264") & "', SKONTOTAGE1 as '" & ucnSkontoTage1.ValueCaption & "', SKONTO1 as '" & ucnSkonto1.ValueCaption & "', SKONTOTAGE2 as '" & ucnSkontoTage2.ValueCaption & "', SKONTO2 as '" & ucnSkonto2.ValueCaption & "', NETTOTAGE as '" & ucnNettoTage.ValueCaption & "' FROM T_NETTOTAGE WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR "
        Dim id As Integer
        If C_Position.GridHelp(Me.ParentForm, ucnNettoTage.ValueCaption, id, Sql) Then
            ' The ID returned by the lookup is expected to exist, because row 0 is read without a
            ' count check.
            Dim t_Mwst_Med As DataTable = Table("SELECT ID,NETTOTAGE, SKONTOTAGE1, SKONTO1, SKONTOTAGE2, SKONTO2,LANG FROM T_NETTOTAGE WHERE ID = " & CStr(id))
            ' The chosen term's ID is kept in the Tag, separate from the displayed day count.
            ucnNettoTage.Tag = t_Mwst_Med.Rows(0).Item("ID").ToString
            ucnNettoTage.Value = t_Mwst_Med.Rows(0).Item("NETTOTAGE").ToString
            ucnNettoTageLong.Text = t_Mwst_Med.Rows(0).Item("LANG").ToString
            ucnSkontoTage1.Value = t_Mwst_Med.Rows(0).Item("SKONTOTAGE1").ToString
            ucnSkonto1.Value = t_Mwst_Med.Rows(0).Item("SKONTO1").ToString
            ucnSkontoTage2.Value = t_Mwst_Med.Rows(0).Item("SKONTOTAGE2").ToString
            ucnSkonto2.Value = t_Mwst_Med.Rows(0).Item("SKONTO2").ToString
            If ucnSkontoTage1.Value <> "" And ucdDatumRech.Value <> "" Then
                ucdDatumSkonto1.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage1.Value), ucdDatumRech.ValueDate)
            Else
                ucdDatumSkonto1.Value = ""
            End If
            If ucnSkontoTage2.Value <> "" And ucdDatumRech.Value <> "" Then
                ucdDatumSkonto2.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnSkontoTage2.Value), ucdDatumRech.ValueDate)
            Else
                ucdDatumSkonto2.Value = ""
            End If
            If ucnNettoTage.Value <> "" And ucdDatumRech.Value <> "" Then
                ucdDatumNetto.Value = DateAdd(DateInterval.Day, Convert.ToInt32(ucnNettoTage.Value), ucdDatumRech.ValueDate)
            Else
                ucdDatumNetto.Value = ""
            End If
            t_Mwst_Med = Nothing

        End If
        ' The lock state is refreshed whether or not a term was picked.
        Locked_Skonto()

    End Sub

#End Region


#Region "Allgemeine Daten Events"
    ''' <summary>
    ''' Applies only to existing records. Switching between netto (ID 1) and brutto (ID 2) is
    ''' refused once any RECH_WAREN row belongs to the affected header or headers, in which case a
    ''' message is shown and the control is reset to match IstNetto.
    ''' </summary>
    Private Sub uchNettoBrutto_ValueChanged() Handles uchNettoBrutto.ValueChanged
        If Not bolNew Then
            If uchNettoBrutto.ValueID <> If(IstNetto, 1, 2) AndAlso
               Table("SELECT ID FROM RECH_WAREN WHERE ID_RECH_KOPF IN (" & IIf(alID.Count = 0, ID_RechKopf, Join(alID.ToArray, ",")) & ")").Rows.Count > 0 Then
                C_MssgBox.Meldung("FE-RE-07", ucMssgBoxTyp.Ausrufezeichen, "", "")
                uchNettoBrutto.ValueID = CStr(If(IstNetto, 1, 2))
                ' The short value is the first letter of string 823 or 824, and the long value is
                ' the full string.
                uchNettoBrutto.Value = If(uchNettoBrutto.ValueID = 1, Microsoft.VisualBasic.Left(ColString("823"), 1), Microsoft.VisualBasic.Left(ColString("824"), 1))
                uchNettoBrutto.ValueLong = CStr(If(uchNettoBrutto.ValueID = 1, ColString("823"), ColString("824")))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ignored during loading, so that setting the check state while loading writes nothing. The
    ''' flag is stored inverted: checked writes 0 and unchecked writes 1, together with the changing
    ''' user, to every affected header.
    ''' </summary>
    Private Sub btsiSkontoHolz_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiSkontoHolz.CheckedChanged
        If Not bolLoad Then
            If alID.Count = 0 Then
                C_Layout.ExecuteFormatSQL("RECH_KOPF", "ID", ID_RechKopf,
                                                                  New Object(,) {
                                                                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                    {"DATUM_ANDERUNG", "GETDATE()"},
                                                                    {"SKONTO_HOLZ", IIf(btsiSkontoHolz.Checked, 0, 1)}
                                                                  })
            Else
                For i As Integer = 0 To alID.Count - 1
                    C_Layout.ExecuteFormatSQL("RECH_KOPF", "ID", alID.Item(i),
                                                                  New Object(,) {
                                                                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                    {"DATUM_ANDERUNG", "GETDATE()"},
                                                                    {"SKONTO_HOLZ", IIf(btsiSkontoHolz.Checked, 0, 1)}
                                                                  })
                Next
            End If
            ' Marks the page as changed because the database has already been updated without the
            ' save button.
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the wood skonto switch but writes SKONTO_WAREN, also stored inverted.
    ''' </summary>
    Private Sub btsiSkontoWaren_CheckedChanged(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiSkontoWaren.CheckedChanged
        If Not bolLoad Then

            If alID.Count = 0 Then
                C_Layout.ExecuteFormatSQL("RECH_KOPF", "ID", ID_RechKopf,
                                                                  New Object(,) {
                                                                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                    {"DATUM_ANDERUNG", "GETDATE()"},
                                                                    {"SKONTO_WAREN", IIf(btsiSkontoWaren.Checked, 0, 1)}
                                                                  })
            Else
                For i As Integer = 0 To alID.Count - 1
                    C_Layout.ExecuteFormatSQL("RECH_KOPF", "ID", alID.Item(i),
                                                                  New Object(,) {
                                                                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                    {"DATUM_ANDERUNG", "GETDATE()"},
                                                                    {"SKONTO_WAREN", IIf(btsiSkontoWaren.Checked, 0, 1)}
                                                                  })
                Next
            End If
            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Clicking this item only reapplies the skonto lock state.
    ''' </summary>
    Private Sub btsiZahlugszielDatum_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btsiZahlugszielDatum.ItemClick
        Call Locked_Skonto()
    End Sub

#End Region


#Region "weitere Funktionen"
    ''' <summary>
    ''' The flag is true only while the save click runs and is reset right after it, so it marks a
    ''' save started by the wizard step.
    ''' </summary>
    Private Sub ucKopf_edit_OnGoNextStepWizard() Handles Me.OnGoNextStepWizard
        bolGoNextStepWizard = True
        bbiSpeichern.PerformClick
        bolGoNextStepWizard = False
    End Sub
    ''' <summary>
    ''' Setting Handled to True drops the keystroke whenever IsValidChar rejects it.
    ''' </summary>
    Private Sub uctVerwendungszweck_ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs) Handles uctVerwendungszweck.ValueKeyPress
        e.Handled = Not IsValidChar(CStr(e.KeyChar))
    End Sub

    ''' <summary>
    ''' The listed control keys always pass. Any other single character passes only if it is in
    ''' validChars. For the paste key the clipboard is checked: text that is fully valid is pasted
    ''' unchanged, and otherwise it is rewritten in place before the paste proceeds.
    ''' </summary>
    Private Function IsValidChar(ByVal Value As String) As Boolean
        IsValidChar = True
        If Not Value = Convert.ToChar(13) AndAlso
           Not Value = Convert.ToChar(8) AndAlso
           Not Value = Convert.ToChar(3) AndAlso
           Not Value = Convert.ToChar(24) Then 'Ctrl + X
            Dim validChars As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789/?:().,'+- "
            'paste
            If Value = Convert.ToChar(22) Then
                ' Cleanup: line breaks are kept, tabs become spaces, and all other characters
                ' outside the set are dropped, so "AB€" followed by a tab and "C" becomes "AB C".
                ' The cleaned text replaces the system clipboard contents.
                If Not Clipboard.GetText.All(Function(ch) validChars.Contains(ch)) Then
                    Dim cp As String
                    Value = Clipboard.GetText
                    cp = ""
                    ' Mid is 1-based, so the loop runs from 1 to the length of the text.
                    For i As Integer = 1 To Len(Value)
                        Select Case Mid(Value, i, 1)
                            Case Chr(10), Chr(13)
                                cp += Mid(Value, i, 1)
                            Case Chr(9)
                                cp += " "
                            Case Else
                                If validChars.Contains(Mid(Value, i, 1)) Then
                                    cp += Mid(Value, i, 1)
                                End If
                        End Select
                    Next
                    ' If nothing survives the filter, the paste key is rejected and the clipboard
                    ' is left unchanged.
                    If cp = "" Then
                        IsValidChar = False
                    Else
                        Clipboard.SetText(cp)
                    End If
                End If
            Else
                IsValidChar = validChars.Contains(Value)

            End If
        End If
    End Function


#End Region

#Region "Xtratab"
    Private Sub xtcKopf_Click(sender As Object, e As EventArgs) Handles xtcKopf.Click
        ' The toolbar state follows the inverse of the save button's state whenever the tab
        ' control is clicked.
        EnableButtons(Not bbiSpeichern.Enabled)
    End Sub
#End Region




#Region "Dokumente"

    ''' <summary>
    ''' Reloads the attachments of ID_RechKopf, using a bound parameter. Only the document name and
    ''' the e-mail flag stay visible, none of the columns can be moved, sorted or filtered, and the
    ''' flag can be edited only while bolGesperrt is false.
    ''' </summary>
    Private Sub RefreshRechDoc(SelID As Integer)
        Dim lfr As Integer

        gcKopfDoc.DataSource = Table("Select RECH_KOPF_ANHANGE.ID,RECH_KOPF_ANHANGE.DOKUMENT,RECH_KOPF_ANHANGE.EMAIL_VERSAND,RECH_KOPF_ANHANGE.DOKUMENT_FILE From RECH_KOPF_ANHANGE Where RECH_KOPF_ANHANGE.ID_RECH_KOPF = @ID",
                                      New SqlParameter() {ParBindInt32("ID", ID_RechKopf)})

        With gvKopfDoc
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "DOKUMENT"
                        .Columns.Item(i).Caption = ColString("1733")
                        .Columns.Item(i).OptionsColumn.AllowMove = False
                        .Columns.Item(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns.Item(i).OptionsFilter.AllowFilter = False
                        .Columns.Item(i).OptionsColumn.AllowEdit = False
                    Case "EMAIL_VERSAND"
                        .Columns.Item(i).Caption = ColString("4675")


                        Dim rciEmail As RepositoryItemCheckEdit
                        rciEmail = C_GridDX.FormatColChc(CType(gcKopfDoc.DataSource.columns(i), DataColumn).DataType)
                        ' Each refresh creates a new check editor and attaches this handler to it.
                        AddHandler rciEmail.CheckedChanged, AddressOf CheckedChanged
                        .Columns.Item(i).ColumnEdit = rciEmail


                        .Columns.Item(i).OptionsColumn.AllowMove = False
                        .Columns.Item(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns.Item(i).OptionsFilter.AllowFilter = False
                        .Columns.Item(i).OptionsColumn.AllowEdit = Not bolGesperrt
                    Case Else
                        .Columns.Item(i).Visible = False
                End Select
            Next
        End With

        ' A SelID of 0 leaves the focus where the grid puts it. Otherwise the search starts at row
        ' 0, since lfr is still 0, and Integer.MinValue means no row shows that ID.
        If SelID <> 0 Then
            lfr = gvKopfDoc.LocateByDisplayText(lfr, gvKopfDoc.Columns("ID"), SelID.ToString)
            If lfr <> Integer.MinValue Then
                gvKopfDoc.FocusedRowHandle = lfr
            End If
        End If
    End Sub
    ''' <summary>
    ''' The new check state is written at once for the ID of the focused row, independent of the
    ''' page's save button.
    ''' </summary>
    Private Sub CheckedChanged(sender As Object, e As EventArgs)
        C_Data.ExecuteSQL("UPDATE RECH_KOPF_ANHANGE SET EMAIL_VERSAND = " & IIf(sender.checked, 1, 0) & " WHERE ID = " & gvKopfDoc.GetFocusedRowCellValue("ID"))
    End Sub


    Private Sub gvKopfDoc_DoubleClick(sender As Object, e As EventArgs) Handles gvKopfDoc.DoubleClick
        bbiDocOpen.PerformClick
    End Sub
    Private Sub gvKopfDoc_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKopfDoc.FocusedRowChanged
        Dim r As DataRow = gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle)

        ' Negative handles mean there is no data row to show, so the preview is cleared before the
        ' row variable would be used.
        If gvKopfDoc.FocusedRowHandle < 0 Then
            peKopfDoc.EditValue = Nothing
        Else
            ' The preview image is built from both the stored file name and the stored bytes.
            peKopfDoc.EditValue = c_convertFile.ToImage(r.Item("DOKUMENT").ToString, r.Item("DOKUMENT_FILE"))

        End If
        r = Nothing

    End Sub
    ''' <summary>
    ''' Storing is done in two steps. The insert stores the file name, with single quotes doubled,
    ''' and returns the new ID through OUTPUT INSERTED.ID. The whole file is then read into memory
    ''' and written to DOKUMENT_FILE as a bound varbinary parameter.
    ''' </summary>
    Private Function DokumenteSave(ByVal pFilePath As String) As Integer
        Dim res As Integer = 0
        Dim fi As New FileInfo(pFilePath), DatName As String
        DatName = fi.FullName
        res = CInt(Table("INSERT INTO RECH_KOPF_ANHANGE (ID_RECH_KOPF,ID_USERS,DOKUMENT) OUTPUT INSERTED.ID  VALUES(" & CStr(ID_RechKopf) & ", " & CStr(C_SharedData.ID_User) & ",'" & fi.Name.ToString.Replace("'", "''") & "')").Rows.Item(0).Item(0))


        Dim strm As New FileStream(DatName, FileMode.Open, IO.FileAccess.Read)
        ' The array is declared with an upper bound of length minus one, so it holds exactly the
        ' file length in bytes.
        Dim myByte(CInt(strm.Length) - 1) As Byte
        strm.ReadExactly(myByte, 0, CInt(strm.Length))
        strm.Close()
        ExecuteSQL("UPDATE RECH_KOPF_ANHANGE SET DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID = " & CStr(res), New SqlParameter() {ParBindVarBinary("DOKUMENT_FILE", myByte)})
        bolChange = True
        ' The returned ID is the key of the new attachment row, and the drop handler treats 0 as a
        ' reason to stop.
        Return res
    End Function
    Private Sub gcDokumente_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gcKopfDoc.DragDrop
        Dim myFiles() As String
        ' The drop effect is checked only when the new-document button is visible and enabled; in
        ' that case only Move or Copy drops are accepted.
        If bbiDocNeu.Visibility = BarItemVisibility.Always AndAlso bbiDocNeu.Enabled Then
            Select Case e.Effect
                Case DragDropEffects.Move, DragDropEffects.Copy
                Case Else
                    Exit Sub
            End Select
        End If
        myFiles = CType(e.Data.GetData(DataFormats.FileDrop), String())
        If myFiles.Length() > 0 Then
            For Each file As String In myFiles
                ' Files are stored in drop order, and a 0 result stops the loop before the grid is
                ' refreshed.
                If DokumenteSave(file) = 0 Then
                    Exit Sub
                End If
            Next
            ' The reload passes 0, so no particular attachment is focused afterwards.
            RefreshRechDoc(0)
        End If
    End Sub
#End Region


End Class
