' Handles the events of an automated billing form with two grids. gvAbr lists address categories,
' and its focused row drives the reports list; gvMain lists invoices with the columns AUSWAHL
' (checkbox), GESPERRT and ID. Bulk actions take the checked invoices and pass them to editing
' controls shown in modal dialogs, or to two print paths: sample print and final print. Each print
' path picks a template per invoice, prints through C_Rech.Druck, exports the printed invoices as
' one PDF and shows it. Single-invoice actions resolve their target through FocusedRechKopf. Every
' change that succeeds sets bolChange and calls RefreshGrid.
Imports ValvaLia
Imports DorlaVex
Imports GalleZa
Imports LanviVo
Imports WfpLocCore
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports LanreTo
Imports DevExpress.XtraPdfViewer
Imports CalneRio
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports ObraBex
Partial Public Class F_Rech_AutomAbrech
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Variable"
#End Region

#Region "Events"
  ''' <summary>
  ''' Draws the whole cell in bold when the row's BOLD column reads as the string "1". Any other
  ''' value keeps the default font.
  ''' </summary>
  Private Sub gvAbr_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvAbr.CustomDrawCell
    'Calculate text display
    If gvAbr.GetRowCellValue(e.RowHandle, "BOLD").ToString = "1" Then CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.Font = New Drawing.Font(e.Appearance.Font, FontStyle.Bold)
  End Sub
  ''' <summary>
  ''' Ignores the event when no data row is focused (negative handle) or when several rows are
  ''' selected. Otherwise the invoice grid is refreshed first, and then the reports list is loaded
  ''' for the focused category ID.
  ''' </summary>
  Private Sub gvAbr_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvAbr.FocusedRowChanged
    If gvAbr.FocusedRowHandle < 0 OrElse gvAbr.SelectedRowsCount > 1 Then Exit Sub
    Dim idT_GP_Verantw As Integer

    ' GetFocusedRowCellValue returns an Object, which is implicitly converted to Integer here.
    idT_GP_Verantw = gvAbr.GetFocusedRowCellValue("ID")
    RefreshGrid()

    InitReportsList(idT_GP_Verantw)
  End Sub

  ''' <summary>
  ''' Opens ucKopf_edit in a dialog built in code, to edit the header data of the checked invoices
  ''' that are not locked.
  ''' </summary>
  Private Sub bbiKopfdaten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKopfdaten.ItemClick
    Dim ucKopf_edit As ucKopf_edit

    ' Commits a pending checkbox edit, so the AUSWAHL values read below include the user's last
    ' click.
    gvMain.CloseEditor()

    'check ob Rechnungen vorhanden sind
    Dim al As New ArrayList            'Alle die bearbeitet werden können
    Dim intGesperrt As Integer = 0     'Alle die Gesperrt sind
    Dim intFrei As Integer = 0
    ' Sorts checked rows into locked and free ones; only free IDs go into al. Example: 3 checked
    ' rows, 1 locked, give intFrei=2 and intGesperrt=1, so the user is asked SI-RE-10 before the
    ' two free invoices are edited.
    For i As Integer = 0 To gvMain.RowCount - 1
      If CBool(gvMain.GetRowCellValue(i, "AUSWAHL")) Then
        If CBool(gvMain.GetRowCellValue(i, "GESPERRT")) Then
          intGesperrt += 1
        Else
          al.Add(gvMain.GetRowCellValue(i, "ID"))
          intFrei += 1
        End If
      End If
    Next


    ' Nothing checked gives FE-GL-01, only locked rows give FE-HV-10, and a mix asks for
    ' confirmation. A No answer cancels the whole action.
    If intFrei + intGesperrt = 0 Then             'keine Daten vorhanden
      C_MssgBox.Meldung("FE-GL-01")
      Exit Sub
    ElseIf intFrei = 0 Then 'keine Postionen aller Adressen ist gesperrt
      C_MssgBox.Meldung("FE-HV-10")
      Exit Sub
    ElseIf intGesperrt > 0 Then
      If C_MssgBox.Meldung("SI-RE-10", ucMssgBoxTyp.YesNo) = MsgBoxResult.No Then
        Exit Sub
      End If
    End If

    ' The dialog has no fixed size of its own; it takes its size from the hosted control below.
    Dim fCustomDialog As New XtraForm
    Dim Coll As Collection

    fCustomDialog.StartPosition = FormStartPosition.CenterScreen
    fCustomDialog.Icon = Icon
    fCustomDialog.MinimizeBox = False
    fCustomDialog.MaximizeBox = False

    ucKopf_edit = New ucKopf_edit
    With ucKopf_edit
      .IDs = al
      .Run(0, False, True, False, False)
    End With
    fCustomDialog.Controls.Add(ucKopf_edit)

    Coll = C_Loc.LoadColString(0, "697")

    ' Title is localized text 697, ten spaces, then this form's caption.
    fCustomDialog.Text = Coll("697") & StrDup(10, " ") & Text
    ' Item(0) is ucKopf_edit, the only control added. The form is sized to it plus 30 pixels of
    ' height, then fixed at that size. The control is docked to fill only after the size is taken.
    With fCustomDialog.Controls.Item(0)
      fCustomDialog.Width = .Width
      fCustomDialog.Height = .Height + 30

      fCustomDialog.MinimumSize = fCustomDialog.Size

      fCustomDialog.FormBorderStyle = FormBorderStyle.FixedDialog

      .Dock = DockStyle.Fill
    End With

    fCustomDialog.ShowDialog()

    ' Grid refresh and the change flag happen only when the control reports IsWeiter. The dialog
    ' is disposed after that value is read.
    If ucKopf_edit.IsWeiter = True Then
      RefreshGrid()
      bolChange = True
    End If
    fCustomDialog.Dispose()

  End Sub

  'Refresh RecypeMem for Right 
  Private Sub refreshMem()
    ' Rebuilds alReadOnly as pairs {category ID as string, read-only flag}, one for each address
    ' category whose rights node "RECHFA_" + TYP is visible. pAction picks the filter. DRUCK keeps
    ' only category IdT_KatAdress. ABRECH keeps the permitted billing categories except the one of
    ' invoice IdRechKopfAus. Any other value keeps all permitted billing categories.
    Dim Str As String
    Dim dt As DataTable

    Str = "SELECT ID,'RECHFA_'+T_KAT_ADRESS.TYP AS TYP FROM T_KAT_ADRESS WHERE "
    Select Case pAction
      Case "DRUCK"
        Str = Str & "T_KAT_ADRESS.ID = " & IdT_KatAdress
      Case "ABRECH"
        Str = Str & "T_KAT_ADRESS.UNZULASSIG=0 And T_KAT_ADRESS.IST_RECHNUNG = 1 AND ID NOT IN (SELECT ID_T_KAT_ADRESS FROM RECH_KOPF WHERE ID = " & IdRechKopfAus & ")"
      Case Else
        Str = Str & "T_KAT_ADRESS.UNZULASSIG=0 And T_KAT_ADRESS.IST_RECHNUNG = 1"
    End Select

    ' The list is replaced on every call, not appended to. Categories whose rights node is hidden
    ' do not appear in it at all.
    alReadOnly = New ArrayList
    dt = C_Data.Table(Str)
    For I As Integer = 0 To dt.Rows.Count - 1
      If C_Rights.IsNodeVisible(dt.Rows(I).Item("TYP").ToString) = True Then
        alReadOnly.Add({dt.Rows(I).Item("ID").ToString, C_Rights.IsNodeReadOnly(dt.Rows(I).Item("TYP").ToString)})
      End If
    Next
    dt = Nothing

  End Sub

  Private Sub bciKeine_CheckedChanged(sender As Object, e As ItemClickEventArgs)

  End Sub

  ''' <summary>
  ''' Clears AUSWAHL directly in the bound DataTable. Rows hidden by a grid filter are therefore
  ''' cleared too.
  ''' </summary>
  Private Sub bbiKeine_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKeine.ItemClick
    Dim dt As DataTable

    dt = gcMain.DataSource
    For I As Integer = 0 To dt.Rows.Count - 1
      dt.Rows(I).Item("AUSWAHL") = False
    Next
    dt = Nothing
  End Sub
  ''' <summary>
  ''' Sets AUSWAHL in every row of the bound DataTable, including rows hidden by a grid filter.
  ''' </summary>
  Private Sub bbiAlle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlle.ItemClick
    Dim dt As DataTable
    dt = gcMain.DataSource
    For I As Integer = 0 To dt.Rows.Count - 1
      dt.Rows(I).Item("AUSWAHL") = True
    Next
    dt = Nothing
  End Sub

  ''' <summary>
  ''' Sample print of the checked invoices that are not yet released. Nothing is finalized; the
  ''' printed documents are merged into one PDF and shown.
  ''' </summary>
  Private Sub bbiAusdruckProbe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusdruckProbe.ItemClick
    Dim al As New ArrayList
    Dim ColString As Collection
    Dim strTemplate As String = ""              'Bei AutomAbrech immer oder bei Type = 1

    With gvMain
      ' Moving focus to no row ends any open cell edit, so the checkbox values read next are
      ' current. The loop covers only the view's data rows.
      .FocusInvalidRow()
      For I As Integer = 0 To .DataRowCount - 1
        If CBool(.GetRowCellValue(I, "AUSWAHL")) Then al.Add(.GetRowCellValue(I, "ID"))
      Next
    End With

    ' No checked row gives FE-GL-01 and nothing is printed.
    If al.Count = 0 Then
      C_MssgBox.Meldung("FE-GL-01")
      Exit Sub
    End If

    'Druckmeldung mit Übersetzung
    ColString = C_Loc.LoadColString(0, "2003,2004")

    ' Collects, comma-separated, the numbers of printable invoices without a payment type. On this
    ' path they are only reported, and printing continues.
    Dim strRechNr As String = ""                'Alle RechNr ohne Zahlart
    'Laden des Templates für AutomAbrech
    If bbiAusdruckProbe.Tag <> "" AndAlso (New System.IO.FileInfo(bbiAusdruckProbe.Tag)).Exists Then strTemplate = bbiAusdruckProbe.Tag
    ' The button's Tag is used as the template only when it names an existing file; otherwise the
    ' template stays empty.
    If bsiRepTemplate.Enabled = False Then InitReportsList2(0)

    ' Only invoices with DATUM_FREIGABE still NULL are read. The leading 0 is joined to the first
    ' ID: IDs 5 and 7 give "IN ( 05,7 )", which still matches 5 numerically.
    Dim DT As Data.DataTable = C_Data.Table(" SELECT ID,ID_T_ZAHLART,NUMMER,ID_T_KAT_ADRESS FROM RECH_KOPF WHERE DATUM_FREIGABE IS NULL AND ID IN ( 0" & Join(al.ToArray, ",") & " )")

    Dim alDruck As ArrayList
    ' al is reused: from here on it holds {invoice ID, template} pairs instead of bare IDs. With
    ' bsiRepTemplate enabled every invoice gets strTemplate; otherwise the template comes from
    ' InitReportsList2 for the invoice's address category.
    al = New ArrayList
    ' An invoice is kept only when the "P" check of CustPrufungBeforePrint returns 0 or more.
    ' Certificates are filled for each kept invoice before printing.
    For I As Integer = 0 To DT.Rows.Count - 1
      'Ist Drucken enabled ?
      If C_Rech.CustPrufungBeforePrint(CInt(DT.Rows(I).Item("ID")), "P") >= 0 Then
        C_Rech.Fill_HabZertifikate(DT.Rows(I).Item("ID"))

        'sowohl Ansprecpartner und Text1,2 vom RechKopf
        'Ansprechpartern
        If bsiRepTemplate.Enabled = True Then
          'Template
          al.Add({DT.Rows(I).Item("ID"), strTemplate})
        Else
          'Nicht Automatische Abrechnung
          al.Add({DT.Rows(I).Item("ID"), InitReportsList2(CInt(DT.Rows(I).Item("ID_T_KAT_ADRESS")))})
        End If

        ' Example: two kept invoices without a payment type, numbered R1 and R2, give "R1, R2" for
        ' message FE-HV-14.
        If DT.Rows(I).Item("ID_T_ZAHLART").ToString = "" Then strRechNr = strRechNr & IIf(strRechNr = "", "", ", ") & DT.Rows(I).Item("NUMMER").ToString
      End If
    Next
    DT = Nothing

    ' FE-RE-23 means that no checked, unreleased invoice passed the print check.
    If al.Count = 0 Then
      C_MssgBox.Meldung("FE-RE-23")
      Exit Sub
    End If

    If strRechNr <> "" Then C_MssgBox.Meldung("FE-HV-14{" & strRechNr & "}", ucMssgBoxTyp.Information)

    alDruck = New ArrayList
    Dim strIDs As String = ""                   'Alle gedruckten 
    WaitFormDialog.ShowForm(Me, "Bitte warten ...", "Dateninitialisierung...")
    WaitFormDialog.SetWaitFormCaption(ColString.Item("2004") & " ...")


    Dim blDruck As Boolean
    For I As Integer = 0 To al.Count - 1
      Dim ID As Integer = al(I)(0)
      ' The second argument of EnableDruck is True only when exactly one invoice is printed.
      blDruck = C_Rech.EnableDruck(ID, (al.Count = 1))
      If blDruck = True Then
        WaitFormDialog.SetWaitFormDescription($"{I + 1} / {al.Count}")
        ' Only invoices whose sample print succeeds reach alDruck and strIDs. The custom add-on
        ' runs right after each of these prints.
        If C_Rech.Druck(Me, ID, C_Rech.ReportTyp.Probedruck, al(I)(1), False) = True Then 'Neuer Ausdruck
          C_Rech.ExecuteCustomAddOnDruck(Me, ID)
          alDruck.Add(ID)
          strIDs = strIDs & If(strIDs = "", "", ",") & ID
        End If
      End If
    Next I
    WaitFormDialog.CloseForm()

    ' When every print failed or was disabled, the message names the button, and no PDF or
    ' reminder follows.
    If alDruck.Count = 0 Then
      C_MssgBox.Meldung("FE-RE-14{" & bbiAusdruckProbe.Caption & "}")
      Exit Sub
    End If

    If strIDs <> "" Then
      Dim DTAdrKu As DataTable
      ' Finds each customer address of the printed invoices that has a journal entry flagged
      ' IST_ERINNERUNG. GROUP BY lists each address once, and the result goes to ShowErinnerung as
      ' a comma list.
      DTAdrKu = C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU FROM RECH_KOPF " &
                      " INNER JOIN ADR_JOURNAL ON ADR_JOURNAL.ID_ADR = RECH_KOPF.ID_ADR_KU AND ADR_JOURNAL.IST_ERINNERUNG =1 " &
                      " WHERE RECH_KOPF.ID IN (0" & strIDs & ") GROUP BY RECH_KOPF.ID_ADR_KU ")
      If DTAdrKu.Rows.Count > 0 Then
        Dim ADR_IDs As String = ""
        For I As Integer = 0 To DTAdrKu.Rows.Count - 1
          ADR_IDs = ADR_IDs & If(ADR_IDs = "", "", ",") & DTAdrKu.Rows(I).Item("ID_ADR_KU").ToString
        Next
        C_Adr.ShowErinnerung(ADR_IDs)
      End If
      DTAdrKu = Nothing
    End If

    Dim PDFFilename As String
    WaitFormDialog.ShowForm(Me, "Bitte warten ...", "Dateninitialisierung...")
    WaitFormDialog.SetWaitFormDescription(ColString.Item("2003") & " ...")
    ' ExportDokument gets the IDs actually printed and returns a file name. The viewer opens, and
    ' bolChange is set, only when that file exists.
    PDFFilename = C_Rech.ExportDokument(alDruck)
    WaitFormDialog.CloseForm()

    If IO.File.Exists(PDFFilename) = True Then
      Dim f As New F_ViewerPdf
      f.Run(PDFFilename)
      f.Dispose()
      bolChange = True
    End If

    ' In template mode the tree is refreshed for the focused category, or for 0 when no category
    ' row is focused.
    If bsiRepTemplate.Enabled = True Then      'Mit/ohne  template antworten
      Dim T_GP_VERANTW_ID As Integer = 0

      If gvAbr.FocusedRowHandle >= 0 Then
        T_GP_VERANTW_ID = gvAbr.GetFocusedRowCellValue("ID")
      End If

      refreshTreeview(T_GP_VERANTW_ID)
    End If


    RefreshGrid()
  End Sub


  ''' <summary>
  ''' Final print of the checked invoices. Each one is classified by IsWiederholungsdruck: 0 is a
  ''' standard print that must pass the "D" check, 1 is a reprint added without checks, and 2 ends
  ''' the whole action. The user confirms SI-RE-09 before anything is printed.
  ''' </summary>
  Private Sub bbiAusdruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusdruck.ItemClick
    Dim C_Dok_File As New LanreTo.C_Dok_File_Rech
    Dim al As New ArrayList
    Dim ColString As Collection

    Dim strRechNr As String = ""

    With gvMain
      .FocusInvalidRow()
      For I As Integer = 0 To .DataRowCount - 1
        If CBool(.GetRowCellValue(I, "AUSWAHL")) Then
          Dim rechnr As Integer = .GetRowCellValue(I, "ID")

          Select Case C_Dok_File.IsWiederholungsdruck(rechnr)
            Case 0     'Standart
              If C_Rech.CustPrufungBeforePrint(rechnr, "D") < 0 Then Continue For
              C_Rech.Fill_HabZertifikate(rechnr)
              al.Add(rechnr)
              ' The invoice number, or the ID when the number is empty, is listed for every
              ' standard invoice without a payment type.
              If .GetRowCellValue(I, "ZAHLART").ToString = "" Then strRechNr = strRechNr & IIf(strRechNr = "", "", ", ") & IIf(.GetRowCellValue(I, "NUMMER").ToString = "", rechnr, .GetRowCellValue(I, "NUMMER")).ToString
            Case 1     'Wiederholungsdruck
              al.Add(rechnr)
            Case 2     'No REpeatDruck
              ' Exit Sub leaves the entire handler, so invoices already collected are not printed
              ' either.
              Exit Sub
          End Select
        End If
      Next
    End With

    If al.Count = 0 Then
      C_MssgBox.Meldung("FE-GL-01")
      Exit Sub
    End If

    ' Unlike the sample print, a missing payment type stops the final print after the message.
    If strRechNr <> "" Then
      C_MssgBox.Meldung("FE-HV-14{" & strRechNr & "}")
      Exit Sub
    End If

    If C_MssgBox.Meldung("SI-RE-09", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
      'Druckmeldung mit Übersetzung
      ColString = C_Loc.LoadColString(0, "2003,2004")

      Dim CurrentTemplate As String = ""              'Type = 1

      'Laden des Templates für AutomAbrech
      If bbiAusdruck.Tag <> "" AndAlso (New System.IO.FileInfo(bbiAusdruck.Tag)).Exists Then CurrentTemplate = bbiAusdruck.Tag

      ' Called with 0 before any template is chosen, regardless of the template mode.
      InitReportsList2(0)
      'sowohl Ansprecpartner und Text1,2 vom RechKopf
      Dim DT As Data.DataTable = C_Data.Table(" SELECT ID,ID_T_KAT_ADRESS FROM RECH_KOPF WHERE ID IN ( 0" & Join(al.ToArray, ",") & " )")
      ' al now holds {ID, template} pairs, built by the same template rule as in the sample print.
      al = New ArrayList
      For I As Integer = 0 To DT.Rows.Count - 1
        'Ansprecpartern
        If bsiRepTemplate.Enabled = True Then
          al.Add({DT.Rows(I).Item("ID"), CurrentTemplate})
        Else
          al.Add({DT.Rows(I).Item("ID"), InitReportsList2(CInt(DT.Rows(I).Item("ID_T_KAT_ADRESS")))})
        End If
      Next
      DT = Nothing

      Dim alDruck As New ArrayList

      WaitFormDialog.ShowForm(Me, ColString.Item("2004"), "Dateninitialisierung...")

      ' Cancellation invoices and reprints go straight to the output list without being finalized.
      ' Any classification other than 0 or 1 skips the invoice.
      For I As Integer = 0 To al.Count - 1
        WaitFormDialog.SetWaitFormDescription($"{I + 1} / {al.Count}")
        Dim ID As Integer = al(I)(0)

        'Stornodruck 
        If C_Rech.IsStornoRechnung(ID) = True Then
          alDruck.Add(ID)
          Continue For
        End If

        Select Case C_Dok_File.IsWiederholungsdruck(ID)
          Case 0     'Standart
          Case 1     'Wiederholungsdruck
            alDruck.Add(ID)
            Continue For
          Case Else     'No REpeatDruck
            Continue For
        End Select

        'Standartdruck
        Dim bl As Boolean = False
        ' For a single invoice that fails the print check, the check runs again to show its
        ' message; bl stays False, so the invoice is neither finalized nor printed.
        If al.Count = 1 Then
          If C_Rech.EnableDruck(ID, False) = False Then
            C_Rech.EnableDruck(ID, True)  'Implizit
          Else
            bl = True
          End If
        Else
          bl = C_Rech.EnableDruck(ID, False)
        End If

        If bl = True Then
          ' Abschliessen runs only when EnableProbedruckDruck allows it, and its result replaces
          ' bl, so a failed finalization skips the print. When EnableProbedruckDruck is False, bl
          ' stays True and the invoice is printed without this step. The wait form is hidden while
          ' Abschliessen runs.
          If C_Rech.EnableProbedruckDruck(ID, False) = True Then
            WaitFormDialog.SetVisible = False
            bl = C_Rech.Abschliessen(Me, ID, al(I)(1), False)
            WaitFormDialog.SetVisible = True
          End If
        End If
        If bl = True Then
          ' Final print uses ReportTyp.Ausdruck with the template chosen for this invoice.
          If C_Rech.Druck(Me, ID, C_Rech.ReportTyp.Ausdruck, al(I)(1), False) = True Then
            C_Rech.ExecuteCustomAddOnDruck(Me, ID)
            alDruck.Add(ID)
          End If
        End If
      Next I
      WaitFormDialog.CloseForm()

      ' When nothing was printed, the message names the button and no PDF is exported.
      If alDruck.Count = 0 Then
        C_MssgBox.Meldung("FE-RE-14{" & bbiAusdruck.Caption & "}")
        Exit Sub
      End If

      Dim PDFFilename As String
      WaitFormDialog.ShowForm(Me, "Bitte warten ...", "Dateninitialisierung...")
      WaitFormDialog.SetWaitFormDescription(ColString.Item("2003") & " ...")
      ' The PDF is built only from alDruck, which holds cancellations, reprints and the standard
      ' prints that succeeded.
      PDFFilename = C_Rech.ExportDokument(alDruck)
      WaitFormDialog.CloseForm()
      If IO.File.Exists(PDFFilename) = True Then
        Dim f As New F_ViewerPdf
        f.Run(PDFFilename)
        f.Dispose()
        bolChange = True
      End If

      If bsiRepTemplate.Enabled = True Then      'Mit/ohne  template antworten
        Dim T_GP_VERANTW_ID As Integer = 0

        If gvAbr.FocusedRowHandle >= 0 Then
          T_GP_VERANTW_ID = gvAbr.GetFocusedRowCellValue("ID")
        End If
        refreshTreeview(T_GP_VERANTW_ID)
      End If

      RefreshGrid()
    End If
  End Sub

  ''' <summary>
  ''' Edits additional text 1 of the checked invoices that are not locked, using the same selection
  ''' rules as the header edit. Only locked rows give FE-RE-15.
  ''' </summary>
  Private Sub bbiZusText1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZusText1.ItemClick
    Dim ucZusTextRTF_edit As ucZusTextRTF_edit
    Dim al As New ArrayList
    Dim intGesperrt As Integer = 0
    Dim intFrei As Integer = 0

    gvMain.CloseEditor()

    'check ob vorhanden sind
    With gvMain
      For I As Integer = 0 To .DataRowCount - 1
        If CBool(.GetRowCellValue(I, "AUSWAHL")) Then
          If CBool(.GetRowCellValue(I, "GESPERRT")) Then
            intGesperrt += 1
          Else
            al.Add(.GetRowCellValue(I, "ID"))
            intFrei += 1
          End If
        End If
      Next
    End With

    If intFrei + intGesperrt = 0 Then
      C_MssgBox.Meldung("FE-GL-01")
      Exit Sub
    ElseIf intFrei = 0 Then 'keine Postionen aller Adressen ist gesperrt
      C_MssgBox.Meldung("FE-RE-15")
      Exit Sub
    ElseIf intGesperrt > 0 Then
      If C_MssgBox.Meldung("SI-RE-10", ucMssgBoxTyp.YesNo) = MsgBoxResult.No Then
        Exit Sub
      End If
    End If

    ucZusTextRTF_edit = New ucZusTextRTF_edit
    With ucZusTextRTF_edit
      .IDs = al
      ' The third argument selects the text slot: 1 here, 2 in bbiZusText2.
      .Run(0, "RECH_KOPF", 1, False, True)
    End With

    Dim Coll As Collection
    Coll = C_Loc.LoadColString(0, "836")

    ' Shows the control in a dialog titled with localized text 836. The grid is refreshed
    ' afterwards whatever the user did.
    ShowUserControlForm(ucZusTextRTF_edit, Coll("836") & StrDup(10, " ") & Text, True)
    ucZusTextRTF_edit.Dispose()

    RefreshGrid()

  End Sub

  ''' <summary>
  ''' Same as bbiZusText1, but for additional text 2, titled with localized text 837.
  ''' </summary>
  Private Sub bbiZusText2_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiZusText2.ItemClick
    Dim ucZusTextRTF_edit As ucZusTextRTF_edit
    Dim al As New ArrayList
    Dim intGesperrt As Integer = 0
    Dim intFrei As Integer = 0

    gvMain.CloseEditor()

    'check ob vorhanden sind
    With gvMain
      For I As Integer = 0 To .DataRowCount - 1
        If CBool(.GetRowCellValue(I, "AUSWAHL")) Then
          If CBool(.GetRowCellValue(I, "GESPERRT")) Then
            intGesperrt += 1
          Else
            al.Add(.GetRowCellValue(I, "ID"))
            intFrei += 1
          End If
        End If
      Next
    End With

    If intFrei + intGesperrt = 0 Then
      C_MssgBox.Meldung("FE-GL-01")
      Exit Sub
    ElseIf intFrei = 0 Then 'keine Postionen aller Adressen ist gesperrt
      C_MssgBox.Meldung("FE-RE-15")
      Exit Sub
    ElseIf intGesperrt > 0 Then
      If C_MssgBox.Meldung("SI-RE-10", ucMssgBoxTyp.YesNo) = MsgBoxResult.No Then
        Exit Sub
      End If
    End If

    ucZusTextRTF_edit = New ucZusTextRTF_edit
    With ucZusTextRTF_edit
      .IDs = al
      .Run(0, "RECH_KOPF", 2, False, True)
    End With

    Dim Coll As Collection
    Coll = C_Loc.LoadColString(0, "837")

    ShowUserControlForm(ucZusTextRTF_edit, Coll("837") & StrDup(10, " ") & Text, True)
    ucZusTextRTF_edit.Dispose()
    RefreshGrid()
    ucZusTextRTF_edit.Dispose()

  End Sub
  ''' <summary>
  ''' Puts the input focus on the invoice grid once the form is shown.
  ''' </summary>
  Private Sub F_Rech_AutomAbrech_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    C_Focus.SetFocus(Me, gcMain)
  End Sub

  ''' <summary>
  ''' Fills bsiModelle with the grouping models (relation AUTOM_RECH_GROUP) that bbiNeu hands to
  ''' C_Rech.NewAbrechnung; a negative ID selects the relation's standard model, as in F_Rech_Autom_Group.
  ''' </summary>
  Private Function InitModelle(ID_MODELS As Integer) As Boolean
    ' Rebuilds the model menu. Old items are disposed, then a default item is added (Tag empty,
    ' Name 0), then one item per stored model. The item whose ID equals ID_MODELS is applied
    ' through Model_Changed; the return value is True only when such an item exists. Example: -1
    ' looks up the standard model, say 12; with no row it stays -1 and the default item is
    ' applied. CInt("0" & text) turns an empty value into 0.
    Dim bolIsInit As Boolean = False
    If ID_MODELS < 0 Then
      Dim dtModels As DataTable = C_Data.Table(C_Uni.StandardModel("AUTOM_RECH_GROUP"))
      If dtModels.Rows.Count > 0 Then ID_MODELS = CInt("0" & dtModels.Rows(0)(0).ToString)
    End If
    CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

    bsiModelle.ItemLinks.Clear()
    Dim boiDefault As New BarButtonItem(rcRechWaren.Manager, C_Loc.LoadColString(0, "214", "")("214"))
    AddHandler boiDefault.ItemClick, AddressOf Model_Changed
    boiDefault.Tag = ""
    boiDefault.Name = 0
    ' boiLink starts as the default item's link. It is replaced only by the link of the matching
    ' model.
    Dim boiLink = bsiModelle.AddItem(boiDefault)
    Dim dt As DataTable = C_Data.Table("midetor_MODELS_REL_SEL", New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                     C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, "AUTOM_RECH_GROUP")})
    For i = 0 To dt.Rows.Count - 1
      Dim boi As New BarButtonItem(rcRechWaren.Manager, dt.Rows(i)("NAME").ToString)
      boi.Tag = dt.Rows(i)("MODEL").ToString
      boi.Name = dt.Rows(i)("ID").ToString
      If dt.Rows(i)("ID").ToString = ID_MODELS.ToString Then
        boiLink = bsiModelle.AddItem(boi)
        bolIsInit = True
      Else
        bsiModelle.AddItem(boi)
      End If
      AddHandler boi.ItemClick, AddressOf Model_Changed
    Next
    ' Called with e = Nothing, so Model_Changed reads the item from the link passed as sender.
    Call Model_Changed(boiLink, Nothing)
    Return bolIsInit
  End Function

  ''' <summary>
  ''' Copies caption, model text (Tag) and model ID (Name) of the chosen item into bsiModelle.
  ''' bsiModelle.Name is then read as the current model ID.
  ''' </summary>
  Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
    Dim item As BarItem = If(e Is Nothing, sender.Item, e.Item)
    bsiModelle.Caption = item.Caption
    bsiModelle.Tag = item.Tag
    bsiModelle.Name = item.Name
  End Sub

  Private Sub bbiAutomatGroup_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAutomatGroup.ItemClick
    ' A non-numeric Name, for example the default item's, becomes model 0.
    Dim ID_MODELS As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
    With New F_Rech_Autom_Group
      .Run(ID_MODELS)
      .Dispose()
    End With
    ' After the group dialog closes, the menu is rebuilt and the same model is reselected if it
    ' still exists. Otherwise the default item is applied.
    InitModelle(ID_MODELS)
  End Sub

  ''' <summary>
  ''' The ID of the focused invoice, or 0 (with the "nothing selected" message) when there is none.
  ''' </summary>
  Private Function FocusedRechKopf() As Integer
    ' Both grids need a focused row. The critical FE-GL-01 message is shown only for this case,
    ' not for an invoice open elsewhere.
    If gvMain.FocusedRowHandle < 0 OrElse gvAbr.FocusedRowHandle < 0 Then
      C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
      Return 0
    End If
    Dim id As Integer = CInt(gvMain.GetFocusedRowCellValue("ID"))
    ' An invoice open in its own form is left alone, as in bbiLoschen.
    If c_mdiRun.RunF_Rech_isOpen(id) Then Return 0
    Return id
  End Function

  ''' <summary>
  ''' After a contract is picked successfully, taxes are recomputed before the grid refresh.
  ''' </summary>
  Private Sub bbiVertrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVertrag.ItemClick
    Dim id As Integer = FocusedRechKopf()
    If id <> 0 AndAlso C_Rech.AuswahlVertrag(Me, id, False, "") Then
      C_Rech.MakeTaxes(id)
      RefreshGrid()
      bolChange = True
    End If
  End Sub

  ''' <summary>
  ''' Taxes are recomputed only when F_Abschlagszahlung.Run reports success.
  ''' </summary>
  Private Sub bbiAbschlag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbschlag.ItemClick
    Dim id As Integer = FocusedRechKopf()
    If id <> 0 AndAlso F_Abschlagszahlung.Run(id, False, "") Then
      C_Rech.MakeTaxes(id)
      RefreshGrid()
      bolChange = True
    End If
  End Sub

  ''' <summary>
  ''' The fixed amount asked in F_Rech_Autom_Fixpreis is stored for the fellings of the focused invoice
  ''' (HAB_KOPF.PREISKALK_FIXBETRAG); the invoice's lines then take the unit prices of invoice IdRechKopfAus less it.
  ''' </summary>
  Private Sub bbiFixpreis_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFixpreis.ItemClick
    ' Exit Sub inside the Using block still disposes the dialog.
    Dim id As Integer = FocusedRechKopf()
    If id = 0 Then Exit Sub
    Dim strBetrag As String = ""
    Using frm As New F_Rech_Autom_Fixpreis
      If Not frm.Run(strBetrag) Then Exit Sub
    End Using
    ' The amount is bound as a decimal(18,4) parameter. The affected HAB_KOPF rows are reached
    ' through RECH_HOLZ_HAB and HAB.
    C_Data.ExecuteSQL("UPDATE HAB_KOPF SET PREISKALK_FIXBETRAG = @BETRAG WHERE ID IN (SELECT HAB.ID_HAB_KOPF FROM RECH_HOLZ_HAB INNER JOIN HAB ON HAB.ID = RECH_HOLZ_HAB.ID_HAB WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = @ID)",
                      C_Data.ParBindDec("@BETRAG", 18, 4, strBetrag), C_Data.ParBindInt32("@ID", id))
    C_Rech.SaveColPreisAusRech(id, IdRechKopfAus)
    ' Taxes are recomputed after the line prices have changed.
    C_Rech.MakeTaxes(id)
    RefreshGrid()
    bolChange = True
  End Sub

  Private Sub bbiTabellen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiTabellen.ItemClick
    Dim id As Integer = FocusedRechKopf()
    ' The focused gvAbr row's ID is an address category ID. That category's TYP is passed to
    ' ArtikelSpalte.
    If id <> 0 AndAlso C_Rech.ArtikelSpalte(id, C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = @ID", {C_Data.ParBindInt32("ID", CInt(gvAbr.GetFocusedRowCellValue("ID")))}).Rows(0)(0).ToString, "") Then
      RefreshGrid()
      bolChange = True
    End If
  End Sub

  Private Sub bbiStorno_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiStorno.ItemClick
    Dim id As Integer = FocusedRechKopf()
    ' The last-but-one argument is True only when option BELEG_FUR_STORNO equals 1.
    If id <> 0 AndAlso C_Rech.Storno(Me, id, False, True, New ArrayList, C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1, False) Then
      RefreshGrid()
      bolChange = True
    End If
  End Sub
#End Region
End Class
