' Ribbon buttons and widget documents of the offer form are handled here, all keyed by the offer
' id IdAngebotKopf and the contract id IdVertragKopf. Editing actions first check bolReadOnly and
' the lock check item bciGesperrt. They then open a dialog or editor and afterwards re-read
' ANGEBOT_KOPF and rerun the info controls, MakeTaxes and RefreshCaption so the form matches the
' stored data. Maximizing a document swaps in an edit control and collapses the ribbon, and
' restoring undoes that. Finalizing assigns the offer number, and a final print sets the lock,
' which in turn writes the lock columns through bciGesperrt_CheckedChanged.
Imports CylaRa
Imports ObneZo.C_Angebot
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio
Imports MidetorNGrep
Imports DevExpress.Skins.XtraForm.FormPainter

Partial Public Class F_Angebot
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

  ''' <summary>
  ''' SaveUctDX is called both before and after the refresh with the late-bound maximized control of
  ''' the sender. If an edit is still open, the user gets an error and &amp;HF030 is posted to the
  ''' document's parent window to bring the editor back. The ribbon and header-button reset below
  ''' runs in every branch.
  ''' </summary>
  Private Sub docHolz_Restored(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles docHolz.Restored
    C_Position.SaveUctDX(sender.maximizedcontrol)

    Dim objHolzEdit As ucAngebotHolz_edit = CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl
    If objHolzEdit.IsEditing Then
      C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Fehler, "", "")
      PostSysCommand(Me, docHolz.Control.Parent.Handle, &HF030)
    ElseIf objHolzEdit.isChanged Then
      ' Refreshes only when the editor reports a change: the docked info control, taxes,
      ' partial-payment info and caption are recomputed, and bolChange marks the form as modified.
      CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucAngebotHolz_info).Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
      MakeTaxes(IdAngebotKopf)
      objAbschlagInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
      RefreshCaption()
      bolChange = True
    End If
    objHolzEdit = Nothing
    rcAngebot.Minimized = False
    rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
    ' The header buttons are shown again on restore, one by one.
    For i As Integer = 0 To docHolz.CustomHeaderButtons.Count - 1
      docHolz.CustomHeaderButtons(i).Properties.Visible = True
    Next i
    C_Position.SaveUctDX(sender.maximizedcontrol)
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
  End Sub
  Private Sub bbiKunde_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKunde.ItemClick
    ' The guards run in a fixed order: read-only, then locked, then an offer whose finalize button
    ' is hidden (Never) is refused with FE-G1-61.
    If bolReadOnly Then
      C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If
    If bciGesperrt.Checked Then
      C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If

    If bbiAbschliessen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never Then
      C_MssgBox.Meldung("FE-G1-61", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If

    ' The wizard works against the database, so every panel below is reloaded afterwards whatever
    ' the wizard's outcome.
    Dim F As New F_VermWizzard
    F.Run(IdAngebotKopf, "CHANGE_KUNDE_ANGEBOT")
    F.Dispose()

    ' The contract link is read again from the offer row. No row or NULL gives 0, which is also
    ' passed to objVertragInfo.
    Dim tblVertrag As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM ANGEBOT_KOPF WHERE ID = " & IdAngebotKopf)
    If (tblVertrag.Rows.Count = 0 OrElse IsDBNull(tblVertrag.Rows(0).Item(0))) Then
      IdVertragKopf = 0
    Else
      IdVertragKopf = tblVertrag.Rows(0).Item(0)
    End If
    tblVertrag = Nothing
    objVertragInfo.Run(IdVertragKopf)
    MakeTaxes(IdAngebotKopf)
    objKunde.Run(IdAngebotKopf, "ANGEBOT_KOPF")
    objKopfInfo.Run(IdAngebotKopf)
    objAbschlagInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
    objArtikelEdit.Run("ANGEBOT_KOPF", IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
    objHolzInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
    objZusTextRTF1Info.Run(IdAngebotKopf, "ANGEBOT_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
    objZusTextRTF2Info.Run(IdAngebotKopf, "ANGEBOT_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)


  End Sub
  Private Sub bbiKundeAdr_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKundeAdr.ItemClick
    ' Does nothing when no offer is loaded or when the offer has no customer address (NULL or no
    ' row leaves IdAdr at 0).
    If IdAngebotKopf = 0 Then Return
    Dim IdAdr As Integer = 0
    Dim tbl As DataTable = C_Data.Table("SELECT ID_ADR_KU FROM ANGEBOT_KOPF WHERE ANGEBOT_KOPF.ID = " & IdAngebotKopf)
    If tbl.Rows.Count > 0 Then
      If (Not IsDBNull(tbl.Rows(0).Item(0))) Then IdAdr = tbl.Rows(0).Item(0)
    End If
    tbl = Nothing
    If IdAdr = 0 Then Return

    ' The address form is opened with the category name built from the prefix "ADR_" and KatTyp.
    c_mdiRun.RunF_Adr(Me, IdAdr, "ADR_" & KatTyp)

  End Sub
  Private Sub bbiHIZ_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHIZ.ItemClick
    If IdAngebotKopf = 0 Then Return
    If bolReadOnly Then
      C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If
    If bciGesperrt.Checked Then
      C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If

    ' Past the guards the lock is known to be off, so passing bolReadOnly alone below gives the
    ' same flag the other handlers build with "Or bciGesperrt.Checked".
    ShowHolz(Me, IdAngebotKopf, "")
    objHolzInfo.Run(IdAngebotKopf, bolReadOnly)
    objKunde.Run(IdAngebotKopf, "ANGEBOT_KOPF")
    objKopfInfo.Run(IdAngebotKopf)
    ' As in bbiKunde, the contract id is re-read after the dialog and falls back to 0 for a
    ' missing row or NULL.
    Dim tblVertrag As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM ANGEBOT_KOPF WHERE ID = " & IdAngebotKopf)
    If (tblVertrag.Rows.Count = 0 OrElse IsDBNull(tblVertrag.Rows(0).Item(0))) Then
      IdVertragKopf = 0
    Else
      IdVertragKopf = tblVertrag.Rows(0).Item(0)
    End If
    objVertragInfo.Run(IdVertragKopf)
    MakeTaxes(IdAngebotKopf)
    objAbschlagInfo.Run(IdAngebotKopf, bolReadOnly)
    RefreshCaption()
  End Sub
  Private Sub bbiArtPos_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiArtPos.ItemClick
    Dim F As New F_Rech_Waren
    ' There is no read-only guard here; the combined read-only/lock flag goes to the dialog
    ' instead. Panels are refreshed only when Run returns True.
    If F.Run("ANGEBOT_KOPF", IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked, False, "") Then
      objArtikelEdit.Run("ANGEBOT_KOPF", IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
      RefreshCaption()
      MakeTaxes(IdAngebotKopf)
      objAbschlagInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
      RefreshCaption()
    End If
    F.Dispose()
  End Sub
  Private Sub bbiArtSpalten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiArtSpalten.ItemClick
    If bolReadOnly Then
      C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If
    If bciGesperrt.Checked Then
      C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If
    ' The column models are rebuilt only when the column dialog reports True.
    If objArtikelEdit.OnSpaltenShow() Then
      InitModelle_Spalten(0)
    End If
  End Sub
  Private Sub docZusTextRTF_Maximized(ByVal sender As Object, ByVal e As EventArgs) Handles docZusTextRTF.Maximized
    Dim document As DevExpress.XtraBars.Docking2010.Views.Widget.Document = sender
    ' The edit control is created once on first maximize and reused afterwards.
    If document.MaximizedControl Is Nothing Then
      document.MaximizedControl = New ucZusTextRTF_edit()
    End If

    ' The current editing state is handed to Run so that a reused editor can carry on with an open
    ' edit. Text slot 1 of ANGEBOT_KOPF is always used.
    Dim bolIsEditing As Boolean
    If CType(document.MaximizedControl, ucZusTextRTF_edit).IsEditing Then
      bolIsEditing = True
    End If

    CType(document.MaximizedControl, ucZusTextRTF_edit).Run(IdAngebotKopf, "ANGEBOT_KOPF", 1, bolReadOnly Or bciGesperrt.Checked, bolIsEditing)
    ' While a document is maximized the ribbon is minimized with page headers shown and dragging
    ' is off; the matching Restored handler reverts these three settings.
    rcAngebot.Minimized = True
    rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
  End Sub
  Private Sub docZusTextRTF_Restored(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles docZusTextRTF.Restored

    Dim objEdit As ucZusTextRTF_edit = CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl
    ' Same pattern as docHolz_Restored: an open edit blocks the restore through the &HF030 post,
    ' while a change flagged by bolChange reloads info slot 1 and marks the form modified.
    If objEdit.IsEditing Then
      C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Fehler, "", "")
      PostSysCommand(Me, docZusTextRTF.Control.Parent.Handle, &HF030)
    ElseIf objEdit.bolChange Then
      CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucZusTextRTF_info).Run(IdAngebotKopf, "ANGEBOT_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
      bolChange = True
    End If
    objEdit = Nothing
    rcAngebot.Minimized = False
    rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
  End Sub
  Private Sub docVertrag_Maximized(ByVal sender As Object, ByVal e As EventArgs) Handles docVertrag.Maximized
    Dim document As DevExpress.XtraBars.Docking2010.Views.Widget.Document = sender
    If document.MaximizedControl Is Nothing Then
      document.MaximizedControl = New ucVertragKopf_edit()
    End If


    ' Opens the contract editor for the current IdVertragKopf, which may be 0 when the offer has
    ' no contract.
    CType(document.MaximizedControl, ucVertragKopf_edit).Run(IdVertragKopf, True, False, KatTyp, 0)
    rcAngebot.Minimized = True
    rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
  End Sub
  Private Sub docVertrag_Restored(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles docVertrag.Restored
    ' Unlike the other documents, nothing is reloaded here; only the ribbon and dragging state are
    ' reset.
    rcAngebot.Minimized = False
    rcAngebot.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
  End Sub
  Private Sub bciGesperrt_CheckedChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciGesperrt.CheckedChanged
    ' bolLoad suppresses this handler while the check state is being set in code, including the
    ' flip-back just below.
    If bolLoad Then Return
    ' In read-only mode the toggle is undone under bolLoad so this handler is not re-entered, and
    ' then an error is shown.
    If bolReadOnly Then
      bolLoad = True
      bciGesperrt.Checked = Not bciGesperrt.Checked
      bolLoad = False
      C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If
    ' Without the partial-payment control, which has not been created yet during form setup,
    ' nothing is written.
    If objAbschlagInfo Is Nothing Then Return

    Dim strSQL As String
    ' Locking stores the current user id and the server time; unlocking sets both columns to NULL.
    If bciGesperrt.Checked Then
      strSQL = "UPDATE ANGEBOT_KOPF SET ID_USERS_GESPERRT = " & C_SharedData.ID_User & ",DATUM_GESPERRT = GETDATE() WHERE ANGEBOT_KOPF.ID = " & IdAngebotKopf
    Else
      strSQL = "UPDATE ANGEBOT_KOPF SET ID_USERS_GESPERRT = NULL,DATUM_GESPERRT = NULL WHERE ANGEBOT_KOPF.ID = " & IdAngebotKopf
    End If
    C_Data.ExecuteSQL(strSQL)
    objAbschlagInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
    EnableButtons()
  End Sub
  Private Sub bbiAbschliessen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbschliessen.ItemClick
    ' A negative result of the pre-print check with mode "D" cancels finalizing.
    If CustPrufungBeforePrint(IdAngebotKopf, "D") < 0 Then Return
    ' Looks up the default number format (STANDART = 1) for the offer's address category. No row
    ' or a NULL FORMATNR aborts with FE-AN-02.
    Dim strSQL As String = "SELECT FORMATNR,MANUELL FROM EINST_ANGEBOTNR WHERE STANDART = 1" &
                           " AND ID_T_KAT_ADRESS IN (SELECT ID_T_KAT_ADRESS FROM ANGEBOT_KOPF WHERE ID = " & IdAngebotKopf & ")"
    Dim tbl As DataTable = C_Data.Table(strSQL)
    If (tbl.Rows.Count = 0 OrElse IsDBNull(tbl.Rows(0).Item("FORMATNR"))) Then
      C_MssgBox.Meldung("FE-AN-02", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If
    ' A NULL MANUELL counts as automatic numbering.
    Dim bolManuell As Boolean = (Not IsDBNull(tbl.Rows(0).Item("MANUELL")) AndAlso tbl.Rows(0).Item("MANUELL"))
    tbl = Nothing

    Dim F As New F_InputBox
    ' GetAngebotName proposes a number and receives strSQL. That variable is later run as a
    ' statement, but only when the proposed number is used unchanged or a fresh one is drawn.
    Dim Text As String = GetAngebotName(IdAngebotKopf, strSQL)
    Dim strNummer As String = Text
    ' In automatic mode the loop runs without a dialog. In manual mode the input box is shown each
    ' pass and the loop ends on cancel. An empty Text ends it in both modes.
    While (Not bolManuell OrElse F.Run("", bbiAbschliessen.Caption, Text, "FILENAME")) AndAlso Text <> ""
      ' Numbers longer than 20 characters end automatic mode and re-prompt in manual mode.
      If Text.Length > 20 Then
        If Not bolManuell Then Exit While
        Continue While
      End If
      ' Uniqueness check on NUMMER; single quotes are doubled for the SQL literal.
      tbl = C_Data.Table("SELECT ID FROM ANGEBOT_KOPF WHERE NUMMER= '" & Text.Replace("'", "''") & "'")
      If (tbl.Rows.Count = 0) Then
        ' strSQL is executed only when the accepted number is still the one generated first. A
        ' hand-typed number is saved without it.
        If strNummer = Text Then
          C_Data.ExecuteSQL(strSQL)
        End If
        ' Saving the number also stamps the release date and releasing user.
        C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET NUMMER = '" & Text.Replace("'", "''") & "',DATUM_FREIGABE = GETDATE(),ID_USERS_FREIGABE = " & C_SharedData.ID_User & " WHERE ID = " & IdAngebotKopf)
        RefreshCaption()
        objKopfInfo.Run(IdAngebotKopf)
        Exit While
      End If

      ' Manual mode with a taken number, for example "A-1": a new number is drawn and its
      ' statement run, the user sees "<FE-GL-02 text> A-1 ==> <new>", and the dialog reopens
      ' prefilled with the new number. Automatic mode just reports the duplicate and stops.
      If bolManuell Then
        Dim Text1 As String = C_Loc.MeldungText("FE-GL-02") & vbCrLf & Text & " ==> "
        Text = GetAngebotName(IdAngebotKopf, strSQL)
        C_Data.ExecuteSQL(strSQL)
        C_MssgBox.ucMssgBox(Text1 & Text, ucMssgBoxTyp.Info, "", "")
      Else
        C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.Fehler, "", "")
        Exit While
      End If


    End While
    F.Dispose()
  End Sub
  Private Sub bbiVertrag_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVertrag.ItemClick
    If bolReadOnly Then
      C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If
    If bciGesperrt.Checked Then
      C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If
    ' The contract id is refreshed only when a contract was actually chosen.
    If AuswahlVertrag(Me, IdAngebotKopf, "") Then
      Dim tblVertrag As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM ANGEBOT_KOPF WHERE ID = " & IdAngebotKopf)
      If (tblVertrag.Rows.Count = 0 OrElse IsDBNull(tblVertrag.Rows(0).Item(0))) Then
        IdVertragKopf = 0
      Else
        IdVertragKopf = tblVertrag.Rows(0).Item(0)
      End If
      objVertragInfo.Run(IdVertragKopf)
    End If
  End Sub
  Private Sub bbiPreise_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPreise.ItemClick
    ' Issues the same &HF030 system command used on restore, applied to the wood-price document's
    ' parent window.
    PostSysCommand(Me, docHolz.Control.Parent.Handle, &HF030)
  End Sub
  Private Sub bbiRepPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
    Dim strFile As String = ""
    ' The item Tag may hold a template path, which is used only if the file exists. Otherwise an
    ' empty path goes to CreateAngebotDocument.
    If e.Item.Tag IsNot Nothing AndAlso e.Item.Tag.ToString <> "" AndAlso IO.File.Exists(e.Item.Tag) Then strFile = e.Item.Tag

    Dim report As DevExpress.XtraReports.UI.XtraReport = CreateAngebotDocument(IdAngebotKopf, ReportTyp.Preview, strFile)
    If report Is Nothing Then Return

    Dim F As New F_R_PrintRibb()
    F.PrintReport(report)
    F.ShowDialog()
    F.Dispose()
    ' The report list is rebuilt after the preview dialog closes.
    InitReportsList()

  End Sub
  Private Sub bbiAusdruck_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAusdruck.ItemClick
    If IdAngebotKopf = 0 OrElse Not EnableDruck(IdAngebotKopf) Then Return

    ' An offer that is not yet finalized (its finalize button shows Always) must first be
    ' finalized. The user is asked, the finalize click is simulated, and printing stops if the
    ' button is still visible, meaning finalizing did not complete.
    If bbiAbschliessen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
      C_MssgBox.textYes = ColString("1282")
      C_MssgBox.textNo = ColString("157")
      Dim Antwort As MsgBoxResult = C_MssgBox.Meldung("SI-AN-03", ucMssgBoxTyp.YesNo, "", "")
      If Antwort <> MsgBoxResult.Yes Then Return
      bbiAbschliessen.PerformClick()
      If bbiAbschliessen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then Return
    End If
    If CustPrufungBeforePrint(IdAngebotKopf, "D") < 0 Then Return


    Dim strFile As String = ""
    ' A configured template that does not exist aborts with FE-GL-25, with the path and caption
    ' filled into its placeholders.
    If bbiAusdruck.Tag <> "" Then
      Dim F As New IO.FileInfo(bbiAusdruck.Tag)
      If F.Exists Then
        strFile = bbiAusdruck.Tag
      Else
        C_MssgBox.Meldung("FE-GL-25 {" & bbiAusdruck.Tag & "}{" & bbiAusdruck.Caption & "}", ucMssgBoxTyp.Fehler, "", "")
        Exit Sub
      End If
    End If

    ' Totals are recomputed only while the offer is unlocked, so a locked offer prints with its
    ' stored figures.
    If Not bciGesperrt.Checked Then
      MakeTaxes(IdAngebotKopf)
      objAbschlagInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
      RefreshCaption()
    End If
    ' A non-empty result from ReportAktualize means a document was produced. The document list is
    ' reloaded, the PDF document is brought up, and the offer is locked, which runs
    ' bciGesperrt_CheckedChanged and writes the lock to the database.
    If ReportAktualize(Me, IdAngebotKopf, ReportTyp.Ausdruck, strFile) <> "" Then
      CType(docPDF.Control, ucAngebotDocuments).LoadAngebot(IdAngebotKopf, True)
      PostSysCommand(Me, docPDF.Control.Parent.Handle, &HF030)
      bciGesperrt.Checked = True
    End If
  End Sub
  Private Sub bbiAusdruckProbe_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAusdruckProbe.ItemClick
    If IdAngebotKopf = 0 OrElse Not EnableDruck(IdAngebotKopf) Then Return

    ' A test print needs an offer whose finalize button is not hidden. It uses check mode "P",
    ' always recomputes totals and does not lock the offer.
    If bbiAbschliessen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never Then
      C_MssgBox.Meldung("FE-AN-06", ucMssgBoxTyp.Fehler, "", "")
      Return
    End If
    If CustPrufungBeforePrint(IdAngebotKopf, "P") < 0 Then Return

    Dim strFile As String = ""
    If bbiAusdruckProbe.Tag <> "" Then
      Dim F As New IO.FileInfo(bbiAusdruckProbe.Tag)
      If F.Exists Then
        strFile = bbiAusdruckProbe.Tag
      Else
        C_MssgBox.Meldung("FE-GL-25 {" & bbiAusdruckProbe.Tag & "}{" & bbiAusdruckProbe.Caption & "}", ucMssgBoxTyp.Fehler, "", "")
        Exit Sub
      End If
    End If

    MakeTaxes(IdAngebotKopf)
    objAbschlagInfo.Run(IdAngebotKopf, bolReadOnly Or bciGesperrt.Checked)
    RefreshCaption()
    If ReportAktualize(Me, IdAngebotKopf, ReportTyp.Probedruck, strFile) <> "" Then
      CType(docPDF.Control, ucAngebotDocuments).LoadAngebot(IdAngebotKopf, True)
      PostSysCommand(Me, docPDF.Control.Parent.Handle, &HF030)
    End If

  End Sub
End Class
