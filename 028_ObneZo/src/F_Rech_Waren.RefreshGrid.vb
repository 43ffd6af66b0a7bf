' Loads the line items that belong to one header record into the grid, sets each column's caption,
' editor and edit rights, and fills the form's lookup controls with their selection lists.
' RefreshGrid uses the form field strTable to pick a stored procedure and binds IdKopf as its
' parameter. It then runs ColumnGridCaption over every column and, when asked, focuses the row
' whose ID equals the given value. ColumnGridCaption takes most headings from the matching entry
' control on the form, so grid headers follow those controls' labels. ValueData fills the lookup
' controls with queries that skip rows flagged UNZULASSIG and sort by LDNR.
Option Explicit On
Imports CalbeTra.C_Funktion
Imports WfpAI
Imports JalviVia.C_GridDX
Imports DorlaVex.C_Data
Imports LanviVo.C_Comm
Imports WfpNGgen.C_Selection


Partial Public Class F_Rech_Waren
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the grid for the current header and, when pSelID is not 0, focuses the row whose ID
    ''' column displays that number.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)

        Dim lngRow As Integer

        ' Each procedure gets the same IdKopf under its own parameter name. If strTable matches
        ' none of the four names, DataSource is not reassigned and the column setup below runs on
        ' whatever the grid already holds.
        Select Case strTable
            Case "RECH_KOPF"
                gcRechWaren.DataSource = Table("wfp_RECH_WAREN_SEL",
                                    ParBindInt32("ID_RECH_WAREN", IdKopf))

            Case "ANGEBOT_KOPF"
                gcRechWaren.DataSource = Table("wfp_ANGEBOT_WAREN_SEL",
                                    ParBindInt32("ID_ANGEBOT_WAREN", IdKopf))

            Case "VERTRAG_KOPF"
                gcRechWaren.DataSource = Table("wfp_VERTRAG_WAREN_SEL",
                                    ParBindInt32("ID_VERTRAG_KOPF", IdKopf))

            Case "AUFTRAG_KOPF_WAREN"
                gcRechWaren.DataSource = Table("wfp_AUFTRAG_WAREN_SEL",
                                     ParBindInt32("pIdAuftragKopfWaren", IdKopf))


        End Select

        With gvRechWaren
            ' Every column passes through ColumnGridCaption on each refresh; its Boolean result is
            ' ignored here.
            For Each Col As DevExpress.XtraGrid.Columns.GridColumn In .Columns
                ColumnGridCaption(Col)
            Next
        End With

        ' Grouping set earlier is removed, for example on ORDNUNG, which ColumnGridCaption allows
        ' users to group by.
        gvRechWaren.ClearGrouping()

        ' Makes the grid build its rows from the new DataSource now, so the row search below runs
        ' on the freshly loaded data.
        gcRechWaren.ForceInitialize()
        gvRechWaren.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID = 0 Then Exit Sub

        ' lngRow is still 0 here, so the search starts at row handle 0. It compares display text,
        ' so pSelID 42 matches a row whose ID cell shows "42".
        lngRow = gvRechWaren.LocateByDisplayText(lngRow, gvRechWaren.Columns("ID"), CStr(pSelID))
        ' Integer.MinValue is the invalid row handle the grid returns when no row matches; focus
        ' then stays where it is.
        If lngRow = Integer.MinValue Then Exit Sub

        ' The row is focused first and then scrolled into view.
        gvRechWaren.FocusedRowHandle = lngRow
        gvRechWaren.MakeRowVisible(lngRow)

    End Sub

    ''' <summary>
    ''' Returns True for a recognised field name and False otherwise. Every column is made read-only
    ''' first, so only PREIS_EINH, and MENGE when its entry control is unlocked, end up editable.
    ''' </summary>
    Private Function ColumnGridCaption(ByRef pGgrColByRef As DevExpress.XtraGrid.Columns.GridColumn) As Boolean

        ColumnGridCaption = True

        pGgrColByRef.OptionsColumn.AllowEdit = False

        Select Case pGgrColByRef.FieldName

            ' The ordering column can be grouped and sorted, but users cannot move or hide it. Its
            ' caption comes from colString2, not ColString like the other fixed texts.
            Case "ORDNUNG"
                pGgrColByRef.OptionsColumn.AllowMove = False
                pGgrColByRef.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.True
                pGgrColByRef.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                pGgrColByRef.OptionsColumn.AllowShowHide = False
                pGgrColByRef.Caption = colString2("752")

            Case "NUMMER"
                ' Headings use the ValueCaption of the matching entry control, so a label change
                ' on the form also changes the grid header.
                pGgrColByRef.Caption = ucnNummer.ValueCaption

            Case "KURZ"
                pGgrColByRef.Caption = uctKurz.ValueCaption

            Case "LANG"
                pGgrColByRef.Caption = uctLang.ValueCaption

            Case "BEZEICHNUNG"
                pGgrColByRef.Caption = (uctBezeichnung.ValueCaption)

            Case "BEMERKUNG"
                pGgrColByRef.Caption = (ucrBemerkung.ValueCaption)
            Case "BESCHREIBUNG"
                pGgrColByRef.Caption = (ucrBeschreibung.ValueCaption)

            Case "T_ME_LANG"
                pGgrColByRef.Caption = (uchEinheit.ValueCaption)

            Case "T_WAREN_GR_NUMMER"
                pGgrColByRef.Caption = (uchGruppe.ValueCaption)

            Case "PREIS_EINH"
                ' Unit price shows two decimals with thousands separators and is the one column
                ' that is always editable. Its editor is cast to RepositoryItemCalcEdit so the
                ' shared validation and key handlers can be attached.
                pGgrColByRef.ColumnEdit = FormatColNum("###,##0.00")
                AddHandler CType(pGgrColByRef.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).Validating, AddressOf valid_All
                AddHandler CType(pGgrColByRef.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).QueryProcessKey, AddressOf riPreisEinh_QueryProcessKey
                pGgrColByRef.Caption = ColString("685")
                pGgrColByRef.OptionsColumn.AllowEdit = True

            Case "MENGE"
                ' Quantity uses four decimals and the same two handlers as the price. It is
                ' editable only while ucnMenge is not locked, so ValueLock True gives AllowEdit
                ' False.
                pGgrColByRef.ColumnEdit = FormatColNum("#,###,##0.0000")
                AddHandler CType(pGgrColByRef.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).Validating, AddressOf valid_All
                AddHandler CType(pGgrColByRef.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).QueryProcessKey, AddressOf riPreisEinh_QueryProcessKey
                pGgrColByRef.Caption = (ucnMenge.ValueCaption)
                pGgrColByRef.OptionsColumn.AllowEdit = Not (ucnMenge.ValueLock)

            Case "T_KAT_PREISE_KURZ"
                pGgrColByRef.Caption = (uchKatPreise.ValueCaption)
            Case "T_MWST_KURZ"
                pGgrColByRef.Caption = (uchMwst.ValueCaption)

            Case "DATUM_LEISTBRING"
                pGgrColByRef.Caption = (ucdLeistBring.ValueCaption)

            Case "RABATT"
                pGgrColByRef.Caption = (ucnRabatt.ValueCaption)

            Case "AUFTRAG_KOPFNUMMER"
                pGgrColByRef.Caption = (uchAuftrag_Kopf.ValueCaption)
            Case "T_KLR_PROJEKTNUMMER"
                pGgrColByRef.Caption = (uchProjekt.ValueCaption)
            Case "T_KLR_BETRIEBSNRNUMMER"
                pGgrColByRef.Caption = (uchBetriebsNr.ValueCaption)
            Case "T_KLR_KOSTENTRAEGERNUMMER"
                pGgrColByRef.Caption = (uchKostenTraeger.ValueCaption)

            Case "T_KLR_TAETIGKEIT_NUMMER"
                pGgrColByRef.Caption = (uchTaetigKeit.ValueCaption)
            Case "T_KLR_KOSTENART_NUMMER"
                pGgrColByRef.Caption = (uchKostenArt.ValueCaption)
            Case "T_KLR_ERLOSART_NUMMER"
                pGgrColByRef.Caption = (uchErlosArt.ValueCaption)

            Case "GEMARKUNG_KURZ"
                pGgrColByRef.Caption = (uchGemarkung.ValueCaption)

            Case "WO_KURZ"
                pGgrColByRef.Caption = (uchQuasator.ValueCaption)

            Case "ADRLIEFKURZ"
                pGgrColByRef.Caption = (uchLieferant.ValueCaption)

            Case "KUNDEKURZ"
                pGgrColByRef.Caption = (uchKunde.ValueCaption)

            Case "T_KONTONR"
                pGgrColByRef.Caption = (uchKonto.ValueCaption)

            Case "FREIDATUM1"
                pGgrColByRef.Caption = (ucdFreiDatum1.ValueCaption)
            Case "FREIDATUM2"
                pGgrColByRef.Caption = (ucdFreiDatum2.ValueCaption)

            Case "FREITEXT1"
                ' Free-text columns have no entry control on the form, so their headings come from
                ' fixed text numbers.
                pGgrColByRef.Caption = ColString("686")
            Case "FREITEXT2"
                pGgrColByRef.Caption = ColString("687")
            Case "FREITEXT3"
                pGgrColByRef.Caption = ColString("688")
            Case "FREITEXT4"
                pGgrColByRef.Caption = ColString("689")
            Case "FREITEXT5"
                pGgrColByRef.Caption = ColString("690")

            Case "FREINUM1"
                ' Free numeric fields show two decimals, while the three weight columns below show
                ' four.
                pGgrColByRef.ColumnEdit = FormatColNum("0.00")
                pGgrColByRef.Caption = ColString("691")
            Case "FREINUM2"
                pGgrColByRef.ColumnEdit = FormatColNum("0.00")
                pGgrColByRef.Caption = ColString("692")
            Case "GEWICHT_BRUTTO"
                pGgrColByRef.ColumnEdit = FormatColNum("0.0000")
                pGgrColByRef.Caption = ColString("2682")
            Case "GEWICHT_TARA"
                pGgrColByRef.ColumnEdit = FormatColNum("0.0000")
                pGgrColByRef.Caption = ColString("2683")
            Case "GEWICHT_NETTO"
                pGgrColByRef.ColumnEdit = FormatColNum("0.0000")
                pGgrColByRef.Caption = ColString("2684")

            Case "FREIBIT1"
                pGgrColByRef.Caption = ColString("1817")
                ' Each of the four free flag columns passes the column's data type to
                ' FormatColChc.
                FormatColChc(pGgrColByRef.ColumnType)
            Case "FREIBIT2"
                pGgrColByRef.Caption = ColString("1818")
                FormatColChc(pGgrColByRef.ColumnType)
            Case "FREIBIT3"
                pGgrColByRef.Caption = ColString("1819")
                FormatColChc(pGgrColByRef.ColumnType)
            Case "FREIBIT4"
                pGgrColByRef.Caption = ColString("1820")
                FormatColChc(pGgrColByRef.ColumnType)

            ' Any other field is hidden and locked in place. That includes ID, even though
            ' RefreshGrid still searches that column by display text.
            Case Else
                ColumnGridCaption = False
                pGgrColByRef.Visible = False
                pGgrColByRef.OptionsColumn.AllowMove = False
        End Select

    End Function

    ''' <summary>
    ''' Fills the lookup controls with their selection lists. A NULL UNZULASSIG counts as 0, so rows
    ''' without the flag stay selectable.
    ''' </summary>
    Private Sub ValueData()

        ' The three relation lookups differ only in POS (1, 2, 3). The allowed types come from
        ' EINST_REL_POS rows for module RECH_WAREN. The ACL clause built from IdACL is appended
        ' after the subquery closes and before ORDER BY, and NULL STANDART is returned as 0 in
        ' _STANDART.
        uchSQL(uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , " &
        "T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  " &
         "FROM T_RELTABLE WHERE " &
         "ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN (SELECT ID_T_RELTABLE_TYP " _
         & "FROM EINST_REL_POS WHERE MODUL = 'RECH_WAREN' AND POS = 1)" _
         & ACL("T_RELTABLE", IdACL) & " ORDER BY T_RELTABLE.LDNR")

        uchSQL(uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , " &
       "T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  " &
        "FROM T_RELTABLE WHERE " &
        "ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN (SELECT ID_T_RELTABLE_TYP " _
        & "FROM EINST_REL_POS WHERE MODUL = 'RECH_WAREN' AND POS = 2)" _
        & ACL("T_RELTABLE", IdACL) & " ORDER BY T_RELTABLE.LDNR")

        uchSQL(uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , " &
      "T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  " &
       "FROM T_RELTABLE WHERE " &
       "ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN (SELECT ID_T_RELTABLE_TYP " _
       & "FROM EINST_REL_POS WHERE MODUL = 'RECH_WAREN' AND POS = 3)" _
       & ACL("T_RELTABLE", IdACL) & " ORDER BY T_RELTABLE.LDNR")

        ' Units, VAT rates, goods groups and price categories return only ID and two text columns,
        ' with no _STANDART column.
        uchSQL(uchEinheit, "SELECT T_ME.ID,T_ME.KURZ, T_ME.LANG FROM T_ME WHERE " _
                           & "ISNULL(T_ME.UNZULASSIG,0) = 0 ORDER BY LDNR")

        uchSQL(uchMwst, "SELECT T_MWST.ID, T_MWST.KURZ, T_MWST.LANG FROM T_MWST WHERE " _
                           & "ISNULL(T_MWST.UNZULASSIG,0) = 0 ORDER BY LDNR")

        uchSQL(uchGruppe, "SELECT T_WAREN_GR.ID, T_WAREN_GR.NUMMER, T_WAREN_GR.LANG FROM T_WAREN_GR WHERE " _
                           & "ISNULL (T_WAREN_GR.UNZULASSIG,0) = 0 ORDER BY LDNR")

        uchSQL(uchKatPreise, "SELECT T_KAT_PREISE.ID, T_KAT_PREISE.KURZ, T_KAT_PREISE.LANG FROM T_KAT_PREISE WHERE " _
                           & "ISNULL (T_KAT_PREISE.UNZULASSIG,0) = 0" _
                           & " ORDER BY LDNR")

        ' Cost types sort by LDNR and then by NUMMER, so entries with equal LDNR appear in number
        ' order.
        Dim strSelect As String = "SELECT T_KLR_KOSTENART.ID, T_KLR_KOSTENART.NUMMER," _
            & "T_KLR_KOSTENART.LANG, " _
            & "ISNULL(T_KLR_KOSTENART.STANDART,0) _STANDART " _
            & " From T_KLR_KOSTENART WHERE " _
            & " ISNULL(T_KLR_KOSTENART.UNZULASSIG,0) = 0 " _
            & " ORDER BY T_KLR_KOSTENART.LDNR, T_KLR_KOSTENART.NUMMER " _
            & " "
        uchSQL(uchKostenArt, strSelect)

        ' Revenue types return the same column layout as cost types but sort by LDNR only.
        uchSQL(uchErlosArt, "SELECT T_KLR_ERLOSART.ID, T_KLR_ERLOSART.NUMMER," _
        & "T_KLR_ERLOSART.LANG ,ISNULL(T_KLR_ERLOSART.STANDART,0) _STANDART FROM T_KLR_ERLOSART WHERE " _
        & "ISNULL(T_KLR_ERLOSART.UNZULASSIG,0)=0 ORDER BY T_KLR_ERLOSART.LDNR")

    End Sub

End Class
