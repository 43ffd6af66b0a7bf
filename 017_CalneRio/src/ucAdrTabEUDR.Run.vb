' Hosts an address tab that lists the EUDR records linked to one address in the embedded
' ucEudrData grid and keeps that address's EUDR username and encrypted password in the ADR table.
' The host sets IdAdr and then calls Run, which loads strings and menus, binds the grid to the
' address, reads the credentials and restores the grid position; Closing saves that position
' again. The control switches between browse mode, EnableButtons(True), and edit mode,
' EnableButtons(False). ActionEdit enters edit mode, while ActionSave and ActionEditCancel return
' to browse mode and reload. Ribbon handlers route to these actions or to the grid's relation,
' export, print and alert functions.
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports LanreTo

Partial Public Class ucAdrTabEUDR
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Address key used by every query and update here; it stays 0 until the host sets IdAdr, and
    ''' the EUDR New and Add buttons do nothing while it is 0.
    ''' </summary>
    Private _Id_Adr As Integer = 0
    ''' <summary>
    ''' Tab-level read-only flag, first taken from the rights on node ADR_TAB_EUDR; IsReadOnly
    ''' combines it with the main form's flag.
    ''' </summary>
    Private _IsReadOnly As Boolean = False
    Private _AdrTab As String = ""
    ''' <summary>
    ''' Set to True by each successful ActionSave and never reset here, so the host can tell that
    ''' the address was written during this session.
    ''' </summary>
    Private _IsChanged As Boolean = False

    ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'OnCustomAction
    ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    Public Sub New(pfrmParameter As C_AdrFormParameter)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        frmParameter = pfrmParameter
        ' Rights are read once, at construction; a later assignment to IsReadOnly overwrites this
        ' value.
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_EUDR")
    End Sub

    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'ID_Adr setzen und abrufen
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(ByVal value As Integer)
            _Id_Adr = value
        End Set
    End Property
    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            ' Delegates to the embedded grid control and returns whatever item id that control
            ' reports.
            Return ucEudrData.IdItem
        End Get
    End Property
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Readonly setzen und abrufen
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' True if either the main form or this tab is read-only; the setter only changes the
            ' tab part, so it cannot lift a read-only main form.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property
    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property
    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' Always reports no edit mode to the host, even while EnableButtons(False) has opened
            ' the credential fields.
            Return False
        End Get
    End Property
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' AdrTab setzen und abrufen
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <System.ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property
    Public Sub Run() Implements IAdrTabControls.Run
        C_Loc.LoadFormStrings(Me, "ucAdrTabEUDR", True)
        ' Mask the password box before any value is loaded into it.
        uctPasswort.valuePasswordChar = "*"

        'Exportgruppe Menu behandeln
        Dim oFormAction As New C_FormAction(Me, "F_Adresse")
        'Customactiongruppe Menu behandeln
        oFormAction.InitCustomActionMenu()
        ' The lambda reads IdAdr when the action runs, so the action uses the current address
        ' rather than the value at setup time.
        oFormAction.CustomRibbonAction("ADR_TAB_EUDR", Function() CStr(IdAdr))
        ' After an add-on has run, AddOnsExecuted returns to browse mode and reloads, because the
        ' add-on may have changed the data.
        AddHandler oFormAction.ActionAfterAddonExecuted, AddressOf AddOnsExecuted
        colString = C_Loc.LoadColString(2, "27", "")

        ' The grid control must be bound to the address before RefreshData, which ends by
        ' refreshing that control.
        ucEudrData.Init(IdAdr, "ADR")
        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)

        ValueData()
        ' frmParameter.ID_Item is the item to preselect; it is passed to the grid refresh and
        ' focused again below.
        RefreshData(frmParameter.ID_Item)
        EnableButtons(True)
        'Position setzen in der Liste sonst bleibt diese oben stehen 
        C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {ucEudrData.Grid})
        ' Runs after the position restore, so the row from frmParameter.ID_Item is the last focus
        ' applied.
        C_Adr.SetGridRowFocus(frmParameter.ID_Item, ucEudrData.Grid.MainView)

    End Sub
    Private Sub AddOnsExecuted()
        EnableButtons(True)
        RefreshData(0)
    End Sub
    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' Counterpart of C_Position.LoadUctDX in Run; the function always returns True, so this
        ' tab never blocks closing.
        C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {ucEudrData.Grid})
        Return True

    End Function
    ''' <summary>
    ''' pValue True means browse mode, with the grid actions on and the credential group box and
    ''' Save/Cancel off; False means edit mode, the reverse. Example: ActionEdit calls
    ''' EnableButtons(False), so gcService becomes editable and bbiSpeichern is enabled.
    ''' </summary>
    Public Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcService)
        'Standardbuttons
        bbiBearbeiten.Enabled = pValue

        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue

        bbiInfo.Enabled = pValue
        bbiAlert.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAusdruck.Enabled = pValue

        'Lokale Buttons
        bbiEUDR_New.Enabled = pValue        'Neue EUDR erstellen
        bbiEUDR_Add.Enabled = pValue        'EUDR hinzufügen
        bbiEUDR_Del.Enabled = pValue        'EUDR entfernen

        ucEudrData.EnableButtons(pValue)

        'Besondere Aktionen Buttons
        bbiR_ADR01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        ' The special actions group is shown only when the alert button is set to always visible;
        ' bbiR_ADR01 is hidden in both modes.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        bbiClose.Enabled = pValue
        If pValue = True Then
            ' The grid gets focus only when returning to browse mode; in edit mode ActionEdit
            ' moves focus to the user name box.
            ucEudrData.Grid.Focus()
        End If

        C_Menu.SetRibbonObjectVisibility(rcAdr)
        ' Lets the host react to every mode change of this tab.
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")

    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData
    End Sub
    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData
        Dim Dt As DataTable

        ' ''''''''''''''''''''''''''''''''''''''''''''''''''
        'Benutzer und Passwort 
        ' ''''''''''''''''''''''''''''''''''''''''''''''''''
        uctBenutzer.Value = ""
        ' Both fields are cleared first, so an address with no matching row shows empty fields
        ' instead of the previous address's values.
        uctPasswort.Value = ""
        ' The literal 0 in front of the id keeps the SQL valid: IdAdr 15 gives "ID =015", which
        ' compares as the number 15, and IdAdr 0 gives "ID =00".
        Dt = C_Data.Table("SELECT ADR.EUDR_USERNAME , ADR.EUDR_PASSWORT " &
                          "FROM ADR " &
                          "WHERE ID =0" & IdAdr)
        If Dt.Rows.Count > 0 Then
            uctBenutzer.Value = Dt.Rows(0)("EUDR_USERNAME").ToString
            ' Decrypted with the same key names that ActionSave uses to encrypt, so the two calls
            ' must stay in step.
            uctPasswort.Value = C_Password.PasswordDecryptGet(Dt.Rows(0).Item("EUDR_PASSWORT").ToString, "Wfp", "Wfp_vector")
        End If
        Dt = Nothing
        ' The save, cancel and add-on paths pass 0 here after a reload.
        ucEudrData.RefreshData(pIdItem)
    End Sub
#Region "Actions"
    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        RefreshData(0)
    End Sub
    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' The address is never deleted from this tab; callers always get False, even with write
        ' rights.
        Return False 'Löschen nicht möglich
    End Function
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        Dim Value As String = ""
        '********************************************************************************
        'Werte prüfen 
        '********************************************************************************
        If Me.ValidateChildren = False Then Return 0
        ' Both checks return 0, which callers see as not saved, and leave the control in edit
        ' mode.
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcService) Then Return 0

        ' An empty password box is not encrypted and Value stays empty, so saving with the box
        ' empty writes an empty password column.
        If uctPasswort.Value <> "" Then
            Value = C_Password.PasswordEncryptSet(uctPasswort.Value, "Wfp", "Wfp_vector")
        End If

        ' Updates the ADR row with key IdAdr and stamps the current user and the server time in
        ' both change-date columns.
        LanviVo.C_Layout.ExecuteFormatSQL("ADR", "ID", IdAdr,
            {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
            {"DATUM_ANDERUNG", "GETDATE()"},
            {"EUDR_USERNAME", uctBenutzer},
            {"EUDR_PASSWORT", Value},
            {"DATUM_ANDERUNG_SUBDATA", "GETDATE()"}})

        _IsChanged = True

        ' Returns to browse mode and reloads, so the fields show what was stored, decrypted again.
        EnableButtons(True)
        RefreshData(0)
        ' On success the address id is returned; validation failures return 0 above.
        Return IdAdr
    End Function
    Public Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If
        ' Opens the credential group box and Save/Cancel and disables the grid actions until save
        ' or cancel.
        EnableButtons(False)

        uctBenutzer.Focus()
        Return True

    End Function
#End Region
#Region "Buttons Ribbon"
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' btnSave
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Button btnSaveClose
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' ActionSave ends with EnableButtons(True), which disables bbiSpeichern. A disabled save
        ' button therefore means the save went through, and the tab closes. After a failed
        ' validation the button stays enabled and the tab stays open.
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = False Then
            bbiClose.PerformClick()
        End If
    End Sub
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'btnCancel
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
    End Sub
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'btnedit
    ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub


    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' A host that subscribed to OnButtonCloseClick handles the close itself; otherwise the
        ' containing form, if there is one, is closed.
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            ParentForm?.Close()
        End If
    End Sub
    ''' <summary>
    ''' All export formats share one handler; the clicked item tells c_grid.Export which format to
    ''' write.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick,
           bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick

        'ribbon
        c_grid.Export(ucEudrData.Grid, ucEudrData.Grid.MainView, e.Item)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        'ribbon
        JalviVia.C_PrintXtra.DruckPreview(ucEudrData.Grid, Me.Text & "      ", 1)
    End Sub
    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim F_Alert As New F_Alert
        F_Alert.RunInForm("ADR", CStr(IdAdr))
        ' The alert form is disposed right after RunInForm returns.
        F_Alert.Dispose()

    End Sub
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        'ribbon
        C_Adr.RunAdrInfo(IdAdr, AdrTab, ucEudrData.Grid.MainView)
    End Sub

    Private Function bbiBearbeitenEnabled() As Boolean
        ' True only in browse mode, with write rights and a current EUDR item whose IdItem is
        ' above 0.
        Return bbiBearbeiten.Enabled AndAlso IsReadOnly = False AndAlso ucEudrData.IdItem > 0
    End Function

    Private Sub bbiEUDR_New_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_New.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' Creating a new EUDR record needs a stored address; with IdAdr 0 the click does nothing.
        If IdAdr <> 0 Then
            ucEudrData.RelationEUDR_CreateAdd()
        End If
    End Sub

    Private Sub bbiEUDR_Add_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' Same address check as for New: with IdAdr 0 nothing is linked.
        If IdAdr <> 0 Then
            ucEudrData.RelationEUDR_Add()
        End If

    End Sub

    Private Sub bbiEUDR_Del_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' Unlike New and Add, removal runs without checking IdAdr.
        ucEudrData.RelationEUDR_Remove()
    End Sub

#End Region

End Class
