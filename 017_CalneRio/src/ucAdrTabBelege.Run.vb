' A user-control tab for an address form that shows records for one address in a grid, with a
' ribbon of actions and report entries. The host sets IdAdr and then calls Run, which loads
' localized strings and wires the custom action menu. Run then initializes the report list, fills
' the grid and restores the saved column layout; Closing saves that layout again. Read-only state
' combines a form-level flag with a rights check for this tab, and after a custom add-on runs, the
' grid is reloaded around the focused record.
Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports LanviVo
Imports LanviVo.Drawing
Imports WfpLocCore
Imports LanreTo
Partial Public Class ucAdrTabBelege
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    ''' <summary>
    ''' Filled with report entries by C_Adr.InitReportList during Run.
    ''' </summary>
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu

    ''' <summary>
    ''' Stays 0 until the host sets IdAdr, so it must be set before Run uses it.
    ''' </summary>
    Dim _Id_Adr As Integer = 0
    Dim _IsReadOnly As Boolean = False 'Form Property
    Dim _AdrTab As String = "" 'Der zugehörige Adress-Tab

    'Version: 13.10.2024       Erstellung
    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)
        InitializeComponent()
        frmParameter = pfrmParameter
        ' The rights check for node "ADR_TAB_BELEGE" sets the initial value; the IsReadOnly setter
        ' can replace it later.
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_BELEGE")
    End Sub
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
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
            If gvBelege.FocusedRowHandle >= 0 Then
                ' Prefixing "0" turns an empty ID into "0" and so 0, while "42" becomes "042" and
                ' so 42.
                Return CInt("0" & gvBelege.GetDataRow(gvBelege.FocusedRowHandle)("ID").ToString())
            Else
                ' A negative handle means no data row is focused, so no item is reported.
                Return 0
            End If
        End Get
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' Because of Or, either flag alone makes the tab read-only, so setting IsReadOnly to
            ' False cannot lift the form-level lock.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property
    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return IsChanged1
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' The tab has no edit mode of its own.
            Return False
        End Get
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property


    Dim _IsChanged As Boolean = False 'Der Form/Tab Daten hat Änderungen erfahren
    Public ReadOnly Property IsChanged1 As Boolean
        Get
            Return _IsChanged
        End Get
    End Property

    Public Sub Run() Implements IAdrTabControls.Run
        C_Loc.LoadFormStrings(Me, "ucAdrTabBelege", True)


        'CustomAction -> Kontexmenü in der Adresse
        Dim formAction As C_FormAction = New C_FormAction(Me, "F_Adresse")
        formAction.InitCustomActionMenu()
        ' Hier erfolgt die Anpassung, da GetValueFunc eine Func(Of String) erwartet
        formAction.CustomRibbonAction("ADR_TAB_BELEGE", Function() CStr(IdAdr))
        ' Reloads the grid after an add-on, through OnAddonExecuted.
        AddHandler formAction.ActionAfterAddonExecuted, AddressOf OnAddonExecuted

        colString = C_Loc.LoadColString(2, "314, 315, 316, 358, 602, 603, 612, 4154, 4155, 4156, 4157,5263", "")

        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)

        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)

        'Tab Daten anzeigen
        ValueData()
        'Liste anzeigen
        RefreshData(frmParameter.ID_Item)

        EnableButtons(True)
        'Die Position und Breite der Spalten restaurieren
        C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcBelege})
        ' Runs after the layout restore and focuses the row of the preset ID_Item.
        C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvBelege) '29.09.2023    Wenn eine ID_Item vorgegeben wird, die Zeile Fokussieren
    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        'Die Position und Breite der Spalten und Zeile usw  sichern
        C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcBelege})
        ' Always True, so this tab never blocks closing.
        Return True
    End Function

    Public Sub EnableButtons(Value As Boolean) Implements IAdrTabControls.EnableButtons
        bbiInfo.Enabled = Value
        bbiAlert.Enabled = Value
        bbiEmail.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value
        bbiAusdruck.Enabled = Value
        ' Hidden whatever Value is.
        bbiR_ADR01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        ' The special-actions group shows only when the alert button is set to always visible.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        bbiClose.Enabled = Value
        If Value Then gcBelege.Focus()
        C_Menu.SetRibbonObjectVisibility(rcAdr)

        ' Lets listeners react to the button state, keyed by the current address ID.
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    '16.02.2023   Erst
    Public Sub ValueData() Implements IAdrTabControls.ValueData
    End Sub


    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub OnAddonExecuted(ByVal AddonID As Integer)
        ' IdItem is read before the refresh, so the focused row's ID, or 0 if none, is handed to
        ' RefreshData.
        RefreshData(IdItem)
    End Sub
End Class
