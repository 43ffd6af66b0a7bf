' Code-behind for the invoice form. It handles the ribbon buttons and the widget documents for
' wood, additional text and contract. Maximizing a document lazily creates its edit control, runs
' it for the current IdRechKopf, collapses the ribbon and turns off dragging; restoring undoes
' this and, after a change, refreshes the info panels. Most edits are refused when bolReadOnly is
' set or bciGesperrt is checked; otherwise the handler recomputes taxes with C_Rech.MakeTaxes
' before reloading the deposit panel and caption. Printing first closes the invoice through
' Abschliessen, then later runs reprint, lock and PDF loading.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Docking.Helpers
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo
Imports CylaRa

Partial Public Class F_Rech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The edit control is created only on the first maximize and kept in MaximizedControl, so
    ''' later maximizes reuse the same instance and its state.
    ''' </summary>
    Private Sub docHolz_Maximized(sender As Object, e As EventArgs) Handles docHolz.Maximized
        Dim x As DevExpress.XtraBars.Docking2010.Views.Widget.Document = DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)
        If x.MaximizedControl Is Nothing Then
            x.MaximizedControl = New ucHolz_edit
        End If
        x = Nothing

        Dim isEdit As Boolean = DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucHolz_edit).IsEditing
        ' The control is read-only when either the user lacks rights or the invoice is locked; the
        ' third argument is always False here.
        DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucHolz_edit).Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked, False)
        rcRech.Minimized = True
        rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Show
        ' Header buttons are hidden while maximized and shown again by docHolz_Restored; both
        ' loops walk the same index range from 0 to Count - 1.
        For ix As Integer = 0 To CInt(docHolz.CustomHeaderButtons.Count - 1)
            DirectCast(docHolz.CustomHeaderButtons(ix), DevExpress.XtraEditors.ButtonPanel.IBaseButton).Properties.Visible = False
        Next

        'Sizable scroll
        C_Position.LoadUctDX(sender.maximizedcontrol)
        ' sender is used late-bound here, so this relies on it being the widget Document that
        ' raised the event.
        sender.Properties.AllowDragging = DefaultBoolean.False
    End Sub

    ''' <summary>
    ''' While the edit control still reports IsEditing, the change-refresh block is skipped, but the
    ''' ribbon and header-button reset after the If still runs.
    ''' </summary>
    Private Sub docHolz_Restored(sender As Object, e As EventArgs) Handles docHolz.Restored
        'Sizable scroll
        C_Position.SaveUctDX(sender.maximizedcontrol)

        Dim uctE As ucHolz_edit = DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucHolz_edit)
        If uctE.IsEditing Then
            '"Eine Bearbeitung muss zuerst beendet werden."
            C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.PROTECT)
            ' The warning is followed by a system command posted to the window that hosts docHolz,
            ' with the same code used for the PDF document elsewhere in this form.
            Call DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docHolz.Control.Parent.Handle, 61488)
        Else
            ' Only a changed edit triggers the refresh. Taxes are recomputed before the deposit
            ' panel runs, so that panel reads the new totals, and bolChange marks the form as
            ' modified.
            If uctE.isChanged Then
                DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucHolz_info).Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
                C_Rech.MakeTaxes(IdRechKopf)
                objAbschlagInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
                RefreshCaption()
                bolChange = True
            End If
        End If
        uctE = Nothing

        rcRech.Minimized = False
        rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Default
        For ix As Integer = 0 To CInt(docHolz.CustomHeaderButtons.Count - 1)
            DirectCast(docHolz.CustomHeaderButtons(ix), DevExpress.XtraEditors.ButtonPanel.IBaseButton).Properties.Visible = True
        Next

        'Sizable scroll
        C_Position.SaveUctDX(sender.maximizedcontrol)
        sender.Properties.AllowDragging = DefaultBoolean.True
    End Sub

    ''' <summary>
    ''' Rights are checked first and then the lock, each ending the handler with its own message; a
    ''' closed invoice (isAbchliessen) gets a third message instead of the wizard.
    ''' </summary>
    Private Sub bbiKunde_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKunde.ItemClick
        If bolReadOnly Then
            '"Keine Rechte um die Kundenadresse zu Ändern."
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.PROTECT)
            Exit Sub
        End If

        If bciGesperrt.Checked Then
            '"Rechnung ist gesperrt, Anpassung der Kundendaten nicht mehr möglich."
            C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.PROTECT)
            Exit Sub
        End If

        If Not isAbchliessen Then
            Dim F_V_Wizzard As New F_VermWizzard
            ' The wizard is modal and is disposed right after Run returns; everything below
            ' reloads from the database instead of from the wizard.
            F_V_Wizzard.Run(IdRechKopf, "CHANGE_KUNDE_RECH")
            F_V_Wizzard.Dispose()

            ' The contract id is read again from RECH_KOPF rather than kept in the field. A
            ' missing row or NULL sets IdVertragKopf to 0, which is still passed on to
            ' objVertragInfo.
            Dim dtV As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM RECH_KOPF WHERE ID = " & IdRechKopf)
            If dtV.Rows.Count = 0 OrElse IsDBNull(dtV.Rows(0)(0)) Then IdVertragKopf = 0 Else IdVertragKopf = CInt(dtV.Rows(0)(0))
            dtV = Nothing
            objVertragInfo.Run(IdVertragKopf)

            ' Taxes are recomputed before any panel reloads, so the customer, header, deposit,
            ' article, wood and both text slots (1 and 2) all show values from after the change.
            C_Rech.MakeTaxes(IdRechKopf)
            objKunde.Run(IdRechKopf, "RECH_KOPF")
            objKopfInfo.Run(IdRechKopf)
            objAbschlagInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
            objArtikelEdit.Run("RECH_KOPF", IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
            objHolzInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
            objZusTextRTF1Info.Run(IdRechKopf, "RECH_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
            objZusTextRTF2Info.Run(IdRechKopf, "RECH_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)
            RefreshCaption()
        Else
            C_MssgBox.Meldung("FE-G1-61", ucMssgBoxTyp.PROTECT)   'Für diese Rechnung darf die Adresse nicht mehr geändert werden.
        End If
    End Sub

    Private Sub bbiHIZ_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHIZ.ItemClick
        ' An unsaved invoice (id 0) is ignored silently, before any rights message.
        If IdRechKopf = 0 Then Exit Sub
        If bolReadOnly Then
            '"kein Recht um Einzelholzzuordnung zu Bearbeiten."
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.PROTECT)
            Exit Sub
        End If

        If bciGesperrt.Checked Then
            '"Rechnung ist gesperrt, Anpassung der Holzzuordnungen nicht mehr möglich."
            C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.PROTECT)
            Exit Sub
        End If

        ' The wood assignment dialog runs first. The panels reload afterwards, and the contract id
        ' is read again because the reload below picks up whatever the dialog stored.
        C_Rech.ShowHolz(Me, IdRechKopf)
        ' Only bolReadOnly is passed, because the lock check above has already exited when
        ' bciGesperrt is checked.
        objHolzInfo.Run(IdRechKopf, bolReadOnly)
        objKunde.Run(IdRechKopf, "RECH_KOPF")
        objKopfInfo.Run(IdRechKopf)
        objHolzCustom.RefreshGrid()
        Dim dtV As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM RECH_KOPF WHERE ID = " & IdRechKopf)
        If dtV.Rows.Count = 0 OrElse IsDBNull(dtV.Rows(0)(0)) Then IdVertragKopf = 0 Else IdVertragKopf = CInt(dtV.Rows(0)(0))
        objVertragInfo.Run(IdVertragKopf)

        C_Rech.MakeTaxes(IdRechKopf)
        objAbschlagInfo.Run(IdRechKopf, bolReadOnly)
        RefreshCaption()

    End Sub

    ''' <summary>
    ''' This handler runs for read-only or locked invoices too; the flag goes to F_Rech_Waren, and
    ''' the panels refresh only when its Run returns True.
    ''' </summary>
    Private Sub bbiArtPos_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiArtPos.ItemClick
        Dim F_R_Waren As New F_Rech_Waren
        If F_R_Waren.Run("RECH_KOPF", IdRechKopf, bolReadOnly Or bciGesperrt.Checked, False) Then
            objArtikelEdit.Run("RECH_KOPF", IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
            RefreshCaption()

            ' The caption is refreshed once after the article reload and again after MakeTaxes, so
            ' the final caption includes the recomputed taxes.
            C_Rech.MakeTaxes(IdRechKopf)
            objAbschlagInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
            RefreshCaption()

        End If
        F_R_Waren.Dispose()
    End Sub

    Private Sub bbiArtSpalten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiArtSpalten.ItemClick
        If bolReadOnly Then
            '"kein Recht um Einzelholzzuordnung zu Bearbeiten."
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.PROTECT)
            Exit Sub
        End If

        If bciGesperrt.Checked Then
            '"Rechnung ist gesperrt, Anpassung der Holzzuordnungen nicht mehr möglich."
            C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.PROTECT)
            Exit Sub
        End If

        ' The column layout is rebuilt only when the column dialog reports a confirmed change.
        If objArtikelEdit.OnSpaltenShow() Then
            InitModelle_Spalten()
        End If
    End Sub

    ''' <summary>
    ''' Same lazy-create pattern as the wood document; the text edit control always works on text
    ''' slot 1 of RECH_KOPF.
    ''' </summary>
    Private Sub docZusTextRTF_Maximized(sender As Object, e As EventArgs) Handles docZusTextRTF.Maximized
        Dim x As DevExpress.XtraBars.Docking2010.Views.Widget.Document = DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)
        If x.MaximizedControl Is Nothing Then x.MaximizedControl = New ucZusTextRTF_edit
        x = Nothing

        Dim isEdit As Boolean = False
        ' An edit still in progress is passed into Run, so the control can keep its editing state
        ' across a maximize.
        If DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit).IsEditing Then isEdit = True
        DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit).Run(IdRechKopf, "RECH_KOPF", 1, bolReadOnly Or bciGesperrt.Checked, isEdit)
        rcRech.Minimized = True
        rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Show

        'Sizable scroll
        sender.Properties.AllowDragging = DefaultBoolean.False
    End Sub

    ''' <summary>
    ''' The flow matches docHolz_Restored, but only the text info panel reloads; there is no tax or
    ''' caption refresh, because only text changed.
    ''' </summary>
    Private Sub docZusTextRTF_Restored(sender As Object, e As EventArgs) Handles docZusTextRTF.Restored
        Dim uctE As ucZusTextRTF_edit = DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit)
        If uctE.IsEditing Then
            '"Eine Bearbeitung muss zuerst beendet werden."
            C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.PROTECT)
            Call DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docZusTextRTF.Control.Parent.Handle, 61488)
        Else
            If uctE.bolChange Then
                DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucZusTextRTF_info).Run(IdRechKopf, "RECH_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
                bolChange = True
            End If
        End If
        uctE = Nothing

        rcRech.Minimized = False
        rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Default

        'Sizable scroll
        sender.Properties.AllowDragging = DefaultBoolean.True
    End Sub

    ''' <summary>
    ''' The contract editor is run for IdVertragKopf with KatTyp; the second argument is always
    ''' True, whatever the invoice rights.
    ''' </summary>
    Private Sub docVertrag_Maximized(sender As Object, e As EventArgs) Handles docVertrag.Maximized
        Dim x As DevExpress.XtraBars.Docking2010.Views.Widget.Document = DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)
        If x.MaximizedControl Is Nothing Then
            x.MaximizedControl = New ucVertragKopf_edit
        End If
        x = Nothing

        For ix As Integer = 0 To CInt(docVertrag.CustomHeaderButtons.Count - 1)
            DirectCast(docVertrag.CustomHeaderButtons(ix), DevExpress.XtraEditors.ButtonPanel.IBaseButton).Properties.Visible = False
        Next
        DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragKopf_edit).Run(IdVertragKopf, True, False, KatTyp, 0)

        rcRech.Minimized = True
        rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Show

        'Sizable scroll
        sender.Properties.AllowDragging = DefaultBoolean.False

    End Sub

    ''' <summary>
    ''' Unlike the wood and text documents, restoring the contract document does not check for an
    ''' edit in progress and refreshes no panel.
    ''' </summary>
    Private Sub docVertrag_Restored(sender As Object, e As EventArgs) Handles docVertrag.Restored
        For ix As Integer = 0 To CInt(docVertrag.CustomHeaderButtons.Count - 1)
            DirectCast(docVertrag.CustomHeaderButtons(ix), DevExpress.XtraEditors.ButtonPanel.IBaseButton).Properties.Visible = True
        Next

        rcRech.Minimized = False
        rcRech.ShowPageHeadersMode = ShowPageHeadersMode.Default

        'Sizable scroll
        sender.Properties.AllowDragging = DefaultBoolean.True

    End Sub

    ''' <summary>
    ''' Returns True only when C_Rech.Abschliessen succeeds. bbiAusdruck.Tag carries the chosen
    ''' template path, and on success isAbchliessen switches bbiAusdruck_ItemClick to its reprint
    ''' branch.
    ''' </summary>
    Private Function Abschliessen() As Boolean
        If C_Rech.Abschliessen(Me, IdRechKopf, CStr(bbiAusdruck.Tag)) Then
            isAbchliessen = True
            RefreshCaption()

            objKopfInfo.Run(IdRechKopf)
            ' The PDF list is reloaded before the system command is posted to the PDF document's
            ' host window, so that document shows the new file.
            objPDFDocuments.LoadDocuments(IdRechKopf)
            Call DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docpdf.Control.Parent.Handle, 61488)
            Abschliessen = True
        Else
            Abschliessen = False
        End If
    End Function

    Private Sub bbiVertrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVertrag.ItemClick
        ' With no edit rights, or on a locked invoice, the button opens the linked contract
        ' instead of choosing one.
        If bolReadOnly OrElse bciGesperrt.Checked Then
            Dim strKatTyp As String = ""
            Dim dt As DataTable = C_Data.Table("SELECT T_KAT_ADRESS.TYP FROM VERTRAG_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE VERTRAG_KOPF.ID = " & IdVertragKopf)
            If dt.Rows.Count > 0 Then
                ' The contract form key is built from the address category type; for example TYP
                ' "K" gives "HOLZVERTRAGE_K". If no row matches, for example when IdVertragKopf is
                ' 0, the key stays empty and nothing opens.
                strKatTyp = "HOLZVERTRAGE_" & dt.Rows(0)("TYP").ToString
            End If

            dt = Nothing
            If strKatTyp <> "" Then
                c_mdiRun.RunF_Vertrag(Me, IdVertragKopf, strKatTyp)
            End If
        Else
            ' After a contract is chosen, its id is read back from RECH_KOPF and taxes are
            ' recomputed before the wood, contract and deposit panels reload.
            If C_Rech.AuswahlVertrag(Me, IdRechKopf) Then
                Dim dt As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM RECH_KOPF WHERE ID = " & IdRechKopf)
                If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then IdVertragKopf = 0 Else IdVertragKopf = CInt(dt.Rows(0)(0))
                C_Rech.MakeTaxes(IdRechKopf)
                objHolzInfo.Run(IdRechKopf, bolReadOnly)
                objVertragInfo.Run(IdVertragKopf)
                objAbschlagInfo.Run(IdRechKopf, bolReadOnly)
            End If
        End If
    End Sub

    Private Sub bbiPreise_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPreise.ItemClick
        ' This only posts the system command to the window hosting docHolz; no price logic runs
        ' here.
        Call DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docHolz.Control.Parent.Handle, 61488)
    End Sub


    Private Sub bbiRepLieferPreview_ItemClick(sender As Object, e As ItemClickEventArgs)
        ' Cancelled invoices are refused before any report is built; the message text combines the
        ' message key with a second localized text inside the braces.
        If istStorned Then
            '"Storno Rechnungen können nicht ausgedruckt werden.", "Kopie nur unterwegs"
            C_MssgBox.Meldung("FE-RE-02{" & vbNewLine & C_Loc.MeldungText("FE-RE-13") & "}", ucMssgBoxTyp.PROTECT)
            Exit Sub
        End If

        Dim F As New F_R_PrintRibb

        ' The tag is used as a template only when it is set, not empty and names an existing file;
        ' otherwise an empty path is passed and the report builder picks its default.
        If Not e.Item.Tag Is Nothing AndAlso e.Item.Tag.ToString <> "" AndAlso System.IO.File.Exists(CStr(e.Item.Tag)) Then
            F.PrintReport(C_Reports.Get_R_RechLieferschein(CStr(e.Item.Tag), IdRechKopf))
        Else
            F.PrintReport(C_Reports.Get_R_RechLieferschein("", IdRechKopf))
        End If
        F.ShowDialog()
        F.Dispose()

        ' The delivery-note template list is rebuilt after the preview closes.
        InitReportsLieferscheinList()
    End Sub

    Private Sub bbiRepPreview_ItemClick(sender As Object, e As ItemClickEventArgs)
        If istStorned Then
            '"Storno Rechnungen können nicht ausgedruckt werden.", "Kopie nur unterwegs"
            C_MssgBox.Meldung("FE-RE-02{" & vbNewLine & C_Loc.MeldungText("FE-RE-13") & "}", ucMssgBoxTyp.PROTECT)
            Exit Sub
        End If

        Dim F As New F_R_PrintRibb
        ' A missing tag or a file that does not exist falls back to the overload without a
        ' template path.
        If e.Item.Tag Is Nothing OrElse Not System.IO.File.Exists(CStr(e.Item.Tag)) Then
            F.PrintReport(C_Rech.CreateRechnungDocument(IdRechKopf, C_Rech.ReportTyp.Ausdruck))
        Else
            F.PrintReport(C_Rech.CreateRechnungDocument(IdRechKopf, C_Rech.ReportTyp.Ausdruck, CStr(e.Item.Tag)))
        End If
        F.ShowDialog()
        F.Dispose()

        InitReportsList()
    End Sub

    Private Sub bbiAusdruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusdruck.ItemClick
        ' The order of checks matters: id, document paths, cancellation, then the reprint state.
        ' Each check can end the handler before the invoice is closed or printed.
        If IdRechKopf = 0 Then Exit Sub

        Dim cdfr As New C_Dok_File_Rech
        If Not cdfr.CheckAllPath() Then Exit Sub

        If istStorned Then
            'rechnungStorno

            DirectCast(docpdf.Control, ucRechDocuments).LoadStornoRechnung(IdRechKopf)
            Call DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docpdf.Control.Parent.Handle, 61488)
            Exit Sub
        End If

        ' Result 2 ends the handler with no action, and 1 shows the existing invoice PDF. Any
        ' other value continues only if C_Rech.EnableDruck allows printing.
        Select Case cdfr.IsWiederholungsdruck(IdRechKopf)
            Case 2  'Link exists
                Exit Sub
            Case 1
                DirectCast(docpdf.Control, ucRechDocuments).LoadRechnung(IdRechKopf)
                Call DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docpdf.Control.Parent.Handle, 61488)
                Exit Sub

            Case Else
                If Not C_Rech.EnableDruck(IdRechKopf) Then Exit Sub
        End Select

        If Not isAbchliessen Then
            ' The confirmation is asked only while option AKTIV_SI_RE_03 is 0. The button captions
            ' are set on C_MssgBox just before Meldung shows the dialog, and anything but Yes
            ' cancels.
            If C_Optionen.GetNumber("AKTIV_SI_RE_03") = 0 Then
                C_MssgBox.textYes = CStr(ColString("1282"))
                C_MssgBox.textNo = CStr(ColString("157"))
                Dim xxMsg As MsgBoxResult = C_MssgBox.Meldung("SI-RE-03", ucMssgBoxTyp.YESNO)
                'Möchten Sie die Rechnung wirklich Ausdrucken?{Die Rechnung wird danach von Ihnen nicht mehr veendert werden können}
                If xxMsg <> MsgBoxResult.Yes Then Exit Sub
            End If

            ' First print of an open invoice: it is closed through Abschliessen, and only on
            ' success is the invoice loaded into the PDF panel.
            If Abschliessen() Then
                DirectCast(docpdf.Control, ucRechDocuments).LoadRechnung(IdRechKopf)
                Call DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docpdf.Control.Parent.Handle, 61488)

            End If
        Else
            Dim bolOH_H_S As Boolean = False
            Dim intOH_H_R As Integer = 0
            ' CONFIG_HOLZ is split on the pipe character, and ReDim Preserve forces exactly three
            ' entries. Missing entries become Nothing, hence the IsNothing checks, and entries
            ' past the third are dropped. For example "a|1|5" gives True and 5, while "a" gives
            ' False and 0.
            Dim objHolz() As String = C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = " & IdRechKopf).Rows(0)("CONFIG_HOLZ").ToString.Split("|")
            ReDim Preserve objHolz(2)
            If Not IsNothing(objHolz(1)) Then bolOH_H_S = objHolz(1).ToString = "1"
            ' Prefixing "0" keeps CInt valid for an empty field: "" becomes "0" and gives 0, while
            ' "5" becomes "05" and gives 5.
            If Not IsNothing(objHolz(2)) Then intOH_H_R = CInt("0" & objHolz(2).ToString)

            C_Rech.SaveCol(IdRechKopf, bolOH_H_S, intOH_H_R)
            ' A negative result from the custom pre-print check cancels the print after the column
            ' settings have already been saved.
            If C_Rech.CustPrufungBeforePrint(IdRechKopf, "D") < 0 Then Exit Sub

            C_Rech.Fill_HabZertifikate(IdRechKopf)

            Dim strFilePath As String = ""
            ' An empty tag leaves strFilePath empty, so the default layout is used. A tag naming a
            ' file that does not exist stops the print with a message showing the path and the
            ' button caption.
            If bbiAusdruck.Tag <> "" Then
                Dim fi As New System.IO.FileInfo(CStr(bbiAusdruck.Tag))
                If fi.Exists Then
                    strFilePath = CStr(bbiAusdruck.Tag)
                Else
                    C_MssgBox.Meldung("FE-GL-25 {" & bbiAusdruck.Tag & "}{" & bbiAusdruck.Caption & "}", ucMssgBoxTyp.PROTECT)
                    Exit Sub
                End If
            End If
            ' On a locked invoice the print itself is skipped, but the existing PDF is still
            ' loaded below.
            If Not bciGesperrt.Checked Then
                WaitCursor.Show(Me)
                If C_Rech.Druck(Me, IdRechKopf, C_Rech.ReportTyp.Ausdruck, strFilePath) Then
                    C_Rech.ExecuteCustomAddOnDruck(Me, IdRechKopf)
                    ' After a successful print the app setting RECH_DRUCK_GESPERRT can lock the
                    ' invoice automatically. The caption and deposit panel then refresh with the
                    ' new lock state.
                    If C_AppSettings.GetAppSettings(Of Boolean)("RECH_DRUCK_GESPERRT") Then
                        bciGesperrt.Checked = True
                    End If
                    RefreshCaption()
                    objAbschlagInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)
                End If
                WaitCursor.Close()
            End If

            ' The system command is posted to the PDF document's host window only when the invoice
            ' document could be loaded.
            If DirectCast(docpdf.Control, ucRechDocuments).LoadRechnung(IdRechKopf) Then
                Call DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docpdf.Control.Parent.Handle, 61488)
            End If
            Exit Sub
        End If
    End Sub

End Class
