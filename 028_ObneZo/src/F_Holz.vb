' Edits one header record, identified by IdHabKopf, across several tab pages. Each page is filled
' lazily with a user control that implements IHabTabControls. Run sets up the lock, the parameters
' and which tabs are visible, loads the first tab, and shows the form either modally or as an MDI
' child. The tab controls report back through events: OnSaveData takes the header id after a save,
' and OnCustomActionData switches edit mode or queues tabs in tabsForRefresh for a later reload.
' On closing, every loaded tab may refuse, follow-up updates may run, the lock is released if this
' form owns it, and the MDI host is told the result.
Partial Public Class F_Holz
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' A value of 0 means a new, unsaved header. OnSaveData replaces it with the saved id, and Run
    ''' writes it back to the caller's ByRef argument.
    ''' </summary>
    Dim IdHabKopf As Integer = 0
    Private frmParamters As C_HabFormParameter
    ''' <summary>
    ''' Set while closing when any loaded tab reports IsChanged. RunModal returns it after
    ''' ShowDialog ends, and MDIFormClose receives it.
    ''' </summary>
    Private isChange As Boolean = False
    Private isReadOnlyMain As Boolean = False
    ''' <summary>
    ''' Changed only by tab clicks, and it decides whether the update steps in F_FormClosing run.
    ''' </summary>
    Private bolReadOnly As Boolean = False
    Private bolIsNew As Boolean = False
    Private bolIsEditMode As Boolean = False
    ''' <summary>
    ''' True when F_FormClosing must call LockOff for this header.
    ''' </summary>
    Private bolOwnsLock As Boolean = False
    Dim ColString As Collection = WfpLocCore.C_Loc.LoadColString(0, "205,311", "")
    ''' <summary>
    ''' Holds the names of tab pages whose loaded control must reload before it is next shown. As a
    ''' set, repeated requests for one tab count once.
    ''' </summary>
    Dim tabsForRefresh As New HashSet(Of String)

