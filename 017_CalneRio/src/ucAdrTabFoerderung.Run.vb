' Shows the ADR_FOERDER rows of one address in a grid, that address's ADR_FOERDER_FREE free-field
' row in editors, and a second grid gcLeistKalkul, as a tab hosted through IAdrTabControls. The
' host sets IdAdr and then calls Run, which localizes captions, wires the custom action menu,
' fills lookup lists through ValueData, loads data through RefreshData, switches to view mode and
' restores the grid layout. Closing saves that same layout again. EnableButtons switches between
' view mode (True) and edit mode (False), and IsEditMode reads that state back from the save
' button.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports GalleZa
Imports MidetorLocCore
Imports LanreTo
Imports MidetorNGgen
Imports JaldeRio

Partial Public Class ucAdrTabFoerderung
    Inherits XtraUserControl
    Implements IAdrTabControls

    Public Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Public Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick

    ''' <summary>
    ''' The read-only flag is taken from the rights node ADR_TAB_FORDER at construction. The host
    ''' form parameter is kept because IsReadOnly and Run read from it later.
    ''' </summary>
    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)

        InitializeComponent()
        frmParameter = pfrmParameter
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_FORDER")

    End Sub

    ''' <summary>
    ''' Must be set before Run, because both SQL queries filter on it. With the default 0, the grid
    ''' query matches no rows and the free-field row comes back all empty.
    ''' </summary>
    Private _Id_Adr As Integer = 0
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr() As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(ByVal value As Integer)
            _Id_Adr = value
        End Set
    End Property

    Public ReadOnly Property IdItem() As Integer Implements IAdrTabControls.IdItem
        Get
            ' A negative handle means no data row is focused, as with an empty grid, so 0 is
            ' returned instead of reading a row.
            If gvFoerderung.FocusedRowHandle >= 0 Then
                ' The "0" prefix lets the implicit string-to-Integer conversion survive an empty
                ' ID. DBNull gives "" and so "0", which converts to 0. An ID of 42 gives "042",
                ' which converts to 42.
                Return "0" & gvFoerderung.GetDataRow(gvFoerderung.FocusedRowHandle).Item("ID").ToString()
            Else
                Return 0
            End If
        End Get
    End Property

    Private _IsReadOnly As Boolean = False
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly() As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The result is an OR, so the setter can only add read-only on top of the host form's
            ' flag. Setting False never clears IsReadOnlyMain.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    Private _IsChanged As Boolean = False
    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    ''' <summary>
    ''' Edit mode is not stored separately. It is whatever EnableButtons last set on the save
    ''' button, which is True after EnableButtons(False).
    ''' </summary>
    Public ReadOnly Property IsEditMode() As Boolean Implements IAdrTabControls.IsEditMode
        Get
            Return bbiSpeichern.Enabled
        End Get
    End Property

    Private _AdrTab As String = ""
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab() As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(ByVal value As String)
            _AdrTab = value
        End Set
    End Property

    ''' <summary>
    ''' Filled in Run from C_Adr.getAclOrg_ID for the address in IdAdr.
    ''' </summary>
    Private IdAclOrg As Integer = 0
    Public Sub Run() Implements IAdrTabControls.Run

        ' Localized captions are loaded first so that RefreshData, called later, can copy them
        ' from the editors into the grid column captions.
        C_Loc.LoadFormStrings(Me, "ucAdrTabFoerderung", True)
        Dim mAction As New C_FormAction(Me, "F_Adresse")
        mAction.InitCustomActionMenu()
        ' The lambda reads IdAdr when the action runs, not when it is registered, so a later
        ' change of address is picked up.
        mAction.CustomRibbonAction("ADR_TAB_FORDER", Function() IdAdr)
        AddHandler mAction.ActionAfterAddonExecuted, Sub() ActionAfterAddonExecuted()
        ' ColString is filled here before the view caption below looks up key "3224" in it.
        ColString = C_Loc.LoadColString(0, "100,189,204,205,264,295,311,328,339,356,415,416,417,418,419,637,1771,3224,,11,3023,3030,3024,344,346,3026,2986,1000,1003,1006,1007,1008,1009,1010,3719,3720", "")

        gvLeistKalkul.ViewCaption = ColString("3224")
        '---------------------------------------------------------------------------------
        IdAclOrg = C_Adr.getAclOrg_ID(IdAdr)

        ' Input rules depend on the address and on the category type held in the host form
        ' parameter.
        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)

        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)

        '------------------------------------------------------------------------------------------------------------------------------------------------------
        ValueData()

        ' ValueData has already filled the lookup lists. The ID_Item from the host decides which
        ' grid row gets focus after loading.
        RefreshData(frmParameter.ID_Item)
        ' The tab always starts in view mode, with the editors locked and the other tab pages
        ' enabled.
        EnableButtons(True)

        '------------------------------------------------------------------------------------------------------------------------------------------------------
        C_Position.LoadUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcLeistKalkul})

        ' Focus is set again after LoadUctDX, which may have re-applied a stored layout to the
        ' controls.
        C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvFoerderung)

    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        C_Position.SaveUctDX(Me, New DevExpress.XtraGrid.GridControl() {gcLeistKalkul})
        ' Closing is never refused, because it always returns True after saving the layout for the
        ' same grid Run loaded.
        Return True
    End Function

    ''' <summary>
    ''' pValue True means view mode and False means edit mode. The editor groups take the opposite
    ''' value, so they are only editable while editing.
    ''' </summary>
    Public Sub EnableButtons(ByVal pValue As Boolean) Implements IAdrTabControls.EnableButtons

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcFoerderungPlatz)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcFoerderungFrei)

        '---- bbar Adresse ----------------------------------------------------------------------
        bbiNeu.Enabled = pValue
        bbiBearbeiten.Enabled = pValue
        ' The save, save-and-close and cancel buttons use the inverse of pValue. IsEditMode
        ' depends on bbiSpeichern following this rule.
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = pValue

        ' New and delete apply only to the header tab, so on any other tab page they are hidden,
        ' not merely disabled.
        bbiNeu.Visibility = If(xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiLoschen.Visibility = If(xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        '--------------------------------------------------------------------------------------------------------

        bbiInfo.Enabled = pValue
        bbiAlert.Enabled = pValue

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAusdruck.Enabled = pValue
        ' The document buttons need both view mode and the header tab. For example, on another tab
        ' page in view mode they stay disabled.
        bbiDocNeu.Enabled = bbiBearbeiten.Enabled And xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name
        bbiDocOpen.Enabled = bbiBearbeiten.Enabled And xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name
        bbiDocLoschen.Enabled = bbiBearbeiten.Enabled And xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name

        '---- bbar Forderung ----------------------------------------------------------------------
        bbiCalcMengeIst.Enabled = bbiNeu.Enabled

        '---- bbar Leistung ----------------------------------------------------------------------
        bbiExportLeistKalkul.Enabled = pValue

        gvLeistKalkul.OptionsBehavior.Editable = Not pValue
        ' In edit mode the calculation grid becomes editable and shows a new-item row at the
        ' bottom. In view mode neither applies.
        gvLeistKalkul.OptionsView.NewItemRowPosition = IIf(pValue, NewItemRowPosition.None, NewItemRowPosition.Bottom)

        bbiR_ADR01.Visibility = BarItemVisibility.Never

        bbiExportLeistKalkul.Visibility = If(xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiCalcMengeIst.Visibility = If(xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        '---- -----------------------------------------------------------------------------
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = BarItemVisibility.Always
        rpgDokument.Visible = xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name

        bbiClose.Enabled = pValue
        ' In edit mode every page except the selected one is disabled, so the user cannot leave
        ' the tab with unsaved input. View mode re-enables them all.
        For i As Integer = 0 To xtcFOERDER.TabPages.Count - 1
            If xtcFOERDER.SelectedTabPageIndex <> i Then
                xtcFOERDER.TabPages(i).PageEnabled = pValue
            End If
        Next

        If pValue Then
            gcFoerderung.Focus()
        End If

        ' This runs after all the visibility settings above, so the menu-level visibility rules
        ' are applied on top of them.
        C_Menu.SetRibbonObjectVisibility(rcAdr)

        ' Listeners are told the button state changed, and the address is passed along with the
        ' tag.
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")

    End Sub

    Public Sub RefreshData(ByVal pIdItem As Integer) Implements IAdrTabControls.RefreshData

        Dim Sql As String = "SELECT ADR_FOERDER.ID,ADR_FOERDER.ID_ADR_FOERDERSTELLE,ADRF.NUMMER AS ADRFNUMMER,ADRF.KURZBEZEICHNUNG AS ADRFKURZBEZEICHNUNG," &
                        "ADR_FOERDER.ZUWENDUNGSBESCHEID,ADR_FOERDER.DATUM_VON,ADR_FOERDER.DATUM_BIS,ADR_FOERDER.PROZENT_FOERDERUNG,ADR_FOERDER.FOERDERSUMME," &
                        "ADR_FOERDER.FREIGABE,ADR_FOERDER.BEMERKUNG,ADR_FOERDER.DOKUMENT,ADR_FOERDER.ID_ADR_DIENSTLEISTER,ADRD.NUMMER AS ADRDNUMMER,ADRD.KURZBEZEICHNUNG AS ADRDKURZBEZEICHNUNG," &
                        "ADR_FOERDER.DIENSTLEISTER_SATZ,ADR_FOERDER.ID_T_ME_DIENSTLEISTER,T_ME.KURZ T_MEKURZ, T_ME.LANG AS T_MELANG,ADR_FOERDER.ID_T_MWST_DIENSTLEISTER,T_MWSTD.KURZ AS T_MWSTDKURZ,T_MWSTD.LANG AS T_MWSTDLANG," &
                        "ADR_FOERDER.STANDARD,ADR_FOERDER.PROZENT_ABWICKUNGSENTGELT,ADR_FOERDER.ID_T_MWST_ABWICKLUNGSENTGELT,T_MWSTA.KURZ AS T_MWSTAKURZ,T_MWSTA.LANG AS T_MWSTALANG," &
                        "ADR_FOERDER.ABWICKLUNGSENTGELT_AUF_NICHT_FOEDERFAEHING,ADR_FOERDER.DATUM_AUSSTELLUNGS " &
                        "FROM ADR_FOERDER LEFT JOIN ADR ADRF ON ADRF.ID = ADR_FOERDER.ID_ADR_FOERDERSTELLE LEFT JOIN ADR ADRD ON ADRD.ID = ADR_FOERDER.ID_ADR_DIENSTLEISTER " &
                        "LEFT JOIN T_ME ON T_ME.ID = ADR_FOERDER.ID_T_ME_DIENSTLEISTER LEFT JOIN T_MWST T_MWSTD ON T_MWSTD.ID = ADR_FOERDER.ID_T_MWST_DIENSTLEISTER " &
                        "LEFT JOIN T_MWST T_MWSTA ON T_MWSTA.ID = ADR_FOERDER.ID_T_MWST_ABWICKLUNGSENTGELT " &
                        "WHERE ADR_FOERDER.ID_ADR = " & IdAdr

        ' Replacing the data source rebuilds the columns, which is why the caption and visibility
        ' loop below runs on every refresh.
        gcFoerderung.DataSource = C_Data.Table(Sql)

        With gvFoerderung
            For i As Integer = 0 To .Columns.Count - 1
                ' Only the listed fields stay visible, and their captions come from the matching
                ' detail editors so grid and form use the same text. Every other column, including
                ' the ID fields, is hidden and removed from the customization form.
                Select Case .Columns(i).FieldName
                    Case "ADRFKURZBEZEICHNUNG"
                        .Columns(i).Caption = uchFoerderstelle.ValueCaption
                    Case "ZUWENDUNGSBESCHEID"
                        .Columns(i).Caption = uctZuwendungsbescheid.ValueCaption
                    Case "DATUM_VON"
                        .Columns(i).Caption = ucdLaufzeit_Von.ValueCaption
                        .Columns(i).ColumnEdit = C_GridDX.FormatColDate()
                    Case "DATUM_BIS"
                        .Columns(i).Caption = ucdLaufzeit_Bis.ValueCaption
                        .Columns(i).ColumnEdit = C_GridDX.FormatColDate()
                    Case "PROZENT_FOERDERUNG"
                        .Columns(i).Caption = ucnProzentFoerderung.ValueCaption
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "FOERDERSUMME"
                        .Columns(i).Caption = ucnFoerdersummeGesamt.ValueCaption
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "ADRDKURZBEZEICHNUNG"
                        .Columns(i).Caption = uchDienstleister.ValueCaption

                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        ' pIdItem chooses the focused row after the reload. For example, RefreshData(IdItem) keeps
        ' the current record in focus.
        C_Adr.SetGridRowFocus(pIdItem, gvFoerderung)

        RefreshGrid_LeistKalkul()

        ' The one-row derived table MAIN is left-joined to ADR_FOERDER_FREE, so the query returns
        ' a row even when the address has no free-field record. For an address ID of 15, "0" & 15
        ' gives the literal 015.
        Sql = " SELECT " &
              " AFF.FREIDATUM1, AFF.FREIDATUM2, AFF.FREIDATUM3, AFF.FREIDATUM4, AFF.FREIDATUM5 " &
              " , AFF.FREINUM1, AFF.FREINUM2, AFF.FREINUM3, AFF.FREINUM4, AFF.FREINUM5 " &
              " , ISNULL(AFF.FREIBIT1,0) FREIBIT1, ISNULL(AFF.FREIBIT2,0) FREIBIT2, ISNULL(AFF.FREIBIT3,0) FREIBIT3, ISNULL(AFF.FREIBIT4,0) FREIBIT4, ISNULL(AFF.FREIBIT5,0) FREIBIT5 " &
              " , AFF.FREITEXT1, AFF.FREITEXT2, AFF.FREITEXT3, AFF.FREITEXT4, AFF.FREITEXT5 " &
              " , AFF.ID_T_RELTABLE1, T_RELTABLE1.KURZ T_RELTABLE1_KURZ, T_RELTABLE1.LANG T_RELTABLE1_LANG " &
              " , AFF.ID_T_RELTABLE2, T_RELTABLE2.KURZ T_RELTABLE2_KURZ, T_RELTABLE2.LANG T_RELTABLE2_LANG " &
              " , AFF.ID_T_RELTABLE3, T_RELTABLE3.KURZ T_RELTABLE3_KURZ, T_RELTABLE3.LANG T_RELTABLE3_LANG " &
              " , AFF.ID_T_RELTABLE4, T_RELTABLE4.KURZ T_RELTABLE4_KURZ, T_RELTABLE4.LANG T_RELTABLE4_LANG " &
              " , AFF.ID_T_RELTABLE5, T_RELTABLE5.KURZ T_RELTABLE5_KURZ, T_RELTABLE5.LANG T_RELTABLE5_LANG  " &
              " FROM (SELECT 0" & IdAdr & " ID_ADR) MAIN " &
              " LEFT JOIN ADR_FOERDER_FREE AFF ON AFF.ID_ADR = MAIN.ID_ADR " &
              " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = AFF.ID_T_RELTABLE1 " &
              " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = AFF.ID_T_RELTABLE2 " &
              " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = AFF.ID_T_RELTABLE3 " &
              " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = AFF.ID_T_RELTABLE4 " &
              " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = AFF.ID_T_RELTABLE5 "

        Dim mTable As DataTable = C_Data.Table(Sql)
        ' Rows(0) always exists because of the MAIN join. If several ADR_FOERDER_FREE rows match,
        ' only the first is shown.
        ucdFreiDatumForder1.Value = mTable.Rows(0).Item("FREIDATUM1")
        ucdFreiDatumForder2.Value = mTable.Rows(0).Item("FREIDATUM2")
        ucdFreiDatumForder3.Value = mTable.Rows(0).Item("FREIDATUM3")
        ucdFreiDatumForder4.Value = mTable.Rows(0).Item("FREIDATUM4")
        ucdFreiDatumForder5.Value = mTable.Rows(0).Item("FREIDATUM5")

        uctFreiTextForder1.Value = mTable.Rows(0).Item("FREITEXT1").ToString()
        uctFreiTextForder2.Value = mTable.Rows(0).Item("FREITEXT2").ToString()
        uctFreiTextForder3.Value = mTable.Rows(0).Item("FREITEXT3").ToString()
        uctFreiTextForder4.Value = mTable.Rows(0).Item("FREITEXT4").ToString()
        uctFreiTextForder5.Value = mTable.Rows(0).Item("FREITEXT5").ToString()

        ucnFreiNumForder1.Value = mTable.Rows(0).Item("FREINUM1").ToString()
        ucnFreiNumForder2.Value = mTable.Rows(0).Item("FREINUM2").ToString()
        ucnFreiNumForder3.Value = mTable.Rows(0).Item("FREINUM3").ToString()
        ucnFreiNumForder4.Value = mTable.Rows(0).Item("FREINUM4").ToString()
        ucnFreiNumForder5.Value = mTable.Rows(0).Item("FREINUM5").ToString()

        ' Each related-table editor receives the ID plus the short and long text. ToString turns a
        ' missing value into an empty string.
        uchRelTableForder1.ValueID = mTable.Rows(0).Item("ID_T_RELTABLE1").ToString()
        uchRelTableForder1.Value = mTable.Rows(0).Item("T_RELTABLE1_KURZ").ToString()
        uchRelTableForder1.ValueLong = mTable.Rows(0).Item("T_RELTABLE1_LANG").ToString()

        uchRelTableForder2.ValueID = mTable.Rows(0).Item("ID_T_RELTABLE2").ToString()
        uchRelTableForder2.Value = mTable.Rows(0).Item("T_RELTABLE2_KURZ").ToString()
        uchRelTableForder2.ValueLong = mTable.Rows(0).Item("T_RELTABLE2_LANG").ToString()

        uchRelTableForder3.ValueID = mTable.Rows(0).Item("ID_T_RELTABLE3").ToString()
        uchRelTableForder3.Value = mTable.Rows(0).Item("T_RELTABLE3_KURZ").ToString()
        uchRelTableForder3.ValueLong = mTable.Rows(0).Item("T_RELTABLE3_LANG").ToString()

        uchRelTableForder4.ValueID = mTable.Rows(0).Item("ID_T_RELTABLE4").ToString()
        uchRelTableForder4.Value = mTable.Rows(0).Item("T_RELTABLE4_KURZ").ToString()
        uchRelTableForder4.ValueLong = mTable.Rows(0).Item("T_RELTABLE4_LANG").ToString()

        uchRelTableForder5.ValueID = mTable.Rows(0).Item("ID_T_RELTABLE5").ToString()
        uchRelTableForder5.Value = mTable.Rows(0).Item("T_RELTABLE5_KURZ").ToString()
        uchRelTableForder5.ValueLong = mTable.Rows(0).Item("T_RELTABLE5_LANG").ToString()

        uccFreiBitForder1.ValueChecked = mTable.Rows(0).Item("FREIBIT1")
        uccFreiBitForder2.ValueChecked = mTable.Rows(0).Item("FREIBIT2")
        uccFreiBitForder3.ValueChecked = mTable.Rows(0).Item("FREIBIT3")
        uccFreiBitForder4.ValueChecked = mTable.Rows(0).Item("FREIBIT4")
        uccFreiBitForder5.ValueChecked = mTable.Rows(0).Item("FREIBIT5")

        mTable = Nothing

    End Sub

    ''' <summary>
    ''' Fills the lookup lists for the unit and the two VAT editors. Rows flagged UNZULASSIG are
    ''' left out, and the lists are ordered by LDNR.
    ''' </summary>
    Public Sub ValueData() Implements IAdrTabControls.ValueData

        C_Comm.uchSQL(uchFoerderungME, "SELECT T_ME.ID,T_ME.KURZ, T_ME.LANG FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 ORDER BY LDNR")
        C_Comm.uchSQL(uchFoerderungMWST, "SELECT T_MWST.ID ,T_MWST.KURZ, T_MWST.LANG FROM T_MWST WHERE ISNULL(T_MWST.UNZULASSIG,0)=0 ORDER BY T_MWST.LDNR")
        C_Comm.uchSQL(uchForderAbWicklMWST, "SELECT T_MWST.ID ,T_MWST.KURZ, T_MWST.LANG FROM T_MWST WHERE ISNULL(T_MWST.UNZULASSIG,0)=0 ORDER BY T_MWST.LDNR")

    End Sub

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel

        ' View mode is restored first, and then the editors are reloaded, which discards unsaved
        ' input.
        EnableButtons(True)

        If xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name Then
            ' On the header tab, the detail editors are refilled by re-running the focused-row
            ' handler with no sender or arguments.
            gvFoerderung_FocusedRowChanged(Nothing, Nothing)
        Else
            ' On other tab pages everything is reloaded, with 0 passed as the item to focus.
            RefreshData(0)
        End If

    End Sub


    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub ActionAfterAddonExecuted()
        ' IdItem is read before RefreshData replaces the grid's data source, so the ID of the
        ' record focused before the add-on ran is passed on for refocusing.
        RefreshData(IdItem)
    End Sub
End Class
