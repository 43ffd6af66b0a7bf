' Runs a category tab of the address form, with a tree list and two group boxes that switch
' between a view mode and an edit mode. The host sets IdAdr and calls Run. Run loads localized
' strings, registers custom ribbon actions, prepares the report menu and column captions, loads
' data through RefreshData and enters view mode. EnableButtons is the one switch between modes,
' and IsEditMode reads that state back from the save button. Closing consults Kategorie_Check, and
' cancelling an edit reloads the stored data.
Imports System.Data.Common
Imports LanreTo
Imports LanviVo
Imports MidetorLocCore
Imports JalviVia
Imports CalbeTra
Imports Newtonsoft.Json
Imports MidetorNGgen

Partial Public Class ucAdrTabKategorie
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Private WithEvents tlGruppe As DevExpress.XtraTreeList.TreeList
    Private WithEvents tlcGruppe As DevExpress.XtraTreeList.Columns.TreeListColumn


    ''' <summary>
    ''' Backs both IdAdr and IdItem, so this tab's item key is the address id itself.
    ''' </summary>
    Private _Id_Adr As Integer = 0
    Private _IsReadOnly As Boolean = False
    Private _AdrTab As String = ""
    Private _IsChanged As Boolean = False
    ''' <summary>
    ''' Filled in Run from the current address before any data is loaded.
    ''' </summary>
    Private IdAclOrg As Integer = 0

    Public Sub New(pfrmParameter As C_AdrFormParameter)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' The IsReadOnly getter dereferences frmParameter, so it must be assigned before that
        ' property is read.
        frmParameter = pfrmParameter
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_KATEGORIE")
    End Sub

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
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
            Return _Id_Adr
        End Get

    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The form-level flag is ORed in, so setting this property to False cannot make the
            ' tab editable while the form is read-only.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(ByVal Value As Boolean)
            _IsReadOnly = Value
        End Set
    End Property

    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' EnableButtons(False) enables the save button, so edit mode is read from that state
            ' instead of a separate flag.
            Return bbiSpeichern.Enabled
        End Get
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property

    Public Sub Run() Implements IAdrTabControls.Run

        C_Loc.LoadFormStrings(Me, "ucAdrTabKategorie", True)

        ' Menüaktionen anlegen
        With New C_FormAction(Me, "F_Adresse")
            .InitCustomActionMenu()
            .CustomRibbonAction("ADR_TAB_KATEGORIE", Function() IdAdr)
            AddHandler .ActionAfterAddonExecuted, AddressOf kk
        End With

        ' Add the string localization:
        colString = C_Loc.LoadColString(1, "263,1771", "")

        ' Daten laden
        IdAclOrg = C_Adr.getAclOrg_ID(IdAdr)

        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)
        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)

        ' The captions need colString, which is loaded above. Column 0 stays blank, and columns 1
        ' and 2 take the strings with keys 263 and 1771.
        tlGruppe.Columns(0).Caption = " "
        tlGruppe.Columns(1).Caption = colString("263")
        tlGruppe.Columns(2).Caption = colString("1771")
        ValueData()
        RefreshData(frmParameter.ID_Item)
        ' The tab always starts in view mode, with editing disabled.
        EnableButtons(True)

    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing

        ' When the check fails, a read-only user gets an information message and closing still
        ' proceeds. Otherwise False is returned, which keeps the tab open.
        If Kategorie_Check() = False Then
            If IsReadOnly Then
                C_MssgBox.Meldung("FE-AD-09", ucMssgBoxTyp.Information, "", "")
            Else
                Return False
            End If
        End If

        Return True

    End Function

    Public Sub EnableButtons(Value As Boolean) Implements IAdrTabControls.EnableButtons

        ' True means view mode, with the group boxes and tree editing disabled. False inverts each
        ' flag below so the user can edit and save.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcGruppe)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcKategorie)

        bbiBearbeiten.Enabled = Value
        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiInfo.Enabled = Value
        bbiAlert.Enabled = Value
        bbiAusdruck.Enabled = Value
        tlGruppe.OptionsBehavior.Editable = Not Value

        bbiR_ADR01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        ' The special-actions group is shown only while the alert button is visible.
        rpgSpecialAktionen.Visible = (bbiAlert.Visibility = DevExpress.XtraBars.BarItemVisibility.Always)

        bbiClose.Enabled = Value
        If Value Then tlGruppe.Focus()

        C_Menu.SetRibbonObjectVisibility(rcAdr)

        ' Listeners are notified after every mode switch.
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")

    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData

        ' nicht in dieser Form

    End Sub

    ''' <summary>
    ''' The IdItem argument is not used, and both loads work from the control's own state.
    ''' </summary>
    Public Sub RefreshData(ByVal IdItem As Integer) Implements IAdrTabControls.RefreshData
        RefreshKategorie()
        LoadTVKategorie()
    End Sub

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        ' Returning to view mode before reloading discards any unsaved edits.
        EnableButtons(True)
        RefreshData(IdAdr)
    End Sub

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        ' Always returns False, so a delete request never succeeds on this tab.
        Return False
    End Function

    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub kk(ByVal AddonID As Integer)
        RefreshData(IdItem)
    End Sub
End Class
