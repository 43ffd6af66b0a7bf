' Shows the contribution rows of one address in a grid and lets the user add, edit, save and
' delete them through the editors in the group box, as one tab of the address form. Run must come
' first: it copies layout captions into the editors, loads the contribution-type lookup and fills
' the grid. RefreshData then reuses those captions as column headers. EnableButtons switches
' between browse mode and edit mode, and IsEditMode reads that mode back from the save button.
' ActionSave inserts through a stored procedure when bbiNeu.Tag is "NEW" and then writes every
' editor field to the same row; ActionDelete removes the focused row.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore
Imports LanreTo

Partial Public Class ucAdrTabBeitrage
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Its Value being non-empty is the condition EnableButtons uses for edit, delete and info, and
    ''' its ValueCaption becomes the FIXBEITRAG column header.
    ''' </summary>
    Public WithEvents ucnFixBeitrag As ObraBex.ucNumber

    ''' <summary>
    ''' Keeps the form parameter and takes this tab's own read-only flag from the rights node
    ''' "ADR_TAB_BEITRAGE". IsReadOnly later combines that flag with the main form's flag.
    ''' </summary>
    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        frmParameter = pfrmParameter
        _IsReadOnly = LanviVo.C_Rights.IsNodeReadOnly("ADR_TAB_BEITRAGE")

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

    ''' <summary>
    ''' The "0" prefix turns an empty ID into 0 and leaves a real one intact, for example "57"
    ''' becomes "057", which is 57. A negative handle, such as an empty grid, gives 0.
    ''' </summary>
    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            If gvBeitrag.FocusedRowHandle >= 0 Then
                Return CInt("0" & gvBeitrag.GetDataRow(gvBeitrag.FocusedRowHandle)("ID").ToString())
            Else
                Return 0
            End If

        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Overloads Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The setter changes only the tab's own flag, so a read-only main form keeps the tab
            ' read-only.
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
    ''' <summary>
    ''' EnableButtons sets bbiSpeichern to Not pValue, so edit mode means EnableButtons(False) was
    ''' the last call.
    ''' </summary>
    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            Return bbiSpeichern.Enabled
        End Get
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab

    ''' <summary>
    ''' The editor captions are set before RefreshData because RefreshData copies them into the grid
    ''' headers. The SUM_BEITRAG summary is set only after binding, since the columns come from the
    ''' result set.
    ''' </summary>
    Public Sub Run() Implements IAdrTabControls.Run
        C_Loc.LoadFormStrings(Me, "ucAdrTabBeitrage", True)
        Dim myfa As C_FormAction = New C_FormAction(Me, "F_Adresse")
        myfa.InitCustomActionMenu()
        myfa.CustomRibbonAction("ADR_TAB_BEITRAGE", Function() IdAdr)
        AddHandler myfa.ActionAfterAddonExecuted, AddressOf ActionRefreshData
        ucnFixBeitrag.ValueCaption = lcFixBeitrag.Text
        ucnFlache.ValueCaption = lcFlache.Text
        ucnWeitere.ValueCaption = lcWeitere.Text
        uccAngefangene.ValueCaption = lcAngefangene.Text
        ucnFlachenBeitrag.ValueCaption = lcFlachenBeitrag.Text
        ucnWaldflacheWB.ValueCaption = lcWaldflacheWB.Text

        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)
        ' Reportliste aufbauen
        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)

        ValueData()
        RefreshData(frmParameter.ID_Item)
        If (gvBeitrag.Columns("SUM_BEITRAG") IsNot Nothing) Then
            gvBeitrag.Columns("SUM_BEITRAG").SummaryItem.DisplayFormat = "Summe {0:n3}"
            gvBeitrag.Columns("SUM_BEITRAG").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum

        End If

        EnableButtons(True)
        C_Position.LoadUctDX(Me, {gcBeitrag})
        C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvBeitrag)
    End Sub
    ''' <summary>
    ''' Stores the grid layout that Run restored and always returns True, so it never blocks
    ''' closing.
    ''' </summary>
    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        C_Position.SaveUctDX(Me, {gcBeitrag})

        Return True
    End Function

    ''' <summary>
    ''' pValue True is browse mode and False is edit mode; the group box is enabled only in edit
    ''' mode. For example, in browse mode with an empty fixed contribution, Neu stays enabled while
    ''' Bearbeiten, Löschen and Info are disabled.
    ''' </summary>
    Public Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcBeitrages)
        bbiNeu.Enabled = pValue
        bbiBearbeiten.Enabled = pValue And ucnFixBeitrag.Value <> ""
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = pValue And ucnFixBeitrag.Value <> ""
        bbiInfo.Enabled = pValue And ucnFixBeitrag.Value <> ""
        bbiAlert.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAusdruck.Enabled = pValue

        bbiR_ADR01.Visibility = BarItemVisibility.Never
        ' The special-actions group follows the alert button's visibility, not its enabled state.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = BarItemVisibility.Always
        bbiClose.Enabled = pValue

        If pValue Then gcBeitrag.Focus()

        C_Menu.SetRibbonObjectVisibility(rcAdr)
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    ''' <summary>
    ''' Fills the type lookup with every type whose UNZULASSIG is 0, sorted by LDNR.
    ''' </summary>
    Public Sub ValueData() Implements IAdrTabControls.ValueData
        '------------------------------------------------------
        ' BEITRAGTYP
        '------------------------------------------------------
        C_Comm.uchSQL(uchBeitragTyp, " SELECT T_BEITRAGTYP.ID , T_BEITRAGTYP.NUMMER, T_BEITRAGTYP.LANG " &
                                  " FROM T_BEITRAGTYP WHERE T_BEITRAGTYP.UNZULASSIG = 0 ORDER BY T_BEITRAGTYP.LDNR")
    End Sub


    ''' <summary>
    ''' Reloads every contribution of IdAdr and whitelists columns: listed fields get their editor's
    ''' caption, and any other field is hidden and removed from the customization form so users
    ''' cannot show it again. MIN_BEITRAG and SUM_BEITRAG display two decimals.
    ''' </summary>
    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData

        lcEur.Text = c_format.getCurrency(False)
        lcEur2.Text = lcEur.Text
        lcEur3.Text = lcEur.Text

        gcBeitrag.DataSource = C_Data.Table("midetor_ADR_BEITRAEGE_SEL",
            {C_Data.ParBindInt32("ID_ADR", IdAdr)})
        With gvBeitrag
            For ic As Integer = 0 To gvBeitrag.Columns.Count - 1
                Select Case gvBeitrag.Columns(ic).FieldName
                    Case "FIXBEITRAG"
                        gvBeitrag.Columns(ic).Caption = ucnFixBeitrag.ValueCaption
                    Case "FLAECHE_WALD"
                        gvBeitrag.Columns(ic).Caption = ucnWaldflacheWB.ValueCaption
                    Case "FLACHE"
                        gvBeitrag.Columns(ic).Caption = ucnFlache.ValueCaption

                    Case "WEITERE"
                        gvBeitrag.Columns(ic).Caption = ucnWeitere.ValueCaption

                    Case "ANGEFANGENE"
                        gvBeitrag.Columns(ic).Caption = uccAngefangene.ValueCaption

                    Case "FLACHENBEIRTRAG"
                        gvBeitrag.Columns(ic).Caption = ucnFlachenBeitrag.ValueCaption

                    Case "BEITRAG_TYPLANG"
                        gvBeitrag.Columns(ic).Caption = uchBeitragTyp.ValueCaption

                    Case "MIN_BEITRAG"
                        gvBeitrag.Columns(ic).Caption = ucnBeitragMin.ValueCaption
                        C_GridDX.gvColumnFormat(gvBeitrag.Columns(ic), "0.00")
                    Case "SUM_BEITRAG"
                        gvBeitrag.Columns(ic).Caption = ucnBeitragCalc.ValueCaption
                        C_GridDX.gvColumnFormat(gvBeitrag.Columns(ic), "0.00")
                    Case Else
                        gvBeitrag.Columns(ic).Visible = False
                        gvBeitrag.Columns(ic).OptionsColumn.ShowInCustomizationForm = False

                End Select
            Next
        End With
        gvBeitrag.ClearGrouping()

        ' Forces the grid to build its rows now, so SetGridRowFocus can find pIdItem.
        gcBeitrag.ForceInitialize()
        gvBeitrag.OptionsSelection.EnableAppearanceFocusedCell = False
        C_Adr.SetGridRowFocus(pIdItem, gvBeitrag)

    End Sub
    ''' <summary>
    ''' Returns to browse mode and reruns the focused-row handler as if the focus had moved, so it
    ''' reacts to the current row again.
    ''' </summary>
    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        gvBeitrag_FocusedRowChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Refuses when read-only or when no row is focused. The DELETE add-on runs before the
    ''' deletion, and the grid row is removed only when ADR_BEITRAEGE returns True. The tab then
    ''' reloads and focuses the row that took the deleted row's place.
    ''' </summary>
    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If
        If gvBeitrag.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", gvBeitrag)
        Dim s As String = gvBeitrag.GetDataRow(gvBeitrag.FocusedRowHandle)("ID").ToString()

        If ADR_BEITRAEGE(s) Then
            gvBeitrag.GetFocusedDataRow.Delete()
            ' Lets pending UI messages run before the newly focused row is read.
            Application.DoEvents()
            With gvBeitrag.GetDataRow(gvBeitrag.FocusedRowHandle)
                If gvBeitrag.FocusedRowHandle < 0 Then
                    s = 0
                Else
                    s = .Item("ID").ToString()
                End If
            End With
            RefreshData(s)

            EnableButtons(True)
            _IsChanged = True
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Runs validation, then the required-field check, then the uniqueness check on the
    ''' contribution type. Any failure returns 0 without writing. On success it returns the row's
    ''' key.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        If Not ValidateChildren() Then Return False

        Dim c_Parameter As SqlParameter()
        Dim s As String
        Dim ID_Key As Integer = 0
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcBeitrages) Then
            Return 0
        End If
        If UniqueBeitrag() Then
            C_MssgBox.Meldung("FE-AD-16", ucMssgBoxTyp.Critical, "", "")
            uchBeitragTyp.Focus()
            Return 0
        End If
        ' bbiNeu.Tag "NEW" marks an unsaved new row; any other tag means the focused row is being
        ' edited.
        If bbiNeu.Tag = "NEW" Then
            ID_Key = 0
        Else
            ' Same "0" prefix as IdItem; the string is converted to Integer on assignment.
            ID_Key = "0" & gvBeitrag.GetDataRow(gvBeitrag.FocusedRowHandle)("ID").ToString()

        End If
        If ID_Key = 0 Then
            s = "midetor_ADR_BEITRAEGE_INS"
            c_Parameter = {C_Data.ParBindInt32("ID_ADR", IdAdr),
                                                C_Data.ParBindDec("FIXBEITRAG", ucnFixBeitrag.ValueSize, ucnFixBeitrag.ValueDecimal, ucnFixBeitrag.Value),
                                                 C_Data.ParBindInt32("ANGEFANGENE", uccAngefangene.ValueChecked),
                                                C_Data.ParBindInt32("ID_T_BEITRAGTYP", uchBeitragTyp.ValueID),
                                                C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
            ' The insert procedure returns the new key in the first cell of its first row.
            ID_Key = C_Data.Table(s, c_Parameter).Rows(0)(0)
        End If
        '21.11.2016 neu als InsUpd
        LanviVo.C_Layout.ExecuteFormatSQL("ADR_BEITRAEGE", "ID", ID_Key,
              {{"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
               {"FIXBEITRAG", ucnFixBeitrag}, {"FLACHE", ucnFlache}, {"WEITERE", ucnWeitere},
                  {"MIN_BEITRAG", ucnBeitragMin}, {"ANGEFANGENE", uccAngefangene},
                 {"FLACHENBEIRTRAG", ucnFlachenBeitrag},
                   {"ID_T_BEITRAGTYP", uchBeitragTyp}
               })
        ' The address itself gets a fresh sub-data change time whenever one of its contributions
        ' is saved.
        C_Data.ExecuteSQL(" UPDATE ADR SET " &
                          " DATUM_ANDERUNG_SUBDATA  = GETDATE() " &
                          " WHERE ID = " & IdAdr)

        _IsChanged = True
        ' The row is already stored at this point. If the custom save check fails, the new-row tag
        ' is cleared, the grid reloads on the saved key, and the tab goes back into edit mode,
        ' returning 0.
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then
            bbiNeu.Tag = ""
            EnableButtons(True)
            RefreshData(ID_Key)
            EnableButtons(False)
            Return 0
        End If
        EnableButtons(True)
        RefreshData(ID_Key)
        ' The SAVE add-on runs after the reload, so it sees the stored values, and listeners then
        ' get the saved key.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", gvBeitrag)
        RaiseEvent OnButtonSaveClick(ID_Key)
        Return ID_Key

    End Function


    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub ActionRefreshData(ByVal AddonID As Integer)
        ' Passing IdItem keeps the previously focused row focused after the reload.
        RefreshData(IdItem)
    End Sub
End Class
