' Hosts one tab of an address form: a grid of cadastral parcel rows linked to the current address,
' with a map panel that can be shown beside it, plus ribbon actions and report entries. Run must
' be called once after construction; it loads localized strings into colString, sets up the map,
' binds the grid through RefreshData, restores user settings and switches to browse mode.
' EnableButtons toggles between browse and edit mode, and IsEditMode is read back from that button
' state. ActionDelete removes the focused parcel link and then reloads through RefreshData, as
' does the add-on handler kc.
Imports LanviVo
Imports WfpLocCore
Imports JalviVia
Imports DorlaVex

Partial Public Class ucAdrTabGemarkung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Interface events the host form subscribes to; of these, the code here raises OnCustomAction,
    ''' from EnableButtons with the action name "ENABLEBUTTONS".
    ''' </summary>
    Public Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    Public Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)
        InitializeComponent()
        frmParameter = pfrmParameter
        ' The tab's own read-only flag comes from the user's rights for this node; IsReadOnly also
        ' combines it with the form-wide flag.
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_GEMARKUNG")
    End Sub

    Private _Id_Adr As Integer = 0
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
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
            With gvGemarkung
                If .FocusedRowHandle >= 0 Then
                    ' Prefixing "0" lets an empty or null ID convert to 0 instead of failing, e.g.
                    ' "" gives "0" and 0, while "42" gives "042" and 42.
                    Return CInt("0" & .GetDataRow(.FocusedRowHandle)("ID").ToString)
                Else
                    Return 0
                End If
            End With
        End Get
    End Property

    Private _IsReadOnly As Boolean = False
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' Or evaluates both sides, so the tab is read-only when either the whole form or this
            ' node is read-only, whatever the setter stored.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property
    Private _IsChanged As Boolean = False
    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property
    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' Edit mode is taken from the save button, which EnableButtons enables only when
            ' called with False.
            Return bbiSpeichern.Enabled
        End Get
    End Property

    Private _AdrTab As String = ""
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property
    Public Sub Run() Implements IAdrTabControls.Run
        C_Loc.LoadFormStrings(Me, "ucAdrTabGemarkung", True)
        Dim ActionClass As New C_FormAction(Me, "F_Adresse")
        ActionClass.InitCustomActionMenu()
        ' The lambda reads IdAdr when the action runs, so it uses the address current at that
        ' moment, not the one at setup.
        ActionClass.CustomRibbonAction("ADR_TAB_GEMARKUNG", Function() IdAdr)
        ' After any add-on finishes, kc reloads the grid and keeps the focused parcel.
        AddHandler ActionClass.ActionAfterAddonExecuted, AddressOf kc

        'COLLECTION MIT LOCAL STRING ERZEUGEN
        colString = C_Loc.LoadColString(2, "6,23,165,324,325,328,329,330,366,616,617,618,619,922,923,924,925,611,2930,2931,3177", "")
        ' colString must be filled above before any caption or hint is read from it here or in
        ' RefreshData.
        bbiNeu.Hint = colString("328")
        bbiLoschen.Hint = colString("328")
        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)

        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)

        ValueData()
        ' The map is set up before RefreshData, because RefreshData ends by calling RefreshGmap.
        InitGMap()
        RefreshData(frmParameter.ID_Item)
        ' The saved map toggle is restored before EnableButtons, which reads it to decide whether
        ' the map panel is shown.
        If c_LetzteWerte.getBitUser("ADR_GMAP_GEMARKUNG_SHOW", C_SharedData.ID_User) Then
            tgsShowMapGem.Checked = True
        End If
        EnableButtons(True)
        ' The saved grid layout is applied only after the grid has been bound, and row focus is
        ' set again afterwards.
        C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcGemarkung})
        C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvGemarkung)
    End Sub
    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' Persists the map toggle and grid layout for the next Run; returning True never blocks
        ' closing.
        c_LetzteWerte.setBitUser("ADR_GMAP_GEMARKUNG_SHOW", tgsShowMapGem.Checked, C_SharedData.ID_User)
        C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcGemarkung})
        Return True
    End Function
    ''' <summary>
    ''' True means browse mode: navigation, delete and print items are on, while the input group and
    ''' the save/cancel items are off; False is the reverse.
    ''' </summary>
    Public Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (pValue), gcGemarkungControls)

        bbiNeu.Enabled = pValue
        bbiBearbeiten.Enabled = pValue
        bbiSpeichern.Enabled = Not (pValue)
        bbiSpeichernClose.Enabled = Not (pValue)
        bbiAbbrechen.Enabled = Not (pValue)
        bbiLoschen.Enabled = pValue
        bbiInfo.Enabled = pValue
        bbiAlert.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAusdruck.Enabled = pValue
        bbiR_ADR01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        ' With the map toggle off, only the grid panel (Panel1) is shown; otherwise grid and map
        ' are shown side by side.
        sccGemarkung.PanelVisibility = If(tgsShowMapGem.Checked = False, DevExpress.XtraEditors.SplitPanelVisibility.Panel1, DevExpress.XtraEditors.SplitPanelVisibility.Both)
        ' The special actions group is shown only when the alert item is set to always visible.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        bbiClose.Enabled = pValue

        ' Focus returns to the grid only when entering browse mode.
        If pValue = True Then gcGemarkung.Focus()
        C_Menu.SetRibbonObjectVisibility(rcAdr)
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData
    End Sub
    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData
        'GMAP-Tabelle neu erzeugen und einlesen
        ClearGMapGemarkung(True)

        ' The old binding is cleared before the table for the current address is bound.
        gcGemarkung.DataSource = Nothing
        gcGemarkung.DataSource = C_Data.Table("wfp_ADR_GEMARKUNGEN_SEL", {C_Data.ParBindInt32("ID_ADR", IdAdr)})

        gvGemarkung.ViewCaption = colString("366")
        With gvGemarkung
            For c As Integer = 0 To .Columns.Count - 1
                ' Only the AUSWAHL column can be edited, focused or tabbed into; every other
                ' column stays display-only.
                .Columns(c).OptionsColumn.ReadOnly = Not (.Columns(c).FieldName = "AUSWAHL")
                .Columns(c).OptionsColumn.AllowEdit = .Columns(c).FieldName = "AUSWAHL"
                .Columns(c).OptionsColumn.AllowFocus = .Columns(c).FieldName = "AUSWAHL"
                .Columns(c).OptionsColumn.TabStop = .Columns(c).FieldName = "AUSWAHL"

                Select Case .Columns(c).FieldName
                    Case "AUSWAHL"
                        .Columns(c).Caption = Nothing
                        .Columns(c).ToolTip = bbiQGIS.Caption
                        .Columns(c).ImageAlignment = StringAlignment.Center
                        .Columns(c).OptionsColumn.AllowShowHide = False
                        .Columns(c).ImageOptions.SvgImage = WfpSVGImageGallery.C_ResIconsSVG.GetImageByName("geopointmaps")

                    Case "WALDBESITZER"
                        .Columns(c).Caption = colString("611")
                    Case "ANTEIL_REST"
                        .Columns(c).Caption = colString("2930")
                        C_GridDX.gvColumnFormat(.Columns(c), "0.00%")
                    Case "ANTEIL_PERCENT"
                        .Columns(c).Caption = colString("2931")
                        C_GridDX.gvColumnFormat(.Columns(c), "0.00%")
                    Case "ACL_KURZ"
                        .Columns(c).Caption = colString("6")
                    Case "T_NATIONEN_KURZ"
                        .Columns(c).Caption = colString("618")
                    Case "T_BUNDESLAND_KURZ"
                        .Columns(c).Caption = colString("616")
                    Case "T_LANDKREIS_NUMMER"
                        .Columns(c).Caption = colString("617")
                    Case "GEMEINDESCHLUESSEL"
                        .Columns(c).Caption = colString("924")
                    Case "GEMEINDE"
                        .Columns(c).Caption = colString("619")
                    Case "GEMARKUNGSKENNZAHL"
                        .Columns(c).Caption = colString("925")
                    Case "GEMARKUNG"
                        .Columns(c).Caption = colString("328")
                    Case "FLUR"
                        .Columns(c).Caption = colString("3177")
                    Case "ZAEHLER"
                        .Columns(c).Caption = colString("922")
                    Case "NENNER"
                        .Columns(c).Caption = colString("923")
                    Case "FLURSTUECK"
                        .Columns(c).Caption = colString("329")
                    Case "PARZELLE"
                        .Columns(c).Caption = colString("330")
                    Case "ORTSNAME"
                        .Columns(c).Caption = colString("324")
                    Case "HEKTAR"
                        .Columns(c).Caption = colString("325")
                        C_GridDX.gvColumnFormat(.Columns(c), "0.0000")
                    Case "UNZULASSIG"
                        .Columns(c).Caption = colString("165")
                    ' Any field not named above is hidden and also removed from the column
                    ' chooser, so users cannot bring it back.
                    Case Else
                        .Columns(c).Visible = False
                        .Columns(c).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        ' Sums HEKTAR over the parcels linked to this address, skipping those flagged UNZULASSIG;
        ' with no matching rows ISNULL yields 0.0000.
        Dim strSelect As String = "SELECT   ISNULL(SUM(T_GEMARKUNG.HEKTAR),'0.0000') AS SUM_HEKTAR" &
            " FROM T_GEMARKUNG " &
            " LEFT JOIN ACL ON ACL.ID = T_GEMARKUNG.ID_ACL_ORG " &
            " WHERE T_GEMARKUNG.ID IN ( SELECT ID_T_GEMARKUNG FROM ADR_GEMARKUNGEN WHERE ID_ADR_WB=0" & IdAdr & " )" &
            " AND ISNULL(T_GEMARKUNG.UNZULASSIG,0) = 0 "

        ' The view caption ends up as the localized title followed by the total in brackets, e.g.
        ' "title (12.5000)".
        gvGemarkung.ViewCaption = colString("366") & " (" & C_Data.Table(strSelect).Rows(0)("SUM_HEKTAR") & ")"
        gvGemarkung.ClearGrouping()

        gcGemarkung.ForceInitialize()

        gvGemarkung.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Focus is set by item ID, so RefreshData(0) after a delete and kc's RefreshData(IdItem)
        ' behave differently only in which row gets focus.
        C_Adr.SetGridRowFocus(pIdItem, gvGemarkung)
        RefreshGmap(False)

    End Sub
    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        ' The focused-row handler is called directly with no sender or event arguments, so the
        ' controls refresh from the current row.
        gvGemarkung_FocusedRowChanged(Nothing, Nothing)
    End Sub
    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        ' Returns False without deleting when the tab or the whole form is read-only, or when no
        ' row is focused.
        If Me.IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
            Return False
        End If

        With gvGemarkung
            If .FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
                Return False
            End If

            ' The custom add-on for DELETE runs before the user confirms, so it runs even if the
            ' deletion is then declined.
            C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", gvGemarkung)

            Dim strID As String = .GetDataRow(.FocusedRowHandle)("ID").ToString

            If C_MssgBox.Meldung("SI-AD-07{" & colString("366") & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                ' Only the link row between this address and the parcel is deleted; the
                ' T_GEMARKUNG record itself is not touched here.
                C_Data.ExecuteSQL("DELETE FROM ADR_GEMARKUNGEN WHERE ID_ADR_WB=0" & IdAdr & " AND  ID_T_GEMARKUNG =0" & strID)

                ' The row is also removed from the bound table so the grid updates before the full
                ' reload.
                .GetFocusedDataRow.Delete()

                Application.DoEvents()

                ' A full reload recomputes the hectare total in the caption and refreshes the map.
                RefreshData(0)

                EnableButtons(True)

                ' IsChanged tells the host that this tab changed data; the code here sets it only
                ' after a confirmed delete.
                _IsChanged = True

                Return True
            End If
        End With
        ' Reached when the user answers No to the confirmation.
        Return False

    End Function


    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub kc(ByVal AddonID As Integer)
        RefreshData(IdItem)
    End Sub
End Class
