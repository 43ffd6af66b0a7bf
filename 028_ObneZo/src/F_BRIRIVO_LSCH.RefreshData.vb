' Opens and refreshes a ribbon form for one Lieferschein record. Run takes the record id, may lock
' it, starts each embedded user control with that id and table name, loads the data through the
' Refresh methods, and then shows the form modally or modelessly. EnableButtons switches between
' view mode (pValue True) and edit mode (pValue False), enabling and showing ribbon items from
' AllowEdit, the record id and the selected tab pages. Run sets the fields bolReadonly and
' ID_Lieferschein, which AllowEdit, EnableButtons and the Refresh methods read, so it must assign
' them before any refresh.
Imports MidetorAI
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore
Imports ObneZo.SoltaRo
Imports LanreTo
Imports CalneRio
Imports JaldeRio
Imports MidetorNGrep
Imports MidetorNGwsConnector.WsSvcModels
Imports MidetorRibbonCore
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.AIIntegration
Imports DevExpress.Utils
Imports SoltaRo

Partial Public Class F_BRIRIVO_LSCH
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Event Forms"

    ''' <summary>
    ''' pIdLieferschein of 0 means a new record. pInEditMode opens an existing record straight into
    ''' edit mode.
    ''' </summary>
    Private Sub Run(pIdLieferschein As Integer, pReadOnly As Boolean, pRunModal As Boolean, pInEditMode As Boolean)
        ' A lock is only requested for a modal form on an existing record. A modeless form or a
        ' new record (id 0) never locks.
        If pRunModal AndAlso pIdLieferschein > 0 Then
            ' If another holder already has the lock, the form still opens, but read-only, instead
            ' of failing.
            If C_Lock.LockOn("ID_LIEFERSCHEIN", pIdLieferschein) = False Then
                pReadOnly = True
            End If
        End If
        ' These fields must be set before the Init and Refresh calls below, because AllowEdit,
        ' EnableButtons and the refreshes read them.
        bolReadonly = pReadOnly
        ID_Lieferschein = pIdLieferschein
        bolModal = pRunModal
        ucLogistikStatus.Id_Kopf = ID_Lieferschein
        ucLogistikStatus.TableName = JalveviaType.Lieferschein.Table
        ' The certificate and signature controls are keyed by record id plus table name, like the
        ' logistics status control above.
        ucZert.Init(ID_Lieferschein, JalveviaType.Lieferschein.Table)
        ucUnterschrift.Init(ID_Lieferschein, JalveviaType.Lieferschein.Table)
        C_Loc.LoadFormStrings(Me, True)
        LoadCursorModelle()
        ucControlsLSCH.Init(ID_Lieferschein, False)
        ucControlsDetail.Init(ID_Lieferschein, False)
        ucControlsFrei.Init(ID_Lieferschein)
        ucEudrData.Init(ID_Lieferschein, "LIEFERSCHEIN")

        ' A click on a detail tab switches the form into edit mode, unless Save is already enabled
        ' and the form is therefore already editing.
        AddHandler ucControlsDetail.XtraTabClick, Sub()
                                                      If Not bbiSpeichern.Enabled Then EnableButtons(True)
                                                  End Sub

        ' Custom actions raised by the header control are routed to OnCustomActionData.
        AddHandler ucControlsLSCH.OnCustomAction, AddressOf OnCustomActionData

        Dim c_Action As New C_FormAction(Me)
        c_Action.InitCustomActionMenu()

        ' ValueData runs before the refreshes. RefreshData then reads the header row that sets the
        ' status check items, which AllowEdit depends on through bciStorniert.
        ValueData()
        RefreshData()
        ' Passing 0 to RefreshBilder moves focus to the last picture row. The other Refresh calls
        ' also receive 0 here.
        RefreshVermarktung(0)
        RefreshGrid(0)
        RefreshStatus()
        RefreshBilder(0)
        RefreshGrid_LinkLieferschein(0)
        InitReportsList()


        ' EnableButtons(False) is edit mode. A new record (id 0) therefore always starts editable,
        ' and an existing one starts in view mode unless pInEditMode is set.
        If pInEditMode Then
            EnableButtons(False)
        Else
            EnableButtons(ID_Lieferschein <> 0)
        End If
        ' For a new record, focus goes to the first header input. For an existing record, the
        ' ribbon gets focus.
        If ID_Lieferschein = 0 Then
            Me.ActiveControl = ucControlsLSCH.uchTA
        Else
            rcLieferschein.Focus()
        End If


        RefreshEingabePlicht()
        ' Restores saved layouts for the form and the three listed grids.
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcLinkLieferschein, ucEudrData.Grid, ucControlsDetail.gcLieferdata})
        RefreshCaption()
        c_Action.CustomRibbonAction("BRIRIVO_LI", AddressOf GetSelectedIDs)

        ' ShowDialog blocks until the form closes, so any code after Run runs only then for a
        ' modal form. Show returns at once.
        If bolModal Then
            MinimizeBox = False
            ShowDialog()
        Else
            Show()
        End If
    End Sub

    ''' <summary>
    ''' Only "SAVEDATA" is handled, by clicking Save, so the normal save path runs. Other action
    ''' names are ignored. pIdItem is not used.
    ''' </summary>
    Sub OnCustomActionData(pIdItem As Integer, pActionName As String)
        Select Case pActionName
            Case "SAVEDATA"
                bbiSpeichern.PerformClick()
        End Select
    End Sub