#Region "Start / Load / Admin"

    ''' <summary>
    ''' ShowDialog blocks until the form has closed, so isChange already holds the result of the
    ''' closing checks.
    ''' </summary>
    Public Function RunModal(ByRef pIdHabKopfByRef As Integer, ByVal pReadOnly As Boolean) As Boolean
        Run(pIdHabKopfByRef, pReadOnly, "", True)
        Return isChange
    End Function

    Public Sub RunMDI(ByRef pIdHabKopfByRef As Integer, ByVal pReadOnly As Boolean)
        Run(pIdHabKopfByRef, pReadOnly, "", False)
    End Sub
    Public Sub RunMDI(ByRef pIdHabKopfByRef As Integer, ByVal pReadOnly As Boolean, ByVal pAction As String)
        Run(pIdHabKopfByRef, pReadOnly, pAction, False)
    End Sub

    Private Sub Run(ByRef pIdHabKopfByRef As Integer, ByVal pReadOnly As Boolean, ByVal pAction As String, ByVal pModal As Boolean)
        ' An MDI caller takes the lock itself and passes read-only when it could not get it.
        bolOwnsLock = pModal OrElse Not pReadOnly
        If pModal AndAlso pIdHabKopfByRef > 0 Then
            ' If the lock is refused, the form opens read-only and does not release the lock it
            ' never got.
            If Not LanviVo.C_Lock.LockOn("ID_HAB_KOPF", pIdHabKopfByRef) Then
                pReadOnly = True
                bolOwnsLock = False
            End If
        End If

        bolIsNew = (pIdHabKopfByRef = 0)
        ' An explicit pAction wins. Otherwise id 0 gives "NEW" and an existing id gives "".
        frmParamters = C_HabFormParameter.FillParamters(pIdHabKopfByRef, pReadOnly, 0, If(pAction = "", If(bolIsNew, "NEW", ""), pAction))

        IdHabKopf = pIdHabKopfByRef
        isReadOnlyMain = pReadOnly
        isChange = False
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)

        ' Custom actions
        Dim cls As New CalneRio.C_FormAction(Me)
        cls.InitCustomActionMenu()

        xtpLosdaten.PageVisible = LanviVo.C_Rights.IsNodeVisible("HAB_TAB_LOS")
        xtpPolterdaten.PageVisible = LanviVo.C_Rights.IsNodeVisible("HAB_TAB_POLTER")

        ' The invoice-data tab is shown only when a harvest of this header has upload files in
        ' JALVEVIA_ESTPRO_POS or, if none are found there, in JALVEVIA_VDETAIL_IND.
        Dim idValue = ""
        Dim dt = DorlaVex.C_Data.Table($"Select ID_UPLOAD_FILES FROM JALVEVIA_ESTPRO_POS WHERE ID_HAB In (SELECT ID FROM HAB WHERE ID_HAB_KOPF = {IdHabKopf}) GROUP BY ID_UPLOAD_FILES")
        For i As Integer = 0 To (dt.Rows.Count - 1)
            ' idValue is only tested for emptiness below, so any row found is enough to show the
            ' tab.
            idValue &= IIf(idValue = "", "", ",") & dt.Rows(0)(0).ToString()
        Next
        If idValue = "" Then
            Dim dt_Vdet = DorlaVex.C_Data.Table($"Select ID_UPLOAD_FILES FROM JALVEVIA_VDETAIL_IND WHERE ID_HAB In (SELECT ID FROM HAB WHERE ID_HAB_KOPF = {IdHabKopf}) GROUP BY ID_UPLOAD_FILES")
            For i As Integer = 0 To (dt_Vdet.Rows.Count - 1)
                idValue &= IIf(idValue = "", "", ",") & dt_Vdet.Rows(0)(0).ToString()
            Next
        End If
        xtpJalveviaDaten.PageVisible = (idValue <> "")

        xtcMain.SelectedTabPage = xtpKopfdaten
        ' With checkOnly False, the control of the first tab is built before the form is shown.
        getUserControl(xtcMain.SelectedTabPage, False)

        LanviVo.C_Position.LoadFormDX(Me)

        c_hab.ExecuteCustomAddon(Me, IdHabKopf, xtcMain.SelectedTabPage.Name, "OPEN", Nothing)
        RefreshCaption()
        ' For a new header, every other tab stays disabled until the first save of the header tab
        ' calls EnableButtons(True).
        EnableButtons(Not bolIsNew)

        If pModal Then
            MinimizeBox = False
            ShowDialog()
        Else
            Show()
        End If

        ' Show returns at once, so an MDI caller gets the id as it was at opening. A modal caller
        ' gets the id saved during the dialog.
        pIdHabKopfByRef = IdHabKopf
    End Sub

    Public Function GetSelectedIDs() As String
        Return IdHabKopf
    End Function

    ''' <summary>
    ''' Every tab except the selected one is switched, so while Value is False the user cannot leave
    ''' the current tab.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)

        For i As Integer = 0 To xtcMain.TabPages.Count - 1
            If Not xtcMain.SelectedTabPageIndex = i Then
                xtcMain.TabPages(i).PageEnabled = Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' In edit mode the flag is left as it is. Tabs other than Los and Polter also keep the
    ''' previous value unless the form is read-only or no tab is selected.
    ''' </summary>
    Sub xtcMain_Click(sender As Object, e As EventArgs) Handles xtcMain.Click
        If bolIsEditMode Then
        ElseIf isReadOnlyMain Or xtcMain.SelectedTabPage Is Nothing Then
            bolReadOnly = True
        ElseIf xtcMain.SelectedTabPage.Name = xtpLosdaten.Name Then
            bolReadOnly = LanviVo.C_Rights.IsNodeReadOnly("HAB_TAB_LOS")
        ElseIf xtcMain.SelectedTabPage.Name = xtpPolterdaten.Name Then
            bolReadOnly = LanviVo.C_Rights.IsNodeReadOnly("HAB_TAB_POLTER")
        End If
    End Sub

    ''' <summary>
    ''' The target page's control is created or refreshed before the switch completes. Pages with an
    ''' empty Name are left alone.
    ''' </summary>
    Private Sub xtcMain_SelectedPageChanging(sender As Object, e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles xtcMain.SelectedPageChanging
        If e.Page IsNot Nothing Then
            'only avoid BEFORE first load, NOT after an update 
            If e.Page.Name = "" Then Exit Sub
            Dim intCnt As Integer = e.Page.Controls.Count
            getUserControl(e.Page, False)
        End If
    End Sub


    Private Function getUserControl() As IHabTabControls
        Return getUserControl(xtcMain.SelectedTabPage, True)
    End Function

    ''' <summary>
    ''' With checkOnly True, a page that has not been loaded returns Nothing and nothing is created.
    ''' Otherwise the first request builds and runs the control. Later requests take the page's
    ''' first child control, give it the current header id, and reload it once if it is flagged.
    ''' </summary>
    Private Function getUserControl(selectedTabPage As DevExpress.XtraTab.XtraTabPage, checkOnly As Boolean) As IHabTabControls
        Dim TabPage As String = selectedTabPage?.Name
        If checkOnly AndAlso selectedTabPage.Controls.Count = 0 Then
            Return Nothing

        ElseIf selectedTabPage.Controls.Count = 0 Then
            ValvaLia.WaitFormDialog.ShowForm(Me, ColString("311"), ColString("205"))
            Dim UC As DevExpress.XtraEditors.XtraUserControl = c_hab.GetHabTabUserControl(selectedTabPage?.Name, frmParamters.Clone)
            ' The wait dialog is closed on this path too, because no control was created.
            If UC Is Nothing Then
                ValvaLia.WaitFormDialog.CloseForm()
                Return Nothing
            End If
            selectedTabPage.Controls.Add(UC)
            UC.Dock = DockStyle.Fill
            With DirectCast(UC, IHabTabControls)
                .IdHabKopf = IdHabKopf
                .HabTab = selectedTabPage?.Name

                .Run()

                AddHandler .OnButtonSaveClick, AddressOf OnSaveData
                AddHandler .OnButtonCancelEditClick, Sub()
                                                         bolIsNew = False
                                                     End Sub
                AddHandler .OnCustomAction, AddressOf OnCustomActionData
            End With


            ' A freshly created control has just loaded through Run, so any pending refresh flag
            ' for its page is dropped.
            tabsForRefresh.Remove(TabPage)
            ValvaLia.WaitFormDialog.CloseForm()
            Return DirectCast(UC, IHabTabControls)
        Else

            Dim UC As IHabTabControls = selectedTabPage.Controls(0)
            ' The id is set on every fetch, so a tab created before the header's first save gets
            ' the saved id.
            UC.IdHabKopf = IdHabKopf
            If tabsForRefresh.Contains(TabPage) Then
                UC.RefreshData(-1)
                tabsForRefresh.Remove(TabPage)
            End If
            Return UC
        End If
    End Function
    Protected Overrides ReadOnly Property ShowMode As DevExpress.XtraEditors.FormShowMode
        Get
            Return DevExpress.XtraEditors.FormShowMode.AsMdiChild
        End Get
    End Property
    Private Sub RefreshCaption()
        Text = c_hab.getFormCaption(IdHabKopf)
    End Sub

