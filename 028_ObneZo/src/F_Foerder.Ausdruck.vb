' Builds reports and shows PDFs for the current FOERDER_KOPF record, and controls editing in the
' activity grid. The print button picks a report by the selected tab, lets a custom procedure
' approve it, has C_Foerder.DruckReport write a PDF and opens that file in a viewer. A second
' button shows the PDF stored in FOERDER_KOPF. The grid gives each row its own
' ID_T_FORDER_MASSNAHME lookup, loaded from a stored procedure, and only lets the user leave a row
' while bbiClose is enabled. Every action is keyed by Me.IdFoerderKopf.
Imports MidetorManagedBaseCore.Constants
Imports MidetorManagedBaseCore.DataTypeExtensions
Imports MidetorManagedBaseCore.W_Frm
Imports MidetorManagedBaseCore.W_Msg
Imports MidetorManagedBaseCore.W_StrProc
Imports LanviVo.C_MssgBox
Imports CalbeTra.C_Sziffer
Imports JalviVia.C_GridDX
Imports DorlaVex.C_Data
Imports LanviVo.C_SharedData
Partial Public Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiAusdruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDruck.ItemClick

        ' pdfFullName stays empty unless bbiDruck.Tag holds a path. If that path is missing,
        ' FE-GL-25 is shown with the path and caption and the print stops; otherwise the path is
        ' passed on to DruckReport.
        Dim pdfFullName As String = ""
        If bbiDruck.Tag <> "" Then
            Dim fiPdf As New IO.FileInfo(bbiDruck.Tag)
            If Not fiPdf.Exists Then
                Meldung("FE-GL-25 {" & bbiDruck.Tag & "}{" & bbiDruck.Caption & "}", LanviVo.ucMssgBoxTyp.Fehler)
                Exit Sub
            Else
                pdfFullName = bbiDruck.Tag
            End If
        End If

        Dim repName As String = ""
        ' Only these two tabs can print, and any other tab does nothing. If runCustProc returns
        ' False, the print is cancelled before any report is built.
        If xtc.SelectedTabPage.Name = xtpLeistungskalkulation.Name Then
            If Not Me.runCustProc("LEISTUNGSKALKULATION", "DRUCK", Me.IdFoerderKopf) Then Exit Sub
            repName = "FORDER_LEIST"

        ElseIf xtc.SelectedTabPage.Name = xtpTatigkeitsnachweis.Name Then
            If Not Me.runCustProc("TATIGKEITSNACHWEIS", "DRUCK", Me.IdFoerderKopf) Then Exit Sub
            repName = "FORDER_TATIG"

        Else
            Exit Sub
        End If

        ' The viewer opens only if the returned file exists, and RefreshLetzteDokument runs before
        ' it.
        Dim pdfFileName As String = C_Foerder.DruckReport(Me.IdFoerderKopf, repName, pdfFullName)
        If IO.File.Exists(pdfFileName) Then
            RefreshLetzteDokument()
            Dim f_ViewerPdf As New CalneRio.F_ViewerPdf()
            f_ViewerPdf.Run(pdfFileName)
            f_ViewerPdf.Dispose()
        End If


    End Sub

    Private Sub gvTatigkeit_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvTatigkeit.BeforeLeaveRow
        ' The grid keeps focus on the current row whenever bbiClose is disabled.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvTatigkeit_ShownEditor(sender As Object, e As EventArgs) Handles gvTatigkeit.ShownEditor
        ' Only when bbiNeu.Tag is "NEW" does an empty lookup or date cell open its popup as soon
        ' as its editor is shown.
        If bbiNeu.Tag <> "NEW" Then Exit Sub

        Select Case gvTatigkeit.FocusedColumn.FieldName
            Case "ID_T_FORDER_MASSNAHME"
                If gvTatigkeit.GetFocusedRowCellValue("ID_T_FORDER_MASSNAHME").ToString() = "" Then
                    CType(sender.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).ShowPopup()
                Else
                    Exit Sub
                End If
            Case "LEISTUNGSDATUM"
                If gvTatigkeit.GetFocusedRowCellValue(gvTatigkeit.FocusedColumn.FieldName).ToString() = "" Then
                    CType(sender.ActiveEditor, DevExpress.XtraEditors.DateEdit).ShowPopup()
                End If
            Case Else
                Exit Sub

        End Select

    End Sub

    Private Sub gvTatigkeit_CustomRowCellEdit(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvTatigkeit.CustomRowCellEdit

        ' Only the ID_T_FORDER_MASSNAHME cells of data rows in an editable grid get the custom
        ' editor; negative handles, such as group or new-item rows, are skipped.
        If gvTatigkeit.OptionsBehavior.Editable = False Then Exit Sub

        If e.RowHandle < 0 Then Exit Sub

        If e.Column.FieldName <> "ID_T_FORDER_MASSNAHME" Then Exit Sub

        Dim IdFoerderLeistKalkul As Integer = 0
        ' Prefixing "0" turns an empty ID into 0, so "" gives "0", which is 0, and "15" gives
        ' "015", which is 15. IdFoerderLeistKalkul stays 0 when no calculation row has focus.
        Dim IdFoerderTatigkeitsnachweis As Integer = CInt("0" & gvTatigkeit.GetDataRow(e.RowHandle)("ID").ToString())
        If gvTatigLeistKalkul.FocusedRowHandle >= 0 Then
            IdFoerderLeistKalkul = CInt("0" & gvTatigLeistKalkul.GetDataRow(gvTatigLeistKalkul.FocusedRowHandle)("ID").ToString())
        End If

        Dim pr_Sql As String = "cust_midetor_FOERDER_TATIGKEIT_MASSNAHME_SEL"
        Dim pr_Pars() As Microsoft.Data.SqlClient.SqlParameter = {ParBindInt32("pIdFORDER_KOPF", Me.IdFoerderKopf),
                                                   ParBindInt32("pIdFORDER_LEISTUNGSKALKULATION", IdFoerderLeistKalkul),
                                                   ParBindInt32("pIdFORDER_TATIGKEITSNACHWEIS", IdFoerderTatigkeitsnachweis),
                                                   ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_ACL)}

        ' Each time a cell's editor is requested, the procedure runs again and a new lookup,
        ' displaying LANG, is created with its own EditValueChanged handler.
        Dim reLu As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit = JalviVia.C_GridDX.FormatLookUpEdit(Table(pr_Sql, pr_Pars), "LANG")

        AddHandler reLu.EditValueChanged, AddressOf EditValueChanged
        e.RepositoryItem = reLu

    End Sub

    Private Sub bbiOpenPDF_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenPDF.ItemClick

        'Öffnet die Dokument-PDF, welche in FOERDER_KOPF hinterlegt ist
        Dim pdfBin As Byte() = DorlaVex.C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM FOERDER_KOPF WHERE  ID = 0" & Me.IdFoerderKopf)
        ' The ID is appended after a literal "0", so 42 becomes "ID = 042". A Nothing result shows
        ' FE-AD-21.
        If pdfBin IsNot Nothing Then
            Dim f_ViewerPdf As New CalneRio.F_ViewerPdf()
            f_ViewerPdf.Run(pdfBin)
            f_ViewerPdf.Dispose()
        Else
            Meldung("FE-AD-21", LanviVo.ucMssgBoxTyp.Fehler)
        End If

    End Sub

    Private Sub RefreshCaptionOfForm()
        ' The caption joins text 3015, the number and the WB value and long value, separated by
        ' ten spaces each.
        Me.Text = Me.colString.Item("3015") & Space(10) & uctNummer.Value & Space(10) & "(WB: " & uchADR_WB.Value & " " & uchADR_WB.ValueLong & ")"
    End Sub


    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        ' The alert form is opened for this FOERDER_KOPF record and disposed once RunInForm
        ' returns.
        Dim f As New CalneRio.F_Alert()
        f.RunInForm("FOERDER_KOPF", Me.IdFoerderKopf)
        f.Dispose()
    End Sub


End Class