#End Region

#Region "Sub"

    Private Sub RefreshCaption()
        ' The title is a localized string from ColString followed by the current number value of
        ' the header control.
        Text = ColString("2180") & " " & ucControlsLSCH.uctTLFSNr.Value
    End Sub

    ''' <summary>
    ''' Marks required fields on the header and detail controls from the settings stored for the
    ''' LIEFERSCHEIN table and each tab page name.
    ''' </summary>
    Private Sub RefreshEingabePlicht()

        C_Controls.RefreshEingabePlicht(ucControlsLSCH.Controls, "LIEFERSCHEIN", "xtpLieferschein")
        C_Controls.RefreshEingabePlicht(ucControlsDetail.Controls, "LIEFERSCHEIN", "xtpLieferscheinDetail")
        With ucControlsLSCH
            ' Latitude and longitude are coupled. If either one is locked, both are locked.
            If .uctGeoPositionLat.ValueLock Or .uctGeoPositionLong.ValueLock Then
                .uctGeoPositionLat.ValueLock = True
                .uctGeoPositionLong.ValueLock = True
            End If
            ' In the same way, if either coordinate is required, both become required.
            If .uctGeoPositionLat.ValueRequired Or .uctGeoPositionLong.ValueRequired Then
                .uctGeoPositionLat.ValueRequired = True
                .uctGeoPositionLong.ValueRequired = True
            End If
        End With
    End Sub

    Private Function AllowEdit() As Boolean
        ' Editing is allowed only when the record is not cancelled (bciStorniert) and the form is
        ' not read-only. An unchecked, writable record returns True.
        Return Not bciStorniert.Checked And Not bolReadonly
    End Function

    ''' <summary>
    ''' pValue True means view mode: Edit, New and Delete depend on AllowEdit, while Save, Save
    ''' &amp; Close and Cancel are disabled. pValue False inverts this for edit mode.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        ucControlsLSCH.EnableButtons(pValue)
        ucControlsDetail.EnableButtons(pValue)
        ucControlsFrei.EnableButtons(pValue)
        ucZert.EnableButtons(pValue)
        ucUnterschrift.EnableButtons(pValue)

        ' And binds tighter than Or. Edit is therefore possible on the main tab when its sub-tab
        ' is Kopf, KopfFree or Detail, or on the certificate or signature tab, and always only in
        ' view mode with AllowEdit.
        bbiBearbeiten.Enabled = pValue And AllowEdit() And (xtcLieferschein.SelectedTabPage Is xtpLieferschein And (xtcLieferschein.SelectedTabPage Is xtpLieferschein And (xtcKopf.SelectedTabPage Is xtpKopf Or xtcKopf.SelectedTabPage Is xtpKopfFree Or xtcKopf.SelectedTabPage Is xtpDetail)) Or xtcLieferschein.SelectedTabPage Is xtpZert Or xtcLieferschein.SelectedTabPage Is xtpUnterschrift)
        bbiNeu.Enabled = pValue And AllowEdit()
        ' Delete also needs a focused detail row. A handle below 0 means no data row is focused.
        bbiLoschen.Enabled = pValue And AllowEdit() And (ucControlsDetail.GridFocusedRowHandle >= 0)
        bcifreigabeFurAbgleich.Enabled = pValue And AllowEdit()

        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiCursorSteuerung.Enabled = pValue
        bsiCursorSteuerung.Enabled = bbiCursorSteuerung.Enabled
        bbiDruck.Enabled = pValue
        bbiReportPreview.Enabled = pValue
        ' These items follow bbiBearbeiten, so they share its tab and permission rules.
        bbiBririvoAbgliechZuruck.Enabled = bbiBearbeiten.Enabled
        bbiBririvoAbgleich.Enabled = bbiBearbeiten.Enabled
        bbiHabOpen.Enabled = pValue And AllowEdit()
        bbiStorno.Enabled = bbiBearbeiten.Enabled

        bbiSenden.Enabled = pValue
        bbiCreateVorlage.Enabled = pValue And Not bolReadonly
        bbiTransportAuftrag.Enabled = pValue And ID_Lieferschein <> 0
        bbiAddArtikel.Enabled = bbiSpeichern.Enabled
        bbiUp.Enabled = pValue And AllowEdit()
        bbiDown.Enabled = pValue And AllowEdit()
        bbiBildDel.Enabled = pValue And AllowEdit() AndAlso gvBilder.FocusedRowHandle >= 0
        bbiBildAdd.Enabled = pValue And AllowEdit()
        bbiBildExport.Enabled = pValue AndAlso gvBilder.FocusedRowHandle >= 0
        bciAbgeschlossen.Enabled = bbiBearbeiten.Enabled
        bciFreigaben.Enabled = bbiBearbeiten.Enabled

        ' This item depends only on AllowEdit and a saved record, not on pValue.
        bbiStapel.Enabled = AllowEdit() And ID_Lieferschein <> 0

        ucLogistikStatus.EnableButtons(pValue)

        bbiEUDR_New.Enabled = pValue And AllowEdit() And ID_Lieferschein <> 0
        bbiEUDR_Add.Enabled = pValue And AllowEdit() And ID_Lieferschein <> 0
        bbiEUDR_Del.Enabled = pValue And AllowEdit() And ID_Lieferschein <> 0

        rpgDokumenten.Visible = (xtcLieferschein.SelectedTabPage.Name = xtpLieferschein.Name AndAlso xtcKopf.SelectedTabPage Is xtpKopf)

        bbiDocNeu.Enabled = bbiBearbeiten.Enabled
        bbiDocOpen.Enabled = pValue
        bbiDocLoschen.Enabled = bbiBearbeiten.Enabled

        ' Menü View
        For i As Integer = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            ' wir müssen unsere Gruppen begrenzen da alle buttons und subitems mit bbi bzw bsi beginnen
            If Strings.Left(rpgSpecialAktionen.ItemLinks(i).Item.Name, 3) = "bbi" Then
                DirectCast(rpgSpecialAktionen.ItemLinks(i).Item, BarButtonItem).Visibility = BarItemVisibility.Never
            ElseIf Strings.Left(rpgSpecialAktionen.ItemLinks(i).Item.Name, 3) = "bsi" Then
                DirectCast(rpgSpecialAktionen.ItemLinks(i).Item, BarSubItem).Visibility = BarItemVisibility.Never
            End If
        Next

        ' In edit mode every tab page except the selected one is disabled, so the user cannot
        ' leave the page being edited. View mode enables them all again.
        For i As Integer = 0 To xtcLieferschein.TabPages.Count - 1
            If xtcLieferschein.SelectedTabPageIndex <> i Then
                xtcLieferschein.TabPages(i).PageEnabled = pValue
            End If
        Next

        With ucControlsDetail
            ' On the Vermarktung sub-tab, the other detail sub-tabs are locked. On any other
            ' detail sub-tab, only the Vermarktung page is toggled.
            If .xtcDetailData.SelectedTabPage.Name = .xtpDetailVermarktung.Name Then
                For i As Integer = 0 To .xtcDetailData.TabPages.Count - 1
                    If .xtcDetailData.SelectedTabPageIndex <> i Then
                        .xtcDetailData.TabPages(i).PageEnabled = pValue
                    End If
                Next
            Else
                .xtpDetailVermarktung.PageEnabled = pValue
            End If
        End With

        ' The release-for-matching check item is shown only when the option
        ' LIEFERSCHEIN_FREIGABE_ABGLEICH equals 1.
        If C_Optionen.GetNumber("LIEFERSCHEIN_FREIGABE_ABGLEICH") = 1 Then
            bcifreigabeFurAbgleich.Visibility = BarItemVisibility.Always
        Else
            bcifreigabeFurAbgleich.Visibility = BarItemVisibility.Never
        End If


        Select Case xtcLieferschein.SelectedTabPage.Name
            Case xtpLieferschein.Name
                bbiTransportAuftrag.Visibility = BarItemVisibility.Always
                bciFreigaben.Visibility = BarItemVisibility.Always
                bciAbgeschlossen.Visibility = BarItemVisibility.Always
                bbiStapel.Visibility = BarItemVisibility.Always

                ' The same lock is applied to the header sub-tabs.
                For i As Integer = 0 To xtcKopf.TabPages.Count - 1
                    If xtcKopf.SelectedTabPageIndex <> i Then
                        xtcKopf.TabPages(i).PageEnabled = pValue
                    End If
                Next
                ' Kopf and KopfFree are kept together. When editing on Kopf, the loop disables
                ' KopfFree and this line enables it again, so the user can still switch between
                ' the two. When editing on Detail, both remain disabled.
                If xtpKopf.PageEnabled = True Then xtpKopfFree.PageEnabled = True
                If xtpKopfFree.PageEnabled = True Then xtpKopf.PageEnabled = True

                If xtcKopf.SelectedTabPage Is xtpDetail Then
                    bbiExport.Visibility = BarItemVisibility.Always
                Else
                    bbiExport.Visibility = BarItemVisibility.Never
                End If

            ' Picture buttons are shown only on the picture tab.
            Case xtpBild.Name
                bbiBildAdd.Visibility = BarItemVisibility.Always
                bbiBildDel.Visibility = BarItemVisibility.Always
                bbiBildExport.Visibility = BarItemVisibility.Always
        End Select

        rpgAktionen.Visible = (xtcLieferschein.SelectedTabPage.Name = xtpLieferschein.Name Or xtcLieferschein.SelectedTabPage.Name = xtpZert.Name Or xtcLieferschein.SelectedTabPage.Name = xtpUnterschrift.Name)
        ' Druck


        rpgDruck.Visible = (xtcLieferschein.SelectedTabPage.Name = xtpLieferschein.Name)

        ' New is visible only on the detail-data sub-tab of Detail. Delete additionally needs a
        ' focused detail row.
        bbiNeu.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein And xtcKopf.SelectedTabPage Is xtpDetail And ucControlsDetail.xtcDetailData.SelectedTabPage Is ucControlsDetail.xtpDetailData, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiLoschen.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein And xtcKopf.SelectedTabPage Is xtpDetail And ucControlsDetail.xtcDetailData.SelectedTabPage Is ucControlsDetail.xtpDetailData And ucControlsDetail.GridFocusedRowHandle >= 0, BarItemVisibility.Always, BarItemVisibility.Never)

        ' Save, Save & Close and Cancel are hidden on the signature tab and shown on all others.
        bbiSpeichern.Visibility = If(xtcLieferschein.SelectedTabPage.Name = xtpUnterschrift.Name, BarItemVisibility.Never, BarItemVisibility.Always)
        bbiSpeichernClose.Visibility = bbiSpeichern.Visibility
        bbiAbbrechen.Visibility = bbiSpeichern.Visibility

        bbiCursorSteuerung.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein And xtcKopf.SelectedTabPage Is xtpKopf, BarItemVisibility.Always, BarItemVisibility.Never)
        bsiCursorSteuerung.Visibility = bbiCursorSteuerung.Visibility

        bbiAddArtikel.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein And xtcKopf.SelectedTabPage Is xtpKopf, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiUp.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein And xtcKopf.SelectedTabPage Is xtpDetail, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiDown.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein And xtcKopf.SelectedTabPage Is xtpDetail, BarItemVisibility.Always, BarItemVisibility.Never)

        bbiBririvoAbgliechZuruck.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein And xtcKopf.SelectedTabPage Is xtpDetail, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiBririvoAbgleich.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiHabOpen.Visibility = BarItemVisibility.Always

        bbiSenden.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiStorno.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiCreateVorlage.Visibility = If(xtcLieferschein.SelectedTabPage Is xtpLieferschein, BarItemVisibility.Always, BarItemVisibility.Never)

        rpgSpecialAktionen.Visible = xtcLieferschein.SelectedTabPage.Name = xtpLieferschein.Name Or xtcLieferschein.SelectedTabPage.Name = xtpBild.Name
        rpWeitereFunktionen.Visible = xtcLieferschein.SelectedTabPage.Name = xtpLieferschein.Name Or xtcLieferschein.SelectedTabPage.Name = xtpStatus.Name
        rpgEUDR.Visible = xtcLieferschein.SelectedTabPage.Name = xtpEUDR.Name
    End Sub

    Private Sub RefreshData()
        ' Status check items come from the header row: each is checked when its date column is not
        ' DBNull.
        Dim row As DataRow = ucControlsLSCH.RefreshData()
        bciStorniert.Checked = Not IsDBNull(row("DATUM_STORNO"))
        ' Prefixing "0" turns a DBNull, whose ToString is an empty string, into 0. For example,
        ' "123" becomes "0123", which gives 123.
        ID_Lieferschein_Orig = CInt("0" & row("ID_LIEFERSCHEIN_ORIG").ToString)
        bcifreigabeFurAbgleich.Checked = Not IsDBNull(row("DATUM_FREIGABE_ABGLEICH"))
        bciFreigaben.Checked = Not IsDBNull(row("DATUM_FREIGABE"))
        bciAbgeschlossen.Checked = Not IsDBNull(row("DATUM_ABGESCHLOSSEN"))

        ' Id_Kopf must be set before ucControlsFrei.RefreshData so the free fields load for this
        ' record.
        ucControlsFrei.Id_Kopf = ID_Lieferschein
        ucControlsFrei.RefreshData()

        ucControlsDetail.ReLoadData()
    End Sub

    Private Sub RefreshBilder(Optional pSelID As Integer = 0)
        Dim r As Integer
        ' Focus is moved off the data rows before the data source is replaced.
        gvBilder.FocusInvalidRow()
        ' Loads the pictures of this record for the Lieferschein table through a stored procedure.
        gcBilder.DataSource = C_Data.Table("midetor_BRIRIVO_JALVEVIA_PICTURE_SEL",
                                {C_Data.ParBindInt32("pID_KOPF", ID_Lieferschein),
                                 C_Data.ParBindNVarCh("pTABLE", 50, JalveviaType.Lieferschein.Table)})

        With gvBilder
            For i As Integer = 0 To .Columns.Count - 1
                ' Only STATUS_GER and DATUM_BILDER are shown, with localized captions. Every other
                ' column, including ID, is hidden but remains available for lookups.
                Select Case .Columns(i).FieldName
                    Case "STATUS_GER"
                        .Columns(i).Caption = ColString("2249")
                    Case "DATUM_BILDER"
                        .Columns(i).Caption = ColString("2250")
                        C_GridDX.gvColumnFormat(.Columns(i), "dd.MM.yyyy hh:mi:ss")
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvBilder.ClearGrouping()
        gcBilder.ForceInitialize()
        gvBilder.OptionsSelection.EnableAppearanceFocusedCell = False

        ' A positive pSelID focuses the row whose ID text matches it, and nothing changes if no
        ' row matches. A pSelID of 0 focuses the last row. A negative pSelID leaves focus
        ' unchanged.
        If pSelID > 0 Then
            ' The search starts at r, which is still 0 here. If the ID is not found, the call
            ' returns Integer.MinValue, and the check below catches that.
            r = gvBilder.LocateByDisplayText(r, gvBilder.Columns("ID"), CStr(pSelID))
            If r <> Integer.MinValue Then gvBilder.FocusedRowHandle = r
        ElseIf pSelID = 0 Then
            gvBilder.MoveLast()
        End If
    End Sub

#End Region

End Class
