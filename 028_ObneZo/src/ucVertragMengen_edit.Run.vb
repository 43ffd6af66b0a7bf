' Edits the quantity lines of one contract header inside a DevExpress user control. Run is the
' entry point: it stores the header id and mode flags, fills the lookup editors through valuedata
' and loads the grid through RefreshGrid. RefreshGrid ends by calling the focused-row handler,
' which copies the row into the detail editors and decodes its selection string in
' schnellSelektion_Get. Edit mode is held in bbiClose.Enabled: EnableButtons(False) enters it,
' IsEditing reads it back, and BeforeLeaveRow uses it to stop the user leaving a row during an
' edit. Fields such as IsWB, selectTag, defaultVonPflicht and defaultBisPflicht carry state
' between these methods.
Partial Public Class ucVertragMengen_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Returns bolChange, which Run resets to False once loading is done.
    ''' </summary>
    Public ReadOnly Property IsChanged() As Boolean
        Get
            Return bolChange
        End Get
    End Property

    ''' <summary>
    ''' Edit mode is not stored separately. EnableButtons sets bbiClose.Enabled to its pValue, so
    ''' after EnableButtons(False) this property returns True.
    ''' </summary>
    Public ReadOnly Property IsEditing() As Boolean
        Get
            Return bbiClose.Enabled = False
        End Get
    End Property

    ''' <summary>
    ''' Guards the drag-and-drop setup in Run, so repeated Run calls do not attach a second behavior
    ''' with duplicate DragDrop and DragOver handlers.
    ''' </summary>
    Private bolDragInit As Boolean = False

    ''' <summary>
    ''' The control can be run more than once. Localization strings and the custom action menu load
    ''' only while bolInit is True, and Run clears it at the end, so a later call skips them unless
    ''' it is set again.
    ''' </summary>
    Public Sub Run(ByRef pIdVertragKopfByRef As Integer, ByVal pReadOnly As Boolean, ByVal pNew As Boolean, ByVal pTypKatAdr As String)
        IdVertragKopf = pIdVertragKopfByRef
        bolReadOnly = pReadOnly
        TypKatAdr = pTypKatAdr
        IsNew = pNew
        If bolInit Then
            Call MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucVertragMengen_edit", True)
            Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        End If

        ' The length editors get five digits more than the configured decimal count. For example,
        ' LAENGE_DEC = 2 gives ValueSize 7, and ValueDecimal 7 - 5 = 2.
        ucnLaengeVon.ValueSize = 5 + LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLaengeVon.ValueDecimal = ucnLaengeVon.ValueSize - 5
        ucnLaengeBis.ValueSize = 5 + LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLaengeBis.ValueDecimal = ucnLaengeBis.ValueSize - 5
        ' Reads the forest-owner flag of the address linked to this header. If the join finds no
        ' row, IsWB keeps the value it already had.
        Dim dtT As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.IST_WALDBESITZER from T_KAT_ADRESS  INNER JOIN VERTRAG_KOPF on T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS  WHERE VERTRAG_KOPF.ID =" & IdVertragKopf)
        If dtT.Rows.Count > 0 Then
            IsWB = CType(dtT.Rows(0)("IST_WALDBESITZER"), Boolean)
        End If
        dtT = Nothing
        ' IsWB also decides whether RefreshGrid hides the reltable and habart columns and whether
        ' RefreshEingabePlicht locks their editors.
        gcVerkaufsvorbereitung.Visible = IsWB  ' VERTRAG_KOPF.ID_T_KAT_ADRESS

        ' The lookup lists are filled before the grid loads, because the focus handler writes IDs
        ' and captions into these editors.
        Call valuedata()

        ' Loading writes values into the editors, so the change flag is cleared afterwards to keep
        ' loading from counting as a change.
        bolChange = False

        ' The grid reloads only outside edit mode, so values typed during an edit are not
        ' overwritten by the reloaded row.
        If IsEditing = False Then
            Call RefreshGrid(0)
        End If

        If pNew Then
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Else
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        End If

        ' A new header starts at once with an empty entry: the click sets Tag "NEW" and enters
        ' edit mode. An existing header only sets the buttons to match the current mode.
        If pNew Then
            bbiNeu.PerformClick()
        Else
            Call EnableButtons(Not IsEditing)
        End If
        RefreshEingabePlicht()

        ' The required flags left by RefreshEingabePlicht are kept as a baseline.
        ' schnellSelektion_Get ORs each of them with whether the opposite length bound is filled.
        defaultBisPflicht = ucnLaengeBis.ValueRequired
        defaultVonPflicht = ucnLaengeVon.ValueRequired
        ' Drag-and-drop is attached at most once, on the first run that is not read-only.
        If Not bolDragInit AndAlso Not pReadOnly Then
            bolDragInit = True
            ' The manager is created in the components container, so it is disposed together with
            ' the control.
            Dim behaviorManager As DevExpress.Utils.Behaviors.BehaviorManager = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
            behaviorManager.Attach(Of DevExpress.Utils.DragDrop.DragDropBehavior)(gvMengen, Sub(behavior)
                                                                                           behavior.Properties.AllowDrop = True
                                                                                           behavior.Properties.InsertIndicatorVisible = True
                                                                                           behavior.Properties.PreviewVisible = True
                                                                                           AddHandler behavior.DragDrop, New DevExpress.Utils.DragDrop.DragDropEventHandler(AddressOf Behavior_DragDrop)
                                                                                           AddHandler behavior.DragOver, New DevExpress.Utils.DragDrop.DragOverEventHandler(AddressOf Behavior_DragOver)
                                                                                       End Sub)
        End If

        bolInit = False

    End Sub


    Private Sub RefreshEingabePlicht()
        ' Applies the mandatory-field configuration for key "HOLZVERTRAGE_" plus TypKatAdr to the
        ' controls of xtpMengen. For non-forest-owner addresses the reltable and habart editors
        ' are then locked whatever that configuration says.
        LanreTo.C_Controls.RefreshEingabePlicht(Me.Controls, "HOLZVERTRAGE_" & TypKatAdr, "xtpMengen")
        If IsWB = False Then
            uchReltable1.ValueLock = True
            uchHabArt.ValueLock = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads the quantities of IdVertragKopf under the current ACL and sets up the columns. Named
    ''' columns take the caption of their matching detail editor and cannot be moved or filtered.
    ''' Every other column is hidden. A nonzero pSelId is then located and focused.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelId As Integer)
        Dim intRow As Integer
        ' load the column strings
        Dim cLocCol As Collection = MidetorLocCore.C_Loc.LoadColString(0, "752", "")
        gcMengen.DataSource = DorlaVex.C_Data.Table("midetor_VERTRAG_MENGEN_SEL",
                                                       New Microsoft.Data.SqlClient.SqlParameter() {
                                                       DorlaVex.C_Data.ParBindInt32("ID_VERTRAG_KOPF", IdVertragKopf),
                                                       DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL)})
        With gvMengen
            For intCol As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intCol).FieldName
                    Case "BEZEICHNUNG"
                        .Columns(intCol).Caption = uctBezeichnung.ValueCaption
                        .Columns(intCol).OptionsColumn.AllowMove = False
                        .Columns(intCol).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(intCol).OptionsFilter.AllowFilter = False
                    Case "MENGE"
                        .Columns(intCol).Caption = ucnMenge.ValueCaption
                        .Columns(intCol).OptionsColumn.AllowMove = False
                        .Columns(intCol).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(intCol).OptionsFilter.AllowFilter = False
                    Case "T_ME_KURZ"
                        .Columns(intCol).Caption = uchMe.ValueCaption
                        .Columns(intCol).OptionsColumn.AllowMove = False
                        .Columns(intCol).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(intCol).OptionsFilter.AllowFilter = False
                    Case "T_RELTABLE1_KURZ"
                        .Columns(intCol).Caption = uchReltable1.ValueCaption
                        .Columns(intCol).OptionsColumn.AllowMove = False
                        .Columns(intCol).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(intCol).OptionsFilter.AllowFilter = False
                        If IsWB = False Then
                            .Columns(intCol).OptionsColumn.ShowInCustomizationForm = False
                            .Columns(intCol).Visible = False
                        End If
                    Case "T_HABART_KURZ"
                        .Columns(intCol).Caption = uchHabArt.ValueCaption
                        .Columns(intCol).OptionsColumn.AllowMove = False
                        .Columns(intCol).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(intCol).OptionsFilter.AllowFilter = False
                        If IsWB = False Then
                            .Columns(intCol).OptionsColumn.ShowInCustomizationForm = False
                            .Columns(intCol).Visible = False
                        End If
                    Case "ORDNUNG"
                        ' This caption is the only one taken from the localized collection, found
                        ' under key "752".
                        .Columns(intCol).Caption = cLocCol.Item("752")
                        .Columns(intCol).OptionsColumn.AllowMove = False
                        .Columns(intCol).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(intCol).OptionsFilter.AllowFilter = False
                    ' Columns not listed above are hidden. Reltable and habart helper columns are
                    ' also removed from the customization form, so the user cannot show them
                    ' again.
                    Case Else
                        .Columns(intCol).Visible = False
                        If .Columns(intCol).FieldName.Contains("T_RELTABLE1") Then
                            .Columns(intCol).OptionsColumn.ShowInCustomizationForm = False
                        ElseIf .Columns(intCol).FieldName.Contains("T_HABART") Then
                            .Columns(intCol).OptionsColumn.ShowInCustomizationForm = False
                        End If
                End Select
            Next
        End With
        gvMengen.ClearGrouping()
        gcMengen.ForceInitialize()
        gvMengen.OptionsSelection.EnableAppearanceFocusedCell = False
        ' pSelId is an Integer used as a condition: any nonzero id counts as True, and 0, as
        ' passed by Run, skips the search.
        If pSelId Then
            ' intRow is still 0 here, so the search starts at the first row. If no row shows that
            ' ID, the result is Integer.MinValue, the grid's invalid row handle.
            intRow = gvMengen.LocateByDisplayText(intRow, gvMengen.Columns("ID"), CStr(pSelId))
            If intRow <> Integer.MinValue Then
                gvMengen.FocusedRowHandle = intRow
                ' After saving a new entry, focus does not stay on the located row but moves past
                ' the last row instead.
                If bbiNeu.Tag = "NEW" Then
                    gvMengen.MoveLast()
                    gvMengen.MoveNext()
                End If
            End If
        End If
        ' Called directly so the detail editors are refreshed even when the focused row did not
        ' change. The handler does not read sender or e.
        Call gvMengen_FocusedRowChanged(Nothing, Nothing)

    End Sub

    Private Sub gvMengen_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvMengen.FocusedRowChanged
        ' The data row is read before the handle is checked, but it is used only in the branch for
        ' a valid, non-negative handle.
        Dim rowMenge As DataRow = gvMengen.GetDataRow(gvMengen.FocusedRowHandle)
        ' A negative handle, such as an empty grid, clears every detail editor and the selection
        ' string.
        If gvMengen.FocusedRowHandle < 0 Then
            uctBezeichnung.Value = ""
            uccSelektion.ValueChecked = False
            ucnMenge.Value = ""
            uchMe.ValueID = ""
            uchMe.Value = ""
            uchMe.ValueLong = ""
            selectTag = ""

            ucnOffenZugeordnet.Value = ""
            ucnOffenVerrechnet.Value = ""

            uchReltable1.ValueID = ""
            uchReltable1.Value = ""
            uchReltable1.ValueLong = ""

            uchHabArt.ValueID = ""
            uchHabArt.Value = ""
            uchHabArt.ValueLong = ""

            ucrArtikelBeschreibung.Value = ""
        Else
            uctBezeichnung.Value = rowMenge("BEZEICHNUNG").ToString
            uccSelektion.ValueChecked = False
            ucnMenge.Value = rowMenge("MENGE").ToString
            uchMe.ValueID = rowMenge("ID_T_ME").ToString
            uchMe.Value = rowMenge("T_ME_KURZ").ToString
            uchMe.ValueLong = rowMenge("T_ME_LANG").ToString

            ' Reltable1
            uchReltable1.ValueID = rowMenge("ID_T_RELTABLE1").ToString
            uchReltable1.Value = rowMenge("T_RELTABLE1_KURZ").ToString
            uchReltable1.ValueLong = rowMenge("T_RELTABLE1_LANG").ToString

            ' habart
            uchHabArt.ValueID = rowMenge("ID_T_HABART").ToString
            uchHabArt.Value = rowMenge("T_HABART_KURZ").ToString
            uchHabArt.ValueLong = rowMenge("T_HABART_LANG").ToString
            selectTag = rowMenge("SELEKTION_NG").ToString

            ucnOffenZugeordnet.Value = rowMenge("MENGEN_OFFEN_ZUGEORDNET").ToString

            ' The open invoiced quantity comes from a SQL function called with the row id and ACL.
            ' The "0" prefix turns an empty or DBNull id into 0: "" becomes "0" and then 0, while
            ' "15" becomes "015" and then 15.
            Dim dt As DataTable = DorlaVex.C_Data.Table(String.Format("SELECT dbo.f_midetor_VERTRAG_MENGEN_OFFEN_VERRECHNET({0}," & LanviVo.C_SharedData.ID_ACL & ")", CInt("0" & gvMengen.GetFocusedRowCellValue("ID").ToString)))
            ucnOffenVerrechnet.Value = dt.Rows(0).Item(0).ToString
            dt = Nothing

            ucrArtikelBeschreibung.Value = rowMenge("ARTIKEL_BESCHREIBUNG").ToString
        End If
        rowMenge = Nothing
        ' Runs after both branches have set selectTag, so the quick-selection fields always match
        ' the focused row or are cleared.
        Call schnellSelektion_Get()
        ' Every focus change leaves the buttons in browse mode.
        Call EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Splits selectTag at ";" and lets c_vertrag.IsQuickSelection fill the quick-selection texts.
    ''' It then makes each length bound required when the other one is filled, on top of its
    ''' baseline.
    ''' </summary>
    Private Sub schnellSelektion_Get()
        ' Aktive
        Dim aSelektion() As String = Split(selectTag, ";")
        Dim strHolzart As String = ""
        Dim strHolzsorte As String = ""
        Dim strGkl As String = ""
        Dim strStkl As String = ""
        Dim strLaengeVon As String = ""
        Dim strLaengeBis As String = ""
        Dim strAbfOrtName As String = ""
        Dim strExtra1 As String = ""
        Dim strExtra2 As String = ""
        Dim strExtra3 As String = ""

        Call c_vertrag.IsQuickSelection(aSelektion, strHolzart, strHolzsorte, strGkl,
                                        strStkl, strLaengeVon, strLaengeBis, strAbfOrtName,
                                        strExtra1, strExtra2, strExtra3)
        uctHolzart.Value = strHolzart
        uctHolzsorte.Value = strHolzsorte
        uctGkl.Value = strGkl
        uctStkl.Value = strStkl
        ' Swaps "." for the second character that c_format.to_string produces for 0 with "0.0",
        ' which is the decimal separator. If that gives "0,0", then "4.5" becomes "4,5".
        ucnLaengeVon.Value = strLaengeVon.Replace(".", Mid(CalbeTra.c_format.to_string(0, "0.0"), 2, 1))
        ucnLaengeBis.Value = strLaengeBis.Replace(".", Mid(CalbeTra.c_format.to_string(0, "0.0"), 2, 1))
        uctAbfOrtName.Value = strAbfOrtName
        ' Example: Von is "4", Bis is empty and the baseline is False. Bis becomes required, and
        ' because it is empty its label is shown in bold.
        ucnLaengeBis.ValueRequired = (ucnLaengeVon.Value <> "") Or defaultBisPflicht
        If ucnLaengeBis.ValueRequired = True And ucnLaengeBis.Value = "" Then
            lcLangeBis.Font = New Drawing.Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, System.Drawing.FontStyle.Bold)
        Else
            lcLangeBis.Font = New Drawing.Font(lcLangeBis.Font.FontFamily, lcLangeBis.Font.Size, System.Drawing.FontStyle.Regular)
        End If
        ' Von is set after Bis and only from Bis's value. Only the Bis label's font is adjusted.
        ucnLaengeVon.ValueRequired = (ucnLaengeBis.Value <> "") Or defaultVonPflicht
        ' The checkbox shows whether the first element of the selection is non-empty. An empty
        ' selectTag splits into one empty element, which leaves it unchecked.
        If UBound(aSelektion) >= 0 Then
            uccSelektion.ValueChecked = aSelektion(0) <> ""
        Else
            uccSelektion.ValueChecked = False
        End If
    End Sub

    ''' <summary>
    ''' If the value has exactly three "|"-separated parts, it returns the third part with a space
    ''' added after each comma. For example, "a|b|x,y" gives "x, y". Any other value is returned
    ''' unchanged.
    ''' </summary>
    Private Function StrRem(ByVal value As String) As String
        Dim s() As String = Split(value, "|")
        If UBound(s) = 2 Then
            value = s(2).Replace(",", ", ")
        End If
        StrRem = value
    End Function

    ' ****************************************************************************************************
    '
    ' Grid ( Mengen )
    '
    ' ****************************************************************************************************

    Private Sub gvMengen_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvMengen.BeforeLeaveRow
        ' Funktion: Prüfen ob Speichern o.K.
        e.Allow = bbiClose.Enabled
    End Sub


    ''' <summary>
    ''' Adjusts the grid context menus. In column header menus every branch hides its item, so the
    ''' whole menu is hidden, and footer summary menus are emptied too. Other menu types are left
    ''' alone.
    ''' </summary>
    Private Sub gvMengen_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMengen.PopupMenuShowing
        'https://docs.devexpress.com/WindowsForms/2061/controls-and-libraries/data-grid/context-menu#menu-types
        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                '      Sort Ascending «Ctrl»+«Alt»+«S»
                '      Sort Descending «Ctrl»+«Alt»+«D»
                '      Clear Sorting
                '      Column Chooser
                '      Best Fit
                '      Best Fit (all Columns)
                '      Group By This Column
                '      Remove This Column
                '      Field List
                '      Filter Editor
                Dim popup As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                For intItem As Integer = 0 To popup.Items.Count - 1
                    Select Case popup.Items(intItem).Tag
                        Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnBestFit
                            popup.Items(intItem).Visible = False
                        Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnBestFitAllColumns
                            popup.Items(intItem).Visible = False
                        Case Else
                            popup.Items(intItem).Visible = False
                    End Select
                Next
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Summary
                ' ->
                '    Total Summary...
                '    Group By This Column
                '    Bestfit All Columns
                Dim popup As DevExpress.XtraGrid.Menu.GridViewFooterMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewFooterMenu)
                For intItem As Integer = 0 To popup.Items.Count - 1
                    popup.Items(intItem).Visible = False
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Fills the lookup editors: units that are allowed and flagged HOLZ, allowed habitat types,
    ''' and reltable entries of the types configured for module VERTRAG_MENGE at position 1. The
    ''' reltable entries are further narrowed by the ACL clause built from the header's
    ''' organisation.
    ''' </summary>
    Private Sub valuedata()
        Call LanviVo.C_Comm.uchSQL(uchMe, "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG  FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND ISNULL(T_ME.HOLZ,0)=1 ORDER BY T_ME.LDNR")
        Call LanviVo.C_Comm.uchSQL(uchHabArt, "SELECT T_HABART.ID, T_HABART.KURZ, T_HABART.LANG FROM T_HABART WHERE ISNULL(T_HABART.UNZULASSIG,0)=0 ORDER BY T_HABART.LDNR")

        Dim intID_ACL_ORG As Integer = 0
        ' A leading 0 is put before the id, so 57 becomes "ID=057", which SQL reads as 57.
        Dim dtVertragKopf As DataTable = DorlaVex.C_Data.Table("SELECT ID_ACL_ORG from VERTRAG_KOPF WHERE ID=0" & IdVertragKopf)
        If dtVertragKopf.Rows.Count > 0 Then
            ' The "0" prefix turns a DBNull organisation into "0"; the string is then implicitly
            ' converted to Integer, so "" gives 0 and "12" gives 12.
            intID_ACL_ORG = "0" & dtVertragKopf.Rows(0)("ID_ACL_ORG").ToString
        End If
        dtVertragKopf = Nothing

        Call LanviVo.C_Comm.uchSQL(uchReltable1, "Select T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART" &
                                                        " FROM T_RELTABLE" &
                                                        " WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" &
                                                        " And T_RELTABLE.ID_T_RELTABLE_TYP In (Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'VERTRAG_MENGE' AND POS = " & 1 & ")" &
                                                        MidetorNGgen.C_Selection.ACL("T_RELTABLE", "0" & intID_ACL_ORG) &
                                                        " ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode. The group box is enabled only while
    ''' editing. Save and Cancel work only in edit mode, while Close and Weiter follow pValue, which
    ''' IsEditing reads back.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Wrapping the value in If(..., DBNull.Value) makes a missing row (Nothing) count as
        ' DBNull, so actions tied to a row need a focused row that has a saved ID.
        Dim bolRowHasID As Boolean = IsDBNull(If(gvMengen.GetRowCellValue(gvMengen.FocusedRowHandle, "ID"), DBNull.Value)) = False
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And bolRowHasID
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And bolRowHasID
        bbiKopieren.Enabled = Not bolReadOnly And pValue And bolRowHasID
        bbiUp.Enabled = Not bolReadOnly And pValue And bolRowHasID
        bbiDown.Enabled = Not bolReadOnly And pValue And bolRowHasID

        bbiSerienAnderung.Enabled = Not bolReadOnly And pValue And bolRowHasID
        ' The selection button works while editing, and in browse mode only on a saved row.
        sbSelektion.Enabled = Not pValue Or bolRowHasID

        bbiClose.Enabled = pValue
        bbiWeiter.Enabled = pValue
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' Tag "NEW" marks entry of a new line. RefreshGrid reads it after a save, and
        ' bbiBearbeiten clears it again.
        bbiNeu.Tag = "NEW"
        Call EnableButtons(False)

        uctBezeichnung.Value = ""
        ucnMenge.Value = ""

        uchReltable1.ValueID = ""
        uchReltable1.Value = ""
        uchReltable1.ValueLong = ""

        uchHabArt.ValueID = ""
        uchHabArt.Value = ""
        uchHabArt.ValueLong = ""

        ucnOffenZugeordnet.Value = ""
        ucnOffenVerrechnet.Value = ""

        selectTag = ""
        uccSelektion.ValueChecked = False
        ucrArtikelBeschreibung.Value = ""
        ' isNew and IsNew are the same field, because Visual Basic names are not case-sensitive.
        ' Focus is set only when the header was not opened as new.
        If isNew = False Then
            ValvaLia.C_Focus.SetFocus(Me, uctBezeichnung)
        End If

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
        bbiNeu.Tag = ""
        ' Enters edit mode for the focused row. Clearing the Tag makes RefreshGrid keep focus on
        ' the saved row after the save.
        uctBezeichnung.Focus()
    End Sub

    ''' <summary>
    ''' Trims the value and removes spaces around commas; this is the reverse of the spacing StrRem
    ''' adds. Each loop repeats until none remain, so runs of spaces collapse. For example, " a ,  b
    ''' " becomes "a ,  b", then "a ,b", then "a,b".
    ''' </summary>
    Private Function StrIns(ByVal pValue As String) As String
        pValue = Trim(pValue)
        Do Until InStr(pValue, ", ") = 0
            pValue = Replace(pValue, ", ", ",")
        Loop
        Do Until InStr(pValue, " ,") = 0
            pValue = Replace(pValue, " ,", ",")
        Loop
        StrIns = pValue
    End Function

End Class
