' Hosts a tab control of three address pages and gives each page its own child control, created
' lazily the first time the page is selected or used. The IAdrTabControls members here mostly
' forward to the child of the selected page, so the control acts as a frame around whichever page
' is active. EnableButtons drives the ribbon: its argument is True for browse mode and False for
' edit mode, and the enabled state of the save button is the edit flag. For a new address, each
' successful save moves on to the next page until the third page is saved. Run must be called
' first, since it loads the category and the first child.
Imports LanviVo
Imports WfpLocCore
Imports WfpLocCore.C_Loc
Imports DorlaVex
Imports Bars = DevExpress.XtraBars
Imports BarsRibbon = DevExpress.XtraBars.Ribbon
Imports Tabs = DevExpress.XtraTab

Partial Public Class ucAdrTab
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'Parameter
    'lokale Variablen
    Private bolIsNewAdr As Boolean = False
    ''' <summary>
    ''' Zero means the address has not been saved yet. ActionSave replaces it with the returned id,
    ''' and children receive it through getUserControl.
    ''' </summary>
    Private _Id_Adr As Integer = 0
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(ByVal value As Integer)
            _Id_Adr = value
        End Set
    End Property

    ''' <summary>
    ''' The getter ORs this with the form's main read-only flag, so setting False cannot lift a
    ''' read-only state imposed by the form.
    ''' </summary>
    Private _IsReadOnly As Boolean = False
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Only ever set to True in this file: after a save, after a report info change, or when
    ''' Closing finds a changed child.
    ''' </summary>
    Private _IsChanged As Boolean = False

    Private _AdrTab As String = ""
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property

    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    ''' <summary>
    ''' Returns the same backing field as IdAdr.
    ''' </summary>
    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            Return _Id_Adr
        End Get
    End Property

    ''' <summary>
    ''' Edit mode is read from the save button rather than from a separate flag, because
    ''' EnableButtons(False) is what enables that button.
    ''' </summary>
    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            Return bbiSpeichern.Enabled
        End Get
    End Property

    ''' <summary>
    ''' Stores the form parameters that Run, the read-only checks and the cloned child parameters
    ''' rely on.
    ''' </summary>
    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)
        ' This call is required by the designer.
        InitializeComponent()
        frmParameter = pfrmParameter
    End Sub

    Public Sub Run() Implements IAdrTabControls.Run
        'tab anzeigen
        xtpAdresse1.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_ADRESSE1")
        ' Page visibility comes from user rights, one node per page.
        xtpAdresse2.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_ADRESSE2")
        xtpAdresse3.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_ADRESSE3")

        ' Creates the child of the initially selected page (checkOnly False), so that the
        ' RefreshData and EnableButtons calls below find a control to forward to.
        getUserControl(xtcAdr.SelectedTabPage, False)

        'Textinfos und Liste der Programmpunkte laden
        C_Loc.LoadFormStrings(Me, "ucAdrTab", True)

        'Individuelle Berichte initialisieren
        Dim frmAction As New C_FormAction(Me, "F_Adresse")
        frmAction.InitCustomActionMenu()
        ' The lambda is evaluated when the action runs, so an add-on started after the first save
        ' receives the new id rather than 0.
        frmAction.CustomRibbonAction("ADR_TAB", Function() CStr(Me.IdAdr))
        ' iv reloads the data once an add-on has finished.
        AddHandler frmAction.ActionAfterAddonExecuted, AddressOf iv

        'EingabePlicht refresh
        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)

        'geladene Berichte an Adresse binden
        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)

        'StammDaten aktualisieren
        itemAdrKategorie = C_AdrItemKategorie.GetAdrKategorie(IdAdr, frmParameter.AdrKatTyp)
        ' The dispatch-profile button is shown only when the current user's row exists and its
        ' VERSANDPROFIL column is true.
        Dim dtVPr As DataTable = C_Data.Table("SELECT VERSANDPROFIL FROM USERS WHERE ID =" & C_SharedData.ID_User)
        If dtVPr.Rows.Count > 0 AndAlso dtVPr.Rows(0).Item("VERSANDPROFIL") Then
            bbiJALVEVIAVersand.Visibility = Bars.BarItemVisibility.Always
        Else
            bbiJALVEVIAVersand.Visibility = Bars.BarItemVisibility.Never
        End If
        dtVPr = Nothing

        'Toolbar refresh
        RefreshData(frmParameter.ID_Item)
        ' Must follow the category lookup above, because EnableButtons reads
        ' itemAdrKategorie.istMandant.
        EnableButtons(True)

        ' Marks the start of the new-address flow that ActionSave steps through page by page.
        bolIsNewAdr = (IdAdr = 0)

        'edit
        If IdAdr = 0 Then
            ' A new address opens straight into edit mode.
            ActionEdit(True)
        End If
    End Sub

    ''' <summary>Buttons in Toolbar an Eingabestatus anpassen</summary>
    Public Sub EnableButtons(ByVal Value As Boolean) Implements IAdrTabControls.EnableButtons
        bbiBearbeiten.Enabled = Value
        ' Edit is shown on any of the three address pages and hidden on any other page.
        bbiBearbeiten.Visibility = If(xtcAdr.SelectedTabPage.Name = xtpAdresse1.Name Or xtcAdr.SelectedTabPage.Name = xtpAdresse2.Name Or xtcAdr.SelectedTabPage.Name = xtpAdresse3.Name, Bars.BarItemVisibility.Always, Bars.BarItemVisibility.Never)
        ' The save, save-and-close, cancel and logo buttons work inverted: they are enabled only
        ' in edit mode.
        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLogoAdd.Enabled = Not Value
        bbiLogoDel.Enabled = Not Value
        bbiRoute.Enabled = Value
        bbiR_ADR01.Visibility = Bars.BarItemVisibility.Never
        bbiInfo.Enabled = Value
        bbiInfo.Visibility = IIf(xtcAdr.SelectedTabPage.Name = xtpAdresse1.Name Or xtcAdr.SelectedTabPage.Name = xtpAdresse2.Name Or xtcAdr.SelectedTabPage.Name = xtpAdresse3.Name, Bars.BarItemVisibility.Always, Bars.BarItemVisibility.Never)
        bbiAlert.Enabled = Value
        bbiJALVEVIAVersand.Enabled = Value
        bbiWebBenutzer.Enabled = Value
        bbiAclBerichtInfo.Enabled = bbiBearbeiten.Enabled
        bbiAclBerichtInfoKopf.Enabled = bbiBearbeiten.Enabled
        bbiAclBerichtInfoFuss.Enabled = bbiBearbeiten.Enabled
        ' Enabled only when the option MAP_ALLOW is exactly "1". Any other text, including an
        ' empty one, disables it.
        bbiKoordinaten.Enabled = Not (LanviVo.C_Optionen.GetText("MAP_ALLOW") <> "1")

        'sichtbarkeit nach tab wechsel
        bbiLogoAdd.Visibility = If(xtcAdr.SelectedTabPage.Name = xtpAdresse1.Name, Bars.BarItemVisibility.Always, Bars.BarItemVisibility.Never)
        bbiLogoDel.Visibility = If(xtcAdr.SelectedTabPage.Name = xtpAdresse1.Name, Bars.BarItemVisibility.Always, Bars.BarItemVisibility.Never)
        bbiKoordinaten.Visibility = If(xtcAdr.SelectedTabPage.Name = xtpAdresse1.Name, Bars.BarItemVisibility.Always, Bars.BarItemVisibility.Never)
        bbiRoute.Visibility = If(xtcAdr.SelectedTabPage.Name = xtpAdresse1.Name, Bars.BarItemVisibility.Always, Bars.BarItemVisibility.Never)
        ' The three report info buttons appear only for a client-type category on page 1 or 2. The
        ' next two lines copy this visibility.
        bbiAclBerichtInfo.Visibility = If(itemAdrKategorie.istMandant AndAlso (xtcAdr.SelectedTabPage.Name = xtpAdresse1.Name Or xtcAdr.SelectedTabPage.Name = xtpAdresse2.Name), Bars.BarItemVisibility.Always, Bars.BarItemVisibility.Never)
        bbiAclBerichtInfoFuss.Visibility = bbiAclBerichtInfo.Visibility
        bbiAclBerichtInfoKopf.Visibility = bbiAclBerichtInfo.Visibility
        bbiAnruf.Enabled = Value
        ' When the form was opened for an incoming call, the call button is always hidden.
        ' Otherwise it appears only on page 1 with a TAPI license.
        If frmParameter.ActionName = "Ja_receiveCall" Then
            bbiAnruf.Visibility = Bars.BarItemVisibility.Never
        ElseIf xtcAdr.SelectedTabPage.Name = xtpAdresse1.Name AndAlso C_SharedData.Lizenz("TAPI") Then
            bbiAnruf.Visibility = Bars.BarItemVisibility.Always
        Else
            bbiAnruf.Visibility = Bars.BarItemVisibility.Never
        End If

        ' Each ribbon group is shown only if at least one of its buttons is visible, which avoids
        ' empty groups.
        rpgSpecialAktionen.Visible = (bbiLogoAdd.Visibility = Bars.BarItemVisibility.Always) Or (bbiLogoDel.Visibility = Bars.BarItemVisibility.Always)

        ' KI-Aktionsbutton Sichtbarkeit
        Dim aiAvailable As Boolean = C_FormAction.AIAdrPrefillAvailable IsNot Nothing AndAlso C_FormAction.AIAdrPrefillAvailable.Invoke()
        ' AI prefill can be clicked only while editing an address that has not been saved yet
        ' (IdAdr = 0).
        bbiKIAusfuellen.Enabled = Not Value AndAlso IdAdr = 0
        bbiKIAusfuellen.Visibility = If(aiAvailable AndAlso xtcAdr.SelectedTabPage.Name = xtpAdresse1.Name, Bars.BarItemVisibility.Always, Bars.BarItemVisibility.Never)

        ' bbiWebBenutzer visibility is not set in this method, so its current state is used here.
        rpgErweiterteSpecialAktionen.Visible = (bbiKoordinaten.Visibility = Bars.BarItemVisibility.Always) Or (bbiRoute.Visibility = Bars.BarItemVisibility.Always) Or (bbiWebBenutzer.Visibility = Bars.BarItemVisibility.Always) Or (bbiKIAusfuellen.Visibility = Bars.BarItemVisibility.Always)

        'Internet & EMail aktivieren
        bbiInternet.Enabled = Value
        bbiEmail.Enabled = Value
        bbiInternet.Visibility = If(xtcAdr.SelectedTabPage.Name = xtpAdresse2.Name, Bars.BarItemVisibility.Always, Bars.BarItemVisibility.Never)
        bbiEmail.Visibility = If(xtcAdr.SelectedTabPage.Name = xtpAdresse1.Name, Bars.BarItemVisibility.Always, Bars.BarItemVisibility.Never)
        rpgInternet.Visible = (bbiEmail.Visibility = Bars.BarItemVisibility.Always) Or (bbiInternet.Visibility = Bars.BarItemVisibility.Always)

        bbiClose.Enabled = Value

        'Alle außer aktuellen TabPage sperren
        For i As Integer = 0 To xtcAdr.TabPages.Count - 1
            ' In edit mode every other page is disabled, so the user cannot switch pages mid-edit.
            ' Browse mode enables them again. The current page is never touched.
            If xtcAdr.SelectedTabPageIndex <> i Then
                xtcAdr.TabPages(i).PageEnabled = Value
            End If
        Next

        ' Returning to browse mode moves focus back to the ribbon.
        If Value And xtcAdr.SelectedTabPage IsNot Nothing Then rcAdr.Focus()

        ' Runs after all the visibility settings above.
        C_Menu.SetRibbonObjectVisibility(rcAdr)

        ' Uses the check-only lookup, so no child is created here if the page has none yet.
        getUserControl()?.EnableButtons(Value)

        ' Lets subscribers react to each change of button state.
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    ''' <summary>Form Inhalt </summary>
    Public Sub ValueData() Implements IAdrTabControls.ValueData

    End Sub

    ''' <summary>Form mit aktuellen Daten füllen</summary>
    Public Sub RefreshData(ByVal IdItem As Integer) Implements IAdrTabControls.RefreshData
        ' Forwards IdAdr rather than the IdItem argument, so the child always loads the current
        ' address.
        Dim usrCtrl As IAdrTabControls = getUserControl()
        If usrCtrl Is Nothing Then Return
        usrCtrl.RefreshData(IdAdr)
    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' Only pages whose child already exists are visited, because checkOnly True returns
        ' Nothing for empty pages. The result is True whatever the children report.
        For i As Integer = 0 To xtcAdr.TabPages.Count - 1
            Dim uc As IAdrTabControls = getUserControl(xtcAdr.TabPages(i), True)
            If uc IsNot Nothing Then
                uc.Closing()
                If uc.IsChanged Then _IsChanged = True
            End If
        Next

        Return True
    End Function

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        Return False
    End Function

    ''' <summary>Form Inhalt (Speichern)</summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        ' Saving is done only by the child of the selected page. With no child, 0 is returned as
        ' failure.
        Dim uc As IAdrTabControls = getUserControl()
        If uc Is Nothing Then Return 0

        Dim lastId As Integer = uc.ActionSave()
        ' A result of 0 or less counts as failure, leaving edit mode and the buttons unchanged so
        ' the user can keep typing.
        If lastId > 0 Then
            frmParameter.ID_ADR = lastId
            IdAdr = lastId

            'Action bei Neuanlage
            If bolIsNewAdr Then
                ' bolIsNewAdr stays True across the pages of a new address, so this fires after
                ' each successful save in that flow.
                RaiseEvent OnCustomAction(IdAdr, "NEW_ADR")
            End If

            _IsChanged = True

            ' Leaves edit mode. This also re-enables the other pages, which edit mode had
            ' disabled, before the page switch below.
            EnableButtons(True)

            ' Save-and-close ends the new-address flow at once, so the caller can close the form
            ' without stepping through the remaining pages.
            If bbiSpeichernClose.Tag = "SAVE_CLOSE" Then
                bolIsNewAdr = False
                Return lastId
            End If

            If bolIsNewAdr Then
                ' New-address flow: saving page 1 opens page 2 in edit mode, and page 2 opens page
                ' 3. Saving page 3 ends the flow and reports the save. Changing the page triggers
                ' SelectedPageChanging, which creates the next child with the new id.
                Select Case xtcAdr.SelectedTabPage.Name
                    Case xtpAdresse1.Name
                        xtcAdr.SelectedTabPage = xtpAdresse2
                        ActionEdit(False)

                    Case xtpAdresse2.Name
                        xtcAdr.SelectedTabPage = xtpAdresse3
                        ActionEdit(False)

                    Case xtpAdresse3.Name
                        bolIsNewAdr = False
                        RaiseEvent OnButtonSaveClick(lastId)
                End Select
            Else
                RaiseEvent OnButtonSaveClick(lastId)
            End If
        End If

        Return lastId
    End Function

    ''' <summary>Form Inhalt (Bearbeiten)</summary>
    Public Function ActionEdit(ByVal isNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        ' Clears any save-and-close marker left by an earlier attempt, so a plain save later is
        ' not treated as save-and-close.
        bbiSpeichernClose.Tag = ""

        Dim uc As IAdrTabControls = getUserControl()
        If uc Is Nothing Then Return False

        ' The child's read-only state is checked, not this control's, because the child applies
        ' the rights of its own page.
        If uc.IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' A custom check can veto editing for this address and page.
        If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then Return False

        ' Buttons switch to edit mode before the child starts editing.
        EnableButtons(False)

        uc.ActionEdit(isNew)

        Return True
    End Function

    ''' <summary>Form Inhalt (Editieren abbrechen)</summary>
    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        ' With no child on the page, cancel does nothing and the buttons stay as they are.
        Dim uc As IAdrTabControls = getUserControl()
        If uc IsNot Nothing Then
            uc.ActionEditCancel()
            EnableButtons(True)
        End If
    End Sub

    Private Sub xctAdr_Click(sender As Object, e As EventArgs) Handles xtcAdr.Click
        'nur ausführen wenn button Bbeiten wieder normal anzeigen
        If bbiSpeichern.Enabled = False Then
            ' The main read-only flag or a missing page forces read-only for every page.
            If frmParameter.IsReadOnlyMain Or xtcAdr.SelectedTabPage Is Nothing Then
                IsReadOnly = True

            Else
                Select Case xtcAdr.SelectedTabPage.Name
                    Case xtpAdresse1.Name
                        IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ADRESSE1")

                    Case xtpAdresse2.Name
                        IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ADRESSE2")

                    Case xtpAdresse3.Name
                        IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ADRESSE3")

                End Select
            End If
            EnableButtons(True)
        End If
    End Sub

    Private Sub xctAdr_SelectedPageChanging(sender As Object, e As Tabs.TabPageChangingEventArgs) Handles xtcAdr.SelectedPageChanging
        ' Builds the child of the incoming page before it is shown (checkOnly False). Unnamed
        ' pages are skipped.
        If e.Page IsNot Nothing AndAlso e.Page.Name <> "" Then getUserControl(e.Page, False)
        Return
    End Sub

    Private Function getUserControl() As IAdrTabControls
        ' Check-only lookup on the selected page: returns the existing child or Nothing, and never
        ' creates one.
        Return getUserControl(xtcAdr.SelectedTabPage, True)
    End Function

    Private Function getUserControl(ByVal selectedTabPage As Tabs.XtraTabPage, ByVal checkOnly As Boolean) As IAdrTabControls
        'UserControlm bestimmen
        Dim ucAdrTabAktive As IAdrTabControls
        ' checkOnly stops creation: an empty page yields Nothing.
        If checkOnly AndAlso selectedTabPage.Controls.Count = 0 Then Return Nothing
        If selectedTabPage.Controls.Count = 0 Then
            Dim lagStrings As Collection = C_Loc.LoadColString(0, "205,311", "")
            ' A wait form stays open while the child is built and runs its Run, and is closed on
            ' both exit paths.
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me.ParentForm, GetType(ValvaLia.WaitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(lagStrings("311"))
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(lagStrings("205"))
            Dim uc As DevExpress.XtraEditors.XtraUserControl = Nothing
            ' The page name chooses the child class. An unknown page falls back to the page-1
            ' control. Each child gets frmParameter.Clone instead of the shared instance.
            Select Case selectedTabPage?.Name
                Case xtpAdresse1.Name
                    uc = New ucAdr1(frmParameter.Clone)
                Case xtpAdresse2.Name
                    uc = New ucAdr2(frmParameter.Clone)
                Case xtpAdresse3.Name
                    uc = New ucAdr3(frmParameter.Clone)
                Case Else
                    uc = New ucAdr1(frmParameter.Clone)
            End Select

            'UsrControl holen und halten
            If uc Is Nothing Then
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
                Return Nothing
            End If

            ' The child is added as the page's first control, which the lookup in the Else branch
            ' relies on through Controls(0).
            selectedTabPage.Controls.Add(uc)
            uc.Dock = DockStyle.Fill
            ucAdrTabAktive = CType(uc, IAdrTabControls)
            ' Id and page name must be set before Run, which loads the child's data.
            ucAdrTabAktive.IdAdr = IdAdr
            ucAdrTabAktive.AdrTab = selectedTabPage?.Name
            ucAdrTabAktive.Run()

            ' Cancelling in any child ends the new-address flow.
            AddHandler ucAdrTabAktive.OnButtonCancelEditClick, Sub()
                                                                   bolIsNewAdr = False
                                                               End Sub
            AddHandler ucAdrTabAktive.OnCustomAction, AddressOf OnCustomActionData
            ucAdrTabAktive = Nothing

            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)

            Return CType(uc, IAdrTabControls)

        Else
            ' An existing child is updated with the current id on each lookup. For example, a
            ' page-1 child created while IdAdr was 0 receives the id returned by its first save
            ' the next time it is looked up.
            ucAdrTabAktive = CType(selectedTabPage.Controls(0), IAdrTabControls)
            ucAdrTabAktive.IdAdr = IdAdr
            Return ucAdrTabAktive
        End If
    End Function

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As Bars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As Bars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As Bars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' The tag tells ActionSave to end the new-address flow and return without switching pages.
        bbiSpeichernClose.Tag = "SAVE_CLOSE"
        bbiSpeichern.PerformClick()

        'Wen alles OK, dann Form sonst weiter eingeben
        If bbiSpeichern.Enabled = False Then bbiClose.PerformClick()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As Bars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Clearing the flag ends the new-address flow before the child discards its edits.
        bolIsNewAdr = False
        ActionEditCancel()

        'Bei Neuanlage ohne Datensaz dann auch die Maske schließen
        If IdAdr = 0 Then
            Me.ParentForm.Close()
        Else
            RaiseEvent OnButtonCancelEditClick()
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As Bars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' OnButtonCloseClickEvent is the delegate behind the event. With no subscriber, the parent
        ' form is closed directly.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            Me.ParentForm?.Close()
        End If
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As Bars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim frm As New F_Alert
        frm.RunInForm("ADR", IdAdr)
        frm.Dispose()
    End Sub

    Private Sub bbiJALVEVIAVersand_ItemClick(sender As Object, e As Bars.ItemClickEventArgs) Handles bbiJALVEVIAVersand.ItemClick
        Dim fFhpp As New F_Adr_JALVEVIAVersandprofile
        ' The dialog gets this control's read-only state, so form-level read-only also applies
        ' there.
        fFhpp.Run(Me.IsReadOnly, IdAdr, frmParameter.AdrKatTyp)
        fFhpp.Dispose()
    End Sub

    Private Sub bbiAclBerichtInfoKopf_ItemClick(sender As Object, e As Bars.ItemClickEventArgs) Handles bbiAclBerichtInfoKopf.ItemClick
        Dim fBerichtInfo As New F_Adr_BerichtInfo
        Dim isBerichtChanged As Boolean = fBerichtInfo.Run(Me.IsReadOnly, IdAdr, "ACL_ORG_BERICHTINFO_KOPF")
        fBerichtInfo.Dispose()

        ' Only a reported change marks the control as changed and reloads the current page.
        If isBerichtChanged = True Then
            _IsChanged = True
            RefreshData(IdAdr)
        End If
    End Sub

    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub iv(ByVal AddonID As Integer)
        RefreshData(IdAdr)
    End Sub
End Class
