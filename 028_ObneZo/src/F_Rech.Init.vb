' Opens and closes the form for one RECH_KOPF record. Run takes an edit lock when modal and reads
' the record's release, cancellation, blocked and partial-payment state. It then creates the panel
' user controls, gives each the same id and read-only flag, wires the header buttons and layout,
' and shows the form. The widget view gets panel content through wvRechnung_QueryControl, which
' returns the controls Run created, so Run must create them before the form is shown. Maximized
' handlers swap in edit controls and collapse the ribbon, Restored handlers reload info panels
' after changes, and FormClosing blocks closing while an edit control is still editing.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget

Imports CalbeTra
Imports JalviVia
Imports GalleZa
Imports LanviVo
Imports WfpLocCore
Imports MidetorDocCore
Imports ObraBex
Imports DorlaVex
Imports ValvaLia


Partial Public Class F_Rech
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Init"

  ''' <summary>
  ''' pReadOnly can only be tightened here: a failed lock or a cancellation date switches it on, and
  ''' nothing switches it off. A lock is tried only for a modal open with an id above 0, so an id of
  ''' 0 or a non-modal open never locks.
  ''' </summary>
  Private Sub Run(ByVal pIdRechKopf As Integer, ByVal pReadOnly As Boolean, pTypKat As String, pIsModal As Boolean)
    If pIsModal Then
      If pIdRechKopf > 0 Then
        If Not C_Lock.LockOn("ID_RECH_KOPF", pIdRechKopf) Then pReadOnly = True
      End If
    End If

    ' These fields are shared by every handler below; IdRechKopf is also what GetSelectedIDs
    ' returns and what FormClosing unlocks and reports.
    IdRechKopf = pIdRechKopf
    bolReadOnly = pReadOnly
    bolChange = False
    KatTyp = pTypKat

    ' Add-ons get an "OPEN" call with the RECH_KOPF id here, which FormClosing pairs with a
    ' "CLOSE" call.
    Dim clFA As CalneRio.C_FormAction = New CalneRio.C_FormAction(Me)
    clFA.InitCustomActionMenu()
    clFA.CustomRibbonAction("RECHNUNG", AddressOf GetSelectedIDs)
    clFA.ExecuteCustomAddOn(Me.Name, "OPEN", CalneRio.FormActionParameter.FillParamters("RECH_KOPF", IdRechKopf))

    'TITLE FenstersteuerungsButtons
    docKunde.Caption = ColString("728")                       'Kunde
    docKopf.Caption = ColString("697")                        'Kopfdaten
    docHolz.Caption = ColString("831")                        'Artikeldaten
    docZusTextRTF.Caption = ColString("836")                  'ZusatzDaten
    docZusTextRTF2.Caption = ColString("837")                 'ZusatzDaten2
    docAbschlag.Caption = ColString("838")                    'Abschlagszahlung
    docpdf.Caption = ColString("390")                         'PDF Dokumente
    docVertrag.Caption = ColString("729")                     'Vertragdaten
    docHolzCust.Caption = ColString("4869")                   'Zusatzartikeldaten

    ' bolLoad is True only while the check items below are set from the database, and is reset
    ' before any panel is created.
    bolLoad = True

    ' With no matching row (for example id 0), every flag set from tblInfo becomes False, because
    ' each test checks Rows.Count > 0 first.
    Dim tblInfo As DataTable = C_Data.Table("" &
     " SELECT DATUM_GESPERRT, DATUM_STORNO, DATUM_FREIGABE , RECH_KOPF.IST_ABSCHLAGSZAHLUNG FROM RECH_KOPF" &
     " WHERE RECH_KOPF.ID = " & IdRechKopf)
    isAbchliessen = tblInfo.Rows.Count > 0 AndAlso Not IsDBNull(tblInfo.Rows(0).Item("DATUM_FREIGABE"))

    ' A cancelled record is always read-only, even if the lock was taken, and istStorned later
    ' selects the cancellation tab of the PDF panel.
    If tblInfo.Rows.Count > 0 AndAlso Not IsDBNull(tblInfo.Rows(0).Item("DATUM_STORNO")) Then
      bolReadOnly = True : istStorned = True
    End If

    bciGesperrt.Checked = tblInfo.Rows.Count > 0 AndAlso Not IsDBNull(tblInfo.Rows(0).Item("DATUM_GESPERRT"))


    'check ob Abbschlagszahlung Checkbox oder Buttonanzeigt
    bciAbschlagZahlung.Checked = tblInfo.Rows.Count > 0 AndAlso CBool(tblInfo.Rows(0)("IST_ABSCHLAGSZAHLUNG"))
    ' A partial-payment record shows the check item instead of the button and cannot maximize or
    ' float the article and partial-payment panels. The Else branch re-allows maximizing but
    ' leaves AllowFloat unchanged.
    If tblInfo.Rows.Count > 0 AndAlso CBool(tblInfo.Rows(0)("IST_ABSCHLAGSZAHLUNG")) Then
      bbiAbschlagszahlung.Visibility = BarItemVisibility.Never
      bciAbschlagZahlung.Visibility = BarItemVisibility.Always
      docHolz.Properties.AllowMaximize = DefaultBoolean.False
      docHolz.Properties.AllowFloat = DefaultBoolean.False
      docAbschlag.Properties.AllowMaximize = DefaultBoolean.False
      docAbschlag.Properties.AllowFloat = DefaultBoolean.False
    Else
      bbiAbschlagszahlung.Visibility = BarItemVisibility.Always
      bciAbschlagZahlung.Visibility = BarItemVisibility.Never
      docHolz.Properties.AllowMaximize = DefaultBoolean.True
      docAbschlag.Properties.AllowMaximize = DefaultBoolean.True
    End If
    tblInfo = Nothing

    bolLoad = False

    'Anlegen der Controls
    objKunde = New ucKunde()                                  'Kunde
    objKopfInfo = New ucKopf_info()                           'Kopfdaten
    objVertragInfo = New ucVertrag_info()                     'Vertragdaten
    objAbschlagInfo = New ucAbschlag_info()                   'Abschlagszahlung
    objArtikelEdit = New ucArtikel_edit()                     'Artikeldaten
    objHolzCustom = New ucHolzZustTable()                     'Zusatzartikeldaten
    objHolzInfo = New ucHolz_info()                           'Artikeldaten
    ' Both RTF panels use the same control type and are told apart only by the slot number 1 or 2
    ' passed to Run.
    objZusTextRTF1Info = New ucZusTextRTF_info()              'ZusatzDaten
    objZusTextRTF2Info = New ucZusTextRTF_info()              'ZusatzDaten2

    objKunde.Run(IdRechKopf, "RECH_KOPF")                     'Kunde
    objKopfInfo.Run(IdRechKopf)                               'Kopfdaten

    ' A missing row or a NULL contract id gives IdVertragKopf = 0, and that 0 is what the contract
    ' panel receives.
    Dim dtbVertrag As DataTable = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM RECH_KOPF WHERE ID = " & IdRechKopf)
    
    If dtbVertrag.Rows.Count = 0 OrElse IsDBNull(dtbVertrag.Rows(0).Item(0)) Then
         IdVertragKopf = 0
    Else 
         IdVertragKopf = dtbVertrag.Rows(0).Item(0) 
    End If

    objVertragInfo.Run(IdVertragKopf)                         'Vertragdaten
    ' Every panel after the header gets bolReadOnly Or the blocked flag, so a blocked record is
    ' shown read-only even when the lock was taken.
    objAbschlagInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked) 'Abschlagszahlung
    objArtikelEdit.Run("RECH_KOPF", IdRechKopf, bolReadOnly Or bciGesperrt.Checked)             'Artikeldaten
    objHolzCustom.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked, "RECH_HDS")               'Zusatzartikeldaten
    objHolzInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked)                             'Artikeldaten
    objZusTextRTF1Info.Run(IdRechKopf, "RECH_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)      'ZusatzDaten
    objZusTextRTF2Info.Run(IdRechKopf, "RECH_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)      'ZusatzDaten2

    ' The PDF panel loads its documents here, and its own ribbon bar is hidden.
    objPDFDocuments = New ucRechDocuments()
    objPDFDocuments.LoadDocuments(IdRechKopf)
    objPDFDocuments.ShowRibbonBar(False)

    'Labeln
    LoadFormStrings(Me, True)
    ' Form strings are loaded before RefreshCaption, so the caption is built after the labels are
    ' set.
    RefreshCaption()

    InitReportsList()
    InitReportsLieferscheinList()

    'zusätzliche Buttons
    docVertrag.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiVertrag, "VERTRAG"))
    ' Header buttons of all panels go to the same CustomButtonClick handler, and each button
    ' carries its own string key.
    AddHandler docVertrag.CustomButtonClick, AddressOf CustomButtonClick

    ' For a partial-payment record the article panel gets no price or HIZ button and no click
    ' handler.
    If Not bciAbschlagZahlung.Checked Then
      docHolz.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiPreise, "PREISE"))
      docHolz.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiHIZ, "HIZ"))
      AddHandler docHolz.CustomButtonClick, AddressOf CustomButtonClick
    End If

    docAbschlag.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiAbschlagDelete, "ABSCHLAG_DEL"))
    AddHandler docAbschlag.CustomButtonClick, AddressOf CustomButtonClick

    docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModel_Spalten, "ART_MODEL_SPALTEN"))
    docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiModelle, "ART_MODELLE"))
    docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtSpalten, "ART_SPALTEN"))
    docArtikel.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiArtPos, "ART_POS"))
    AddHandler docArtikel.CustomButtonClick, AddressOf CustomButtonClick

    docZusTextRTF.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt1Delete, "ZUS1TXTDEL"))
    AddHandler docZusTextRTF.CustomButtonClick, AddressOf CustomButtonClick

    docZusTextRTF2.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt2Delete, "ZUS2TXTDEL"))
    AddHandler docZusTextRTF2.CustomButtonClick, AddressOf CustomButtonClick

    docHolzCust.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTableHolz, "HOLZ_CUST_MODEL_SPALTEN"))
    AddHandler docHolzCust.CustomButtonClick, AddressOf CustomButtonClick


    InitModelle_Spalten(0)

    ' The default layout is set before LoadConfiguration, so a saved configuration can override
    ' it. The reset handler puts the article and extra-article panels side by side in rows 3 to 4,
    ' columns 0 and 1.
    Me.clVW = New C_WidgetView(wvRechnung)
    docHolzCust.RowIndex = -1
    docArtikel.ColumnSpan = 2

    clVW.LoadConfiguration(Me.Name)
    AddHandler clVW.OnResetConfigurationClick, Sub()
                                                 docArtikel.RowIndex = 3
                                                 docArtikel.RowSpan = 2
                                                 docArtikel.ColumnIndex = 0
                                                 docArtikel.ColumnSpan = 1

                                                 docHolzCust.RowIndex = 3
                                                 docHolzCust.RowSpan = 2
                                                 docHolzCust.ColumnIndex = 1
                                                 docHolzCust.ColumnSpan = 1

                                               End Sub

    ' Form position is restored after the layout configuration, and the article grid columns are
    ' then fitted to their content.
    Call C_Position.LoadFormDX(Me)
    objArtikelEdit.gvMain.BestFitColumns()

    'Buttons
    EnableButtons()
    'IsStorned-Document auswählen wenn in Optionen die Storno-Anzeige nicht ausgeschaltet ist

    If C_Optionen.GetNumber("BELEG_FUR_STORNO") <> 1 AndAlso istStorned Then
      ' A cancelled record opens on the cancellation tab only when the option BELEG_FUR_STORNO is
      ' not 1.
      objPDFDocuments.xtcPdfDocuments.SelectedTabPage = objPDFDocuments.xtpDocStorno
    End If

    ' ShowDialog blocks until the form closes, so in modal mode Run returns only after FormClosing
    ' has run; Show returns at once.
    If pIsModal Then
      JaldeRio.C_Language.LanguageComboTranslation(langComboTranslation)
      Me.ShowDialog()
    Else
      JaldeRio.C_Language.LanguageComboTranslation(langComboTranslation)
      Me.Show()
    End If
  End Sub

  ''' <summary>
  ''' bolVal combines read-only and blocked, as in Run, and drives the RTF panels and the
  ''' extra-table toggle.
  ''' </summary>
  Private Sub EnableButtons()

    Dim bolVal As Boolean = (bolReadOnly Or bciGesperrt.Checked)

    ' The RTF panel's Control may still be Nothing, and in that case it is skipped.
    If Not IsNothing(docZusTextRTF.Control) Then
      CType(docZusTextRTF.Control, ucZusTextRTF_info).SetReadOnly(bolVal)
    End If
    If Not IsNothing(docZusTextRTF2.Control) Then
      CType(docZusTextRTF2.Control, ucZusTextRTF_info).SetReadOnly(bolVal)
    End If

    tgsHolzZusTabelle.Enabled = Not bolVal

    rpgVersandmodul.Visible = C_VersandMail.IsModuleVisible()

    ' The mail-print buttons need an existing record, so an id of 0 disables them.
    bbiVersandMailDruck.Enabled = IdRechKopf > 0
    bbiVersandMailDruckBckg.Enabled = IdRechKopf > 0
  End Sub

#End Region

#Region "Form Events"

  ''' <summary>
  ''' Registered in Run for the "RECHNUNG" ribbon action; the Integer id is converted implicitly,
  ''' for example 42 becomes "42".
  ''' </summary>
  Public Function GetSelectedIDs() As String
    Return IdRechKopf
  End Function

  ''' <summary>
  ''' An edit panel is still being edited: the form stays open (message FE-GL-30, as when a panel is restored).
  ''' </summary>
  Private Sub MessageEdit()
    C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Achtung)
  End Sub

  ''' <summary>
  ''' The six maximized edit controls are checked in order, and the first one still editing cancels
  ''' closing before any add-on call, layout save or unlock.
  ''' </summary>
  Private Sub F_Rech_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    If Not IsNothing(docKopf.MaximizedControl) AndAlso CType(docKopf.MaximizedControl, ucKopf_edit).IsEditing Then
      MessageEdit()
      e.Cancel = True
      Exit Sub
    ElseIf Not IsNothing(docHolz.MaximizedControl) AndAlso CType(docHolz.MaximizedControl, ucHolz_edit).IsEditing Then
      MessageEdit()
      e.Cancel = True
      Exit Sub
    ElseIf Not IsNothing(docZusTextRTF.MaximizedControl) AndAlso CType(docZusTextRTF.MaximizedControl, ucZusTextRTF_edit).IsEditing Then
      MessageEdit()
      e.Cancel = True
      Exit Sub
    ElseIf Not IsNothing(docZusTextRTF2.MaximizedControl) AndAlso CType(docZusTextRTF2.MaximizedControl, ucZusTextRTF_edit).IsEditing Then
      MessageEdit()
      e.Cancel = True
      Exit Sub
    ElseIf Not IsNothing(docAbschlag.MaximizedControl) AndAlso CType(docAbschlag.MaximizedControl, ucAbschlag_edit).IsEditing Then
      MessageEdit()
      e.Cancel = True
      Exit Sub
    ElseIf Not IsNothing(docVertrag.MaximizedControl) AndAlso CType(docVertrag.MaximizedControl, ucVertragKopf_edit).IsEditing Then
      MessageEdit()
      e.Cancel = True
      Exit Sub
    Else

      ' A writable form must pass C_Rech.CheckDokument or closing is cancelled. Passing sets
      ' bolChange, so every writable close reports a change, even with no edits.
      If (e.Cancel = False) AndAlso bolReadOnly = False Then
        If Not C_Rech.CheckDokument(Me, IdRechKopf) Then e.Cancel = True : Exit Sub

        bolChange = True
      End If
    End If

    ' The add-on CLOSE call, layout save, unlock and MDI notice run for read-only closes too, and
    ' MDIFormClose receives bolChange and the id.
    Call New CalneRio.C_FormAction(Me).ExecuteCustomAddOn(Me.Name, "CLOSE", CalneRio.FormActionParameter.FillParamters("RECH_KOPF", IdRechKopf))

    Call C_Position.SaveFormDX(Me)
    Call C_Lock.LockOff("ID_RECH_KOPF", IdRechKopf)
    Call c_mdi.MDIFormClose(Me.Handle, bolChange, IdRechKopf)

  End Sub

  ''' <summary>
  ''' The widget view asks for each panel's content by the document's Tag, and an unknown tag leaves
  ''' e.Control unset.
  ''' </summary>
  Private Sub wvRechnung_QueryControl(ByVal sender As Object, ByVal e As QueryControlEventArgs) Handles wvRechnung.QueryControl
    Select Case e.Document.Tag
      Case "KUNDE"
        e.Control = objKunde
      Case "ABSCHLAG"
        e.Control = objAbschlagInfo
      Case "KOPF"
        e.Control = objKopfInfo
      Case "VERTRAG"
        e.Control = objVertragInfo
      Case "ARTIKEL"
        e.Control = objArtikelEdit
      Case "HOLZ_CUST"
        e.Control = objHolzCustom
      Case "HOLZ"
        e.Control = objHolzInfo
      Case "PDF"
        e.Control = objPDFDocuments
      Case "ZUSTEXT_RTF1"
        e.Control = objZusTextRTF1Info
      Case "ZUSTEXT_RTF2"
        e.Control = objZusTextRTF2Info
    End Select
  End Sub

  ''' <summary>
  ''' The edit control is created on the first maximize and reused afterwards. If it is already
  ''' editing, Run receives True so the edit state carries over.
  ''' </summary>
  Private Sub docKopf_Maximized(sender As Object, e As EventArgs) Handles docKopf.Maximized
    If CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl Is Nothing Then
      CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl = New ucKopf_edit()
    End If

    'Maximized Control
    Dim bolIsEditing As Boolean
    ' The type check compares the full type name as a string, so it depends on the namespace being
    ' ObneZo.
    If CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl IsNot Nothing AndAlso
           CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl.GetType.ToString = "ObneZo.ucKopf_edit" AndAlso
           CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucKopf_edit).IsEditing = True Then
      bolIsEditing = True
    End If

    CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucKopf_edit).Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked, bolIsEditing, False, False)

    ' The ribbon stays minimized while a panel is maximized; the Restored handlers undo this.
    rcRech.Minimized = True
    rcRech.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

    'Position Scale and Scroll Maximizded Control
    Call C_Position.LoadUctDX(sender.maximizedcontrol)

    'Not allow float forms
    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
  End Sub

  ''' <summary>
  ''' If the edit control is still editing, the message is shown and a maximize command is posted to
  ''' reopen the panel, and the ribbon and position steps below still run.
  ''' </summary>
  Private Sub docKopf_Restored(sender As Object, e As EventArgs) Handles docKopf.Restored
    'StartValues Maximized Control
    Dim uctKopf As ucKopf_edit = CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucKopf_edit)
    If uctKopf.IsEditing Then
      LanviVo.C_MssgBox.Meldung("FE-GL-30")                     'Datensatz eingeben, ändern oder löschen...noch nicht abgeschlossen.
      DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docKopf.Control.Parent.Handle, &HF030) 'SC_MAXIMIZE
    ElseIf uctKopf.IsChanged Then
      ' Taxes are recomputed before the header and partial-payment panels reload, because payment
      ' terms can change partial-payment values.
      Call C_Rech.MakeTaxes(IdRechKopf)
      CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucKopf_info).Run(IdRechKopf)
      objAbschlagInfo.Run(IdRechKopf, bolReadOnly Or bciGesperrt.Checked) 'Sonderfall: Rechnung und wir ändern Zahlungskondition, Skonto, SkontoDatum
      RefreshCaption()
      bolChange = True
    End If
    uctKopf = Nothing

    rcRech.Minimized = False
    rcRech.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default

    'Position Scale and Scroll Maximizded Control
    Call C_Position.SaveUctDX(sender.maximizedcontrol)

    sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
  End Sub

  ''' <summary>
  ''' Same pattern as docKopf_Maximized, but for RTF slot 2, without the type-name check or position
  ''' loading.
  ''' </summary>
  Private Sub docZusTextRTF2_Maximized(sender As Object, e As EventArgs) Handles docZusTextRTF2.Maximized
    If CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl Is Nothing Then
      CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl = New ucZusTextRTF_edit()
    End If

    'Maximized Control
    Dim bolIsEditing As Boolean
    If CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit).IsEditing Then
      bolIsEditing = True
    End If
    CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit).Run(IdRechKopf, "RECH_KOPF", 2, bolReadOnly Or bciGesperrt.Checked, bolIsEditing)

    rcRech.Minimized = True
    rcRech.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

    'keine zwei überlappende Fenster
    sender.Properties.AllowDragging = DefaultBoolean.False
  End Sub

  ''' <summary>
  ''' Reloads the slot 2 info panel only when the edit control's bolChange is set, and then marks
  ''' the form changed for the MDI notice.
  ''' </summary>
  Private Sub docZusTextRTF2_Restored(sender As Object, e As EventArgs) Handles docZusTextRTF2.Restored
    Dim uctZusTextRTF2 As ucZusTextRTF_edit = CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit)
    If uctZusTextRTF2.IsEditing Then
      LanviVo.C_MssgBox.Meldung("FE-GL-30")                     'Datensatz eingeben, ändern oder löschen...noch nicht abgeschlossen.
      DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, Me.docZusTextRTF2.Control.Parent.Handle, &HF030) 'SC_MAXIMIZE
    ElseIf uctZusTextRTF2.bolChange Then
      CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucZusTextRTF_info).Run(IdRechKopf, "RECH_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)
      bolChange = True
    End If
    uctZusTextRTF2 = Nothing

    rcRech.Minimized = False
    rcRech.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default

    sender.Properties.AllowDragging = DefaultBoolean.True
  End Sub

#End Region

End Class
