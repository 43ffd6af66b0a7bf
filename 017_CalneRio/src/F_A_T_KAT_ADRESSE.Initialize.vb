' Wires an address-category form to its view model: it fetches the view model from the MVVM
' context, hands it the form's read-only flag and starts it, then binds every editor to either the
' selected item or a view-model field. A second set of bindings drives each editor's lock and
' required state from view-model flags. Ribbon buttons are bound to view-model actions, some with
' handlers that run before or after the action. The grid shows DataItems and keeps its focused row
' and the view model's SelectedItem in step both ways, so the editors follow the focused row.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.MVVM
Imports ObraBex
Imports DevExpress.XtraEditors
Imports CylaRa

Partial Class F_A_T_KAT_ADRESSE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' Form Stuff
    Private Sub InitializeBindings()

        ' The typed fluent API resolves every lambda below against T_KAT_ADRESSE_ViewModel, so a
        ' property path such as x.SelectedItem.ID names a view-model member rather than a form
        ' member.
        Dim fluentAPI As DevExpress.Utils.MVVM.MVVMContextFluentAPI(Of T_KAT_ADRESSE_ViewModel) = mvvmContext.OfType(Of T_KAT_ADRESSE_ViewModel)()

        ' The same instance is stored in the form's viewModel field, so other form code works on
        ' the object these bindings use.
        viewModel = mvvmContext.GetViewModel(Of T_KAT_ADRESSE_ViewModel)()

        ' IsReadOnly is assigned before Run is called, so the flag is already set while Run
        ' executes and before any binding below reads the view model.
        viewModel.IsReadOnly = bolReadOnly

        viewModel.Run()

        ' EditModeChanged is called when the view model's IsEditMode changes, which gives the form
        ' a hook when the view model enters or leaves editing.
        fluentAPI.SetTrigger(Function(x) x.IsEditMode, AddressOf EditModeChanged)

        ' Form Items Bindings
        ' Tabelle
        fluentAPI.SetDxBindingInt(ucnTabelleID,
                                                           Function(x) x.SelectedItem.ID)
        ' Editors bound through SelectedItem follow whichever item the view model currently holds,
        ' so replacing SelectedItem (for example from the grid focus binding at the end) refreshes
        ' all of them.
        fluentAPI.SetDxBindingText(uctTabelleNummer, Function(x) x.SelectedItem.NUMMER)
        fluentAPI.SetDxBindingText(uctTabelleKurz, Function(x) x.SelectedItem.Kurz)
        fluentAPI.SetDxBindingText(uctTabelleLang, Function(x) x.SelectedItem.Lang)
        fluentAPI.SetDxBindingInt(ucnTabelleLDNR, Function(x) x.SelectedItem.LDNR)
        fluentAPI.SetDxBindingCheck(uccTabelleStandart,
                                                             Function(x) x.SelectedItem.STANDART)
        fluentAPI.SetDxBindingCheck(uccTabelleUnzulassig,
                                                            Function(x) x.SelectedItem.UNZULASSIG)
        ' TYP is bound as plain text, unlike STEUERART and BAHN_KAT below, which are bound
        ' together with a view-model data source for their choices.
        fluentAPI.SetDxBindingText(uctTyp, Function(x) x.SelectedItem.TYP)
        fluentAPI.SetDxBindingHelp(uchSteuerart, Function(x) x.SelectedItem.STEUERART,
                                                            Function(x) x.SQL_DataSource_Steuerart)
        ' Besides supplying this control's value, the IST_BAHN flag bound just below also drives
        ' this control's lock further down.
        fluentAPI.SetDxBindingHelp(uchBahnTyp, Function(x) x.SelectedItem.BAHN_KAT,
                                                            Function(x) x.SQL_DataSource_BahnKategory)
        ' Unlike most editors here, this checkbox binds to a view-model field (Field_IST_BAHN)
        ' rather than to SelectedItem directly; the other Field_ bindings below follow the same
        ' pattern.
        fluentAPI.SetDxBindingCheck(uccIstBahn,
                                                            Function(x) x.Field_IST_BAHN)
        fluentAPI.SetDxBindingInt(ucnAdrNrVon,
                                                           Function(x) x.SelectedItem.ADR_NUMMER_VON)
        fluentAPI.SetDxBindingInt(ucnAdrNrBis,
                                                           Function(x) x.SelectedItem.ADR_NUMMER_BIS)
        ' The value comes from Field_IST_BEARBEITBAR, while the lock for this same checkbox comes
        ' from IsBearbeitbar further down.
        fluentAPI.SetDxBindingCheck(uccIstBearbeitbar,
                                                            Function(x) x.Field_IST_BEARBEITBAR)
        fluentAPI.SetDxBindingCheck(uccIstWaldbesitzer,
                                                             Function(x) x.SelectedItem.IST_WALDBESITZER)
        fluentAPI.SetDxBindingCheck(uccIstLieferant, Function(x) x.SelectedItem.IST_LIEFERANT)
        fluentAPI.SetDxBindingCheck(uccIstAusfuhrende,
                                                             Function(x) x.SelectedItem.IST_AUSFUHRENDE)
        ' The Field_ checkboxes for invoicing (AUSGANGSRECHNUNG, RECHNUNG2, GUTSCHRIFT2, RECHNUNG)
        ' go through view-model properties, while the neighbouring IST_ flags write straight to
        ' SelectedItem.
        fluentAPI.SetDxBindingCheck(uccIstAugangsRechnung,
                                                            Function(x) x.Field_IST_AUSGANGSRECHNUNG)
        fluentAPI.SetDxBindingCheck(uccIstRechnung2,
                                                            Function(x) x.Field_IST_RECHNUNG2)
        fluentAPI.SetDxBindingCheck(uccIstGutschrift2,
                                                            Function(x) x.Field_IST_GUTSCHRIFT2)
        fluentAPI.SetDxBindingCheck(uccIstLeerHabart,
                                                            Function(x) x.SelectedItem.IST_LEER_HABART)
        fluentAPI.SetDxBindingCheck(uccIstRechnung,
                                                            Function(x) x.Field_IST_RECHNUNG)
        fluentAPI.SetDxBindingCheck(uccPreisFurAndereAdr,
                                                            Function(x) x.SelectedItem.IST_VERTRAG_PREIS_SONSTIGE)
        fluentAPI.SetDxBindingCheck(uccIST_PREISKALK_NICHT_ANZEIGEN,
                                                           Function(x) x.SelectedItem.IST_PREISKALK_NICHT_ANZEIGEN)
        fluentAPI.SetDxBindingCheck(uccIST_HAB_ANZEIGEN,
                                                        Function(x) x.SelectedItem.IST_HDS_GRID_ANZEIGEN)
        fluentAPI.SetDxBindingCheck(uccIST_KALK_AUSSCHLIESSEN,
                                                         Function(x) x.SelectedItem.IST_KALK_AUSSCHLIESSEN)
        fluentAPI.SetDxBindingText(uctBezeichnungRech,
                                                            Function(x) x.SelectedItem.BEZEICHNUNG_RECH)
        fluentAPI.SetDxBindingText(uctBezeichnungAngebot,
                                                            Function(x) x.SelectedItem.BEZEICHNUNG_ANGEBOT)
        fluentAPI.SetDxBindingText(uctBezeichnungVertrag,
                                                            Function(x) x.SelectedItem.BEZEICHNUNG_VERTRAG)
        fluentAPI.SetDxBindingHelp(uchHabArt, Function(x) x.SelectedItem.HABART,
                                                            Function(x) x.SQL_DataSource_HabArt)
        ' The three RECH_ help editors share one data source, SQL_DataSource_UpdRech, so they
        ' offer the same list of choices for customer, price and VAT.
        fluentAPI.SetDxBindingHelp(uchUpdRechKunde, Function(x) x.SelectedItem.RECH_KUNDE,
                                                            Function(x) x.SQL_DataSource_UpdRech)
        fluentAPI.SetDxBindingHelp(uchUpdRechPreis, Function(x) x.SelectedItem.RECH_PREIS,
                                                            Function(x) x.SQL_DataSource_UpdRech)
        fluentAPI.SetDxBindingHelp(uchUpdRechMwst, Function(x) x.SelectedItem.RECH_MWST,
                                                            Function(x) x.SQL_DataSource_UpdRech)
        ' Each template editor has its own data source for invoice, delivery note and contract
        ' templates, and each is bound to a different TEMPLATE_ column.
        fluentAPI.SetDxBindingHelp(uchRepTemplate,
                                                           Function(x) x.SelectedItem.TEMPLATE_RECHNUNG,
                                                           Function(x) x.SQL_DataSource_RepTeplate_Rech)
        fluentAPI.SetDxBindingHelp(uchRepLieferTemplate,
                                                       Function(x) x.SelectedItem.TEMPLATE_LIEFERSCHEIN,
                                                       Function(x) x.SQL_DataSource_RepTeplate_Liefer)
        fluentAPI.SetDxBindingHelp(uchRepVertragTemplate,
         Function(x) x.SelectedItem.TEMPLATE_VERTRAG,
         Function(x) x.SQL_DataSource_RepTeplate_Vertrag)

        ' Databindings for Readonly
        fluentAPI.SetBinding(Of ucNumber, Boolean)(ucnTabelleID, Function(e) e.ValueLock, Function(x) x.ReadOnly_ID)
        ' The identity converter passes the Boolean unchanged, so the bahn-type editor's ValueLock
        ' is exactly the current Field_IST_BAHN value.
        fluentAPI.SetBinding(Of ucHelp, Boolean, Boolean)(uchBahnTyp, Function(e) e.ValueLock,
                                                          Function(x) x.Field_IST_BAHN,
                                                          Function(valueA) valueA)
        ' From here up to the Unzulassig checkbox, each ValueLock is bound unchanged to
        ' IsBearbeitbar, so toggling that one view-model flag changes the lock of ten editors at
        ' once.
        fluentAPI.SetBinding(Of ucHelp, Boolean, Boolean)(uchSteuerart, Function(e) e.ValueLock,
                                                          Function(x) x.IsBearbeitbar,
                                                          Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucCheckbox, Boolean, Boolean)(uccIstBahn, Function(e) e.ValueLock,
                                                              Function(x) x.IsBearbeitbar,
                                                              Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucCheckbox, Boolean, Boolean)(uccIstBearbeitbar, Function(e) e.ValueLock,
                                                              Function(x) x.IsBearbeitbar,
                                                              Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucCheckbox, Boolean, Boolean)(uccIstWaldbesitzer, Function(e) e.ValueLock,
                                                              Function(x) x.IsBearbeitbar,
                                                              Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucCheckbox, Boolean, Boolean)(uccIstLieferant, Function(e) e.ValueLock,
                                                              Function(x) x.IsBearbeitbar,
                                                              Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucCheckbox, Boolean, Boolean)(uccIstAusfuhrende, Function(e) e.ValueLock,
                                                              Function(x) x.IsBearbeitbar,
                                                              Function(valueA) valueA)
        ' The invoice checkbox is locked by IsBearbeitbar, while the invoice-related editors from
        ' AugangsRechnung onward are locked by IsRechnung.
        fluentAPI.SetBinding(Of ucCheckbox, Boolean, Boolean)(uccIstRechnung, Function(e) e.ValueLock,
                                                              Function(x) x.IsBearbeitbar,
                                                              Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucNumber, Boolean, Boolean)(ucnTabelleLDNR, Function(e) e.ValueLock,
                                                            Function(x) x.IsBearbeitbar,
                                                            Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucCheckbox, Boolean, Boolean)(uccTabelleStandart, Function(e) e.ValueLock,
                                                              Function(x) x.IsBearbeitbar,
                                                              Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucCheckbox, Boolean, Boolean)(uccTabelleUnzulassig, Function(e) e.ValueLock,
                                                              Function(x) x.IsBearbeitbar,
                                                              Function(valueA) valueA)
        ' From here to the contract-template editor, each ValueLock follows IsRechnung unchanged,
        ' covering the outgoing-invoice flag, the three designation texts, HabArt and the three
        ' templates.
        fluentAPI.SetBinding(Of ucCheckbox, Boolean, Boolean)(uccIstAugangsRechnung, Function(e) e.ValueLock,
                                                              Function(x) x.IsRechnung,
                                                              Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucText, Boolean, Boolean)(uctBezeichnungRech, Function(e) e.ValueLock,
                                                          Function(x) x.IsRechnung,
                                                          Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucText, Boolean, Boolean)(uctBezeichnungAngebot, Function(e) e.ValueLock,
                                                          Function(x) x.IsRechnung,
                                                          Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucText, Boolean, Boolean)(uctBezeichnungVertrag, Function(e) e.ValueLock,
                                                          Function(x) x.IsRechnung,
                                                          Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucHelp, Boolean, Boolean)(uchHabArt, Function(e) e.ValueLock,
                                                          Function(x) x.IsRechnung,
                                                          Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucHelp, Boolean, Boolean)(uchRepTemplate, Function(e) e.ValueLock,
                                                          Function(x) x.IsRechnung,
                                                          Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucHelp, Boolean, Boolean)(uchRepLieferTemplate, Function(e) e.ValueLock,
                                                          Function(x) x.IsRechnung,
                                                          Function(valueA) valueA)
        fluentAPI.SetBinding(Of ucHelp, Boolean, Boolean)(uchRepVertragTemplate, Function(e) e.ValueLock,
                                                          Function(x) x.IsRechnung,
                                                          Function(valueA) valueA)
        ' ValueRequired for the three RECH_ help editors and the three designation texts all
        ' follows IsRequiredVerm, so one flag switches six required markers.
        fluentAPI.SetBinding(Of ucHelp, Boolean)(uchUpdRechKunde, Function(e) e.ValueRequired,
                                                 Function(x) x.IsRequiredVerm)
        fluentAPI.SetBinding(Of ucHelp, Boolean)(uchUpdRechPreis, Function(e) e.ValueRequired,
                                                 Function(x) x.IsRequiredVerm)
        fluentAPI.SetBinding(Of ucHelp, Boolean)(uchUpdRechMwst, Function(e) e.ValueRequired,
                                                 Function(x) x.IsRequiredVerm)
        ' The designation texts carry two bindings: their lock follows IsRechnung (above), and
        ' their required state follows IsRequiredVerm.
        fluentAPI.SetBinding(Of ucText, Boolean)(uctBezeichnungRech, Function(e) e.ValueRequired,
                                                 Function(x) x.IsRequiredVerm)
        fluentAPI.SetBinding(Of ucText, Boolean)(uctBezeichnungAngebot, Function(e) e.ValueRequired,
                                                 Function(x) x.IsRequiredVerm)
        fluentAPI.SetBinding(Of ucText, Boolean)(uctBezeichnungVertrag, Function(e) e.ValueRequired,
                                                 Function(x) x.IsRequiredVerm)


        ' Command Stuff
        fluentAPI.BindCommand(bbiNeu, Sub(x As T_KAT_ADRESSE_ViewModel) x.ActionCreateData())
        ' The After handler runs once ActionCreateData has executed, so NewItemAddedHandler sees
        ' the view model's state after the new item is created.
        fluentAPI.WithCommand(Sub(x As T_KAT_ADRESSE_ViewModel) x.ActionCreateData()).After(Sub() NewItemAddedHandler())
        ' Edit is bound to the button here, and the row double-click at the end also calls
        ' ActionEditData.
        fluentAPI.BindCommand(bbiBearbeiten, Sub(x As T_KAT_ADRESSE_ViewModel) x.ActionEditData())
        ' EditItemAddedHandler is attached with After, so it runs after ActionEditData has
        ' executed.
        fluentAPI.WithCommand(Sub(x As T_KAT_ADRESSE_ViewModel) x.ActionEditData()).After(Sub() EditItemAddedHandler())
        fluentAPI.BindCommand(bbiSpeichern, Sub(x As T_KAT_ADRESSE_ViewModel) x.ActionSaveData())
        ' Save uses Before instead of After, so SaveItemAddedHandler runs ahead of ActionSaveData.
        fluentAPI.WithCommand(Sub(x As T_KAT_ADRESSE_ViewModel) x.ActionSaveData()).Before(Sub() SaveItemAddedHandler())
        ' History, cancel and close are bound without Before or After handlers, so only the
        ' view-model action runs.
        fluentAPI.BindCommand(bbiHistorie, Sub(x As T_KAT_ADRESSE_ViewModel) x.ActionShowHistory())
        ' This After handler is attached to ActionDeleteData, so
        ' DeleteItemAddedHandler runs after bbiLoschen.
        fluentAPI.WithCommand(Sub(x As T_KAT_ADRESSE_ViewModel) x.ActionDeleteData()).After(Sub() DeleteItemAddedHandler())
        fluentAPI.BindCommand(bbiLoschen, Sub(x As T_KAT_ADRESSE_ViewModel) x.ActionDeleteData())
        fluentAPI.BindCommand(bbiAbbrechen, Sub(x As T_KAT_ADRESSE_ViewModel) x.ActionCancelEdit())
        fluentAPI.BindCommand(bbiClose, Sub(x As T_KAT_ADRESSE_ViewModel) x.CloseForm())

        ' DataSource is typed Object on the grid, so the binding names Object as the target type
        ' and IList(Of T_KatAdrItem) as the source type; the grid shows whatever list DataItems
        ' holds.
        fluentAPI.SetBinding(Of DevExpress.XtraGrid.GridControl, Object, IList(Of T_KatAdrItem))(gcData, Function(gc) gc.DataSource, Function(vm) vm.DataItems)
        ' Grid Data - Doppel Click on the SubItem should launch the Edit Command. 
        fluentAPI.WithEvent(Of GridView, FocusedRowObjectChangedEventArgs)(gvData, "FocusedRowObjectChanged").SetBinding(Function(x) x.SelectedItem, Function(args) TryCast(args.Row, T_KatAdrItem), Sub(gridView, row) gridView.FocusedRowHandle = gridView.FindRow(row))
        ' The predicate passes only when Clicks = 2; a single click (Clicks = 1) returns False and
        ' runs no command, so only a double click starts editing.
        fluentAPI.WithEvent(Of RowClickEventArgs)(gvData, "RowClick").EventToCommand(Sub(x) x.ActionEditData(), Function(args) args.Clicks = 2)
        ' The cast to ColumnView reaches BeforeLeaveRow, which is raised before focus leaves the
        ' current row, ahead of FocusedRowObjectChanged and the SelectedItem update.
        AddHandler CType(gvData, ColumnView).BeforeLeaveRow, AddressOf BeforeLeaveRowHandler

    End Sub
End Class
