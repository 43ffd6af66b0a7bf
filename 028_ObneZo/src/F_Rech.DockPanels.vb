' Handles the invoice form's dock panels and ribbon commands. Maximizing a panel collapses the
' ribbon to its page headers and locks dragging, and restoring the panel undoes both. The
' down-payment panel creates its editor on first maximize and runs it for the current IdRechKopf.
' On restore, it refuses to leave while the editor is still editing; otherwise it recalculates
' taxes and calls RefreshCaption. RefreshCaption reads the invoice head together with single-row
' subtotals and rebuilds the form title, panel captions and ribbon item states. Dock custom
' buttons are routed by tag to ribbon items, and the delivery-note command runs a chain of checks
' before it generates and shows the report.
Imports DevExpress.Skins.XtraForm
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Ribbon
Imports LanviVo
Imports CalbeTra
Imports WfpLocCore
Imports DorlaVex
Imports WfpNGgen
Imports LanreTo
Imports CalneRio

Partial Public Class F_Rech
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Call RECH_WAREN.Abschlag_edit"

  ''' <summary>
  ''' The editor is created only on the first maximize and is reused afterwards, so it keeps its
  ''' state. Its IsEditing flag is read before Run and passed into it. Its layout is loaded here and
  ''' saved again in docAbschlag_Restored.
  ''' </summary>
  Private Sub docAbschlag_Maximized(sender As Object, e As EventArgs) Handles docAbschlag.Maximized
    Dim objTemp As Document = sender
    If (objTemp.MaximizedControl Is Nothing) Then
      objTemp.MaximizedControl = New ucAbschlag_edit()
    End If
    objTemp = Nothing

    Dim bolMngEdit As Boolean = False
    If CType(sender.MaximizedControl, ucAbschlag_edit).IsEditing Then
      bolMngEdit = True
    End If
    ' The editor is read-only when the form is read-only or the locked checkbox is checked.
    CType(sender.MaximizedControl, ucAbschlag_edit).Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked, bolMngEdit)
    rcRech.Minimized = True
    rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Show
    C_Position.LoadUctDX(sender.maximizedcontrol)
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
  End Sub

  ''' <summary>
  ''' The editor is still editing, so a message is shown, a system command is posted to the panel's
  ''' parent window, and the handler returns early. The ribbon stays minimized and the layout is not
  ''' saved.
  ''' </summary>
  Private Sub docAbschlag_Restored(sender As Object, e As EventArgs) Handles docAbschlag.Restored
    Dim ucAbschEd As ucAbschlag_edit = sender.MaximizedControl
    If ucAbschEd.IsEditing Then
      C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Achtung)
      FormPainter.PostSysCommand(Me, CType(docAbschlag.Control.Parent, Control).Handle, 61488)
      ucAbschEd = Nothing
      Exit Sub
    End If

    ' After a saved edit, taxes are recalculated and the panel's normal info control is rerun,
    ' then the caption is refreshed and the form is flagged as changed. With no edit and no
    ' invoice head id, the form closes.
    If ucAbschEd.bolChange Then
      C_Rech.MakeTaxes(IdRechKopf)   'Template kopiert, Abschlagsrechnung bearbeitet und [N R S S B R]  gedrückt
      CType(sender.Control, ucAbschlag_info).Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked) 'erneute Daten anzeigen
      RefreshCaption()
      bolChange = True
    ElseIf IdRechKopf = 0 Then
      Me.Close()
    End If
    rcRech.Minimized = False
    rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Default
    C_Position.SaveUctDX(sender.maximizedcontrol)
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
  End Sub

  ''' <summary>
  ''' The query joins three subqueries on 1=1; each returns exactly one row. They give the count of
  ''' wood rows, the summed costs plus revenues of entries not flagged UNZULASSIG, and the
  ''' down-payment price from the configured column. The id is appended after a literal 0, so for
  ''' IdRechKopf 57 the filter reads ID = 057, which SQL treats as 57.
  ''' </summary>
  Private Sub RefreshCaption()

    Dim tsql As String = " SELECT RECH_KOPF.NUMMER,RECH_KOPF.NETTOPREIS_WAREN,T_KAT_ADRESS.LANG, ISNULL(T_KAT_ADRESS.BEZEICHNUNG_VERTRAG,T_KAT_ADRESS.LANG) BEZEICHNUNG_VERTRAG  ,RECH_KOPF.DATUM_FREIGABE, " &
        " RECH_KOPF.DATUM_GESPERRT , RECH_KOPF.DATUM_GESPERRT, RECH_KOPF.DATUM_STORNO, RECH_KOPF.NETTOPREIS, RECH_KOPF.NETTOPREIS_ABSCHLAG " &
        ",ISNULL(A.KLR,0) AS KLR,AZ.PREIS AS AZPREIS,T_KAT_ADRESS.IST_AUSGANGSRECHNUNG, ISNULL(RH.CNT_HOLZ,0) CNT_HOLZ , ISNULL(RECH_KOPF.IST_HOLZ_CUST,0) IST_HOLZ_CUST , ISNULL(RECH_KOPF.IST_ELDAT_ERHALTEN,0) IST_ELDAT_ERHALTEN  FROM RECH_KOPF " &
        " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS " &
        " LEFT JOIN (SELECT COUNT(RECH_HOLZ_HAB.ID) CNT_HOLZ FROM RECH_HOLZ_HAB  WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = " & IdRechKopf & ") RH ON 1=1" &
        " LEFT JOIN (SELECT SUM(ISNULL(RECH_KLR.KOSTEN,0)+ISNULL(RECH_KLR.ERLOSE,0)) AS KLR FROM RECH_KLR WHERE ISNULL(RECH_KLR.UNZULASSIG,0) = 0 AND RECH_KLR.ID_RECH_KOPF = " & IdRechKopf & ") A ON 1=1" &
        " LEFT JOIN (SELECT " & C_Gen.GetColumn("RECH", 114, True, False) & " AS PREIS FROM " & C_Gen.GetFrom("RECH", 114, "") & " WHERE RECH_WAREN.ID_RECH_WAREN_ABSCHLAGSZAHLUNG IS NOT NULL AND RECH_WAREN.ID_RECH_KOPF = " & IdRechKopf & ") AZ ON 1=1" &
        " WHERE RECH_KOPF.ID = 0" & IdRechKopf
    ' The toggles and the two captions are reset first, so the no-row path below leaves them
    ' hidden and showing only their base texts.
    tgsEldat.Checked = False
    tgsEldat.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    tgsHolzZusTabelle.Checked = False
    tgsHolzZusTabelle.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    bbiKLRSaldo.Caption = ColString("1867")
    bbiAbschlagszahlung.Caption = ColString("1977")
    Dim dt As DataTable = C_Data.Table(tsql)
    ' If no head row exists, the title uses the catalog address name for KatTyp. Rows(0) assumes
    ' that lookup finds a row.
    If dt.Rows.Count = 0 Then
      Me.Text = ColString("722") & " (" & C_Data.Table("SELECT LANG FROM T_KAT_ADRESS WHERE TYP ='" & KatTyp & "'").Rows(0)(0).ToString & ")"
      docArtikel.Caption = ColString("839") ' "Artikel"
      bbiAutomAbrech.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
      dt = Nothing
      Exit Sub
    End If
    ' When DATUM_STORNO is set, the cancellation date is appended to the title as dd.MM.yyyy.
    Me.Text = ColString("722") & " (" & dt.Rows(0)("LANG").ToString & ")  " & dt.Rows(0)("NUMMER").ToString &
     If(dt.Rows(0)("DATUM_STORNO").ToString = "", "", "  ( " & ColString("3211") & ":" & c_format.to_string(dt.Rows(0)("DATUM_STORNO"), "dd.MM.yyyy") & " )")
    docArtikel.Caption = ColString("839") &
                         If(IsDBNull(dt.Rows(0)("NETTOPREIS_WAREN")), "", Space(7) & ColString("840") & c_format.to_string(dt.Rows(0)("NETTOPREIS_WAREN"), "#,##0.00"))
    docVertrag.Caption = dt.Rows(0)("BEZEICHNUNG_VERTRAG").ToString
    ' The balance is the down-payment net price minus the KLR sum, with an empty price counted as
    ' 0. For example, 1000 minus 250 shows 750.00, and an empty price with KLR 250 shows -250.00.
    If (dt.Rows(0)("NETTOPREIS_ABSCHLAG").ToString <> "") Or (dt.Rows(0)("KLR") <> 0) Then
      bbiKLRSaldo.Caption = Me.bbiKLRSaldo.Caption & ":" & vbCrLf & c_format.to_string(CDbl(IIf(dt.Rows(0)("NETTOPREIS_ABSCHLAG").ToString = "", 0, dt.Rows(0)("NETTOPREIS_ABSCHLAG").ToString)) - dt.Rows(0)("KLR"), "0.00")
    End If
    ' The down-payment price is shown with its sign flipped, so a stored -300 appears as 300.00.
    ' Null and zero leave the base caption.
    If Not IsDBNull(dt.Rows(0)("AZPREIS")) AndAlso dt.Rows(0)("AZPREIS") <> 0 Then
      bbiAbschlagszahlung.Caption = Me.bbiAbschlagszahlung.Caption & ":" & vbCrLf & c_format.to_string((-1 * dt.Rows(0)("AZPREIS")), "0.00")
    End If

    ' Automatic billing is offered only when the catalog address is marked as an outgoing invoice;
    ' null counts as not outgoing.
    bbiAutomAbrech.Visibility = IIf(Not IsDBNull(dt.Rows(0)("IST_AUSGANGSRECHNUNG")) AndAlso dt.Rows(0)("IST_AUSGANGSRECHNUNG"), DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

    tgsEldat.Checked = dt.Rows(0)("IST_ELDAT_ERHALTEN")
    ' Both wood toggles appear only when the head has wood rows. Prefixing "0" turns an empty
    ' count string into 0 before CInt.
    tgsEldat.Visibility = If(CInt("0" & dt.Rows(0)("CNT_HOLZ").ToString) > 0, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)


    tgsHolzZusTabelle.Checked = dt.Rows(0)("IST_HOLZ_CUST")
    tgsHolzZusTabelle.Visibility = If(CInt("0" & dt.Rows(0)("CNT_HOLZ").ToString) > 0, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

    ' The invoice counts as locked once DATUM_GESPERRT is set, and the template submenu is then
    ' disabled, just as for a read-only form.
    bciGesperrt.Checked = Not IsDBNull(dt.Rows(0)("DATUM_GESPERRT"))
    bsiRepTemplate.Enabled = Not (bolReadOnly Or bciGesperrt.Checked)
    dt = Nothing

  End Sub
#End Region

#Region " Display All Tpls ( Rech and Blunttpl) "

#Region "Custombuttonclick"

  ''' <summary>
  ''' Each tag maps to exactly one ribbon item, and the first match clicks that item and exits. An
  ''' unknown tag does nothing.
  ''' </summary>
  Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.ButtonEventArgs)

    Dim btnTag As Object = e.Button.Properties.Tag

    If btnTag = "KUNDE" Then bbiKunde.PerformClick() : Exit Sub
    If btnTag = "HIZ" Then bbiHIZ.PerformClick() : Exit Sub
    If btnTag = "ART_POS" Then bbiArtPos.PerformClick() : Exit Sub
    If btnTag = "ART_SPALTEN" Then bbiArtSpalten.PerformClick() : Exit Sub
    If btnTag = "ART_MODELLE" Then bbiModelle.PerformClick() : Exit Sub
    If btnTag = "ART_MODEL_SPALTEN" Then bbiModel_Spalten.PerformClick() : Exit Sub
    If btnTag = "VERTRAG" Then bbiVertrag.PerformClick() : Exit Sub
    If btnTag = "PREISE" Then bbiPreise.PerformClick() : Exit Sub
    If btnTag = "ABSCHLAG_DEL" Then bbiAbschlagDelete.PerformClick() : Exit Sub
    If btnTag = "ZUS1TXTDEL" Then bbiZusTxt1Delete.PerformClick() : Exit Sub
    If btnTag = "ZUS2TXTDEL" Then bbiZusTxt2Delete.PerformClick() : Exit Sub
    If btnTag = "HOLZ_CUST_MODEL_SPALTEN" Then bbiZusTableHolz.PerformClick() : Exit Sub
  End Sub

#End Region 'CustomButtonClick

#End Region

  Private Sub F_Rech_Load(sender As Object, e As EventArgs) Handles MyBase.Load

  End Sub

#Region "RIBBON"

#Region "bbiInfo_ItemClick"

  ''' <summary>
  ''' The detail dialog runs for the current head record and is disposed as soon as Run returns.
  ''' </summary>
  Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
    Dim f As New F_DetailInfo
    f.Run(IdRechKopf, "RECH_KOPF")
    f.Dispose()
  End Sub

#End Region 'bbiInfo_ItemClick

#Region "bbiClose_ItemClick"

  Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
    Me.Close()
  End Sub

#End Region 'bbiClose_ItemClick

#Region "bbiLieferschein_ItemClick"

  ''' <summary>
  ''' Steps run in order, and each can abort the command. The checks are: an invoice id exists; a
  ''' saved invoice document exists (unless isAbchliessen); the document paths check out; the
  ''' invoice is not cancelled; printing is enabled; and the customer check for type "L" is not
  ''' negative. Only then are certificates filled and the report generated.
  ''' </summary>
  Private Sub bbiLieferschein_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLieferschein.ItemClick

    If IdRechKopf = 0 Then Exit Sub
    If Not isAbchliessen Then
      If DorlaVex.C_Data.Table("SELECT ID FROM RECH_KOPF_DOKUMENTE WHERE RECH_DOKUMENT IS NOT NULL AND ID_RECH_KOPF = " & IdRechKopf).Rows.Count = 0 Then
        ' -   "Bitte zuerst eine Rechnung speichern !", "Lieferschein drucken / Print delivery note"
        C_MssgBox.Meldung("FE-RE-22", ucMssgBoxTyp.Achtung)
        Exit Sub
      End If
    End If

    Dim o As New C_Dok_File_Rech
    If Not o.CheckAllPath() Then Exit Sub    '   -   Abschlussdokumente                 E:\WFP\Dokumente\NG\
    If istStorned Then
      C_MssgBox.Meldung("FE-RE-02{" & vbCrLf & C_Loc.MeldungText("FE-RE-13") & "}", ucMssgBoxTyp.Achtung, , )
      Exit Sub
    End If
    If Not C_Rech.EnableDruck(IdRechKopf) Then Exit Sub
    If C_Rech.CustPrufungBeforePrint(IdRechKopf, "L") < 0 Then Exit Sub
    C_Rech.Fill_HabZertifikate(IdRechKopf)
    Dim FileName As String = ""
    ' The button Tag may hold a template path. If the path is set, the file must exist; if the Tag
    ' is empty, an empty file name is passed to ReportAktualize.
    If bbiLieferschein.Tag <> "" Then
      Dim fi As IO.FileInfo = New IO.FileInfo(bbiLieferschein.Tag)
      If fi.Exists Then
        FileName = bbiLieferschein.Tag
      Else
        '= "Das Dokument  " & bbiLieferschein.Tag &" konnte nicht gefunden werden. Bitte zunächst das entsprechende DOC.X.dotx in den Optionen kontrollieren."
        C_MssgBox.Meldung("FE-GL-25 {" & bbiLieferschein.Tag & "}{" & bbiLieferschein.Caption & "}", ucMssgBoxTyp.Achtung, , )
        Exit Sub
      End If
    End If

    ' An empty result from ReportAktualize means no report was produced, so the PDF panel is not
    ' touched.
    If C_Rech.ReportAktualize(IdRechKopf, C_Rech.ReportTyp.Lieferschein, FileName) = "" Then Exit Sub
    CType(docpdf.Control, ucRechDocuments).LoadLieferschein(IdRechKopf)
    ' The new delivery note is loaded into the documents control. The same system command used in
    ' docAbschlag_Restored is then posted to the PDF panel's parent window, and the data is saved
    ' afterwards.
    FormPainter.PostSysCommand(Me, CType(docpdf.Control.Parent, Control).Handle, 61488)
    C_Rech.SaveHAB_RECH_DATA(IdRechKopf)

  End Sub

#End Region 'bbiLieferschein_ItemClick

#Region "RIBBON"

#Region "docKunde_Maximized"

  ''' <summary>
  ''' This matches the ribbon and dragging steps of the other maximize handlers; docKunde_Restored
  ''' reverses it.
  ''' </summary>
  Private Sub docKunde_Maximized(sender As Object, e As EventArgs) Handles docKunde.Maximized
    rcRech.Minimized = True
    rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Show
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
  End Sub

#End Region 'docKunde_Maximized

#Region "docPdf_Maximized"
  ''' <summary>
  ''' The panel updates are batched between BeginUpdate and EndUpdate. The documents control shows
  ''' its own ribbon bar only while the panel is maximized.
  ''' </summary>
  Private Sub docPdf_Maximized(sender As Object, e As EventArgs) Handles docpdf.Maximized
    docpdf.BeginUpdate()
    rcRech.Minimized = True
    rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Show
    CType(CType(sender, Document).Control, ucRechDocuments).ShowRibbonBar(True)
    CType(CType(sender, Document).Control, ucRechDocuments).ucDocRechnung.Update()
    docpdf.EndUpdate()
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
  End Sub

#End Region

#Region "docArtikel_Maximized"

  Private Sub docArtikel_Maximized(sender As Object, e As EventArgs) Handles docArtikel.Maximized
    rcRech.Minimized = True
    rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Show
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
  End Sub

#End Region 'docArtikel_Maximized"

#Region "docHolzCust_Maximized"

  Private Sub docHolzCust_Maximized(sender As Object, e As EventArgs) Handles docHolzCust.Maximized
    rcRech.Minimized = True
    rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Show
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
  End Sub

#End Region 'docHolzCust_Maximized

#Region "docHolzCust_Restored"

  ''' <summary>
  ''' This reverses docHolzCust_Maximized by showing the full ribbon and allowing dragging again.
  ''' </summary>
  Private Sub docHolzCust_Restored(sender As Object, e As EventArgs) Handles docHolzCust.Restored
    rcRech.Minimized = False
    rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Default
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
  End Sub

#End Region 'docHolzCust_Restored

#Region "docKunde_Restored"

  ''' <summary>
  ''' This reverses docKunde_Maximized.
  ''' </summary>
  Private Sub docKunde_Restored(sender As Object, e As EventArgs) Handles docKunde.Restored

    rcRech.Minimized = False
    rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Default
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True

  End Sub
#End Region

#Region "docpdf_Restored"
  ''' <summary>
  ''' This also hides the documents control's ribbon bar that docPdf_Maximized showed.
  ''' </summary>
  Private Sub docPdf_Restored(sender As Object, e As EventArgs) Handles docpdf.Restored

    rcRech.Minimized = False
    rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Default
    CType(CType(sender, Document).Control, ucRechDocuments).ShowRibbonBar(False)
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True

  End Sub
#End Region

#Region "docArtikel_Restored"
  ''' <summary>
  ''' This reverses docArtikel_Maximized.
  ''' </summary>
  Private Sub docArtikel_Restored(sender As Object, e As EventArgs) Handles docArtikel.Restored
    rcRech.Minimized = False
    rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Default
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
  End Sub
#End Region

#Region "bbiEmail_ItemClick"
  ''' <summary>
  ''' The Eldat toggle state, which RefreshCaption loaded from IST_ELDAT_ERHALTEN, is passed to the
  ''' email routine.
  ''' </summary>
  Private Sub bbiEmail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmail.ItemClick
    C_Rech.Email(Me, tgsEldat.Checked, IdRechKopf)
  End Sub
#End Region

#Region "bbiKundeAdr_ItemClick"
  ''' <summary>
  ''' Values are read from the invoice head, and prefixing "0" turns null ids into 0. A
  ''' small-quantity customer gets the selection dialog, and a plain customer with a nonzero id gets
  ''' the address form. When the id is 0 and the customer is not small-quantity, nothing happens.
  ''' </summary>
  Private Sub bbiKundeAdr_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKundeAdr.ItemClick
    If IdRechKopf = 0 Then Exit Sub
    Dim AdrKund As Integer = 0
    Dim AdrKlKund As Integer = 0
    Dim bolKlKund As Boolean = False
    Dim idACL As Integer = 0
    Dim dt As DataTable = C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU,RECH_KOPF.ID_KLEINKUNDE_VERM,ADR.IST_KLEINMENGEN,RECH_KOPF.ID_ACL FROM RECH_KOPF LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU WHERE RECH_KOPF.ID = " & IdRechKopf)
    If dt.Rows.Count > 0 Then
      AdrKund = "0" & dt.Rows(0)("ID_ADR_KU").ToString
      AdrKlKund = "0" & dt.Rows(0)("ID_KLEINKUNDE_VERM").ToString
      bolKlKund = If(Not IsDBNull(dt.Rows(0)("IST_KLEINMENGEN")) AndAlso dt.Rows(0)("IST_KLEINMENGEN"), True, False)
      idACL = "0" & dt.Rows(0)("ID_ACL").ToString
    End If
    dt = Nothing
    If bolKlKund Then
      Dim f As New F_KleinKunde_Auswahl
      ' Only when the dialog returns True does the update write AdrKlKund, as it stands after Run,
      ' into the head. The customer panel is then rerun.
      If f.Run(bolReadOnly Or bciGesperrt.Checked, AdrKlKund, , , idACL) Then
        C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_KLEINKUNDE_VERM = " & AdrKlKund & " WHERE ID = " & IdRechKopf)
        objKunde.Run(IdRechKopf, "RECH_KOPF")
      End If
    ElseIf AdrKund <> 0 Then
      c_mdiRun.RunF_Adr(Me, AdrKund, "ADR_" & KatTyp)
    End If
  End Sub
#End Region

#End Region

#End Region

End Class
