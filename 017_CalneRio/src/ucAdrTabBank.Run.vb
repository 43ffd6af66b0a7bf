' Hosts the bank-account tab of an address form: a grid lists the address's bank rows and the
' ribbon switches between browsing and editing. Run is the entry point; it prepares menus,
' mandatory fields, reports and the currency lookup, then loads rows through RefreshData and
' restores the saved grid layout. EnableButtons is the single switch between view mode and edit
' mode, and IsEditMode reads that mode back from the save button. ActionDelete, and any add-on
' that finishes running, reload the grid through RefreshData and keep the focus on a matching row.
Imports LanviVo.C_Comm
Imports JalviVia.C_Layout
Imports DorlaVex.C_Data
Imports MidetorLocCore.C_Loc
Imports System.Math
Imports LanviVo.C_Rights
Imports LanviVo.C_RibbonBar
Imports LanviVo.C_Position
Imports LanviVo.C_MssgBox
Imports LanreTo
Imports DorlaVex
Imports LanviVo
Imports GalleZa
Imports ZenroRa
Imports WfpLocCore.C_Loc
Partial Public Class ucAdrTabBank
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Popup menu that C_Adr.InitReportList fills with this tab's report entries during Run.
    ''' </summary>
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu


    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        frmParameter = pfrmParameter
        ' The rights node gives the tab its own read-only flag, which the IsReadOnly getter later
        ' combines with the form's main flag.
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_BANK")

    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr As Integer Implements IAdrTabControls.IdAdr
        Set(ByVal value As Integer)
            _Id_Adr = value
        End Set
        Get
            Return _Id_Adr
        End Get
    End Property
    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            If gvBank.FocusedRowHandle >= 0 Then
                ' Prefixing "0" keeps the implicit conversion to Integer valid when ID is empty:
                ' ID 42 gives "042", which converts to 42, and an empty ID gives "0", which
                ' converts to 0.
                Return "0" & gvBank.GetDataRow(gvBank.FocusedRowHandle)("ID").ToString
            Else
                Return 0
            End If
        End Get
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Set(ByVal value As Boolean)
            _IsReadOnly = value
        End Set
        Get
            ' Because the flags are combined with Or, setting IsReadOnly to False cannot unlock
            ' the tab while frmParameter.IsReadOnlyMain is True.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Set(ByVal value As String)
            _AdrTab = value
        End Set
        Get
            Return _AdrTab
        End Get
    End Property
    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' EnableButtons sets the save button to the opposite of its argument, so
            ' EnableButtons(False) is what puts the tab into edit mode.
            Return bbiSpeichern.Enabled
        End Get
    End Property
    Public Sub Run() Implements IAdrTabControls.Run

        LoadFormStrings(Me)

        Dim frmAction = New C_FormAction(Me, "F_Adresse")
        frmAction.InitCustomActionMenu()
        ' The lambda is evaluated only when the action runs, so it passes the address ID current
        ' at that moment, not the one at setup.
        frmAction.CustomRibbonAction("ADR_TAB_BANK", Function() IdAdr)
        AddHandler frmAction.ActionAfterAddonExecuted, AddressOf jc

        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)          'Setzt Values auf Pflicht
        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)
        ' The currency lookup is filled before RefreshData loads and focuses the rows.
        ValueData()
        EnableButtons(True)
        RefreshData(frmParameter.ID_Item)

        EnableButtons(True)
        LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcBank})
        ' Row focus is applied again after LoadUctDX, so it is the last step of Run to set the
        ' focused row.
        C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvBank)

    End Sub
    Public Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons

        ' The input group box is enabled only in edit mode (pValue False), while the browse and
        ' print actions are enabled only in view mode.
        EnabledGroupBoxDX(Not pValue, gcBanks)
        bbiNeu.Enabled = pValue
        bbiBearbeiten.Enabled = pValue
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = pValue
        bbiInfo.Enabled = pValue
        bbiAlert.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAusdruck.Enabled = pValue
        ' This report item stays hidden in both modes.
        bbiR_ADR01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        ' The special-actions group is shown only when the alert item's visibility is Always; the
        ' item's Enabled state does not affect it.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        bbiClose.Enabled = pValue
        If pValue Then gcBank.Focus()

        C_Menu.SetRibbonObjectVisibility(rcAdr)

        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")

    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData

        ' Currencies flagged as not permitted are left out, and a NULL flag counts as permitted;
        ' the list follows the LDNR order.
        uchSQL(uchWahrung, "SELECT T_WAEHRUNG.ID, T_WAEHRUNG.KURZ, T_WAEHRUNG.LANG, ISNULL(T_WAEHRUNG.STANDART,0) _STANDART FROM T_WAEHRUNG WHERE ISNULL (T_WAEHRUNG.UNZULASSIG,0) = 0 ORDER BY T_WAEHRUNG.LDNR")

    End Sub
    Public Sub RefreshData(ByVal pIdItem As Integer) Implements IAdrTabControls.RefreshData

        gcBank.DataSource = Table("midetor_ADR_BANK_SEL", ParBindInt32("ID_ADR", IdAdr))

        With gvBank
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    ' Column headers reuse the captions of the matching edit controls, so the grid
                    ' and the input fields carry the same labels.
                    Case "T_BLZNUMMER" : .Columns(i).Caption = ucnBLZ.ValueCaption
                    Case "T_BLZLANG" : .Columns(i).Caption = uctBLZName.ValueCaption
                    Case "BIC" : .Columns(i).Caption = uctBIC.ValueCaption
                    Case "KONTO" : .Columns(i).Caption = uctKonto.ValueCaption
                    Case "IBAN" : .Columns(i).Caption = uctIBAN.ValueCaption
                    Case "BEMERKUNG" : .Columns(i).Caption = ucrBankBemerkung.ValueCaption
                    Case "KONTOINHABER" : .Columns(i).Caption = uctKontoinhaber.ValueCaption
                    Case "MANDAT_NR" : .Columns(i).Caption = uctMandatNr.ValueCaption
                    Case "GLAUBIGER_ID" : .Columns(i).Caption = uctGlaubigerID.ValueCaption
                    Case "DAT_VON" : .Columns(i).Caption = ucdBankDatVon.ValueCaption
                    Case "DAT_BIS" : .Columns(i).Caption = ucdBankDatBis.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccBankUnzulassig.ValueCaption
                    Case Else
                        ' Any column not listed here is hidden and also taken out of the
                        ' customization form, so the user cannot show it again.
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gvBank.ClearGrouping()
        ' Grouping is cleared and the grid initialized before SetGridRowFocus, so it works on the
        ' fresh, ungrouped rows.
        gcBank.ForceInitialize()
        C_Adr.SetGridRowFocus(pIdItem, gvBank)

    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcBank})
        ' Returns True in every case, so this tab never blocks closing; it only saves the grid
        ' layout.
        Return True
    End Function

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete

        If IsReadOnly Then
            Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        If gvBank.FocusedRowHandle < 0 Then
            Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        ' The custom add-on runs before the delete and still runs if ADR_BANK later returns False.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", gvBank)

        Dim lvIdNr As String = gvBank.GetDataRow(gvBank.FocusedRowHandle)("ID").ToString
        If ADR_BANK(lvIdNr) Then
            gvBank.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid process the removed row, so the new focused row is read
            ' afterwards.
            Application.DoEvents()
            With gvBank.GetDataRow(gvBank.FocusedRowHandle)
                If gvBank.FocusedRowHandle < 0 Then
                    lvIdNr = 0
                Else
                    lvIdNr = .Item("ID").ToString
                End If
            End With

            RefreshData(lvIdNr)
            EnableButtons(True)
            ' IsChanged reports True from now on, because nothing in this code resets _IsChanged.
            _IsChanged = True
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub jc(ByVal AddonID As Integer)
        RefreshData(IdItem)
    End Sub
End Class
