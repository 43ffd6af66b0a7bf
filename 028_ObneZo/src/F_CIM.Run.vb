' Opens the CIM form for one header record, either as an MDI child or as a modal dialog, and
' switches its ribbon and tabs between view and edit mode. Run stores the id, read-only and modal
' flags in form fields and looks up the rail category ids. It then starts the empty, inland,
' abroad and inland-waterway rail controls and the EUDR control, loads the data, and calls
' EnableButtons before showing the form. EnableButtons derives every button's state from the mode
' flag, the selected tab of xtcCIM, bolReadonly and the cancelled check item. RunModal returns
' bolChange only after the dialog closes.
Partial Public Class F_CIM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Members"
#End Region

#Region "Run"
    ''' <summary>
    ''' Passed as a delegate to CustomRibbonAction, so ribbon actions read the current header id at
    ''' call time; the Integer converts implicitly, e.g. 42 becomes "42".
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return IdCIM_Kopf
    End Function

    Public Sub RunMDI(pIdCIM_Kopf As Integer, pReadonly As Boolean)
        Run(pIdCIM_Kopf, pReadonly, False)
    End Sub

    ''' <summary>
    ''' Run ends in ShowDialog when modal, which blocks, so bolChange is read only once the dialog
    ''' is closed; with no As clause the function returns Object.
    ''' </summary>
    Public Function RunModal(pIdCIM_Kopf As Integer, pReadonly As Boolean)
        Run(pIdCIM_Kopf, pReadonly, True)
        Return bolChange
    End Function

    Private Sub Run(pIdCIM_Kopf As Integer, pReadonly As Boolean, pModal As Boolean)
        ' Locking is tried only for modal opens of an existing record (id above NullI); AndAlso
        ' skips LockOn for new records and MDI opens, and a failed lock forces read-only mode.
        If pModal AndAlso pIdCIM_Kopf > NullI AndAlso Not LanviVo.C_Lock.LockOn(C_CIM.ColLockField, pIdCIM_Kopf) Then
            pReadonly = True
        End If

        bolReadonly = pReadonly
        IdCIM_Kopf = pIdCIM_Kopf
        bolModal = pModal

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim objAction As New CalneRio.C_FormAction(Me)
        objAction.InitCustomActionMenu()

        rpExport.Visible = C_VersandMail.IsModuleVisible()

        ' Option value One shows the release-for-matching check item here; EnableButtons later
        ' narrows its visibility to the header tab.
        If LanviVo.C_Optionen.GetNumber(C_Konst.K_CIMFREIGABEABGLEICH) = C_Konst.One Then
            bcifreigabeFurAbgleich.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            bcifreigabeFurAbgleich.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
        Dim IdInland As Integer = NullI
        Dim IdAusland As Integer = NullI
        Dim IdBinnen As Integer = NullI
        Dim dtBahn As DataTable = DorlaVex.C_Data.Table(
            " SELECT T_BAHN_KAT.ID, T_BAHN_KAT.IST_INLAND, T_BAHN_KAT.IST_AUSLAND, T_BAHN_KAT.IST_BINNEN " &
            " FROM T_KAT_ADRESS " &
            " INNER JOIN T_BAHN_KAT ON T_BAHN_KAT.ID =T_KAT_ADRESS.ID_T_BAHN_KAT ")

        ' Each row takes the first true flag in the order inland, abroad, inland waterway, and a
        ' later row of the same kind overwrites the earlier id. The "0" prefix turns an empty ID
        ' into 0: "17" becomes "017", which is 17, and DBNull gives "" and then "0", which is 0.
        For intIndex As Integer = 0 To dtBahn.Rows.Count - 1
            If CType(dtBahn.Rows(intIndex)("IST_INLAND"), Boolean) Then
                IdInland = CType("0" & dtBahn.Rows(intIndex)("ID").ToString, Integer)
            ElseIf CType(dtBahn.Rows(intIndex)("IST_AUSLAND"), Boolean) Then
                IdAusland = CType("0" & dtBahn.Rows(intIndex)("ID").ToString, Integer)
            ElseIf CType(dtBahn.Rows(intIndex)("IST_BINNEN"), Boolean) Then
                IdBinnen = CType("0" & dtBahn.Rows(intIndex)("ID").ToString, Integer)
            End If
        Next

        dtBahn = Nothing
        ucEudrData.Init(IdCIM_Kopf, C_Konst.CIM)

        ' The empty-rail control gets Nothing as its category, unlike the three category controls
        ' below.
        ucCIM_Empty.Run(IdCIM_Kopf, Nothing, ColString.Item(C_Konst.BahnEmpty))

        ucCIM_Inland.Run(IdCIM_Kopf, IdInland, ColString.Item(C_Konst.KatEVUinland))
        ' A category tab is enabled only if a matching category was found above; otherwise its id
        ' stays NullI.
        xtpBahnInland.PageEnabled = IdInland > C_Konst.NullI

        ucCIM_Ausland.Run(IdCIM_Kopf, IdAusland, ColString.Item(C_Konst.KatEVUausland))
        xtpBahnAusland.PageEnabled = IdAusland > C_Konst.NullI

        ucCIM_Binnen.Run(IdCIM_Kopf, IdBinnen, ColString.Item(C_Konst.KatEVUbinnen))
        xtpBahnBinnen.PageEnabled = IdBinnen > C_Konst.NullI

        ValueData()
        RefreshData()

        ' Existing records open in view mode (True), new records (id equal to NullI) open in edit
        ' mode.
        EnableButtons(IdCIM_Kopf <> C_Konst.NullI)
        If IdCIM_Kopf = C_Konst.NullI Then
            ' A new record gets a fresh number, and its organisation is prefilled from the ACL row
            ' whose ID matches the current shared ACL id, if such a row exists.
            uctCIMNummer.Value = C_CIM.GetNewNummer()
            Dim dtActor As DataTable = DorlaVex.C_Data.Table("SELECT ID, KURZ, LANG FROM ACL WHERE ID" & C_Konst.OpeIst & LanviVo.C_SharedData.ID_ACL)
            If dtActor.Rows.Count > NullI Then
                uchAclOrg.ValueFill(dtActor.Rows(NullI)("ID").ToString, dtActor.Rows(NullI)("KURZ").ToString, dtActor.Rows(NullI)("LANG").ToString)
            End If
            dtActor.Dispose()
        End If

        ' Grid layouts are restored only after the data and EUDR grid have been set up.
        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcHAB, gcStatus, gcLFS, ucEudrData.Grid})

        bolLoad = False

        objAction.CustomRibbonAction(C_Konst.CIM, AddressOf GetSelectedIDs)
        ' Modal opens drop the minimize box and block in ShowDialog; MDI opens return immediately
        ' after Show.
        If bolModal Then
            MinimizeBox = False
            ShowDialog()
        Else
            Show()
        End If
    End Sub
#End Region

#Region "Enable Buttons"
    ''' <summary>
    ''' pValue True means view mode: Edit and Close are on and the header group is off. False means
    ''' edit mode: Save, Save-and-close and Cancel are on.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcKopf)

        ' The empty-rail control's buttons stay enabled in both modes.
        ucCIM_Empty.EnableButtons(True)
        ucCIM_Inland.EnableButtons(pValue)
        ucCIM_Ausland.EnableButtons(pValue)
        ucCIM_Binnen.EnableButtons(pValue)
        ucEudrData.EnableButtons(pValue)

        ' Edit needs view mode, a writable form and a record not marked cancelled; several later
        ' buttons copy this value, so it must be set first.
        bbiBearbeiten.Enabled = pValue And Not bolReadonly AndAlso Not bciStorniert.Checked
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue
        bbiAbgleichLfs.Enabled = bbiBearbeiten.Enabled
        ' Each action button is shown only on the tabs listed in its condition, e.g. matching with
        ' delivery notes on the header or delivery-note tab.
        bbiAbgleichLfs.Visibility = If(xtcCIM.SelectedTabPage.Name = xtpKopf.Name Or xtcCIM.SelectedTabPage.Name = xtpLFS.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiAbgleich.Enabled = bbiBearbeiten.Enabled
        bbiAbgleich.Visibility = If(xtcCIM.SelectedTabPage.Name = xtpKopf.Name Or xtcCIM.SelectedTabPage.Name = xtpHAB.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiAbgliechZuruck.Enabled = bbiBearbeiten.Enabled
        bbiAbgliechZuruck.Visibility = If(xtcCIM.SelectedTabPage.Name = xtpHAB.Name Or xtcCIM.SelectedTabPage.Name = xtpLFS.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiPDFfrachtbrief.Enabled = pValue
        bbiPDFfrachtbrief.Visibility = If(xtcCIM.SelectedTabPage.Name = xtpKopf.Name Or xtcCIM.SelectedTabPage.Name = xtpStatus.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bbiXMLfrachtbrief.Enabled = pValue
        bbiXMLfrachtbrief.Visibility = If(xtcCIM.SelectedTabPage.Name = xtpKopf.Name Or xtcCIM.SelectedTabPage.Name = xtpStatus.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        ' EUDR buttons additionally require a saved record, so they stay off for a new one (id 0).
        bbiEUDR_New.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And IdCIM_Kopf <> 0
        bbiEUDR_Add.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And IdCIM_Kopf <> 0
        bbiEUDR_Del.Enabled = pValue And Not bciStorniert.Checked And Not bolReadonly And IdCIM_Kopf <> 0

        bbiStorno.Enabled = bbiBearbeiten.Enabled
        bbiStorno.Visibility = If(xtcCIM.SelectedTabPage.Name = xtpKopf.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        bbiHabOpen.Enabled = pValue
        bbiHabOpen.Visibility = If(xtcCIM.SelectedTabPage.Name = xtpHAB.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        ' Rail add, delete and move follow Save, so they work only in edit mode.
        bbiBahnAdd.Enabled = bbiSpeichern.Enabled
        bbiBahnDel.Enabled = bbiSpeichern.Enabled
        bbiBahnMove.Enabled = bbiSpeichern.Enabled

        rpgEUDR.Visible = xtcCIM.SelectedTabPage.Name = xtpEUDR.Name
        rpgAktionen.Visible = xtcCIM.SelectedTabPage.Name = xtpKopf.Name Or xtcCIM.SelectedTabPage.Name = xtpVermarktung.Name
        rpgBahn.Visible = xtcCIM.SelectedTabPage.Name = xtpKopf.Name

        bcifreigabeFurAbgleich.Enabled = bbiBearbeiten.Enabled
        ' Visible only when the option is switched on and the header tab is selected.
        bcifreigabeFurAbgleich.Visibility = If(LanviVo.C_Optionen.GetNumber(C_Konst.K_CIMFREIGABEABGLEICH) = C_Konst.One AndAlso xtcCIM.SelectedTabPage.Name = xtpKopf.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        bciFreigaben.Enabled = bbiBearbeiten.Enabled
        bciFreigaben.Visibility = If(xtcCIM.SelectedTabPage.Name = xtpKopf.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        bciAbgeschlossen.Enabled = bbiBearbeiten.Enabled
        bciAbgeschlossen.Visibility = If(xtcCIM.SelectedTabPage.Name = xtpKopf.Name, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)

        ' Mail printing needs a saved record (id above 0) and view mode.
        bbiVersandMailDruck.Enabled = IdCIM_Kopf > 0 And pValue
        bbiVersandMailDruckBckg.Enabled = IdCIM_Kopf > 0 And pValue
        ' The grid on the marketing data tab can be edited only in edit mode.
        gvVermData.OptionsBehavior.Editable = Not pValue

        VisibleButton_EVU()

        ' The selected tab is left alone; all others are enabled in view mode and disabled in edit
        ' mode, so while editing only the current tab can be reached.
        For intPage As Integer = 0 To xtcCIM.TabPages.Count - 1
            If xtcCIM.SelectedTabPageIndex <> intPage Then
                xtcCIM.TabPages(intPage).PageEnabled = pValue
            End If
        Next

        If pValue Then
            gcKopf.Focus()
        End If
    End Sub

    ''' <summary>
    ''' On the empty-rail tab Add is hidden and Move shown, and on any category tab the reverse;
    ''' with no tab selected, visibility stays unchanged.
    ''' </summary>
    Private Sub VisibleButton_EVU()
        If xtcEVU.SelectedTabPage IsNot Nothing Then
            Dim bolvisible As Boolean = True
            If xtcEVU.SelectedTabPage.Name = xtpBahnEmpty.Name Then
                bolvisible = False
            End If
            bbiBahnAdd.Visibility = If(bolvisible, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
            bbiBahnMove.Visibility = If(Not bolvisible, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
        End If
    End Sub

#End Region

End Class
