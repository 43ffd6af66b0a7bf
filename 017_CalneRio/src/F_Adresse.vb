' Shows one address record in a tabbed window, either as a modal dialog or as an MDI child, and
' creates each tab's user control only when that tab is first needed. Run takes the record lock
' for modal use, builds the shared form parameters and the address category, sets tab visibility
' from rights nodes and opens the window. Loaded tab controls report back through events: saves
' drive a new address from tab to tab, and custom actions toggle edit mode or adopt a new id.
' Closing resolves unsaved edits, runs the number and category checks and lets every loaded tab
' veto, then releases the lock and notifies the MDI parent.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraTab
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports WfpLocCore
Imports LanreTo

Public Class F_Adresse


    ''' <summary>
    ''' Id of the shown address, where 0 means a new record not yet saved; OnSaveData or a NEW_ADR
    ''' action replace it, and Run writes it back to the caller's ByRef argument.
    ''' </summary>
    Private IdAdr As Integer = 0
    ''' <summary>
    ''' Built once in Run; each tab control gets its own clone, while ID_ADR on this instance is
    ''' updated after the first save on the address tab.
    ''' </summary>
    Private frmParamters As C_AdrFormParameter

    ''' <summary>
    ''' Category flags of the address; they gate the Waldb, Quasator, Ansprech, Lohn and Foerderung
    ''' tabs and choose the tab that follows the bank tab for a new address.
    ''' </summary>
    Private itemAdrKategorie As C_AdrItemKategorie

    ''' <summary>
    ''' Set during closing when any loaded tab reports IsChanged; RunModal returns it and
    ''' MDIFormClose receives it.
    ''' </summary>
    Private isChange As Boolean = False
    ''' <summary>
    ''' True when the caller asked for read-only or the modal lock failed; every tab click then
    ''' forces bolReadOnly to True.
    ''' </summary>
    Private isReadOnlyMain As Boolean = False
    Private bolReadOnly As Boolean = False
    ''' <summary>
    ''' True while a new address moves through the address, bank and follow-up tabs; a save on
    ''' another tab or a cancel in any control clears it.
    ''' </summary>
    Private bolIsNewAdr As Boolean = False

    ''' <summary>
    ''' Mirrors the current tab's edit mode from the ENABLEBUTTONS action; while True, tab clicks
    ''' keep the previous bolReadOnly.
    ''' </summary>
    Private bolIsEditMode As Boolean = False
    Private bolLockTaken As Boolean = False

    ''' <summary>
    ''' Localized strings 205 and 311, used as the wait form description and caption while a tab
    ''' control is built.
    ''' </summary>
    Private ColString As Collection = C_Loc.LoadColString(0, "205,311", "")

