' Runs an address catalogue editor as a modal ribbon dialog over the grid gvData and the input
' group gcControls. Run sets the table name, binds the view model outside design mode, loads
' strings and the stored layout, labels the grid columns and shows the dialog. Edit-mode changes
' from the view model flip between two states: the grid menu is usable while the input group takes
' the opposite flag. Closing the form clears the grid filters and saves the layout under tbl_Name.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class F_A_T_KAT_ADRESSE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        tbl_Name = "T_KAT_ADRESS"

        ' Bindings are joined only at run time, so the designer can open the form without a view
        ' model.
        If Not mvvmContext.IsDesignMode Then InitializeBindings()
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        ' gvMem must exist before EnableButtons, which calls gvMem.SetValue and would fail on a
        ' null field.
        gvMem = New JalviVia.C_GridView_Menu(gvData)
        EnableButtons(True)

        ' SetGridColumns runs after the stored layout is loaded, so its captions and hidden
        ' columns are applied last.
        LanviVo.C_Position.LoadFormDX(Me, {gcData})
        SetGridColumns()

        ' ShowDialog blocks until the form closes, so FormClosing has already saved the layout by
        ' the time the result below is returned.
        Me.ShowDialog()

        ' Returns the negation of bolReadOnly as it stands after the dialog closes; with the field
        ' unchanged, Run(True) returns False and Run(False) returns True.
        Return Not bolReadOnly
    End Function

    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' The input group and the grid menu always get opposite flags: EnableButtons(True) passes
        ' False for gcControls and True to gvMem.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcControls)
        gvMem.SetValue(pValue)
    End Sub

    Private Sub SetGridColumns()
        With gvData
            ' Each caption is copied from the ValueCaption of the input control for that field, so
            ' the grid and the edit fields share one label. Pairs such as STEUERARTKURZ and
            ' STEUERART take the same caption.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER"
                        .Columns(i).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ"
                        .Columns(i).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG"
                        .Columns(i).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = uccTabelleStandart.ValueCaption
                    Case "TYP"
                        .Columns(i).Caption = uctTyp.ValueCaption
                    Case "STEUERARTKURZ", "STEUERART"
                        .Columns(i).Caption = uchSteuerart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "IST_BAHN"
                        .Columns(i).Caption = uccIstBahn.ValueCaption
                    Case "T_BAHN_KAT_KURZ", "BAHN_KAT"
                        .Columns(i).Caption = uchBahnTyp.ValueCaption
                    Case "IST_AUSGANGSRECHNUNG"
                        .Columns(i).Caption = uccIstAugangsRechnung.ValueCaption
                    Case "IST_RECHNUNG2"
                        .Columns(i).Caption = uccIstRechnung2.ValueCaption
                    Case "IST_GUTSCHRIFT2"
                        .Columns(i).Caption = uccIstGutschrift2.ValueCaption
                    Case "IST_RECHNUNG"
                        .Columns(i).Caption = uccIstRechnung.ValueCaption
                    Case "IST_BEARBEITBAR"
                        .Columns(i).Caption = uccIstBearbeitbar.ValueCaption
                    Case "IST_WALDBESITZER"
                        .Columns(i).Caption = uccIstWaldbesitzer.ValueCaption
                    Case "IST_LIEFERANT"
                        .Columns(i).Caption = uccIstLieferant.ValueCaption
                    Case "IST_AUSFUHRENDE"
                        .Columns(i).Caption = uccIstAusfuhrende.ValueCaption
                    Case "ADR_NUMMER_VON"
                        .Columns(i).Caption = ucnAdrNrVon.ValueCaption
                    Case "ADR_NUMMER_BIS"
                        .Columns(i).Caption = ucnAdrNrBis.ValueCaption
                    Case "BEZEICHNUNG_RECH"
                        .Columns(i).Caption = uctBezeichnungRech.ValueCaption
                    Case "BEZEICHNUNG_ANGEBOT"
                        .Columns(i).Caption = uctBezeichnungAngebot.ValueCaption
                    Case "T_HABART_KURZ", "HABART"
                        .Columns(i).Caption = uchHabArt.ValueCaption
                    Case "BEZEICHNUNG_VERTRAG"
                        .Columns(i).Caption = uctBezeichnungVertrag.ValueCaption
                    Case "COLKUNDE"
                        .Columns(i).Caption = uchUpdRechKunde.ValueCaption
                    Case "COLPREIS"
                        .Columns(i).Caption = uchUpdRechPreis.ValueCaption
                    Case "COLMWST"
                        .Columns(i).Caption = uchUpdRechMwst.ValueCaption
                    Case "IST_VERTRAG_PREIS_SONSTIGE"
                        .Columns(i).Caption = uccPreisFurAndereAdr.ValueCaption
                    Case "IST_PREISKALK_NICHT_ANZEIGEN"
                        .Columns(i).Caption = uccIST_PREISKALK_NICHT_ANZEIGEN.ValueCaption
                    Case "IST_HDS_GRID_ANZEIGEN"
                        .Columns(i).Caption = uccIST_HAB_ANZEIGEN.ValueCaption
                    Case "IST_KALK_AUSSCHLIESSEN"
                        .Columns(i).Caption = uccIST_KALK_AUSSCHLIESSEN.ValueCaption
                    Case "IST_LEER_HABART"
                        .Columns(i).Caption = uccIstLeerHabart.ValueCaption
                    Case Else
                        ' A column whose field name matches none of the cases is hidden and
                        ' removed from the customization form, so the user cannot show it again.
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next i
        End With
    End Sub

    Private Function OnValid() As Boolean
        viewModel.IsValid = LanviVo.C_Layout.RequiredCheckDX("", gcControls)
        ' Both branches yield viewModel.IsValid, so the result is always the value just stored by
        ' RequiredCheckDX.
        Return If(Not viewModel.IsValid, False, viewModel.IsValid)
    End Function

    Private Function AfterSave() As Boolean
        ' Buttons are reset only once the view model has left edit mode; while it is still
        ' editing, the current state is kept.
        If Not viewModel.IsEditMode Then EnableButtons(True)
        Return True
    End Function

    Private Sub BeforeLeaveRowHandler(ByVal sender As Object, ByVal e As RowAllowEventArgs)
        ' Row focus cannot move while editing, so the record shown in the input controls stays the
        ' one being edited.
        e.Allow = Not viewModel.IsEditMode
    End Sub

    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Filters and find text are cleared before SaveFormDX runs, so the grid it receives
        ' carries neither.
        gvData.ClearColumnsFilter()
        gvData.FindFilterText = ""

        LanviVo.C_Position.SaveFormDX(Me, tbl_Name, {gcData})

    End Sub
    ''' <summary>
    ''' One handler serves all seven export items; e.Item is passed on so the format follows from
    ''' the clicked item.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        LanviVo.c_grid.Export(gcData, gvData, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        JalviVia.C_PrintXtra.DruckPreview(gcData, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' MousePosition is in screen coordinates, so the popup opens at the cursor.
        pmExport.ShowPopup(MousePosition)
    End Sub
    ''' <summary>
    ''' Handlers InitializeBindings joins to the view model: the edit mode switches the buttons, New focuses the ID
    ''' and Edit the number, Save is checked before and the buttons reset after.
    ''' </summary>
    Private Sub EditModeChanged(ByVal pEditMode As Boolean)
        ' Entering edit mode calls EnableButtons(False), which passes True for gcControls and
        ' False to the grid menu; leaving edit mode reverses this.
        EnableButtons(Not pEditMode)
    End Sub

    Private Sub NewItemAddedHandler()
        ucnTabelleID.Focus()
    End Sub

    Private Sub EditItemAddedHandler()
        uctTabelleNummer.Focus()
    End Sub

    Private Sub SaveItemAddedHandler()
        ' The result of OnValid is discarded here; the outcome remains in viewModel.IsValid.
        OnValid()
    End Sub

    Private Sub DeleteItemAddedHandler()
        ' Deleting reuses AfterSave, so the buttons are reset when the view model is not in edit
        ' mode.
        AfterSave()
    End Sub

End Class
