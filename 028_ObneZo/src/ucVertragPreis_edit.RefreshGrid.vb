' Rebuilds the price grid of the contract form from the database while keeping the user's layout
' where possible. Column positions, column widths and band widths are captured first. The price
' rows are then loaded, and one price and unit column pair is joined in for each billing record of
' the contract. Quick-selection text in each row is unpacked into separate columns, and every
' column is then captioned, formatted and placed in its band. Saved widths and positions are
' restored inside a BeginUpdate/EndUpdate block, the requested row is refocused, and the
' focused-row handler is run by hand at the end.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Microsoft.Data.SqlClient
Imports DorlaVex
Imports CalbeTra
Imports JalviVia
Imports LanreTo

Partial Public Class ucVertragPreis_edit
    Inherits ucBaseVertragPreis_Edit

#Region "grid"

    ''' <summary>
    ''' pSelId is the value of the ID column whose row should be focused and selected after the
    ''' reload; 0 leaves focus where the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(pSelId As Integer)

        ' This is never assigned before its first use, so it is 0 there, and the ID search below
        ' starts from row handle 0.
        Dim liFocusedRowHandle As Integer

        'Grid und allg. Daten holen
        Dim larrColSettings = New List(Of ColSettings)

        ' Layout is captured only when bolLoad is False and the view already has columns. Each
        ' entry holds the field name, visible index, width and owner band width, with 0 when the
        ' column has no band. An empty list later skips the whole column restore block.
        Dim larrSave As ArrayList
        If Not bolLoad And gvPreis.Columns.Count > 0 Then
            For liCtr As Integer = 0 To gvPreis.Columns.Count - 1
                larrColSettings.Add(New ColSettings(gvPreis.Columns(liCtr).FieldName, gvPreis.Columns(liCtr).ColVIndex, gvPreis.Columns(liCtr).Width, If(gvPreis.Columns(liCtr).OwnerBand IsNot Nothing, gvPreis.Columns(liCtr).OwnerBand.Width, 0)))
            Next liCtr
        End If

        ' Band widths are captured whether or not column settings were taken. They are kept by
        ' band index, not by band name, so the restore below assumes the band order does not
        ' change across a refresh.
        larrSave = New ArrayList
        For liCtr As Integer = 0 To gvPreis.Bands.Count - 1
            larrSave.Add(gvPreis.Bands(liCtr).Width)
        Next liCtr


        ' Base price rows for the contract; the billing columns built below are merged into this
        ' table.
        Dim ldtPreis As DataTable = C_Data.Table("midetor_VERTRAG_PREIS_SEL", New SqlParameter() {C_Data.ParBindInt32("ID_VERTRAG_KOPF", IdVertragKopf)})

        ' Both expressions start from the row's own price, with NULL counted as 0. Each billing
        ' record then subtracts its own price from one or both of them.
        Dim lstrPreis_LIEF As String = "ISNULL(VERTRAG_PREIS.PREIS,0)"
        Dim lstrPreis_SUM As String = "ISNULL(VERTRAG_PREIS.PREIS,0)"
        Dim lstrPrAbr As String = ""
        Dim lstrFromPrAbr As String = ""

        ' Billing records of the contract, in ascending ID order. The loop index becomes the join
        ' alias (P0, P1, ...), and the record ID becomes the column suffix.
        Dim ldtAbrech As DataTable = C_Data.Table("SELECT ID,IST_PREIS FROM VERTRAG_ABRECH WHERE ID_VERTRAG_KOPF = @ID_VERTRAG_KOPF ORDER BY ID", New SqlParameter() {C_Data.ParBindInt32("@ID_VERTRAG_KOPF", IdVertragKopf)})

        ' Example: records ID 5 (IST_PREIS true) and ID 7 (false) give the columns PREIS5, ID_ME5,
        ' PREIS7 and ID_ME7, plus two LEFT JOINs on VERTRAG_ABRECH_PREIS aliased P0 and P1.
        For liCtr As Integer = 0 To ldtAbrech.Rows.Count - 1
            lstrPrAbr &= ",P" & liCtr & ".PREIS AS PREIS" & ldtAbrech.Rows(liCtr)("ID") & ",P" & liCtr & ".ID_T_ME ID_ME" & ldtAbrech.Rows(liCtr)("ID")

            lstrFromPrAbr &= " LEFT JOIN VERTRAG_ABRECH_PREIS P" & liCtr & " ON P" & liCtr & ".ID_VERTRAG_PREIS = VERTRAG_PREIS.ID AND P" & liCtr & ".ID_VERTRAG_ABRECH = " & ldtAbrech.Rows(liCtr)("ID")

            ' Every billing price is subtracted here. With a base price of 100, P0 = 20 and P1 =
            ' 30, this expression gives 100 - 20 - 30 = 50.
            lstrPreis_LIEF &= "-ISNULL(P" & liCtr & ".PREIS,0)"
            ' Only records flagged IST_PREIS are subtracted here. In the example only P0 counts,
            ' giving 100 - 20 = 80.
            If CBool(ldtAbrech.Rows(liCtr)("IST_PREIS")) Then
                lstrPreis_SUM &= "-ISNULL(P" & liCtr & ".PREIS,0)"
            End If

            ' The two totals are appended once, after the last record. The expression that
            ' subtracts all records is aliased PREISSUM (50 in the example), and the
            ' IST_PREIS-only expression is aliased PREISLIEF (80).
            If liCtr = ldtAbrech.Rows.Count - 1 Then
                lstrPrAbr &= "," & lstrPreis_LIEF & " AS PREISSUM"

                lstrPrAbr &= "," & lstrPreis_SUM & " AS PREISLIEF"

            End If
        Next liCtr
        ' The loop was the only use of the billing records, so the reference is dropped.
        ldtAbrech = Nothing

        ' An empty string means the contract has no billing records. The second query is then
        ' skipped, and the grid gets no PREISxx or ID_MExx columns and no total columns.
        If lstrPrAbr <> "" Then
            ' The contract ID is passed as a parameter, while the billing IDs are written straight
            ' into the ON clauses built above. A missing billing price stays NULL in its PREISxx
            ' column because of the LEFT JOINs.
            Dim ldtPreisAbr As DataTable = C_Data.Table("SELECT VERTRAG_PREIS.ID" & lstrPrAbr & " FROM VERTRAG_PREIS" & lstrFromPrAbr & " WHERE VERTRAG_PREIS.ID_VERTRAG = @ID_VERTRAG_KOPF", New SqlParameter() {C_Data.ParBindInt32("@ID_VERTRAG_KOPF", IdVertragKopf)})

            ' The per-record prices and units must be in ldtPreis before the grid binds to it,
            ' because PopulateColumns creates grid columns only for the fields the table has at
            ' that moment.
            MergeAbrechColumns(ldtPreis, ldtPreisAbr)
        End If

        With ldtPreis

            ' These are the output buffers filled by IsQuickSelection for one row at a time.
            Dim lstrSel_HA As String = ""
            Dim lstrSel_HS As String = ""
            Dim lstrSel_GKL As String = ""
            Dim lstrSel_STKL As String = ""
            Dim lstrSel_LAENGE_VON As String = ""
            Dim lstrSel_LAENGE_BIS As String = ""
            Dim lstrSel_ABFORT_NAME As String = ""
            Dim lstrSel_HAB_DATEBIS As String = ""
            Dim lstrSel_POLTER_DATEBIS As String = ""
            Dim lstrSel_LOS_DATEBIS As String = ""

            For liCtr As Integer = 0 To .Rows.Count - 1
                ' Only rows with a non-empty SELEKTION_NG are unpacked. Other rows keep whatever
                ' their SEL_ and date columns already hold.
                If .Rows(liCtr)("SELEKTION_NG").ToString() <> "" Then
                    ' The buffers are reset before each call, so values parsed for an earlier row
                    ' cannot be written into this one.
                    lstrSel_HA = ""
                    lstrSel_HS = ""
                    lstrSel_GKL = ""
                    lstrSel_STKL = ""
                    lstrSel_LAENGE_VON = ""
                    lstrSel_LAENGE_BIS = ""
                    lstrSel_ABFORT_NAME = ""
                    lstrSel_HAB_DATEBIS = ""
                    lstrSel_POLTER_DATEBIS = ""
                    lstrSel_LOS_DATEBIS = ""
                    ' The stored selection is split on ";" before parsing. When the call returns
                    ' False, nothing in the row is changed.
                    If c_vertrag.IsQuickSelection(Split(.Rows(liCtr)("SELEKTION_NG").ToString(), ";"), lstrSel_HA, lstrSel_HS, lstrSel_GKL, lstrSel_STKL, lstrSel_LAENGE_VON, lstrSel_LAENGE_BIS, lstrSel_ABFORT_NAME, lstrSel_HAB_DATEBIS, lstrSel_POLTER_DATEBIS, lstrSel_LOS_DATEBIS) Then
                        ' Each part is written only when it is non-empty. A blank part therefore
                        ' leaves the column's loaded value in place instead of overwriting it.
                        If lstrSel_HA <> "" Then
                            .Rows(liCtr)("SEL_HA") = lstrSel_HA
                        End If
                        If lstrSel_HS <> "" Then
                            .Rows(liCtr)("SEL_HS") = lstrSel_HS
                        End If
                        If lstrSel_GKL <> "" Then
                            .Rows(liCtr)("SEL_GKL") = lstrSel_GKL
                        End If
                        If lstrSel_STKL <> "" Then
                            .Rows(liCtr)("SEL_STKL") = lstrSel_STKL
                        End If
                        If lstrSel_LAENGE_VON <> "" Then
                            ' Length bounds are converted to decimals and date limits to dates, so
                            ' these columns hold typed values rather than the raw text.
                            .Rows(liCtr)("SEL_LANGE_VON") = c_format.to_decimal(lstrSel_LAENGE_VON)
                        End If
                        If lstrSel_LAENGE_BIS <> "" Then
                            .Rows(liCtr)("SEL_LANGE_BIS") = c_format.to_decimal(lstrSel_LAENGE_BIS)
                        End If
                        If lstrSel_ABFORT_NAME <> "" Then
                            .Rows(liCtr)("SEL_ABFRACHTUNGS_ORT") = lstrSel_ABFORT_NAME
                        End If

                        If lstrSel_HAB_DATEBIS <> "" Then
                            .Rows(liCtr)("HAB_DATEBIS") = convToDate(lstrSel_HAB_DATEBIS)
                        End If
                        If lstrSel_POLTER_DATEBIS <> "" Then
                            .Rows(liCtr)("POLTER_DATEBIS") = convToDate(lstrSel_POLTER_DATEBIS)
                        End If
                        If lstrSel_LOS_DATEBIS <> "" Then
                            .Rows(liCtr)("LOS_DATEBIS") = convToDate(lstrSel_LOS_DATEBIS)
                        End If

                    End If
                End If
            Next

        End With

        ' Binding happens before PopulateColumns, so the columns created next match the merged
        ' table, billing columns included.
        gcPreis.DataSource = ldtPreis


        ' PopulateColumns rebuilds the column set from the table. That is why widths and positions
        ' were captured earlier and are put back at the end.
        gvPreis.PopulateColumns(ldtPreis)
        ' Any leftover find-panel text is cleared so the fresh data is not shown filtered.
        gvPreis.FindFilterText = ""
        With gvPreis
            ' Each column is handled by its field name. It gets a caption taken from the matching
            ' edit control's label, fixed move, sort and filter options, an editor where one is
            ' needed, and a band. The Contains checks keep a column from being added to its band
            ' twice across repeated refreshes.
            For liCtr As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(liCtr).FieldName

                    Case "ORDNUNG"
                        .Columns(liCtr).Caption = ColString("752")
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = False
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = False

                        If Not gvPreis.Bands("gbBasis").Columns.Contains(.Columns(liCtr)) Then
                            gvPreis.Bands("gbBasis").Columns.Add(.Columns(liCtr))
                        End If
                    Case "BEZEICHNUNG"
                        .Columns(liCtr).Caption = uctBezeichnung.ValueCaption
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = False
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        .Columns(liCtr).OptionsColumn.AllowEdit = False

                        If Not gvPreis.Bands("gbBasis").Columns.Contains(.Columns(liCtr)) Then
                            gvPreis.Bands("gbBasis").Columns.Add(.Columns(liCtr))
                        End If
                    ' The base price is one of the editable columns. Its calc editor gets
                    ' riWB_QueryProcessKey attached.
                    Case "PREIS"
                        .Columns(liCtr).Caption = ucnPreis.ValueCaption
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = False
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        ' The mask "-###,##0.00" shows thousands separators, two decimals and
                        ' negative values.
                        .Columns(liCtr).ColumnEdit = C_GridDX.FormatColNum("-###,##0.00")

                        gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = True

                        If Not gvPreis.Bands("gbWB").Columns.Contains(.Columns(liCtr)) Then
                            gvPreis.Bands("gbWB").Columns.Add(.Columns(liCtr))
                        End If

                        ' The cast assumes that FormatColNum returns a RepositoryItemCalcEdit; a
                        ' different editor type would throw here.
                        AddHandler DirectCast(.Columns(liCtr).ColumnEdit, RepositoryItemCalcEdit).QueryProcessKey, AddressOf riWB_QueryProcessKey

                    Case "ID_T_ME"
                        .Columns(liCtr).Caption = uchMe.ValueCaption
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = False
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = False

                        ' The unit ID is shown through a lookup on the unit control's table with
                        ' KURZ as the display field, so the grid shows the short name instead of
                        ' the number.
                        .Columns(liCtr).ColumnEdit = C_GridDX.FormatLookUpEdit(uchMe.valueDataTable, "KURZ")

                        If Not gvPreis.Bands("gbWB").Columns.Contains(.Columns(liCtr)) Then
                            gvPreis.Bands("gbWB").Columns.Add(.Columns(liCtr))
                        End If

                    Case "T_MWST_KURZ"
                        .Columns(liCtr).Caption = uchMwst.ValueCaption
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = False
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = False

                        If Not gvPreis.Bands("gbWB").Columns.Contains(.Columns(liCtr)) Then
                            gvPreis.Bands("gbWB").Columns.Add(.Columns(liCtr))
                        End If

                    Case "IST_ZU_ABSCHLAG"
                        .Columns(liCtr).Caption = lcZuAbschlag.Text
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = False
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = False

                        If Not gvPreis.Bands("gbWB").Columns.Contains(.Columns(liCtr)) Then
                            gvPreis.Bands("gbWB").Columns.Add(.Columns(liCtr))
                        End If
                    Case "NICHT_DRUCKEN"
                        .Columns(liCtr).Caption = lcNichtDrucken.Text
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = False
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        If Not gvPreis.Bands("gbWB").Columns.Contains(.Columns(liCtr)) Then
                            gvPreis.Bands("gbWB").Columns.Add(.Columns(liCtr))
                        End If
                    ' The total columns share the price caption and are read-only. Their bands are
                    ' optional: when gbSUM or gbLIEF does not exist, the column simply remains
                    ' outside any band.
                    Case "PREISSUM"
                        .Columns(liCtr).Caption = ucnPreis.ValueCaption
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = False
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        .Columns(liCtr).ColumnEdit = C_GridDX.FormatColNum("-###,##0.00")

                        gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = False

                        If gvPreis.Bands("gbSUM") IsNot Nothing Then
                            If Not gvPreis.Bands("gbSUM").Columns.Contains(.Columns(liCtr)) Then
                                gvPreis.Bands("gbSUM").Columns.Add(.Columns(liCtr))
                            End If
                        End If

                    Case "PREISLIEF"
                        .Columns(liCtr).Caption = ucnPreis.ValueCaption
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = False
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        .Columns(liCtr).ColumnEdit = C_GridDX.FormatColNum("-###,##0.00")

                        gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = False

                        If gvPreis.Bands("gbLIEF") IsNot Nothing Then
                            If Not gvPreis.Bands("gbLIEF").Columns.Contains(.Columns(liCtr)) Then
                                gvPreis.Bands("gbLIEF").Columns.Add(.Columns(liCtr))
                            End If
                        End If

                    ' The selection columns come from the quick-selection unpacking above and go
                    ' to gbSelection. Unlike the base columns, the user may hide and show them.
                    Case "HAB_DATEBIS", "POLTER_DATEBIS", "LOS_DATEBIS", "SEL_HA", "SEL_HS", "SEL_GKL", "SEL_STKL", "SEL_LANGE_VON", "SEL_LANGE_BIS", "SEL_ABFRACHTUNGS_ORT"
                        Select Case .Columns(liCtr).FieldName
                            Case "HAB_DATEBIS"
                                .Columns(liCtr).Caption = ucdListendatumBis.ValueCaption
                            Case "POLTER_DATEBIS"
                                .Columns(liCtr).Caption = ucdPolterdatumBis.ValueCaption
                            Case "LOS_DATEBIS"
                                .Columns(liCtr).Caption = ucdLosdatumBis.ValueCaption
                            Case "SEL_HA"
                                .Columns(liCtr).Caption = uctHolzart.ValueCaption
                            Case "SEL_HS"
                                .Columns(liCtr).Caption = uctHolzsorte.ValueCaption
                            Case "SEL_GKL"
                                .Columns(liCtr).Caption = uctGkl.ValueCaption
                            Case "SEL_STKL"
                                .Columns(liCtr).Caption = uctStkl.ValueCaption
                            Case "SEL_LANGE_VON"
                                .Columns(liCtr).Caption = ucnLaengeVon.ValueCaption
                                ' The decimal count comes from the LAENGE_DEC setting. For
                                ' example, 2 gives "###,##0.00" and 0 gives "###,##0." with no
                                ' decimal digits.
                                .Columns(liCtr).ColumnEdit = C_GridDX.FormatColNum("###,##0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))
                            Case "SEL_LANGE_BIS"
                                .Columns(liCtr).Caption = ucnLaengeBis.ValueCaption
                                .Columns(liCtr).ColumnEdit = C_GridDX.FormatColNum("###,##0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))
                            Case "SEL_ABFRACHTUNGS_ORT"
                                .Columns(liCtr).Caption = uctAbfOrtName.ValueCaption
                        End Select
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = True
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = False

                        If Not gvPreis.Bands("gbSelection").Columns.Contains(.Columns(liCtr)) Then
                            gvPreis.Bands("gbSelection").Columns.Add(.Columns(liCtr))
                        End If

                    ' The ZOPF_MIN, ZOPF_MAX, STOCK_MAX, UBERMASS and FREITEXT1 columns are
                    ' read-only, may be hidden by the user, and are grouped in gbAushaltung.
                    Case "ZOPF_MIN", "ZOPF_MAX", "STOCK_MAX", "UBERMASS", "FREITEXT1"
                        Select Case .Columns(liCtr).FieldName
                            Case "ZOPF_MIN"
                                .Columns(liCtr).Caption = ucnZopfMin.ValueCaption
                            Case "ZOPF_MAX"
                                .Columns(liCtr).Caption = ucnZopfMax.ValueCaption
                            Case "STOCK_MAX"
                                .Columns(liCtr).Caption = ucnStockMax.ValueCaption
                            Case "UBERMASS"
                                .Columns(liCtr).Caption = ucnUbermass.ValueCaption
                            Case "FREITEXT1"
                                .Columns(liCtr).Caption = uctFreitext1.ValueCaption
                        End Select
                        .Columns(liCtr).OptionsColumn.AllowMove = False
                        .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(liCtr).OptionsColumn.AllowShowHide = True
                        .Columns(liCtr).OptionsFilter.AllowFilter = False

                        gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = False

                        If Not gvPreis.Bands("gbAushaltung").Columns.Contains(.Columns(liCtr)) Then
                            gvPreis.Bands("gbAushaltung").Columns.Add(.Columns(liCtr))
                        End If
                    ' Only the per-record columns and unknown fields reach this point. PREIS,
                    ' PREISSUM and PREISLIEF are matched exactly above, even though they also
                    ' begin with "PREIS".
                    Case Else
                        ' A per-record price such as PREIS5 is editable and belongs in band "gb5",
                        ' the text from position 6 on. A band with that name must exist, because
                        ' its Columns property is used without a Nothing check.
                        If Mid(.Columns(liCtr).FieldName, 1, 5) = "PREIS" Then
                            .Columns(liCtr).Caption = ucnPreis.ValueCaption
                            .Columns(liCtr).OptionsColumn.AllowMove = False
                            .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                            .Columns(liCtr).OptionsColumn.AllowShowHide = False
                            .Columns(liCtr).OptionsFilter.AllowFilter = False

                            .Columns(liCtr).ColumnEdit = C_GridDX.FormatColNum("-###,##0.00")

                            gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = True

                            If Not gvPreis.Bands("gb" & Mid(.Columns(liCtr).FieldName, 6)).Columns.Contains(.Columns(liCtr)) Then
                                gvPreis.Bands("gb" & Mid(.Columns(liCtr).FieldName, 6)).Columns.Add(.Columns(liCtr))
                                ' The band image is set only when the column is first added to the
                                ' band. It is image 0 when the band's Tag is "1" and image 1
                                ' otherwise.
                                gvPreis.Bands("gb" & Mid(.Columns(liCtr).FieldName, 6)).ImageOptions.Image = ImageCollection1.Images.Item(IIf(gvPreis.Bands("gb" & Mid(.Columns(liCtr).FieldName, 6)).Tag = "1", 0, 1))
                            End If

                            ' These handlers are attached on every refresh, to whatever editor
                            ' FormatColNum returned for this column.
                            AddHandler DirectCast(.Columns(liCtr).ColumnEdit, RepositoryItemCalcEdit).QueryProcessKey, AddressOf ri_QueryProcessKey
                            AddHandler DirectCast(.Columns(liCtr).ColumnEdit, RepositoryItemCalcEdit).Validating, AddressOf ri_Validating

                        Else
                            ' A per-record unit column such as ID_ME7 uses the same unit lookup as
                            ' ID_T_ME, but it is editable and goes to band "gb7", next to its
                            ' price column.
                            If Mid(.Columns(liCtr).FieldName, 1, 5) = "ID_ME" Then

                                .Columns(liCtr).Caption = uchMe.ValueCaption
                                .Columns(liCtr).OptionsColumn.AllowMove = False
                                .Columns(liCtr).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                                .Columns(liCtr).OptionsColumn.AllowShowHide = False
                                .Columns(liCtr).OptionsFilter.AllowFilter = False

                                .Columns(liCtr).ColumnEdit = C_GridDX.FormatLookUpEdit(uchMe.valueDataTable, "KURZ")

                                AddHandler DirectCast(.Columns(liCtr).ColumnEdit, RepositoryItemLookUpEdit).QueryProcessKey, AddressOf riME_QueryProcessKey
                                AddHandler DirectCast(.Columns(liCtr).ColumnEdit, RepositoryItemLookUpEdit).Validating, AddressOf riME_Validating

                                gvPreis.Columns(liCtr).OptionsColumn.AllowEdit = True

                                If Not gvPreis.Bands("gb" & Mid(.Columns(liCtr).FieldName, 6)).Columns.Contains(.Columns(liCtr)) Then
                                    gvPreis.Bands("gb" & Mid(.Columns(liCtr).FieldName, 6)).Columns.Add(.Columns(liCtr))
                                End If
                            Else
                                ' Any other field, for example ID, stays in the data but is hidden
                                ' and kept out of the customization form, so the user cannot bring
                                ' it back.
                                .Columns(liCtr).Visible = False
                                .Columns(liCtr).OptionsColumn.ShowInCustomizationForm = False
                            End If
                        End If
                End Select
            Next
        End With

        If pSelId <> 0 Then
            ' The search compares the ID column's display text with pSelId. It only works because
            ' the ID column exists, even though it is hidden.
            liFocusedRowHandle = gvPreis.LocateByDisplayText(liFocusedRowHandle, gvPreis.Columns("ID"), CStr(pSelId))
            ' When no row matches, focus and selection stay as the grid set them after binding.
            If liFocusedRowHandle <> DevExpress.XtraGrid.GridControl.InvalidRowHandle Then
                gvPreis.FocusedRowHandle = liFocusedRowHandle
                gvPreis.ClearSelection()
                gvPreis.SelectRow(gvPreis.FocusedRowHandle)
            End If
        End If

        ' Band widths are restored by index only up to the number of bands captured, so bands
        ' added since the capture keep their default width.
        For liCtr As Integer = 0 To gvPreis.Bands.Count - 1
            If liCtr <= larrSave.Count - 1 Then
                gvPreis.Bands(liCtr).Width = larrSave(liCtr)
            End If
        Next liCtr

        ' DoEvents lets pending window messages be handled before the batch of layout changes.
        ' BeginUpdate then holds repainting until EndUpdate.
        Application.DoEvents()
        gvPreis.BeginUpdate()

        ' The column restore runs only when settings were captured, so it is skipped when bolLoad
        ' was set or the view had no columns before.
        If larrColSettings.Count > 0 Then
            For liCtr As Integer = 0 To gvPreis.Columns.Count - 1
                If gvPreis.Columns(liCtr).Visible Then

                    Dim lFieldName As String = gvPreis.Columns(liCtr).FieldName

                    ' Saved settings are matched by field name. A new billing column with no entry
                    ' keeps the layout PopulateColumns gave it.
                    Dim lOrCol = larrColSettings.Where(Function(c) c?.ColName = lFieldName).FirstOrDefault()


                    If lOrCol IsNot Nothing Then
                        ' The saved band width is applied through each visible column of that
                        ' band. A saved 200 gives MinWidth 200 and Width 210, and a band with
                        ' several columns receives the same values once per column.
                        If lOrCol.ParentWidth > 0 Then
                            gvPreis.Columns(liCtr).OwnerBand.MinWidth = lOrCol.ParentWidth
                            gvPreis.Columns(liCtr).OwnerBand.Width = lOrCol.ParentWidth + 10
                        End If
                        With gvPreis.Columns(liCtr)
                            .ColVIndex = lOrCol.ColIndex
                            .Width = lOrCol.ColWidth
                        End With

                    End If
                End If
            Next liCtr

            ' Each band's minimum width is reset to 30 per visible column, for example 90 for
            ' three columns. This replaces the MinWidth values set in the loop above.
            For i As Integer = 0 To gvPreis.Bands.Count - 1
                gvPreis.Bands(i).MinWidth = gvPreis.Bands(i).Columns.VisibleColumnCount * 30
            Next
        End If

        gvPreis.EndUpdate()

        ' The focused-row handler is called directly with Nothing arguments, so its logic runs for
        ' the current row after the rebuild even if no focus change event fired.
        gvPreis_FocusedRowChanged(Nothing, Nothing)

    End Sub

#End Region

End Class