#End Region

#Region "Form Interaction"

    Public Sub OnSaveData(pIdItem As Integer)
        ' The reaction depends on which tab is active when the tab control raises its save event.
        Dim t = xtcMain.SelectedTabPage.Name

        Select Case t
            Case xtpKopfdaten.Name
                IdHabKopf = pIdItem
                ' Storing the id in the parameters means tabs created later are built with the
                ' saved header.
                frmParamters.ID_HabKopf = pIdItem
                EnableButtons(True)
                RefreshCaption()

            Case xtpHabdaten.Name
                'Do not Reset bolIsNew here

            Case Else
                bolIsNew = False
        End Select
    End Sub

    Public Sub OnCustomActionData(pIdItem As Integer, pActionName As String)
        Select Case pActionName
            Case "ENABLEBUTTONS"
                ' If no control is loaded, the Nothing result converts to False, which enables the
                ' tabs.
                bolIsEditMode = getUserControl()?.IsEditMode
                EnableButtons(Not bolIsEditMode)

            Case "REFRESH_POLTER"
                ' Refresh requests only mark tabs. The reload happens when getUserControl next
                ' returns the tab.
                tabsForRefresh.Add(xtpPolterdaten.Name)

            Case "REFRESH_LOS"
                tabsForRefresh.Add(xtpLosdaten.Name)

            Case "REFRESH_HAB"
                tabsForRefresh.Add(xtpHabdaten.Name)

            ' Each "...CHANGE" action flags the other three tabs. HDSCHANGE leaves out Habdaten,
            ' KOPFCHANGE leaves out Kopfdaten, and so on.
            Case "REFRESH_HDSCHANGE"
                tabsForRefresh.Add(xtpKopfdaten.Name)
                tabsForRefresh.Add(xtpPolterdaten.Name)
                tabsForRefresh.Add(xtpLosdaten.Name)

            Case "REFRESH_KOPFCHANGE"
                tabsForRefresh.Add(xtpHabdaten.Name)
                tabsForRefresh.Add(xtpPolterdaten.Name)
                tabsForRefresh.Add(xtpLosdaten.Name)

            Case "REFRESH_LOSCHANGE"
                tabsForRefresh.Add(xtpHabdaten.Name)
                tabsForRefresh.Add(xtpPolterdaten.Name)
                tabsForRefresh.Add(xtpKopfdaten.Name)

            Case "REFRESH_POLTERCHANGE"
                tabsForRefresh.Add(xtpHabdaten.Name)
                tabsForRefresh.Add(xtpKopfdaten.Name)
                tabsForRefresh.Add(xtpLosdaten.Name)

            Case "REFRESH_ALL"
                tabsForRefresh.Add(xtpKopfdaten.Name)
                tabsForRefresh.Add(xtpPolterdaten.Name)
                tabsForRefresh.Add(xtpLosdaten.Name)
                tabsForRefresh.Add(xtpHabdaten.Name)

        End Select
    End Sub

    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim uc As IHabTabControls = getUserControl()
        If uc IsNot Nothing Then
            ' Yes saves, and if the control is still in edit mode afterwards the close is
            ' cancelled. No discards the edit only for a header that has an id. Cancel keeps the
            ' form open.
            If uc.IsEditMode Then
                Dim rst = CalneRio.C_MsgboxMeldung.Show("SI-GL-22")
                Select Case rst
                    Case MsgBoxResult.Yes
                        uc.ActionSave()
                        If uc.IsEditMode Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    Case MsgBoxResult.No
                        If IdHabKopf <> 0 Then uc.ActionEditCancel()
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                        Exit Sub
                End Select
            End If

            ' Only loaded tabs are asked. Any tab whose Closing returns False stops the close.
            For Each Tab As DevExpress.XtraTab.XtraTabPage In xtcMain.TabPages
                uc = getUserControl(Tab, True)
                If uc IsNot Nothing Then
                    If Not uc.Closing() Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    If uc.IsChanged Then isChange = True
                End If
            Next

            ' Both follow-up updates depend on the form not being read-only, and each depends on
            ' its own option being non-zero.
            If Not bolReadOnly Then
                If LanviVo.C_Optionen.GetNumber("VERTRAGPREISE_AKTUALIS") <> 0 Then
                    Call c_hab.SetVertragArray(Me, "HAB.ID_HAB_KOPF = " & IdHabKopf, 0, "HAB")
                End If
                If LanviVo.C_Optionen.GetNumber("HAB_AKTUALIS_AUFTRAG") <> 0 Then
                    ' Collects the distinct order header ids linked to the harvest rows of this
                    ' header.
                    Dim Dt = DorlaVex.C_Data.Table("SELECT ID_AUFTRAG_KOPF FROM HAB WHERE ID_AUFTRAG_KOPF IS NOT NULL AND ID_HAB_KOPF = " & IdHabKopf & " GROUP BY ID_AUFTRAG_KOPF")
                    If Dt.Rows.Count > 0 Then
                        If LanviVo.C_MssgBox.Meldung("SI-HE-18", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                            Dim DtGelieferte = DorlaVex.C_Data.Table(
                          "cust_wfp_AUFTRAG_HAB", {
                         DorlaVex.C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                         DorlaVex.C_Data.ParBindInt32("pID_AUFTRAG_KOPF", 0),
                         DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
                         DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)})
                            ' A non-empty first cell returned by the procedure is shown to the
                            ' user as a message.
                            If DtGelieferte.Rows.Count > 0 AndAlso DtGelieferte.Columns.Count > 0 AndAlso DtGelieferte.Rows(0)(0).ToString().Trim() <> "" Then
                                ' Wenn es in Sql eine Message gesetzt wird wird sie hier gelöst
                                LanviVo.C_MssgBox.ucMssgBox(DtGelieferte.Rows(0)(0).ToString(), LanviVo.ucMssgBoxTyp.Information, "", "")
                            End If
                            ' Each linked order header updates the invoice data of this header's
                            ' harvest rows separately.
                            For i As Integer = 0 To (Dt.Rows.Count - 1)
                                c_hab.UpdateHabRechdataFromAuftrag(Dt.Rows(i)("ID_AUFTRAG_KOPF"), "HAB.ID_HAB_KOPF = " & IdHabKopf)
                            Next
                        End If
                    End If
                End If
            End If
            ' The lock is released only when Run determined that this form holds it.
            If bolOwnsLock Then
                LanviVo.C_Lock.LockOff("ID_HAB_KOPF", IdHabKopf)
            End If

            c_hab.ExecuteCustomAddon(Me, IdHabKopf, xtcMain.SelectedTabPage.Name, "CLOSE", Nothing)

            LanviVo.C_Position.SaveFormDX(Me)
            ' The MDI host receives the change flag and the final header id.
            CalbeTra.c_mdi.MDIFormClose(Me.Handle, isChange, IdHabKopf)
        End If
    End Sub
#End Region

End Class