#Region "RunMdiF_RunModalForm"

    ''' <summary>
    ''' Blocks until the dialog closes, so the ByRef id then holds the final id, e.g. the id of an
    ''' address created from 0; returns True if any loaded tab reported a change.
    ''' </summary>
    Public Function RunModal(ByRef pIdAdrByRef As Integer, ByVal pReadOnly As Boolean,
                             ByVal pTyp As String) As Boolean
        Run(pIdAdrByRef, pReadOnly, pTyp, "", True)
        Return isChange
    End Function

    ''' <summary>
    ''' Show returns at once, so the id written back to the caller is still the starting id.
    ''' </summary>
    Public Sub RunMDI(ByRef pIdAdrByRef As Integer, ByVal pReadOnly As Boolean, ByVal pTyp As String)
        Run(pIdAdrByRef, pReadOnly, pTyp, "", False)
    End Sub

    Public Sub RunMDI(ByRef pIdAdrByRef As Integer, ByVal pReadOnly As Boolean, ByVal pTyp As String,
                      ByVal pAction As String)
        Run(pIdAdrByRef, pReadOnly, pTyp, pAction, False)
    End Sub

    Private Sub Run(ByRef pIdAdrByRef As Integer, ByVal pReadOnly As Boolean, ByVal pTyp As String,
                    ByVal pAction As String, ByVal pModal As Boolean)
        If pModal Then
            ' For an existing id the modal form takes the lock itself; if LockOn returns False the
            ' window still opens, but read-only. Id 0 takes no lock.
            If pIdAdrByRef > 0 AndAlso Not C_Lock.LockOn("ID_ADR", pIdAdrByRef) Then
                pReadOnly = True
            ElseIf pIdAdrByRef > 0 Then
                bolLockTaken = True
            End If
        ElseIf pIdAdrByRef > 0 AndAlso Not pReadOnly Then
            ' A writable window opened through c_mdiRun.RunF_Adr holds the lock its caller took.
            bolLockTaken = True
        End If
        bolIsNewAdr = pIdAdrByRef = 0
        ' An empty action becomes "NEW" for id 0 and "" otherwise; a given action passes
        ' unchanged, e.g. RunMDI(0, False, pTyp) yields "NEW".
        frmParamters = C_AdrFormParameter.FillParamters(pIdAdrByRef, pReadOnly, pTyp, 0,
                                                        If(pAction = "", If(bolIsNewAdr, "NEW", ""), pAction))
        IdAdr = pIdAdrByRef
        isReadOnlyMain = pReadOnly
        isChange = False

        ' Loaded before any tab control, because EnableButtons and OnSaveData read the flags.
        itemAdrKategorie = C_AdrItemKategorie.GetAdrKategorie(IdAdr, frmParamters.AdrKatTyp)

        C_Loc.LoadFormStrings(Me, True)

        ' The address tab is visible if any of its three nodes is; every other tab maps to one
        ' node.
        xtpAdresse.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_ADRESSE1") Or C_Rights.IsNodeVisible("ADR_TAB_ADRESSE2") Or C_Rights.IsNodeVisible("ADR_TAB_ADRESSE3")
        xtpAnsprech.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_ANSPRECH")
        xtpZugeordAdr.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_ZUGEORD")
        xtpBank.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_BANK")
        xtpKategorie.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_KATEGORIE")
        xtpWaldb.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_WALDB")
        xtpZert.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_ZERT")
        xtpBeitrage.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_BEITRAGE")
        xtpGebuhren.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_GEBUHREN")
        xtpJournal.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_JOURNAL")
        xtpDokumente.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_DOKUMENTE")
        xtpBelege.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_BELEGE")
        xtpGemarkung.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_GEMARKUNG")
        xtpQuasator.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_QUASATOR")
        xtpLohn.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_LOHN")
        xtpFHPmail.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_FHPMAIL")
        xtpLagerplatz.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_LAGER")
        xtpFoerderung.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_FORDER")

        xtpEUDR.PageVisible = C_Rights.IsNodeVisible("ADR_TAB_EUDR")
        xtcMain.SelectedTabPage = xtpAdresse
        ' The address tab's control is created here with checkOnly False, so the first page is
        ' filled before the window shows.
        getUserControl(xtcMain.SelectedTabPage, False)

        C_Position.LoadFormDX(Me)

        C_Adr.ExecuteCustomAddon(Me, IdAdr, xtcMain.SelectedTabPage.Name, "OPEN", Nothing)
        RefreshCaption()
        ' For a new address every tab but the selected one starts disabled until the first save.
        EnableButtons(Not bolIsNewAdr)

        If pModal Then
            MinimizeBox = False
            ShowDialog()
        Else
            Show()
        End If

        pIdAdrByRef = IdAdr
    End Sub

    Public Function GetSelectedIDs() As String
        Return IdAdr
    End Function

#End Region


    ''' <summary>
    ''' False locks navigation to the current tab, True reopens the others. The category is reloaded
    ''' only when enabling, since a save may have changed it. Gated tabs AND their flag with True
    ''' when selected, else Value; e.g. Value True with istWaldbesitzer False leaves Waldb disabled
    ''' although the loop enabled it.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)

        Dim i As Int32
        For i = 0 To xtcMain.TabPages.Count - 1
            ' The current tab is skipped so the control being edited stays reachable.
            If Not (xtcMain.SelectedTabPageIndex = i) Then
                xtcMain.TabPages(i).PageEnabled = Value
            End If
        Next

        If Value = True Then
            itemAdrKategorie = C_AdrItemKategorie.GetAdrKategorie(IdAdr, frmParamters.AdrKatTyp)
        End If

        xtpWaldb.PageEnabled = itemAdrKategorie.istWaldbesitzer And IIf(
            xtcMain.SelectedTabPage.Name = xtpWaldb.Name, True, Value)
        xtpQuasator.PageEnabled = itemAdrKategorie.istWaldbesitzer And IIf(
            xtcMain.SelectedTabPage.Name = xtpQuasator.Name, True, Value)


        xtpAnsprech.PageEnabled = Not itemAdrKategorie.istOnlyANSPP And IIf(
            xtcMain.SelectedTabPage.Name = xtpAnsprech.Name, True, Value)
        xtpZugeordAdr.PageEnabled = IIf(
            xtcMain.SelectedTabPage.Name = xtpZugeordAdr.Name, True, Value)
        xtpLohn.PageEnabled = itemAdrKategorie.istArbeiter And IIf(xtcMain.SelectedTabPage.Name = xtpLohn.Name, True, Value)
        ' Förderung also needs a licence count above 0 for FOERDERUNG.
        xtpFoerderung.PageEnabled = (itemAdrKategorie.istWbFBG AndAlso C_SharedData.Lizenz("FOERDERUNG") > 0) And IIf(xtcMain.SelectedTabPage.Name = xtpFoerderung.Name, True, Value) '8809
    End Sub

    Public Sub xtcMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xtcMain.Click


        ' During editing the rights of the tab that started the edit stay in effect.
        If bolIsEditMode = True Then Exit Sub


        ' A read-only window or no selected tab forces read-only without checking nodes.
        If isReadOnlyMain Or xtcMain.SelectedTabPage Is Nothing Then
            bolReadOnly = True
            Exit Sub
        End If


        ' bolReadOnly holds the rights of the last clicked tab. FormClosing uses it to choose
        ' between blocking checks and info messages. The lock is released as well when this
        ' window holds it (bolLockTaken).
        ' The address tab is read-only if any of its three nodes is.
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpAdresse.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ADRESSE1") Or
                              C_Rights.IsNodeReadOnly("ADR_TAB_ADRESSE2") Or C_Rights.IsNodeReadOnly("ADR_TAB_ADRESSE3")
            Case xtpAnsprech.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ANSPRECH")
            Case xtpZugeordAdr.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ZUGEORD")
            Case xtpBank.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_BANK")
            Case xtpKategorie.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_KATEGORIE")
            Case xtpWaldb.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_WALDB")
            Case xtpZert.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ZERT")
            Case xtpBeitrage.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_BEITRAGE")
            Case xtpGebuhren.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_GEBUHREN")
            Case xtpJournal.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_JOURNAL")
            Case xtpDokumente.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_DOKUMENTE")
            Case xtpBelege.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_BELEGE")
            Case xtpGemarkung.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_GEMARKUNG")
            Case xtpQuasator.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_QUASATOR")
            Case xtpLohn.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_LOHN")
            Case xtpFHPmail.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_FHPMAIL")
            Case xtpLagerplatz.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_LAGER")
            Case xtpFoerderung.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_FORDER")
            Case xtpEUDR.Name
                bolReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_EUDR")
        End Select
    End Sub


    Private Sub xtcMain_SelectedPageChanging(ByVal sender As Object, ByVal e As TabPageChangingEventArgs) Handles xtcMain.SelectedPageChanging

        ' Creates the control of the page being switched to before it is shown; pages with an
        ' empty Name are skipped.
        If e.Page IsNot Nothing AndAlso e.Page.Name <> "" Then
            getUserControl(e.Page, False)
        End If
    End Sub



    ''' <summary>
    ''' Check-only lookup on the current tab: returns Nothing if its control was never created and
    ''' never creates one.
    ''' </summary>
    Private Function getUserControl() As IAdrTabControls
        Return getUserControl(xtcMain.SelectedTabPage, True)
    End Function

    ''' <summary>
    ''' An empty page means its control is not loaded yet. With checkOnly it returns Nothing;
    ''' otherwise it builds the control under a wait form. A loaded page returns its first control
    ''' after refreshing the id.
    ''' </summary>
    Private Function getUserControl(selectedTabPage As XtraTabPage, checkOnly As Boolean) As IAdrTabControls
        If checkOnly AndAlso selectedTabPage.Controls.Count = 0 Then
            Return Nothing
        ElseIf selectedTabPage.Controls.Count = 0 Then

            ' The wait form is closed on both exits below, including when no control exists for
            ' the tab name.
            SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption(CStr(ColString("311")))
            SplashScreenManager.Default.SetWaitFormDescription(CStr(ColString("205")))

            Dim userControl As XtraUserControl = C_Adr.GetAdrTabUserControl(selectedTabPage?.Name,
                                                                            frmParamters.Clone())

            If userControl Is Nothing Then
                SplashScreenManager.CloseForm(False)
                Return Nothing
            End If

            ' Added as the page's first control, which the Else branch later reads as Controls(0).
            selectedTabPage.Controls.Add(userControl)
            userControl.Dock = DockStyle.Fill
            Dim retUserControl As IAdrTabControls = CType(userControl, IAdrTabControls)
            ' Id and tab name are set before Run so the control loads the right record.
            retUserControl.IdAdr = IdAdr
            retUserControl.AdrTab = selectedTabPage?.Name
            retUserControl.Run()
            ' Handlers are attached once per control, since this branch runs only while the page
            ' is empty.
            AddHandler retUserControl.OnButtonSaveClick, AddressOf OnSaveData
            AddHandler retUserControl.OnButtonCancelEditClick, Sub() bolIsNewAdr = False
            AddHandler retUserControl.OnCustomAction, AddressOf OnCustomActionData
            retUserControl = Nothing

            SplashScreenManager.CloseForm(False)
            Return CType(userControl, IAdrTabControls)
        Else
            ' The id is refreshed because an address created on the first tab gets its id after
            ' other tabs may already be loaded.
            Dim getControll As IAdrTabControls = CType(selectedTabPage.Controls(0), IAdrTabControls)
            getControll.IdAdr = IdAdr
            Return getControll
        End If
    End Function

    ''' <summary>
    ''' Caption depends on the id and category type, so it is rebuilt whenever the id changes.
    ''' </summary>
    Private Sub RefreshCaption()
        Text = C_Adr.getFormCaption(IdAdr, frmParamters.AdrKatTyp)
    End Sub

    Private Sub F_AdresseN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing

        ' If the current page was never loaded, this is Nothing and the edit and address checks
        ' below are skipped. Releasing the lock, saving the position and notifying the MDI
        ' parent still run.
        Dim userControl As IAdrTabControls = getUserControl()

        If Not userControl Is Nothing Then
            ' Yes saves and cancels closing if the control is still in edit mode afterwards; No
            ' discards edits only for a saved address; Cancel keeps the window open.
            If userControl.IsEditMode Then  '4064
                Select Case C_MsgboxMeldung.Show("SI-GL-22")
                    Case MsgBoxResult.Yes
                        userControl.ActionSave()
                        If userControl.IsEditMode Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    Case MsgBoxResult.No
                        If IdAdr <> 0 Then
                            userControl.ActionEditCancel()
                        End If
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                        Exit Sub
                End Select
            End If
            ' Checks run only for saved addresses. On a writable tab a True result blocks closing
            ' and jumps to the tab to fix; if the category tab is read-only for the user, only an
            ' info message is shown. On a read-only tab both are info messages.
            If IdAdr <> 0 Then
                If Not bolReadOnly Then
                    If C_Adr.CheckUniqueAdrNummer(IdAdr) Then
                        C_MssgBox.Meldung("FE-AD-18", ucMssgBoxTyp.Hinweis, "", "")
                        xtcMain.SelectedTabPage = xtpAdresse
                        e.Cancel = True
                        Exit Sub
                    End If
                    If C_Adr.ChecAdrKategories(IdAdr) Then
                        If C_Rights.IsNodeReadOnly("ADR_TAB_KATEGORIE") Then
                            C_MssgBox.Meldung("FE-AD-09", ucMssgBoxTyp.InfoReadOnly, "", "")
                        Else
                            C_MssgBox.Meldung("FE-AD-09", ucMssgBoxTyp.Hinweis, "", "")
                            xtcMain.SelectedTabPage = xtpKategorie
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                Else
                    If C_Adr.CheckUniqueAdrNummer(IdAdr) Then   '22254
                        C_MssgBox.Meldung("FE-AD-18", ucMssgBoxTyp.InfoReadOnly, "", "")
                    End If
                    If C_Adr.ChecAdrKategories(IdAdr) Then      '22254
                        C_MssgBox.Meldung("FE-AD-09", ucMssgBoxTyp.InfoReadOnly, "", "")
                    End If
                End If
            End If
        End If

            ' checkOnly True skips tabs never loaded. Any Closing that returns False stops here,
            ' before the lock is released and the position saved; isChange collects IsChanged from
            ' every loaded tab.
            For n As Integer = 0 To xtcMain.TabPages.Count - 1
                Dim tabPageControl As IAdrTabControls = getUserControl(xtcMain.TabPages(n), True)
                If tabPageControl IsNot Nothing Then
                    If Not tabPageControl.Closing() Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    If tabPageControl.IsChanged Then
                        isChange = True
                    End If
                End If
            Next

            ' The lock is released when the last clicked tab was writable or this form took it.
            If Not bolReadOnly OrElse bolLockTaken Then
                C_Lock.LockOff("ID_ADR", IdAdr)
            End If

            ' The CLOSE addon runs only after all vetoes have passed.
            C_Adr.ExecuteCustomAddon(Me, IdAdr, xtcMain.SelectedTabPage.Name, "CLOSE", Nothing)

            C_Position.SaveFormDX(Me)

            ' The MDI parent receives the final id and whether anything changed.
            c_mdi.MDIFormClose(Me.Handle, isChange, IdAdr)

    End Sub

    ''' <summary>
    ''' A save on the address tab adopts the id into the form and parameters and, for a new address,
    ''' moves to the bank tab in edit mode. A save on the bank tab then moves to Waldb for an owner,
    ''' else Lohn for a worker, and ends the new-address flow. A save on any other tab also ends it.
    ''' </summary>
    Public Sub OnSaveData(ByVal pIdItem As Integer)

        Select Case xtcMain.SelectedTabPage.Name
            Case xtpAdresse.Name
                IdAdr = pIdItem
                frmParamters.ID_ADR = pIdItem
                RefreshCaption()
                If bolIsNewAdr Then
                    xtcMain.SelectedTabPage = xtpBank
                    getUserControl().ActionEdit(True)
                End If
            Case xtpBank.Name
                If bolIsNewAdr Then
                    If itemAdrKategorie.istWaldbesitzer Then
                        xtcMain.SelectedTabPage = xtpWaldb
                        getUserControl().ActionEdit(False)
                    ElseIf itemAdrKategorie.istArbeiter Then
                        xtcMain.SelectedTabPage = xtpLohn
                        getUserControl().ActionEdit(False)
                    End If
                End If
                bolIsNewAdr = False
            Case Else
                bolIsNewAdr = False
        End Select
    End Sub

    ' Прием события от компонента
    Public Sub OnCustomActionData(ByVal pIdItem As Integer, ByVal pActionName As String)
        Select Case pActionName
            Case "ENABLEBUTTONS"
                ' With no loaded control the null-propagated result becomes False, which
                ' re-enables the tabs.
                bolIsEditMode = getUserControl()?.IsEditMode
                EnableButtons(Not bolIsEditMode)

            Case "NEW_ADR"
                ' Only the id and caption change here; frmParamters and bolIsNewAdr keep their
                ' values.
                IdAdr = pIdItem
                RefreshCaption()

            Case Else
        End Select
    End Sub
End Class
