''' <summary>
''' Provides the screen for the work orders of one head record, whose ID must be set through
''' Id_ObrinoKopf before Run is called. Run reads the head record's organisation and measure type,
''' starts the child controls with them and fills gvAuftrag. Focusing a row in gvAuftrag copies its
''' values into the editors and passes the row's ID, kept in ID_Item, to every child control. An
''' edit goes StartEdit, then SaveData or CancelEdit, with EnableButtons switching between browse
''' and edit mode. While editing, bolEditMode locks the focused row and the tabs, and isNewRowEdit
''' marks a row inserted by StartEdit so that CancelEdit can delete it again.
''' </summary>
Public Class ucOBRINO_Arbeitsauftrag

    ''' <summary>
    ''' Raised by a tab click on xtcAuftrag only outside edit mode, after all tabs have been enabled
    ''' again.
    ''' </summary>
    Public Event OnXtraTabClick()
    ''' <summary>
    ''' Re-raises the OnXtraTabClick event of ucFlache; the forwarding handler is attached in Run.
    ''' </summary>
    Public Event OnXtraTabFlacheClick()
    ''' <summary>
    ''' Backing field of Id_ObrinoKopf; it keys the queries and inserts of this control, so it must
    ''' be set before Run.
    ''' </summary>
    Dim _IdKopf As Integer
    ''' <summary>
    ''' Organisation ID read in Run; the address searches and their lookup sources use it, and it
    ''' stays 0 when the head row is not found.
    ''' </summary>
    Dim Id_AclOrg As Integer
    ''' <summary>
    ''' Measure type of the head record, 0 until Run reads it; the child controls and the editor
    ''' settings of both tabs are chosen by it.
    ''' </summary>
    Dim Id_MassnahmeTyp As Integer = 0
    ''' <summary>
    ''' True while editing; it stops the grid from leaving the focused row and makes tab clicks do
    ''' nothing.
    ''' </summary>
    Dim bolEditMode As Boolean
    ''' <summary>
    ''' Set when StartEdit inserted a new row and cleared by EnableButtons(True); CancelEdit then
    ''' deletes that row, and SaveData reloads ucFlache.
    ''' </summary>
    Dim isNewRowEdit As Boolean
    ''' <summary>
    ''' ID of the work order focused in gvAuftrag, or 0 when no row is focused; SaveData updates
    ''' this row and the child controls get it as Id_Kopf.
    ''' </summary>
    Dim ID_Item As Integer = 0
    ''' <summary>
    ''' Localized strings loaded in Run; SetColumnCaption reads entry "721" from it, so Run must
    ''' load it first.
    ''' </summary>
    Dim ColString As Collection = Nothing

    ''' <summary>
    ''' Halves each splitter; a width of 801 gives 400.5, which CInt rounds to the even 400.
    ''' </summary>
    Private Sub uc_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        Me.scGridArbeit.SplitterPosition = CInt(Me.scGridArbeit.Width / 2)
        Me.sccGridUmsetzung.SplitterPosition = CInt(Me.sccGridUmsetzung.Height / 2)
        Me.sccGridUmsetzung2.SplitterPosition = CInt(Me.sccGridUmsetzung.Width / 2)
    End Sub

    Public Sub New()
        Me.InitializeComponent()
        ' The minimum scroll sizes come from the designer sizes of the two main group controls
        ' less 30 pixels, so the containers scroll once they are smaller than that; the sizes
        ' exist only after InitializeComponent.
        Me.xscArbeits.AutoScrollMinSize = New Size(Me.gcMainArbeits.Size.Width - 30, Me.gcMainArbeits.Size.Height - 30)
        Me.xscUmsetzung.AutoScrollMinSize = New Size(Me.gcMainUmsetzung.Size.Width - 30, Me.gcMainUmsetzung.Size.Height - 30)
    End Sub

    ''' <summary>
    ''' Hidden from designer serialization, so no design-time value is written into form code and
    ''' the host sets the ID at runtime.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property Id_ObrinoKopf() As Integer
        Get
            Id_ObrinoKopf = _IdKopf
        End Get
        Set(value As Integer)
            _IdKopf = value
        End Set
    End Property

    ''' <summary>
    ''' Must be called after Id_ObrinoKopf is set; each later step depends on the values read here.
    ''' </summary>
    Public Sub Run()


        ' Loaded first because SetColumnCaption, called further down, reads entry "721" from it.
        Me.ColString = WfpLocCore.C_Loc.LoadColString(0, "721", "")
        Call WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Call (New CalneRio.C_FormAction(Me)).InitCustomActionMenu()
        ' The "0" prefix keeps the literal numeric: an ID of 57 gives "WHERE ID =057", which
        ' compares as 57.
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT OBRINO_KOPF.ID_ACL_ORG , OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN FROM OBRINO_KOPF WHERE ID =0" & Id_ObrinoKopf)
        If dt.Rows.Count > 0 Then
            ' A DBNull field gives an empty string, so "0" & "" is "0" and the result 0; a value
            ' "12" gives "012", which is 12.
            Id_AclOrg = CInt("0" & dt.Rows(0).Item("ID_ACL_ORG").ToString)
            Id_MassnahmeTyp = CInt("0" & dt.Rows(0).Item("ID_T_OBRINO_MASSNAHMEN").ToString)
        End If
        dt = Nothing


        ' Each child grid and ucFlache gets the measure type and the key "AA"; ucDokumente gets
        ' only the key.
        Me.ucGridGefahrdung.Run(Id_MassnahmeTyp, "AA")
        Me.ucGridRettungspunkte.Run(Id_MassnahmeTyp, "AA")
        Me.ucGridSchutzobjekt.Run(Id_MassnahmeTyp, "AA")
        Me.ucGridVerfahren.Run(Id_MassnahmeTyp, "AA")
        Me.ucGridWerkzeug.Run(Id_MassnahmeTyp, "AA")
        Me.ucFlache.Run(Id_MassnahmeTyp, "AA")
        Me.ucDokumente.Run("AA")
        ' Re-raises the area control's tab click as this control's OnXtraTabFlacheClick.
        AddHandler Me.ucFlache.OnXtraTabClick, Sub() RaiseEvent OnXtraTabFlacheClick()
        ' Fills the service-type lookup, then loads the grid with no row chosen, switches to
        ' browse mode and sets the grid captions.
        Me.ValueData()
        Me.RefreshData(0)
        Me.EnableButtons(True)
        Me.SetColumnCaption()
        ' Applies the settings for this measure type to the editors of the two tabs, under the
        ' keys "xtpAA_KOPF" and "xtpAA_UMSETZUNG".
        Call LanreTo.C_Controls.RefreshEingabePlicht(Me.xtpArbeitsauftrag.Controls, C_OBRINO.GetMassnamheTyp(Id_MassnahmeTyp), "xtpAA_KOPF")
        Call LanreTo.C_Controls.RefreshEingabePlicht(Me.xtpUmsetzung.Controls, C_OBRINO.GetMassnamheTyp(Id_MassnahmeTyp), "xtpAA_UMSETZUNG")
        ' Restores saved layouts for all listed grids; when LoadUctDX returns False, their columns
        ' are sized to their content instead. Close saves the same list.
        If LanviVo.C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {Me.ucFlache.gcQuasator, Me.ucFlache.gcGemarkung, Me.ucFlache.gcFlache, _
                Me.gcAuftrag, ucGridGefahrdung.gcGefahrdungData, ucGridSchutzobjekt.gcSchutzobjektData, ucGridVerfahren.gcVerfahrenData, _
                ucGridWerkzeug.gcWerkzeugData, Me.ucDokumente.gcDoc, ucGridRettungspunkte.gcRettungspunktData}) = False Then
            Me.gvAuftrag.BestFitColumns()
            Me.ucGridGefahrdung.gvGefahrdungData.BestFitColumns()
            Me.ucGridSchutzobjekt.gvSchutzobjektData.BestFitColumns()
            Me.ucGridVerfahren.gvVerfahrenData.BestFitColumns()
            Me.ucGridWerkzeug.gvWerkzeugData.BestFitColumns()
            Me.ucFlache.gvFlache.BestFitColumns()
            Me.ucFlache.gvQuasator.BestFitColumns()
            Me.ucFlache.gvGemarkung.BestFitColumns()
            Me.ucGridRettungspunkte.gvRettungspunktData.BestFitColumns()
            Me.ucDokumente.gvDoc.BestFitColumns()
        End If
        ' Called directly so the splitters start halved even without a resize event.
        Call Me.uc_Resize(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Rebinds gvAuftrag to the work orders of the head record and focuses the row whose ID is
    ''' selID; with selID 0, or an ID that is not found, no row is chosen here.
    ''' </summary>
    Public Sub RefreshData(ByVal selID As Integer)
        Dim c As Integer
        ' Moves focus off any row before the data source is replaced; this can raise
        ' FocusedRowChanged with a negative handle, which clears the editors and sets ID_Item to
        ' 0.
        gvAuftrag.FocusInvalidRow()
        Me.gcAuftrag.DataSource = DorlaVex.C_Data.Table("wfp_OBRINO_AA_KOPF_SEL", _
            DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", id_ObrinoKopf))
        gvAuftrag.ClearGrouping()
        ' Creates the columns now, so Columns("ID") below and SetColumnCaption can find them.
        gcAuftrag.ForceInitialize()
        gvAuftrag.OptionsSelection.EnableAppearanceFocusedCell = False
        If selID <> 0 Then
            ' Searches from row handle 0 (c starts at 0) for the text of selID in column ID;
            ' focusing the found row raises FocusedRowChanged, which loads it into the editors and
            ' child controls.
            c = Me.gvAuftrag.LocateByDisplayText(c, Me.gvAuftrag.Columns("ID"), selID)
            ' Int32.MinValue is the handle returned when no row matches.
            If c <> Int32.MinValue Then
                gvAuftrag.FocusedRowHandle = c
            End If
        End If
        gvAuftrag.Focus()

    End Sub

    ''' <summary>
    ''' Offers only rows whose UNZULASSIG is 0 or NULL, ordered by LDNR.
    ''' </summary>
    Private Sub ValueData()
        Call LanviVo.C_Comm.uchSQL(uchDienstleistungsart, _
            "SELECT DIENSTLEISTUNGSART.ID, DIENSTLEISTUNGSART.NUMMER,DIENSTLEISTUNGSART.LANG " & _
             "FROM T_OBRINO_AA_DIENSTLEISTUNGSART DIENSTLEISTUNGSART " & _
            "WHERE ISNULL(DIENSTLEISTUNGSART.UNZULASSIG,0)=0 " & _
            "ORDER BY DIENSTLEISTUNGSART.LDNR")

    End Sub

    ''' <summary>
    ''' Saves the layouts of the same grids that Run restores with LoadUctDX, so both lists must be
    ''' kept alike.
    ''' </summary>
    Public Sub Close()
        Call LanviVo.C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {Me.ucFlache.gcQuasator, Me.ucFlache.gcGemarkung, Me.ucFlache.gcFlache, _
            Me.gcAuftrag, ucGridGefahrdung.gcGefahrdungData, ucGridSchutzobjekt.gcSchutzobjektData, ucGridVerfahren.gcVerfahrenData, _
            ucGridWerkzeug.gcWerkzeugData, Me.ucDokumente.gcDoc, ucGridRettungspunkte.gcRettungspunktData})
    End Sub

    ''' <summary>
    ''' pValue True is browse mode: editor groups disabled, child grid buttons enabled, all tabs
    ''' enabled. False is edit mode, with editors enabled and tabs limited.
    ''' </summary>
    Public Sub EnableButtons(ByVal pValue As Boolean)
        Dim iCount As Integer

        bolEditMode = Not pValue
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcControlsKopf)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcControlsKopfFrei)
        Call JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcControlsUmsetzung)
        ucGridGefahrdung.EnableButtons(pValue)
        ucGridRettungspunkte.EnableButtons(pValue)
        ucGridSchutzobjekt.EnableButtons(pValue)
        ucGridVerfahren.EnableButtons(pValue)
        ucGridWerkzeug.EnableButtons(pValue)

        ' In edit mode the area tab is kept apart: if it is selected, only it stays enabled;
        ' otherwise it is disabled and all other tabs stay enabled. With tabs 0, 1 and the area
        ' tab 2 selected, tabs 0 and 1 are disabled.
        For iCount = 0 To Me.xtcAuftrag.TabPages.Count - 1
            If pValue = True Then
                Me.xtcAuftrag.TabPages(iCount).PageEnabled = True
            Else
                If Me.xtcAuftrag.SelectedTabPage.Name = Me.xtpFlache.Name Then
                    ' The comparison is True only for the index of the selected tab.
                    Me.xtcAuftrag.TabPages(iCount).PageEnabled = Me.xtcAuftrag.SelectedTabPageIndex = iCount
                ElseIf Me.xtcAuftrag.TabPages(iCount).Name = Me.xtpFlache.Name Then
                    Me.xtcAuftrag.TabPages(iCount).PageEnabled = False
                Else
                    Me.xtcAuftrag.TabPages(iCount).PageEnabled = True

                End If
            End If
        Next iCount
        ' Leaving edit mode ends any new-row edit, so a later CancelEdit deletes nothing.
        If pValue = True Then
            isNewRowEdit = False
        End If
    End Sub

    ''' <summary>
    ''' Returns ID_Item on success and 0 when a check fails; the checks run in order and stop at the
    ''' first failure, before anything is written.
    ''' </summary>
    Public Function SaveData() As Integer
        ' Each editor group is checked for required values, naming the tab that holds it.
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcControlsKopf, True, Me.xtpArbeitsauftrag) = False Then
            Return 0
        End If
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcControlsKopfFrei, True, Me.xtpArbeitsauftrag) = False Then
            Return 0
        End If
        If LanviVo.C_Layout.RequiredCheckDX("", Me.gcControlsUmsetzung, True, Me.xtpUmsetzung) = False Then
            Return 0
        End If
        ' A name already used by another work order of the same head record is refused and the
        ' name editor is focused.
        If UniqueName() = True Then
            LanviVo.C_MssgBox.Meldung("FE-MP-01", LanviVo.ucMssgBoxTyp.Information, "", "")
            Me.uctAuftragName.Focus()
            Return 0
        End If
        ' Checked only when both dates are filled; equal dates pass, a begin after the end is
        ' refused.
        If ucdDatumBegin.Value <> "" And ucdDatumEnd.Value <> "" Then
            If DateTime.Compare(ucdDatumBegin.ValueDate, ucdDatumEnd.ValueDate) > 0 Then
                LanviVo.C_MssgBox.Meldung("FE-GL-43{" & ucdDatumBegin.ValueCaption & "}{" & ucdDatumEnd.ValueCaption & "}", LanviVo.ucMssgBoxTyp.Information, "", "")
                Me.ucdDatumBegin.Focus()
                Return 0
            End If
        End If
        ' The child controls must know the current ID before ValidData and SaveGrid run.
        ucGridGefahrdung.Id_Kopf = ID_Item
        ucGridRettungspunkte.Id_Kopf = ID_Item
        ucGridSchutzobjekt.Id_Kopf = ID_Item
        ucGridVerfahren.Id_Kopf = ID_Item
        ucGridWerkzeug.Id_Kopf = ID_Item
        ucFlache.Id_Kopf = ID_Item
        ' ucFlache gets the ID as well but takes part only in the refresh at the end.
        If Not ucGridGefahrdung.ValidData() Then
            Return 0
        ElseIf Not ucGridRettungspunkte.ValidData Then
            Return 0
        ElseIf Not ucGridSchutzobjekt.ValidData Then
            Return 0
        ElseIf Not ucGridVerfahren.ValidData Then
            Return 0
        ElseIf Not ucGridWerkzeug.ValidData Then
            Return 0
        End If
        ' Updates the OBRINO_AA_KOPF row whose ID is ID_Item; each pair maps a column to the
        ' editor holding its value, apart from the user ID and the text "GETDATE()" for the change
        ' date.
        Call LanviVo.C_Layout.ExecuteFormatSQL("OBRINO_AA_KOPF", "ID", ID_Item, New Object(,) _
            {{"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User}, _
             {"DATUM_ANDERUNG", "GETDATE()"}, _
             {"ID_ADR_AUFTRAGNEHMER", uchAdrAuftragnehmer}, _
             {"ID_T_OBRINO_AA_DIENSTLEISTUNGSART", uchDienstleistungsart}, _
             {"ID_ADR_KOORDINATOR", uchAdrKoordinator}, _
             {"ID_ADR_EINSATZLEITER", uchAdrEinsatzleiter}, _
             {"ID_ADR_ANSPP", uchAdrAnspp}, _
             {"NAME", uctAuftragName}, _
             {"DATUM_BEGINN", ucdDatumBegin}, _
             {"DATUM_ENDE", ucdDatumEnd}, _
             {"FOERDERUNG", uccForderung}, _
             {"FOERDER_NUMMER", uctForderungNr}, _
             {"BEMERKUNG", ucrBemerkung}, _
             {"AUSFUEHRUNG", ucrAusfuehrung}, _
             {"DURCHFUEHRUNGSHINWEIS", ucrDurchfuehrungshinweis}, _
             {"VERKEHRSSICHERUNG", ucrVerkehrssicherung}, _
             {"SONSTIGES", ucrSonstiges}, _
             {"RETTUNGSKETTE", ucrRettungskette}, _
             {"RETTUNGSPUNKTE", ucrRettungspunkte}, _
             {"FREIDATUM1", ucdFreiDatum1}, _
             {"FREIDATUM2", ucdFreiDatum2}, _
             {"FREIDATUM3", ucdFreiDatum3}, _
             {"FREITEXT1", uctFreiText1}, _
             {"FREITEXT2", uctFreiText2}, _
             {"FREITEXT3", uctFreiText3}, _
             {"FREINUM1", ucnFreiNum1}, _
             {"FREINUM2", ucnFreiNum2}, _
             {"FREINUM3", ucnFreiNum3}, _
             {"FREIBIT1", uccFreiBit1}, _
             {"FREIBIT2", uccFreiBit2}, _
             {"FREIBIT3", uccFreiBit3}})
        ' The child grids are saved after the head row.
        Call ucGridGefahrdung.SaveGrid()
        Call ucGridRettungspunkte.SaveGrid()
        Call ucGridSchutzobjekt.SaveGrid()
        Call ucGridVerfahren.SaveGrid()
        Call ucGridWerkzeug.SaveGrid()
        ' Then the report of the work order is produced; its result does not change the value
        ' returned.
        Call ActualizeReport()
        ' After a newly inserted row is saved, its area control is reloaded.
        If isNewRowEdit = True Then
            ucFlache.RefreshData()
        End If
        Return ID_Item
    End Function

    ''' <summary>
    ''' Returns True when editing may start. An existing row must be focused and not locked; a new
    ''' row is inserted at once, so SaveData always updates an existing row.
    ''' </summary>
    Public Function StartEdit(bolIsNew As Boolean) As Boolean
        If bolIsNew = False Then
            If Me.gvAuftrag.FocusedRowHandle < 0 Then
                LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Information, "", "")
                Return False
            End If
            ' A non-empty DATUM_GESPERRT marks the row as locked.
            If Me.gvAuftrag.GetDataRow(Me.gvAuftrag.FocusedRowHandle).Item("DATUM_GESPERRT").ToString <> "" Then
                LanviVo.C_MssgBox.Meldung("FE-MP-06{" & Me.xtpArbeitsauftrag.Text & "}", LanviVo.ucMssgBoxTyp.Information, "", "")
                Return False
            End If
        End If
        If bolIsNew = True Then
            ' The insert procedure returns the new ID in the first cell of its first row.
            Me.ID_Item = DorlaVex.C_Data.Table("cust_wfp_OBRINO_AA_KOPF_INS", _
                DorlaVex.C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_ObrinoKopf), _
                DorlaVex.C_Data.ParBindInt32("pID_USER", LanviVo.C_SharedData.ID_User), _
                DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)).Rows(0).Item(0)
            ' Rebinding and focusing the new row loads it into the editors and points the child
            ' controls at it.
            Me.RefreshData(ID_Item)

            ' Marks the row so CancelEdit deletes it again.
            isNewRowEdit = bolIsNew
        End If
        Call Me.uctAuftragName.Focus()
        Return True

    End Function

    ''' <summary>
    ''' Returns True only when the focused, unlocked row was deleted; the grid is then reloaded with
    ''' no row chosen.
    ''' </summary>
    Public Function Delete() As Boolean
        If Me.gvAuftrag.FocusedRowHandle < 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Information, "", "")
            Return False
        End If
        If Me.gvAuftrag.GetDataRow(Me.gvAuftrag.FocusedRowHandle).Item("DATUM_GESPERRT").ToString <> "" Then
            LanviVo.C_MssgBox.Meldung("FE-MP-06{" & Me.xtpArbeitsauftrag.Text & "}", LanviVo.ucMssgBoxTyp.Information, "", "")
            Return False
        End If
        ' Read before the add-on runs; an empty ID gives 0.
        Dim possibleID As Integer = CInt("0" & Me.gvAuftrag.GetDataRow(Me.gvAuftrag.FocusedRowHandle).Item("ID").ToString)
        ' The custom add-on for the action "DELETE" runs before the deletion.
        Call ExecuteCustomAddon("DELETE")
        If C_OBRINO.DeleteArbeitsAuftrag(possibleID, True) Then
            Me.RefreshData(0)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Removes a row inserted by StartEdit, passing False where Delete passes True, then returns to
    ''' browse mode, which also clears isNewRowEdit.
    ''' </summary>
    Public Sub CancelEdit()
        If isNewRowEdit = True Then
            Call C_OBRINO.DeleteArbeitsAuftrag(Me.ID_Item, False)
        End If
        Me.EnableButtons(True)
    End Sub
    ''' <summary>
    ''' Builds the parameters from the table name, the head ID and gvAuftrag, runs the add-on set
    ''' for "F_OBRINO_Massnahme" and the given action, and returns its result.
    ''' </summary>
    Private Function ExecuteCustomAddon(pAction As String) As Boolean
        ExecuteCustomAddon = True
        Dim _Param As CalneRio.FormActionParameter = CalneRio.FormActionParameter.FillParamters("OBRINO_AA_KOPF", Me.Id_ObrinoKopf, Me.gvAuftrag)
        ExecuteCustomAddon = (New CalneRio.C_FormAction(Me)).ExecuteCustomAddOn("F_OBRINO_Massnahme", pAction, _Param)

    End Function

    ''' <summary>
    ''' Takes each caption from the ValueCaption of the matching editor, so grid headings follow the
    ''' form's localized labels.
    ''' </summary>
    Private Sub SetColumnCaption()
        Dim cnt As Integer
        With gvAuftrag
            For cnt = 0 To .Columns.Count - 1
                Select Case .Columns(cnt).FieldName
                    Case Is = "NAME"
                        .Columns(cnt).Caption = Me.uctAuftragName.ValueCaption
                    Case Is = "ADR_AUFTRAG_NUMMER"
                        ' Number columns get the localized entry "721" after the editor's caption.
                        .Columns(cnt).Caption = Me.uchAdrAuftragnehmer.ValueCaption & " " & Me.ColString.Item("721")
                    Case Is = "ADR_AUFTRAG_KURZBEZEICHNUNG"
                        .Columns(cnt).Caption = Me.uchAdrAuftragnehmer.ValueCaption
                    Case Is = "DIENSTLEISTUNGSART_NUMMER"
                        .Columns(cnt).Caption = Me.uchDienstleistungsart.ValueCaption & " " & Me.ColString.Item("721")
                    Case Is = "ADR_ANSPP_NUMMER"
                        .Columns(cnt).Caption = Me.uchAdrAnspp.ValueCaption & " " & Me.ColString.Item("721")
                    Case Is = "ADR_ANSPP_KURZBEZEICHNUNG"
                        .Columns(cnt).Caption = Me.uchAdrAnspp.ValueCaption
                    Case Is = "ADR_EINSATZLEITER_NUMMER"
                        .Columns(cnt).Caption = Me.uchAdrEinsatzleiter.ValueCaption & " " & Me.ColString.Item("721")
                    Case Is = "ADR_EINSATZLEITER_KURZBEZEICHNUNG"
                        .Columns(cnt).Caption = Me.uchAdrEinsatzleiter.ValueCaption
                    Case Is = "ADR_KOORDINATOR_NUMMER"
                        .Columns(cnt).Caption = Me.uchAdrKoordinator.ValueCaption & " " & Me.ColString.Item("721")
                    Case Is = "ADR_KOORDINATOR_KURZBEZEICHNUNG"
                        .Columns(cnt).Caption = Me.uchAdrKoordinator.ValueCaption
                    Case Is = "DATUM_BEGINN"
                        .Columns(cnt).Caption = Me.ucdDatumBegin.ValueCaption
                    Case Is = "DATUM_ENDE"
                        .Columns(cnt).Caption = Me.ucdDatumEnd.ValueCaption
                    Case Is = "MASSE_SOLL"
                        .Columns(cnt).Caption = Me.ucnMasseSoll.ValueCaption
                    Case Is = "AUFWAND_SOLL"
                        .Columns(cnt).Caption = Me.ucnAufwandSoll.ValueCaption
                    Case Is = "FLAECHE_SOLL_FBW"
                        .Columns(cnt).Caption = Me.ucnFlacheSoll.ValueCaption
                    Case Is = "DATUM"
                        .Columns(cnt).Caption = Me.ucdDatum.ValueCaption
                    ' Every other column is hidden. The fields in the inner list still get
                    ' captions so the user can show them again; any field not listed there is also
                    ' removed from the customization form.
                    Case Else
                        .Columns(cnt).Visible = False
                        Select Case .Columns(cnt).FieldName
                            Case Is = "DATUM_GESPERRT"
                                .Columns(cnt).Caption = Me.ucdDatumGesperrt.ValueCaption
                            Case Is = "DATUM_FREIGABE"
                                .Columns(cnt).Caption = Me.ucdDatumFreigabe.ValueCaption
                            Case Is = "FOERDER_NUMMER"
                                .Columns(cnt).Caption = Me.uctForderungNr.ValueCaption
                            Case Is = "FOERDERUNG"
                                .Columns(cnt).Caption = Me.uccForderung.ValueCaption
                            Case Is = "FREIDATUM1"
                                .Columns(cnt).Caption = Me.ucdFreiDatum1.ValueCaption
                            Case Is = "FREIDATUM2"
                                .Columns(cnt).Caption = Me.ucdFreiDatum2.ValueCaption
                            Case Is = "FREIDATUM3"
                                .Columns(cnt).Caption = Me.ucdFreiDatum3.ValueCaption
                            Case Is = "FREITEXT1"
                                .Columns(cnt).Caption = Me.uctFreiText1.ValueCaption
                            Case Is = "FREITEXT2"
                                .Columns(cnt).Caption = Me.uctFreiText2.ValueCaption
                            Case Is = "FREITEXT3"
                                .Columns(cnt).Caption = Me.uctFreiText3.ValueCaption
                            Case Is = "FREIBIT1"
                                .Columns(cnt).Caption = Me.uccFreiBit1.ValueCaption
                            Case Is = "FREIBIT2"
                                .Columns(cnt).Caption = Me.uccFreiBit2.ValueCaption
                            Case Is = "FREIBIT3"
                                .Columns(cnt).Caption = Me.uccFreiBit3.ValueCaption
                            Case Is = "FREINUM1"
                                .Columns(cnt).Caption = Me.ucnFreiNum1.ValueCaption
                            Case Is = "FREINUM2"
                                .Columns(cnt).Caption = Me.ucnFreiNum2.ValueCaption
                            Case Is = "FREINUM3"
                                .Columns(cnt).Caption = Me.ucnFreiNum3.ValueCaption
                            Case Else
                                .Columns(cnt).OptionsColumn.ShowInCustomizationForm = False
                        End Select
                End Select
            Next cnt
        End With
    End Sub

    ''' <summary>
    ''' Returns True when another work order of the same head record has this name; an empty name
    ''' gives False.
    ''' </summary>
    Private Function UniqueName() As Boolean
        Dim possibleDoubleName As Boolean = False
        If Me.uctAuftragName.Value <> "" Then
            ' Single quotes are doubled inside the SQL literal, and the current row is excluded by
            ' ID_Item. The count converts to Boolean, so any nonzero count such as 1 gives True.
            possibleDoubleName = DorlaVex.C_Data.Table("SELECT COUNT(OBRINO_AA_KOPF.NAME) AS CNT " & _
                " FROM OBRINO_AA_KOPF " & _
                " WHERE OBRINO_AA_KOPF.NAME ='" & Replace(Me.uctAuftragName.Value, "'", "''") & _
                "' AND OBRINO_AA_KOPF.ID_OBRINO_KOPF = 0" & Id_ObrinoKopf & _
                " AND OBRINO_AA_KOPF.ID <> " & Me.ID_Item).Rows(0).Item("CNT")
        End If
        Return possibleDoubleName
    End Function
    ''' <summary>
    ''' Uses the template stored with the work order's first document; if none is stored or that
    ''' file no longer exists, the first template listed for "AA" is used. Returns False when no
    ''' template is found or the user declines.
    ''' </summary>
    Private Function ActualizeReport() As Boolean
        Dim vlReport As Boolean = False
        Dim reportTemplate As String = ""
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID, LAST_TEMPLATE_PATH FROM OBRINO_AA_DOKUMENTE WHERE  ID_OBRINO_AA_KOPF =0" & ID_Item)
        ' vlReport records that a document already exists.
        If dt.Rows.Count > 0 Then
            vlReport = True
            reportTemplate = dt.Rows(0).Item("LAST_TEMPLATE_PATH").ToString
        End If
        dt = Nothing
        If reportTemplate = "" Or Not System.IO.File.Exists(reportTemplate) Then
            Dim _GuiList As List(Of CalbeTra.MyList) = C_OBRINO.getReportTemplateList("AA")
            ' With no template at all a message is shown and nothing is generated.
            If _GuiList.Count = 0 Then
                Call LanviVo.C_MssgBox.Meldung("FE-MP-08", LanviVo.ucMssgBoxTyp.Information, "", "")
                Return False
            Else
                reportTemplate = _GuiList(0).Tag
            End If
        End If
        ' When a document already exists, the user must answer Yes before it is produced again.
        If vlReport = True Then
            If LanviVo.C_MssgBox.Meldung("SI-MP-03", LanviVo.ucMssgBoxTyp.Question, "", "") <> MsgBoxResult.Yes Then
                Return False
            End If
        End If
        ' The object returned by GenerateReport is disposed right away.
        Using C_OBRINO.GenerateReport(Me.Id_ObrinoKopf, ID_Item, reportTemplate, "AA")
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Opens the address search with the current ID, the help key and the organisation; on
    ''' confirmation, ValuePressCtrlOK = "ID" takes over the chosen address.
    ''' </summary>
    Private Sub uchAdrAnspp_ValuePressCtrl() Handles uchAdrAnspp.ValuePressCtrl
        Dim tmp As New CalneRio.F_Adresse_Suchen
        If tmp.Run(Me.uchAdrAnspp.ValueID, "ADR_WADLB_KUNDE_ANSPP_HELP", CInt("0" & Id_AclOrg)) = True Then
            Me.uchAdrAnspp.ValuePressCtrlOK = "ID"

        End If
        ' The dialog is disposed whatever the result.
        tmp.Dispose()
    End Sub
    ''' <summary>
    ''' The help key yields the table source in tabello and the filter in wheriyo; an empty filter
    ''' adds no WHERE clause.
    ''' </summary>
    Private Sub uchAdrAnspp_ValueDataSource() Handles uchAdrAnspp.ValueDataSource
        Dim tabello As String = ""
        Dim wheriyo As String = ""
        Call WfpNGgen.C_Selection.MainFromWhere("ADR_WADLB_KUNDE_ANSPP_HELP", tabello, wheriyo, CInt("0" & Id_AclOrg))

        Call LanviVo.C_Comm.uchSQL(Me.uchAdrAnspp, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & tabello & _
                  IIf(wheriyo = "", "", " WHERE " & wheriyo))
    End Sub

    ''' <summary>
    ''' Same pattern as uchAdrAnspp, with the help key "ADR_EINSATZ_HELP".
    ''' </summary>
    Private Sub uchAdrEinsatzleiter_ValuePressCtrl() Handles uchAdrEinsatzleiter.ValuePressCtrl
        Dim tmp As New CalneRio.F_Adresse_Suchen
        If tmp.Run(Me.uchAdrEinsatzleiter.ValueID, "ADR_EINSATZ_HELP", CInt("0" & Id_AclOrg)) = True Then
            Me.uchAdrEinsatzleiter.ValuePressCtrlOK = "ID"
        End If
        tmp.Dispose()
    End Sub
    ''' <summary>
    ''' Lookup source from the same help key as the search above.
    ''' </summary>
    Private Sub uchAdrEinsatzleiter_ValueDataSource() Handles uchAdrEinsatzleiter.ValueDataSource
        Dim tabello As String = ""
        Dim wheriyo As String = ""
        Call WfpNGgen.C_Selection.MainFromWhere("ADR_EINSATZ_HELP", tabello, wheriyo, CInt("0" & Id_AclOrg))

        Call LanviVo.C_Comm.uchSQL(Me.uchAdrEinsatzleiter, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & tabello & _
                  IIf(wheriyo = "", "", " WHERE " & wheriyo))
    End Sub
    ''' <summary>
    ''' Same pattern, with the help key "ADR_AUSFUHRENDE_HELP".
    ''' </summary>
    Private Sub uchAdrAuftragnehmer_ValuePressCtrl() Handles uchAdrAuftragnehmer.ValuePressCtrl
        Dim tmp As New CalneRio.F_Adresse_Suchen
        If tmp.Run(Me.uchAdrAuftragnehmer.ValueID, "ADR_AUSFUHRENDE_HELP", CInt("0" & Id_AclOrg)) = True Then
            Me.uchAdrAuftragnehmer.ValuePressCtrlOK = "ID"
        End If
        tmp.Dispose()
    End Sub
    Private Sub uchAdrAuftragnehmer_ValueDataSource() Handles uchAdrAuftragnehmer.ValueDataSource
        Dim tabello As String = ""
        Dim wheriyo As String = ""
        Call WfpNGgen.C_Selection.MainFromWhere("ADR_AUSFUHRENDE_HELP", tabello, wheriyo, CInt("0" & Id_AclOrg))

        ' DISTINCT drops addresses that the source returns more than once.
        Call LanviVo.C_Comm.uchSQL(Me.uchAdrAuftragnehmer, "Select DISTINCT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & tabello & _
                  IIf(wheriyo = "", "", " WHERE " & wheriyo))
    End Sub
    ''' <summary>
    ''' Uses the same help key as uchAdrAnspp, so both offer the same addresses.
    ''' </summary>
    Private Sub uchAdrKoordinator_ValuePressCtrl() Handles uchAdrKoordinator.ValuePressCtrl
        Dim tmp As New CalneRio.F_Adresse_Suchen
        If tmp.Run(Me.uchAdrKoordinator.ValueID, "ADR_WADLB_KUNDE_ANSPP_HELP", CInt("0" & Id_AclOrg)) = True Then
            Me.uchAdrKoordinator.ValuePressCtrlOK = "ID"

        End If
        tmp.Dispose()
    End Sub
    Private Sub uchAdrKoordinator_ValueDataSource() Handles uchAdrKoordinator.ValueDataSource
        Dim tabello As String = ""
        Dim wheriyo As String = ""
        Call WfpNGgen.C_Selection.MainFromWhere("ADR_WADLB_KUNDE_ANSPP_HELP", tabello, wheriyo, CInt("0" & Id_AclOrg))

        Call LanviVo.C_Comm.uchSQL(Me.uchAdrKoordinator, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & tabello & _
                  IIf(wheriyo = "", "", " WHERE " & wheriyo))
    End Sub

    ''' <summary>
    ''' A negative handle means no row is focused. The header, free-field and execution editors are cleared, and
    ''' ID_Item is set to 0 for the sub-grids below.
    ''' </summary>
    Private Sub gvAuftrag_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvAuftrag.FocusedRowChanged
        ' Read before the handle is checked; the row is used only when the handle is valid.
        Dim auftrag As DataRow = gvAuftrag.GetDataRow(gvAuftrag.FocusedRowHandle)
        If gvAuftrag.FocusedRowHandle < 0 Then
            Call JalviVia.C_Layout.ClearGroupBoxControlsValue(Me.gcControlsKopf)
            Call JalviVia.C_Layout.ClearGroupBoxControlsValue(Me.gcControlsKopfFrei)
            Call JalviVia.C_Layout.ClearGroupBoxControlsValue(Me.gcControlsUmsetzung)
            ID_Item = 0
        Else
            ' The ID text is converted to Integer on assignment.
            ID_Item = auftrag.Item("ID").ToString
            uctAuftragName.Value = auftrag.Item("NAME").ToString
            ucdDatum.Value = auftrag.Item("DATUM")
            uchAdrKoordinator.ValueID = auftrag.Item("ID_ADR_KOORDINATOR").ToString
            uchAdrKoordinator.Value = auftrag.Item("ADR_KOORDINATOR_NUMMER").ToString
            uchAdrKoordinator.ValueLong = auftrag.Item("ADR_KOORDINATOR_KURZBEZEICHNUNG").ToString
            uchAdrEinsatzleiter.ValueID = auftrag.Item("ID_ADR_EINSATZLEITER").ToString
            uchAdrEinsatzleiter.Value = auftrag.Item("ADR_EINSATZLEITER_NUMMER").ToString
            uchAdrEinsatzleiter.ValueLong = auftrag.Item("ADR_EINSATZLEITER_KURZBEZEICHNUNG").ToString
            uchAdrAuftragnehmer.ValueID = auftrag.Item("ID_ADR_AUFTRAGNEHMER").ToString
            uchAdrAuftragnehmer.Value = auftrag.Item("ADR_AUFTRAG_NUMMER").ToString
            uchAdrAuftragnehmer.ValueLong = auftrag.Item("ADR_AUFTRAG_KURZBEZEICHNUNG").ToString
            uchDienstleistungsart.ValueID = auftrag.Item("ID_T_OBRINO_AA_DIENSTLEISTUNGSART").ToString
            uchDienstleistungsart.Value = auftrag.Item("DIENSTLEISTUNGSART_NUMMER").ToString
            uchDienstleistungsart.ValueLong = auftrag.Item("DIENSTLEISTUNGSART_LANG").ToString
            uchAdrAnspp.ValueID = auftrag.Item("ID_ADR_ANSPP").ToString
            uchAdrAnspp.Value = auftrag.Item("ADR_ANSPP_NUMMER").ToString
            uchAdrAnspp.ValueLong = auftrag.Item("ADR_ANSPP_KURZBEZEICHNUNG").ToString
            ucdDatumFreigabe.Value = auftrag.Item("DATUM_FREIGABE")
            uctFreigabeName.Value = auftrag.Item("USERS_FREIGABE_KURZ").ToString
            ucdDatumGesperrt.Value = auftrag.Item("DATUM_GESPERRT")
            uctGesperrtName.Value = auftrag.Item("USERS_GESPERRT_KURZ").ToString
            ucdDatumBegin.Value = auftrag.Item("DATUM_BEGINN")
            ucdDatumEnd.Value = auftrag.Item("DATUM_ENDE")
            ' A NULL checkbox field is shown unchecked.
            uccForderung.ValueChecked = If(IsDBNull(auftrag.Item("FOERDERUNG")), False, auftrag.Item("FOERDERUNG"))
            uctForderungNr.Value = auftrag.Item("FOERDER_NUMMER").ToString
            ucrBemerkung.Value = auftrag.Item("BEMERKUNG").ToString
            ucdFreiDatum1.Value = auftrag.Item("FREIDATUM1")
            ucdFreiDatum2.Value = auftrag.Item("FREIDATUM2")
            ucdFreiDatum3.Value = auftrag.Item("FREIDATUM3")
            uctFreiText1.Value = auftrag.Item("FREITEXT1").ToString
            uctFreiText2.Value = auftrag.Item("FREITEXT2").ToString
            uctFreiText3.Value = auftrag.Item("FREITEXT3").ToString
            ucnFreiNum1.Value = auftrag.Item("FREINUM1").ToString
            ucnFreiNum2.Value = auftrag.Item("FREINUM2").ToString
            ucnFreiNum3.Value = auftrag.Item("FREINUM3").ToString
            uccFreiBit1.ValueChecked = If(IsDBNull(auftrag.Item("FREIBIT1")), False, auftrag.Item("FREIBIT1"))
            uccFreiBit2.ValueChecked = If(IsDBNull(auftrag.Item("FREIBIT2")), False, auftrag.Item("FREIBIT2"))
            uccFreiBit3.ValueChecked = If(IsDBNull(auftrag.Item("FREIBIT3")), False, auftrag.Item("FREIBIT3"))
            ucrAusfuehrung.Value = auftrag.Item("AUSFUEHRUNG").ToString
            ucrDurchfuehrungshinweis.Value = auftrag.Item("DURCHFUEHRUNGSHINWEIS").ToString
            ucrVerkehrssicherung.Value = auftrag.Item("VERKEHRSSICHERUNG").ToString
            ucrSonstiges.Value = auftrag.Item("SONSTIGES").ToString
            ucrRettungspunkte.Value = auftrag.Item("RETTUNGSPUNKTE").ToString
            ucrRettungskette.Value = auftrag.Item("RETTUNGSKETTE").ToString
        End If
        auftrag = Nothing

        ' Runs for both branches: each child control gets ID_Item, 0 when no row is focused,
        ' before it is refreshed.
        ucGridRettungspunkte.Id_Kopf = ID_Item
        ucGridGefahrdung.Id_Kopf = ID_Item
        ucGridSchutzobjekt.Id_Kopf = ID_Item
        ucGridVerfahren.Id_Kopf = ID_Item
        ucGridWerkzeug.Id_Kopf = ID_Item
        ucFlache.Id_Kopf = ID_Item
        ucDokumente.Id_Kopf = ID_Item
        ucDokumente.RefreshGrid(0)
        ucGridGefahrdung.RefreshGrid()
        ucGridRettungspunkte.RefreshGrid()
        ucGridSchutzobjekt.RefreshGrid()
        ucGridVerfahren.RefreshGrid()
        ucGridWerkzeug.RefreshGrid()
        ucFlache.RefreshData()
    End Sub

    ''' <summary>
    ''' While editing, focus cannot leave the row, so FocusedRowChanged cannot overwrite the edited
    ''' values.
    ''' </summary>
    Private Sub gvAuftrag_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvAuftrag.BeforeLeaveRow
        e.Allow = Not (bolEditMode)
    End Sub

    ''' <summary>
    ''' Tab clicks during editing are ignored; otherwise all tabs are enabled again and the host is
    ''' notified.
    ''' </summary>
    Private Sub xtcAuftrag_Click(sender As Object, e As EventArgs) Handles xtcAuftrag.Click
        If Not (bolEditMode) Then
            EnableButtons(True)
            RaiseEvent OnXtraTabClick()
        End If
    End Sub
End Class
