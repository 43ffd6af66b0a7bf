' Runs a modal list of T_GEMARKUNG records that can be browsed, edited, shown on a map and, in
' help mode, picked and returned to the caller. Run loads the captions, lookup lists and map,
' fills the grid through RefreshGrid, optionally focuses the record linked to IdGeoPosition, and
' blocks in ShowDialog. RefreshGrid links each record to its ADR_GEMARKUNGEN share rows through a
' DataSet relation, so the grid shows them as a detail view, and names columns through
' ColumnGridCaption. EnableButtons switches the ribbon and the share grid between browse mode
' (True) and edit mode (False). The nation, state and district lookups cascade, so each change
' clears the lookups below it.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports GalleZa.C_GeoConvert

Imports GMap.NET
Imports GMap.NET.WindowsForms

Imports LanreTo
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports WfpLocCore
Imports DorlaVex
Imports ObraBex


Partial Public Class F_A_T_GEMARKUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' KOM - GEO

    Private Overloads Function Run(ByRef pIdTGemarkung As String, ByVal pIdAdr As String) As Boolean
        ' These fields are read later: IdAdr filters the stored procedure in RefreshGrid, and the
        ' ByRef pIdTGemarkung receives the chosen ID after the dialog closes.
        IdTGemarkung = pIdTGemarkung
        IdAdr = pIdAdr

        gvMem = New C_GridView_Menu(gvAdrWB)
        C_Loc.LoadFormStrings(Me, True)

        Call New C_FormAction(Me).InitCustomActionMenu()

        ' ColString maps the listed keys to localized captions; ColumnGridCaption and RefreshGrid
        ' look captions up by these same keys, so a key used there must appear in this list.
        ColString = C_Loc.LoadColString(0, "11,214,1000,1111,1160,1240,1296,924,925,989,611,2930,2931,2932,2698", "")
        alDelMapObj = New ArrayList

        ' The map must exist before RefreshGrid runs, because RefreshGrid clears gOverlay and
        ' calls RefreshGmap.
        Call InitGMap()

        Call RefreshEingabePlicht()
        Call ValueData()

        ' Prefixing "0" lets an empty ID parse: "" gives "0", which is 0, and no row is focused;
        ' "17" gives "017", which is 17.
        Call RefreshGrid(CInt("0" & pIdTGemarkung))
        Call EnableButtons(True)

        Call C_Position.LoadFormDX(Me, {gcGemarkung})
        Call InitModelle_Spalten(-1, 0)

        ' With a geo position set, the record linked to it is focused; if the position has no
        ' linked record, a new record is started instead.
        If IdGeoPosition <> "" Then
            ' Val of a non-numeric text is 0, so the filter becomes GEO_POSITION.ID=00 instead of
            ' invalid SQL; "42" yields =042.
            Dim dt = C_Data.Table(" SELECT T_GEMARKUNG_GEO.ID_T_GEMARKUNG " &
                                     " FROM GEO_POSITION" &
                                     " LEFT JOIN T_GEMARKUNG_GEO ON " &
                                     " T_GEMARKUNG_GEO.ID_GEO_POSITION = GEO_POSITION.ID " &
                                     " WHERE GEO_POSITION.ID=0" & CLng(Val(IdGeoPosition)))
            If dt.Rows.Count > 0 Then
                If dt(0)("ID_T_GEMARKUNG").ToString <> "" Then
                    Call RefreshGrid(CInt("0" & dt(0)("ID_T_GEMARKUNG").ToString))
                    Call EnableButtons(True)
                Else
                    bbiNeu.PerformClick()
                End If
            End If
        End If
        ' Reset before the dialog opens, so Run reports only a choice made while the dialog is
        ' shown.
        bAusWahl = False

        If C_LetzteWerte.getBitUser("GMAP_GEMARKUNG_SHOW", C_SharedData.ID_User) Then tgsShowMap.Checked = True

        Dim bVisible As Boolean = True
        ' Reapplies captions after C_Position restored the saved layout; ColumnGridCaption hides
        ' any column whose field it does not know.
        For i As Integer = 0 To gvGemarkung.Columns.Count - 1
            bVisible = gvGemarkung.Columns(i).Visible
            If ColumnGridCaption(gvGemarkung.Columns(i)) = True Then
                If bVisible = False Then gvGemarkung.Columns(i).Visible = False
            End If
        Next

        Call loaddx("0" & bsiModel_Spalten.Name, False)
        ' Blocks until the form closes; the code below reads the row still focused at that moment.
        Call ShowDialog()

        Run = bAusWahl
        If bAusWahl = True Then pIdTGemarkung = CStr(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle).Item("ID"))
    End Function

    Private Sub ValueData()
		' Fills the organisation and nation lookups once; the state and district lists load on
		' demand through their ValueDataSource handlers.
		Call C_Comm.uchSQL(uchACLOrg, C_Uni.SQL_ACL_USER_ALL(False))
        C_Comm.uchSQL(uchNationen, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")
    End Sub

    ''' <summary>
    ''' Lists only the states of the nation chosen now; with no nation, Val("") gives 0 and the
    ''' filter reads ID_T_NATIONEN = 00.
    ''' </summary>
    Private Sub uchBundesland_ValueDataSource() Handles uchBundesland.ValueDataSource
        Dim StrSQL = "SELECT T_BUNDESLAND.ID,T_BUNDESLAND.KURZ,T_BUNDESLAND.LANG" &
                     " FROM T_BUNDESLAND" &
                     " WHERE T_BUNDESLAND.UNZULASSIG=0 AND ID_T_NATIONEN = 0" & CLng(Val(uchNationen.ValueID)) &
                     " ORDER BY T_BUNDESLAND.LDNR "
        C_Comm.uchSQL(uchBundesland, StrSQL)
    End Sub

    Private Sub uchLandkreis_ValueDataSource() Handles uchLandkreis.ValueDataSource
        Dim StrSQL = "SELECT T_LANDKREIS.ID,T_LANDKREIS.NUMMER,T_LANDKREIS.LANG" &
                     " FROM T_LANDKREIS" &
                     " WHERE T_LANDKREIS.UNZULASSIG=0 AND ID_T_BUNDESLAND = 0" & CLng(Val(uchBundesland.ValueID)) &
                     " ORDER BY T_LANDKREIS.LDNR "
        C_Comm.uchSQL(uchLandkreis, StrSQL)
    End Sub

    ''' <summary>
    ''' Clears the state and then calls its change handler directly, so the district is cleared too
    ''' and no stale child value survives a nation change.
    ''' </summary>
    Private Sub uchNationen_ValueChanged() Handles uchNationen.ValueChanged
        uchBundesland.ValueID = ""
        uchBundesland.Value = ""
        uchBundesland.ValueLong = ""
        Call uchBundesland_ValueChanged()
    End Sub

    Private Sub uchBundesland_ValueChanged() Handles uchBundesland.ValueChanged
        uchLandkreis.ValueID = ""
        uchLandkreis.Value = ""
        uchLandkreis.ValueLong = ""
    End Sub

    Private Sub RefreshEingabePlicht()
		Call C_Controls.RefreshEingabePlicht(Me.Controls, "KATALOG", "xtpT_GEMARKUNG")
    End Sub

    ''' <summary>
    ''' Value True means browse mode and False means edit mode; the input fields in gcGemarkungs are
    ''' enabled only in edit mode.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)

		Call JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcGemarkungs)

        bbiNeu.Enabled = Not bolReadOnly And Value
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvGemarkung.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = Not bolReadOnly And Value And gvGemarkung.FocusedRowHandle >= 0
        bbiInfo.Enabled = Value

        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        bbiVermessungsamt.Enabled = Value

        ' Outside help mode the selection button is hidden and the find panel is not forced open.
        If bolHelp = False Then
            bbiAuswahl.Visibility = BarItemVisibility.Never
            gvGemarkung.OptionsFind.AlwaysVisible = False
        End If

        bbiAuswahl.Enabled = Value And bolHelp And gvGemarkung.FocusedRowHandle >= 0
        bbiQGIS.Enabled = Not bolReadOnly And Value And Not bolHelp And gvGemarkung.FocusedRowHandle >= 0
        ' The QGIS button shows only when the QGIS licence count is above zero.
        bbiQGIS.Visibility = If(C_SharedData.Lizenz("QGIS") > 0, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiQGISFlaeche.Enabled = Not bolReadOnly And Value And Not bolHelp And gvGemarkung.FocusedRowHandle >= 0 And IdGeoPosition <> ""

        bbiKMLFlaeche.Enabled = Not bolReadOnly And Value And Not bolHelp And gvGemarkung.FocusedRowHandle >= 0
        ' AndAlso keeps GetDataRow from running without a focused row; GEO_CNT > 0 means the
        ' record already has a stored area that can be deleted.
        bbiFlaecheDel.Enabled = bbiKMLFlaeche.Enabled AndAlso gvGemarkung.FocusedRowHandle >= 0 _
                        AndAlso gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)("GEO_CNT") > 0
        bbiGeoShapeImport.Enabled = bbiKMLFlaeche.Enabled

        ' Follows bbiQGIS.Enabled, so it is evaluated after that line.
        bbiVermessungsamt.Visibility = IIf(bbiQGIS.Enabled, BarItemVisibility.Always, BarItemVisibility.Never)

        bbiAddPOI.Enabled = bbiBearbeiten.Enabled
        bbiAddLine.Enabled = bbiBearbeiten.Enabled
        bbiAddPolygon.Enabled = bbiBearbeiten.Enabled
        bbiAddText.Enabled = bbiBearbeiten.Enabled
        bbiExportMap.Enabled = Not bbiSpeichern.Enabled

        rpgKartenfunktionen.Visible = tgsShowMap.Checked

        scc.PanelVisibility = If(tgsShowMap.Checked, SplitPanelVisibility.Both, SplitPanelVisibility.Panel1)

        gvGemarkung.OptionsMenu.EnableColumnMenu = Value
        gvGemarkung.OptionsCustomization.AllowFilter = Value
        gvGemarkung.OptionsCustomization.AllowSort = Value

        ' A selection started from ADR keeps the share grid read-only; otherwise shares can be
        ' edited and added only in edit mode.
        If bolHelp And Form = "ADR" Then
            gvAdrWB.OptionsBehavior.Editable = False
            gvAdrWB.OptionsBehavior.AllowAddRows = DefaultBoolean.False
            gvAdrWB.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            gvAdrWB.OptionsBehavior.Editable = bbiSpeichern.Enabled
            gvAdrWB.OptionsBehavior.AllowAddRows = If(Value, DefaultBoolean.False, DefaultBoolean.True)
            gvAdrWB.OptionsView.NewItemRowPosition = If(Value, NewItemRowPosition.None, NewItemRowPosition.Bottom)
        End If

        ' The grid menu helper follows the same browse/edit state.
        gvMem.SetValue(Value)
        If Value Then rcTabelle.Focus()
    End Sub

    ''' <summary>
    ''' SelID names the record to focus after reloading; 0 keeps the default focus.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        Dim al As String = "wfp_T_GEMARKUNG_SEL"

        ' Clears the map objects before reloading; RefreshGmap at the end redraws them for the new
        ' data.
        gOverlay.Clear()

        Dim dt = C_Data.Table(al, {C_Data.ParBindInt32("pID_ADR", CInt("0" & IdAdr)),
                                  C_Data.ParBindInt32("pID_ACL", IdACL),
                                  C_Data.ParBindNVarCh("TYP", 30, Form)})
        dt.TableName = "GEM"

        ' Loads every share row without a filter; the relation below shows each parent only its
        ' own children.
        Dim dt2 = C_Data.Table(" SELECT AG.ID, AG.ID_T_GEMARKUNG " &
                               " , AG.ID_ADR_WB " &
                               " ,ADR.NUMMER " &
                               " ,ADR.KURZBEZEICHNUNG " &
                               " , AG.ANTEIL " &
                               " FROM ADR_GEMARKUNGEN AG " &
                               " LEFT JOIN ADR ON ADR.ID= AG.ID_ADR_WB ")

        dt2.TableName = "ADR_GEM"

        Dim ds As New DataSet
        ds.Tables.Add(dt)
        ds.Tables.Add(dt2)

        Try

            Dim dtc As DataColumn = ds.Tables("GEM").Columns("ID")
            Dim dtcChild As DataColumn = ds.Tables("ADR_GEM").Columns("ID_T_GEMARKUNG")

            ' createConstraints False adds no foreign-key constraint, so share rows whose parent
            ' was filtered out of dt do not raise an error.
            ds.Relations.Add("DETAIL", dtc, dtcChild, False)

        Catch ex As Exception
            ' On failure, for example a missing key column, the old data source stays bound and
            ' the map is not refreshed.
            C_MssgBox.ucMssgBox(Me.Text & ": Ungültige Datenquelle" & vbNewLine & ex.Message,
                                ucMssgBoxTyp.Kritisch, "", "")
            Exit Sub
        End Try

        ' ForceInitialize creates the columns now, so the caption loop below finds them.
        gcGemarkung.DataSource = dt
        gcGemarkung.ForceInitialize()

        gvGemarkungWB.ViewCaption = ColString("2932")

        For i As Integer = 0 To gvGemarkung.Columns.Count - 1
            ColumnGridCaption(gvGemarkung.Columns(i))
        Next

		With gvGemarkungWB
			' Only NUMMER, KURZBEZEICHNUNG and ANTEIL stay visible; the ID columns are hidden and
			' left out of the customization form.
			.PopulateColumns(dt2)
			For i As Integer = 0 To .Columns.Count - 1
				Select Case .Columns(i).FieldName
					Case "NUMMER"
						.Columns(i).Caption = ColString("1000")
					Case "KURZBEZEICHNUNG"
						.Columns(i).Caption = ColString("611")
					Case "ANTEIL"
						.Columns(i).Caption = ColString("2931")
					Case Else
						.Columns(i).Visible = False
						.Columns(i).OptionsColumn.ShowInCustomizationForm = False
				End Select
			Next
			.BestFitColumns()
		End With

		gvGemarkung.ClearGrouping()

		gvGemarkung.OptionsSelection.EnableAppearanceFocusedCell = False
        ' LocateByDisplayText searches from row 0 for the ID text and returns Integer.MinValue
        ' when nothing matches, in which case the focus stays unchanged.
        If SelID <> 0 Then
            Dim RowIndex As Integer
            RowIndex = gvGemarkung.LocateByDisplayText(RowIndex, gvGemarkung.Columns("ID"), CStr(SelID))
            If RowIndex <> Integer.MinValue Then
                gvGemarkung.FocusedRowHandle = RowIndex
                gvGemarkung.MakeRowVisible(RowIndex, False)
            End If
        End If

        Call RefreshGmap(False)

        ' The ID is locked, so the key cannot be edited by hand.
        ucnID.ValueLock = True

    End Sub

    ''' <summary>
    ''' Returns True and sets a caption for a known field; any other column is hidden, cannot be
    ''' moved and gives False, which Run's loop checks.
    ''' </summary>
    Private Function ColumnGridCaption(ByRef pGridColumnByRef As GridColumn) As Boolean
        ColumnGridCaption = True
        Select Case pGridColumnByRef.FieldName
            Case "ID"
                pGridColumnByRef.Caption = ucnID.ValueCaption
            Case "ACL_ORG_KURZ"
                pGridColumnByRef.Caption = uchACLOrg.ValueCaption
            Case "WALDBESITZER"
                pGridColumnByRef.Caption = ColString("611")
            Case "ANTEIL_REST"
				pGridColumnByRef.Caption = ColString("2930")
				' Under standard .NET formatting, "0.00%" multiplies by 100, so a stored 0.25
				' would show as 25.00%.
				C_GridDX.gvColumnFormat(pGridColumnByRef, "0.00%")
            Case "T_NATIONEN_KURZ"
                pGridColumnByRef.Caption = uchNationen.ValueCaption
            Case "T_BUNDESLAND_KURZ"
                pGridColumnByRef.Caption = uchBundesland.ValueCaption
            Case "T_LANDKREIS_NUMMER"
                pGridColumnByRef.Caption = uchLandkreis.ValueCaption
            Case "GEMEINDESCHLUESSEL"
                pGridColumnByRef.Caption = ColString("924")
            Case "GEMEINDE"
                pGridColumnByRef.Caption = uctGemeinde.ValueCaption
            Case "GEMARKUNGSKENNZAHL"
                pGridColumnByRef.Caption = ColString("925")
            Case "GEMARKUNG"
                pGridColumnByRef.Caption = uctGemarkung.ValueCaption
            Case "FLUR"
                pGridColumnByRef.Caption = ucnFlur.ValueCaption
            Case "ZAEHLER"
                pGridColumnByRef.Caption = ucnZaehler.ValueCaption
            Case "NENNER"
                pGridColumnByRef.Caption = ucnNenner.ValueCaption
            Case "FLURSTUECK"
                pGridColumnByRef.Caption = uctFlurstuck.ValueCaption
            Case "ORTSNAME"
                pGridColumnByRef.Caption = uctOrtsname.ValueCaption
            Case "HEKTAR"
                pGridColumnByRef.Caption = ucnHektar.ValueCaption
                ' Four decimals, so 1.5 shows as 1.5000.
                C_GridDX.gvColumnFormat(pGridColumnByRef, "0.0000")
            Case "LDNR"
                pGridColumnByRef.Caption = ucnLDNR.ValueCaption
            Case "STANDART"
                pGridColumnByRef.Caption = uccStandart.ValueCaption
            Case "UNZULASSIG"
                pGridColumnByRef.Caption = uccUnzulassig.ValueCaption
            Case "IST_GEO"
                pGridColumnByRef.Caption = ColString("989")
            Case Else
                ColumnGridCaption = False

                pGridColumnByRef.Visible = False
                pGridColumnByRef.OptionsColumn.AllowMove = False
        End Select
    End Function

End Class
