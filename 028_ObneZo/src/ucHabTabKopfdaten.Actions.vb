' Provides the ribbon and tab frame for one header record and passes most work to the user control
' of the selected tab, which getUserControl returns as an IHabTabControls. Run must be called once
' after construction: it loads strings, wires ribbon actions, sets button visibility, loads data,
' and opens a new record in edit mode when IdHabKopf is 0. Edit, save, cancel and close all go
' through the child control. EnableButtons(False) puts the ribbon into edit mode and
' EnableButtons(True) takes it out again. IsEditMode reads that state back from
' bbiSpeichern.Enabled.
Imports DevExpress.XtraBars
Imports CalneRio
Imports CalneRio.ObneZoMain
Imports LanreTo
Imports LanviVo
Imports MidetorLocCore

Partial Public Class ucHabTabKopfdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

    ''' <summary>
    ''' The parameter object must be stored before Run or IsReadOnly are used, because both read it
    ''' (ID_Item, IsReadOnlyMain).
    ''' </summary>
    Public Sub New(pfrmParameter As C_HabFormParameter)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.frmParameter = pfrmParameter

    End Sub


    ''' <summary>
    ''' Order matters here: the data is loaded and the buttons are enabled before the possible
    ''' ActionEdit(True). EnableButtons(False) can then switch a new record into edit mode last.
    ''' </summary>
    Public Sub Run() Implements IHabTabControls.Run
        Dim tmp As IHabTabControls

        tmp = getUserControl(xtcKopfdaten.SelectedTabPage, False)

        Call C_Loc.LoadFormStrings(Me, "ucHabTabKopfdaten", True)


        ColString = C_Loc.LoadColString(1, "1419", "")


        Dim frmAction As C_FormAction

        frmAction = New C_FormAction(Me, "F_HAB")

        frmAction.InitCustomActionMenu()
        ' Because this is a lambda, it reads _Id_HabKopf when the action runs, so an id assigned
        ' later by ActionSave is picked up.
        frmAction.CustomRibbonAction("HAB_TAB_KOPF", Function() Me._Id_HabKopf & "|" & Me._Id_HabKopf)
        AddHandler frmAction.ActionAfterAddonExecuted, AddressOf aby

        ' The art buttons are built for the current id, and each gets the click handler.
        ' RefreshData rebuilds the list later.
        lHabArt = c_hab.HabForm_InitHabArtButtons(IdHabKopf, rpgHABArten)
        For i As Integer = 0 To lHabArt.Count - 1
            AddHandler lHabArt(i).ItemClick, AddressOf bciHabArt_ItemClick
        Next

        ModifyReportsList()

        RefreshEingabeKopfLos()

        bbiLosNeubildung.Visibility = IIf(C_Optionen.GetNumber("LOSVORGABE_VERWENDEN") = 0, BarItemVisibility.Never, BarItemVisibility.Always)

        bbiLieferschein.Visibility = If(C_SharedData.Lizenz("LOGISTIK") > 0, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiCIM.Visibility = bbiLieferschein.Visibility

        bbiNatural.Visibility = IIf(C_Optionen.GetNumber("HAB_BTN_VISIBLE_NATURAL") = 0, BarItemVisibility.Never, BarItemVisibility.Always)

        bbiNHholzBuchen.Visibility = IIf(C_Optionen.GetNumber("HAB_BTN_VISIBLE_NH_HOLZ") = 0, BarItemVisibility.Never, BarItemVisibility.Always)


        bciFreigaben.Visibility = If(bolFreigabenLos, DevExpress.XtraBars.BarItemVisibility.Never, DevExpress.XtraBars.BarItemVisibility.Always)
        bciGesperrt.Visibility = If(bolGesperrtLos, DevExpress.XtraBars.BarItemVisibility.Never, DevExpress.XtraBars.BarItemVisibility.Always)
        rpgVersandmodul.Visible = C_VersandMail.IsModuleVisible()


        RefreshData(frmParameter.ID_Item)

        EnableButtons(True)

        ' An id of 0 marks an unsaved record: bolIsNew becomes True and editing starts at once as
        ' a new record.
        bolIsNew = IdHabKopf = 0

        If IdHabKopf = 0 Then
            ActionEdit(True)
        End If

    End Sub

    ''' <summary>
    ''' Hidden keeps the designer from writing this runtime-only value into InitializeComponent.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdHabKopf As Integer Implements IHabTabControls.IdHabKopf
        Get
            Return _Id_HabKopf
        End Get
        Set(value As Integer)
            _Id_HabKopf = value
        End Set
    End Property

    ''' <summary>
    ''' The child is reloaded with IdHabKopf, not with pIdItem. Nothing is returned if no child
    ''' control is available.
    ''' </summary>
    Public Function RefreshData(pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData
        Dim x As IHabTabControls
        Dim sel As Object
        Dim dt As DataTable

        x = getUserControl()

        If x Is Nothing Then Return Nothing

        dt = x.RefreshData(IdHabKopf)
        ' The three check buttons are set only for a ucHabKopf child that returns at least one
        ' row. A non-null date column means checked, so a row with HK_DEF_DATUM_GESP set checks
        ' bciGesperrt.
        If TypeOf (x) Is ucHabKopf AndAlso dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            bciFreigaben.Checked = Not IsDBNull(dt.Rows(0)("HK_DEF_DATUM_FREIG"))
            bciGesperrt.Checked = Not IsDBNull(dt.Rows(0)("HK_DEF_DATUM_GESP"))
            bciAbgeschlossen.Checked = Not IsDBNull(dt.Rows(0)("DATUM_ABGESCHLOSSEN"))
        End If

        ' The selected art is read before the buttons are rebuilt. It is restored by matching each
        ' new button's Tag against it.
        sel = GetSelectedHabArt()
        lHabArt = c_hab.HabForm_InitHabArtButtons(IdHabKopf, rpgHABArten)

        For i As Integer = 0 To lHabArt.Count - 1
            lHabArt(i).Checked = (sel = lHabArt(i).Tag)
        Next

        Return dt
    End Function

    ''' <summary>
    ''' 0 stands for a record not yet saved: Run starts a new edit, cancel closes the form, and the
    ''' mail buttons stay disabled.
    ''' </summary>
    Private _Id_HabKopf As Integer = 0

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IHabTabControls.IsReadOnly
        Get
            ' Or evaluates both sides, so the control is read-only if either the main form
            ' parameter or its own flag says so.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    Public Sub ValueData() Implements IHabTabControls.ValueData
    End Sub
    Private _IsReadOnly As Boolean = False

    ''' <summary>
    ''' Value True means browse mode and False means edit mode. The save and cancel buttons always
    ''' get the opposite of Value.
    ''' </summary>
    Public Sub EnableButtons(Value As Boolean) Implements IHabTabControls.EnableButtons
        Dim x As IHabTabControls

        x = getUserControl()

        If x Is Nothing Then Exit Sub

        x.EnableButtons(Value)

        ' In edit mode every tab except the selected one is disabled, so the user cannot leave the
        ' page being edited.
        For i As Integer = 0 To xtcKopfdaten.TabPages.Count - 1
            If xtcKopfdaten.SelectedTabPageIndex <> i Then
                xtcKopfdaten.TabPages(i).PageEnabled = Value
            End If
        Next


        ' Editing stays blocked while bciGesperrt is checked, even in browse mode.
        bbiBearbeiten.Enabled = Value AndAlso Not bciGesperrt.Checked

        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value

        ' The action group and the document group swap places, depending on whether the xtpKopfDoc
        ' tab is selected.
        rpgAktionen.Visible = xtcKopfdaten.SelectedTabPage.Name <> xtpKopfDoc.Name

        ' This page can only stay enabled, never be enabled here. It also needs a saved record, so
        ' with IdHabKopf = 0 it is always off.
        xtpVermZuord.PageEnabled = xtpVermZuord.PageEnabled AndAlso (IdHabKopf <> 0)

        bciFreigaben.Enabled = Value
        bciGesperrt.Enabled = Value
        bciAbgeschlossen.Enabled = Value
        bbiAktualisieren.Enabled = Value
        bbiInfo.Enabled = Value
        bbiRechDefault.Enabled = Value
        bbiPreiskalkulation.Enabled = Value
        bbiAlert.Enabled = Value
        bbiLosNeubildung.Enabled = Value
        bbiLieferschein.Enabled = Value
        bbiCIM.Enabled = Value
        bbiAuftrag.Enabled = Value
        bbiNatural.Enabled = Value
        bbiHabZertFill.Enabled = Value
        bbiNHholzBuchen.Enabled = If(IsReadOnly, False, Value)

        For i As Integer = 0 To lHabArt.Count - 1
            lHabArt(i).Enabled = Value
        Next

        bbiAusfuhren.Enabled = Value

        ' Sending by mail needs a saved record: with id 0 these stay disabled even when Value is
        ' True.
        bbiVersandMailDruck.Enabled = IdHabKopf > 0 And Value
        bbiVersandMailDruckBckg.Enabled = IdHabKopf > 0 And Value

        bbiEmailHab.Enabled = Value
        bbiAusdruckEinfachHolz.Enabled = Value

        rpgDokumenten.Visible = xtcKopfdaten.SelectedTabPage.Name = xtpKopfDoc.Name


        bbiDocNeu.Enabled = Value
        bbiDocOpen.Enabled = Value
        bbiDocLoschen.Enabled = Value
        bbiClose.Enabled = Value

        ' Listeners are notified after every button-state change, so they can adjust their own
        ' items.
        RaiseEvent OnCustomAction(Me.IdItem, "ENABLEBUTTONS")
    End Sub

    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel
        Dim x As IHabTabControls

        ' Cancel ends a pending new-record state before the child discards its changes. Browse
        ' mode is then restored.
        bolIsNew = False

        x = getUserControl()

        If x Is Nothing Then Exit Sub

        x.ActionEditCancel()

        EnableButtons(True)

    End Sub

    Public ReadOnly Property IsChanged As Boolean Implements IHabTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IHabTabControls.IsEditMode
        Get
            ' Edit mode is derived from the save button, which EnableButtons(False) enables.
            Return bbiSpeichern.Enabled
        End Get
    End Property

    Public ReadOnly Property IdItem As Integer Implements IHabTabControls.IdItem
        Get
            Return IdHabKopf
        End Get
    End Property

    Private _IsChanged As Boolean = False

    ''' <summary>
    ''' Closing is refused if there is no child or the child refuses. A change reported by the child
    ''' is kept in _IsChanged.
    ''' </summary>
    Public Function Closing() As Boolean Implements IHabTabControls.Closing
        Dim x As IHabTabControls

        x = getUserControl()

        If x Is Nothing Then Return False

        If Not x.Closing Then Return False

        If x.IsChanged Then _IsChanged = True

        Return True
    End Function

    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave
        Dim id As Integer
        Dim x As IHabTabControls

        x = getUserControl()

        ' For an Integer, Nothing becomes 0, so a missing child reads as a failed save.
        If x Is Nothing Then Return Nothing

        id = x.ActionSave()

        ' Only a positive id counts as success. Then the id is stored in both frmParameter and
        ' IdHabKopf, and the ribbon returns to browse mode. On failure the buttons stay in edit
        ' mode.
        If id > 0 Then
            frmParameter.ID_HabKopf = id
            IdHabKopf = id
            _IsChanged = True

            rcHAB.Focus()
            EnableButtons(True)
            bolIsNew = False

            RaiseEvent OnButtonSaveClick(id)
        End If

        Return id
    End Function

    ''' <summary>
    ''' The checks run in order: child read-only, AllowEdit, then the custom procedure "NEU" or
    ''' "BEARBEITEN". The first that fails stops editing before any button changes.
    ''' </summary>
    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit
        Dim x As IHabTabControls

        x = getUserControl()

        If x Is Nothing Then Return Nothing

        If x.IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Fehler, "", "")
            Return False
        End If

        If Not AllowEdit() Then
            Return False
        End If

        If isNew Then
            If Not runCustProc("HAB_KOPF", "NEU", IdHabKopf) Then
                Return False
            End If
        Else
            If Not runCustProc("HAB_KOPF", "BEARBEITEN", IdHabKopf) Then
                Return False
            End If
        End If

        ' The buttons are switched before the child starts editing. If the child declines, they
        ' are restored, so the ribbon never stays half in edit mode.
        EnableButtons(False)
        If Not x.ActionEdit(isNew) Then
            EnableButtons(True)
            Return False
        End If

        Return True
    End Function

    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete
        Return True
    End Function

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ActionSave()

        ' A failed save leaves bbiSpeichern enabled, because EnableButtons(True) was not reached.
        ' The form then stays open with the edits.
        If bbiSpeichern.Enabled Then
            Return
        End If

        bbiClose.PerformClick()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()

        ' Cancelling a record that was never saved (id 0) leaves nothing to show, so the whole
        ' form closes.
        If IdHabKopf = 0 Then
            ParentForm.Close()
        Else
            RaiseEvent OnButtonCancelEditClick()
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' OnButtonCloseClickEvent is the event's backing delegate. If no handler is attached, the
        ' parent form is closed directly.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            ParentForm?.Close()
        End If
    End Sub

    ' After a custom add-on ran, the data is reloaded as the refresh button does: the add-on may have changed it.
    Private Sub aby(ByVal AddonID As Integer)
        RefreshData(IdHabKopf)
    End Sub

    Private Sub bbiAktualisieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        RefreshData(IdHabKopf)
    End Sub

    ''' <summary>
    ''' Set in Run for id 0 and cleared by ActionSave and ActionEditCancel.
    ''' </summary>
    Private bolIsNew As Boolean = False
    ''' <summary>
    ''' When True, Run hides bciGesperrt, and bolFreigabenLos does the same for bciFreigaben.
    ''' </summary>
    Private bolGesperrtLos As Boolean = False
    Private bolFreigabenLos As Boolean = False


    Private _TabName As String = ""
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property HabTab As String Implements IHabTabControls.HabTab
        Get
            Return _TabName
        End Get
        Set(value As String)
            _TabName = value
        End Set
    End Property



End Class
