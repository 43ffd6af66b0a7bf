' Shows the entries of one address (name, street, postcode, town, nation, region, email,
' coordinates, a flag) in a grid with an editor group beside it, and is driven by a host through
' IAdrTabControls. Run must be called after construction: it wires the action menu and reports,
' fills the nation lookup, loads the grid and then sets browse mode. EnableButtons switches
' between browse mode (grid and commands active) and edit mode (editor group, save and cancel
' active), and IsEditMode reads that state back. IdAdr, frmParameter and _IsChanged are the state
' shared by loading, focusing and deleting.
Imports ObraBex
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports JalviVia

Partial Public Class ucAdrTabLagerplatz
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Private _Id_Adr As Integer = 0
    Private _IsReadOnly As Boolean = False
    Private _AdrTab As String = ""
    ''' <summary>
    ''' Only ActionDelete sets this, and nothing here resets it, so IsChanged stays True for the
    ''' rest of the control's life.
    ''' </summary>
    Private _IsChanged As Boolean = False
    Public Sub New(pfrmParameter As C_AdrFormParameter)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.frmParameter = pfrmParameter

        ' Rights are read once at construction; the IsReadOnly setter can later overwrite this
        ' value.
        _IsReadOnly = LanviVo.C_Rights.IsNodeReadOnly("ADR_TAB_LAGER")

    End Sub
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(value As Integer)
            _Id_Adr = value
        End Set
    End Property
    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            With gvLager
                ' The "0" prefix turns an empty ID into 0 rather than failing in CInt, so ""
                ' becomes "0" and 0, while "42" becomes "042" and 42. With no focused row
                ' (negative handle) the result is also 0.
                Return If(.FocusedRowHandle >= 0, CInt("0" & .GetDataRow(.FocusedRowHandle)("ID").ToString), 0)
            End With
        End Get
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The main form's flag is ORed in, so setting IsReadOnly to False cannot lift a
            ' read-only main form.
            IsReadOnly = frmParameter.IsReadOnlyMain Or _IsReadOnly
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
            ' Edit mode is not stored; it is inferred from the save button, which only
            ' EnableButtons(False) enables.
            Return bbiSpeichern.Enabled()
        End Get
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property
    Public Sub Run() Implements IAdrTabControls.Run
        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucAdrTabLagerplatz", True)

        Dim pObj As Object = Me
        Dim WfpforAction = New C_FormAction(pObj, "F_Adresse")
        WfpforAction.InitCustomActionMenu()
        ' IdAdr is passed as a lambda, so it is read when the action runs, not when the menu is
        ' built.
        WfpforAction.CustomRibbonAction("ADR_TAB_LAGER", Function() IdAdr)
        ' After any add-on executes, the grid is reloaded with no row preselected.
        AddHandler WfpforAction.ActionAfterAddonExecuted, Sub(pResultState As Integer)
                                                              RefreshData(0)
                                                          End Sub
        C_Adr.RefreshEingabePlicht(Me.IdAdr, frmParameter.AdrKatTyp, Me)

        C_Adr.InitReportList(Me.IdAdr, Me.rcAdr, Me.pmReport, Me.bbiR_ADR02, Me.bbiR_ADR01)
        ' The nation lookup is filled before the grid loads, so it is ready before any row is
        ' shown or edited.
        ValueData()
        RefreshData(frmParameter.ID_Item)

        EnableButtons(True)
        LanviVo.C_Position.LoadUctDX(Me, {Me.gcLager})
        ' Focus is set again after C_Position.LoadUctDX has processed the grid, on top of the
        ' focus already set in RefreshData.
        Call C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvLager)

        Select Case frmParameter.ActionName
            Case "NEW"
                ' Opening with "NEW" goes straight into edit mode.
                ActionEdit(True)
        End Select
    End Sub
    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        LanviVo.C_Position.SaveUctDX(Me, {Me.gcLager})
        Return True
    End Function
    Public Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons
        ' The editor group is enabled inversely: browse mode (pValue True) disables it, edit mode
        ' enables it.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, Me.gcLagerplatz)

        Me.bbiNeu.Enabled() = pValue
        Me.bbiBearbeiten.Enabled() = pValue
        Me.bbiSpeichern.Enabled() = Not (pValue)
        Me.bbiSpeichernClose.Enabled() = Not (pValue)
        Me.bbiAbbrechen.Enabled() = Not (pValue)
        Me.bbiLoschen.Enabled() = pValue
        Me.bbiInfo.Enabled() = pValue
        Me.bbiAlert.Enabled() = pValue
        Me.bbiExport.Enabled() = pValue
        Me.bbiPrintPreview.Enabled() = pValue
        Me.bbiAusdruck.Enabled() = pValue

        Me.bbiR_ADR01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        ' The special-actions group is shown only when the alert button's visibility is Always,
        ' whatever its enabled state.
        Me.rpgSpecialAktionen.Visible() = Me.bbiAlert.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        Me.bbiClose.Enabled() = pValue

        If (pValue) Then gcLager.Focus()

        Call C_Menu.SetRibbonObjectVisibility(Me.rcAdr)
        RaiseEvent OnCustomAction(Me.IdAdr, "ENABLEBUTTONS")
    End Sub
    Public Sub ValueData() Implements IAdrTabControls.ValueData
        Call LanviVo.C_Comm.uchSQL(Me.uchLagerNationen, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")
    End Sub
    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData
        ' The data source is rebuilt on every call, filtered by the current IdAdr.
        gcLager.DataSource = DorlaVex.C_Data.Table("midetor_ADR_LAGER_SEL", {DorlaVex.C_Data.ParBindInt32("ID_ADR", Me.IdAdr)})
        With Me.gvLager
            For i As Integer = 0 To .Columns.Count - 1

                ' Headers take the captions of the matching editor controls so grid and editor use
                ' the same labels; any other column is hidden and removed from the customization
                ' form.
                Select Case .Columns(i).FieldName
                    Case "LAGERNAME"
                        .Columns(i).Caption = uctLagerName.ValueCaption
                    Case "STRASSE"
                        .Columns(i).Caption = uctLagerStrasse.ValueCaption
                    Case "PLZ"
                        .Columns(i).Caption = uctLagerPLZ.ValueCaption
                    Case "ORT"
                        .Columns(i).Caption = uctLagerOrt.ValueCaption
                    Case "T_NATIONEN_KURZ"
                        .Columns(i).Caption = uchLagerNationen.ValueCaption
                    Case "T_BUNDESLAND_KURZ"
                        .Columns(i).Caption = uchLagerBundesland.ValueCaption
                    Case "TECH_EMAIL"
                        .Columns(i).Caption = uctLagerTechEmail.ValueCaption
                    Case "LATITUDE"
                        .Columns(i).Caption = uctLagerGeoPositionLat.ValueCaption
                    Case "LONGITUDE"
                        .Columns(i).Caption = uctLagerGeoPositionLng.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        gvLager.ClearGrouping()
        gcLager.ForceInitialize()
        gvLager.OptionsSelection.EnableAppearanceFocusedCell = False
        ' Focuses the row whose ID is pIdItem; Run passes frmParameter.ID_Item and the add-on
        ' handler passes 0.
        Call C_Adr.SetGridRowFocus(pIdItem, gvLager)
    End Sub
    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        ' Re-runs the focus-changed handler with no sender or arguments.
        gvLager_FocusedRowChanged(Nothing, Nothing)
    End Sub
    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        If IsReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25")
            Return False
        End If

        If gvLager.FocusedRowHandle < 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01")
            Return False
        End If

        ' The add-on runs before the record is removed, so it still sees the focused row.
        Call C_Adr.ExecuteCustomAddon(Me, Me.IdAdr, AdrTab, "DELETE", gvLager)
        Dim pidItem = gvLager.GetDataRow(gvLager.FocusedRowHandle)("ID").ToString()
        ' The grid row is deleted only when ADR_LAGERPLATZ returns True for the ID text; otherwise
        ' the method falls through to False.
        If ADR_LAGERPLATZ(pidItem) Then
            gvLager.GetFocusedDataRow.Delete()

            ' Lets the grid process the removal before the newly focused row is read.
            Application.DoEvents()

            Dim Dr As DataRow = gvLager.GetDataRow(gvLager.FocusedRowHandle)
            ' If no row remains, 0 is used; otherwise the ID of the row that took the focus is
            ' kept, so the refresh focuses it.
            If gvLager.FocusedRowHandle < 0 Then
                pidItem = 0
            Else
                pidItem = Dr("ID").ToString()
            End If

            ' The ID text is converted implicitly to Integer, so "17" becomes 17.
            RefreshData(pidItem)
            EnableButtons(True)
            _IsChanged = True
            Return True
        End If

        Return False
    End Function
End Class
