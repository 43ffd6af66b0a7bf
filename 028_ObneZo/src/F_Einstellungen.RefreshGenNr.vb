' Loads the numbering settings of this settings form into grids: contract, invoice and offer
' number formats per invoice-recipient address, and one number format per module. Each Refresh
' routine first repairs its settings table so that at most one row per address or module keeps
' STANDART = 1, keeping the highest ID. Only then does it bind a query result to its grid. The
' repair has to come first because the data queries join on STANDART = 1, and several standard
' rows would multiply the grid rows. The routine then sets column captions and editors by field
' name and hides every other column.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo.C_Optionen
Imports CalbeTra.C_Sprache
Imports JalviVia.C_GridDX
Imports ObraBex.Messages.C_MessageBox
Imports DorlaVex.C_Data
Imports DorlaVex.C_Param
Imports MidetorGlCore.Controls.CheckEdit
Imports MidetorGlCore.Controls.TextBox
Imports MidetorTLCore.C_Tastatur

Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Loads the three contract options, repairs EINST_VERTRAGNR and fills gcFormatVertrag with one
    ''' row per address; its two check columns are linked through CheckedChanged.
    ''' </summary>
    Private Sub RefreshGenVertragNr()

        'Grid Vertragsnummern pro Rechnungsempf. 
        '------------------------------------

        Dim SQL As String

        '1. HF Standard prüfen
        uccVertragPreisLeer.ValueChecked = GetNumber("VERTRAG_PREIS_LEER") <> 0
        uccPosBezAktual.ValueChecked = GetNumber("VERTRAG_POS_BEZ_AKTUAL") <> 0
        uccMandantZert.ValueChecked = GetNumber("VERTRAG_MANDANT_ZERT") <> 0

        '1.1 Zu viele Standards
        SQL = "SELECT ID_T_KAT_ADRESS,MAX(ID) AS ID FROM EINST_VERTRAGNR WHERE STANDART = 1 GROUP BY ID_T_KAT_ADRESS HAVING COUNT(*) > 1"

        ' Returns one row per address that has more than one standard row, carrying the highest ID
        ' among them; with no duplicates the loop does not run.
        With Table(SQL)

            For i As Integer = 0 To .Rows.Count - 1

                ' Keeps STANDART = 1 only on the highest ID. For example, an address with standard
                ' rows 12 and 15 keeps 15 and row 12 is set to 0.
                SQL = "UPDATE EINST_VERTRAGNR SET STANDART = (CASE WHEN ID = " & .Rows(i)("ID") _
                    & " THEN 1 ELSE 0 END) WHERE STANDART = 1 AND ID_T_KAT_ADRESS = " & .Rows(i)("ID_T_KAT_ADRESS") & ""

                ExecuteSQL(SQL)

            Next
        End With


        '2. Daten
        SQL = "SELECT T_KAT_ADRESS.ID,ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_VERTRAG,T_KAT_ADRESS.LANG)," _
            & "T_KAT_ADRESS.KURZ) AS LANG,EINST_VERTRAGNR.FORMATNR,ISNULL(EINST_VERTRAGNR.MANUELL,0) AS MANUELL,ISNULL(T_KAT_ADRESS.IST_VERTRAGNR_EINGABE,0) EINGABE" _
            & " FROM T_KAT_ADRESS" _
            & " LEFT JOIN EINST_VERTRAGNR ON EINST_VERTRAGNR.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID AND EINST_VERTRAGNR.STANDART = 1" _
            & " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0)=0 AND ISNULL(T_KAT_ADRESS.IST_RECHNUNG,0)=1 ORDER BY T_KAT_ADRESS.LDNR"

        ' The LEFT JOIN keeps every permitted invoice-recipient address even without a contract
        ' setting, in which case FORMATNR is null and MANUELL and EINGABE show 0. The name falls
        ' back from BEZEICHNUNG_VERTRAG to LANG to KURZ.
        gcFormatVertrag.DataSource = Table(SQL)

        'Colonnes
        With gvFormatVertrag

            ' Only the listed field names stay visible; ID and any other field stay in the data
            ' source but are hidden.
            For i = 0 To .Columns.Count - 1

                Select Case .Columns(i).FieldName

                    Case "LANG"

                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).Caption = ColString("1176")

                    Case "FORMATNR"

                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Caption = ColString("1177")
                        .Columns(i).ColumnEdit = FormatColText(20)

                    Case "MANUELL"

                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Caption = ColString("1178")


                        ' Reads the data type from the DataTable column at the same index i, so
                        ' this relies on the view's columns being in the table's column order.
                        Dim C As RepositoryItemCheckEdit = FormatColChc(gcFormatVertrag.DataSource.columns(i).DataType)

                        ' Both check editors share one handler, which tells them apart by the
                        ' focused column.
                        AddHandler C.CheckedChanged, New EventHandler(AddressOf CheckedChanged)

                        .Columns(i).ColumnEdit = C

                    Case "EINGABE"

                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Caption = ColString("1465")

                        Dim C As RepositoryItemCheckEdit = FormatColChc(gcFormatVertrag.DataSource.columns(i).DataType)

                        AddHandler C.CheckedChanged, New EventHandler(AddressOf CheckedChanged)

                        .Columns(i).ColumnEdit = C

                    Case Else

                        .Columns(i).Visible = False

                End Select

            Next

        End With

    End Sub


    ''' <summary>
    ''' Keeps the rule that EINGABE can only be set while MANUELL is set: checking EINGABE also
    ''' checks MANUELL, and clearing MANUELL also clears EINGABE.
    ''' </summary>
    Private Sub CheckedChanged(sender As Object, e As EventArgs)

        ' Because sender is the shared editor, the changed column is taken from the grid's focused
        ' column; other columns are ignored.
        Select Case gvFormatVertrag.FocusedColumn.FieldName
            Case "EINGABE"
                If sender.checked Then
                    gvFormatVertrag.SetFocusedRowCellValue("MANUELL", True)
                End If
            Case "MANUELL"
                If sender.checked = False Then
                    gvFormatVertrag.SetFocusedRowCellValue("EINGABE", False)
                End If
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Loads the invoice options and the two XSD path texts, repairs EINST_RECHNR, and fills
    ''' gcFormatRech with the standard format and the last number used per address.
    ''' </summary>
    Private Sub RefreshGenRechNr()

        'Grid Rechnungsnummern pro Rechnungsempf. 
        '------------------------------------

        Dim SQL As String

        uccRechnungStorno.ValueChecked = GetNumber("STORNO_RECHNUNG") <> 0

        uccRechnungDruckGesspert.ValueChecked = GetNumber("RECH_DRUCK_GESPERRT") <> 0

        uccRechAbschlagUnbegrenzt.ValueChecked = GetNumber("ABSCHLAGS_UNBEGRENZTE") <> 0

        uctXSDSepaAbrechnung.Value = GetText("PFAD_XSD_STANDARD_ABRECH")
        uctXSDSepaRechnung.Value = GetText("PFAD_XSD_STANDARD_RECH")

        ' From here some options are checked only when the stored value is exactly 1, so a stored
        ' 2 shows unchecked on these boxes but checked on the <> 0 boxes.
        uccIncotermMatrix.ValueChecked = GetNumber("INCOTERM_MATRIX") = 1

        uccAktiv_SI_RE_03.ValueChecked = GetNumber("AKTIV_SI_RE_03") = 1

        uccGutschriftenLoschen.ValueChecked = GetNumber("GUTSCHRIFT_LOSCHEN") = 1
        uccZuschlageMitElosrel.ValueChecked = GetNumber("ZUSCHLAGE_ERLOSREL") = 1

        uccStSkontoHolzDeakt.ValueChecked = GetNumber("ST_SKONTO_HOLZ_DEAKT") = 1
        uccStSkontoArtikelDeakt.ValueChecked = GetNumber("ST_SKONTO_ARTIKEL_DEAKT") = 1

        uccRechPreisVertrag.ValueChecked = GetNumber("RECH_PREIS_VERTRAG_LADEN") = 1
        uccVermittlungPreise.ValueChecked = GetNumber("VERMITTLUNG_PREISE") = 1

        uccBelegFurStorno.ValueChecked = GetNumber("BELEG_FUR_STORNO") <> 0

        uccStornoMinus.ValueChecked = GetNumber("BELEG_STORNO_MINUS") <> 0

        '1. HF Standard prüfen

        '1.1 Zu viele Standards
        SQL = "SELECT ID_T_KAT_ADRESS,MAX(ID) AS ID FROM EINST_RECHNR WHERE STANDART = 1 GROUP BY ID_T_KAT_ADRESS HAVING COUNT(*) > 1"

        ' The same duplicate repair as for contracts, here on EINST_RECHNR.
        With Table(SQL)

            For i As Integer = 0 To .Rows.Count - 1

                SQL = "UPDATE EINST_RECHNR SET STANDART = (CASE WHEN ID = " & .Rows(i)("ID") _
                    & " THEN 1 ELSE 0 END) WHERE STANDART = 1 AND ID_T_KAT_ADRESS = " & .Rows(i)("ID_T_KAT_ADRESS") & ""

                ExecuteSQL(SQL)

            Next
        End With


        '2. Daten
        SQL = "SELECT T_KAT_ADRESS.ID,ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_RECH,T_KAT_ADRESS.LANG)," _
            & "T_KAT_ADRESS.KURZ) AS LANG,ACL.KURZ ACL," _
            & "    EINST_RECHNR.FORMATNR,ISNULL(EINST_RECHNR.MANUELL,0) AS MANUELL,EINST_RECHNR_NUM.LAST_NUMMER," _
            & "    EINST_RECHNR.ID ID_EINST_RECHNR,EINST_RECHNR_NUM.ID ID_EINST_RECHNR_NUM" _
            & " FROM T_KAT_ADRESS" _
            & " LEFT JOIN EINST_RECHNR ON EINST_RECHNR.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID AND EINST_RECHNR.STANDART = 1" _
            & " LEFT JOIN (SELECT A.ID_EINST_RECHNR,MAX(B.ID) ID_EINST_RECHNR_NUM, A.ID_ACL" _
            & "    FROM (SELECT MAX(ISNULL(ISNULL(ISNULL(ISNULL(B_YYYY,2000+B_YY),S_YYYY),2000+S_YY),0)*10000" _
            & " +ISNULL(ISNULL(B_MM,S_MM),0)*100" _
            & " +ISNULL(ISNULL(B_DD,S_DD),0)) DAT,EINST_RECHNR_NUM.ACL,EINST_RECHNR_NUM.ID_EINST_RECHNR,MIN(ACL.ID) ID_ACL" _
            & "            FROM EINST_RECHNR_NUM" _
            & "            LEFT JOIN ACL ON ACL.VERM_BEZEICH = EINST_RECHNR_NUM.ACL" _
            & "            GROUP BY EINST_RECHNR_NUM.ID_EINST_RECHNR,EINST_RECHNR_NUM.ACL) A" _
            & "    LEFT JOIN EINST_RECHNR_NUM B ON ISNULL(ISNULL(ISNULL(ISNULL(B.B_YYYY,2000+B.B_YY),B.S_YYYY),2000+B.S_YY),0)*10000" _
            & " +ISNULL(ISNULL(B.B_MM,B.S_MM),0)*100" _
            & " +ISNULL(ISNULL(B.B_DD,B.S_DD),0)" _
            & " = A.DAT AND ISNULL(B.ACL,'') = ISNULL(A.ACL,'') AND B.ID_EINST_RECHNR = A.ID_EINST_RECHNR" _
            & "    GROUP BY A.DAT,ISNULL(A.ACL,''),A.ID_EINST_RECHNR,A.ID_ACL) D ON D.ID_EINST_RECHNR = EINST_RECHNR.ID" _
            & " LEFT JOIN EINST_RECHNR_NUM ON EINST_RECHNR_NUM.ID = D.ID_EINST_RECHNR_NUM" _
            & " LEFT JOIN ACL ON ACL.ID = D.ID_ACL" _
            & " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0)=0 AND ISNULL(T_KAT_ADRESS.IST_RECHNUNG,0)=1" _
            & " ORDER BY T_KAT_ADRESS.LDNR"

        ' For each standard setting, the inner query A groups EINST_RECHNR_NUM by setting and ACL
        ' and takes the latest date as a yyyymmdd number. B_ parts win over S_ parts, two-digit
        ' years get 2000 added, and missing parts count as 0. For example, B_YY = 24, no B_MM,
        ' S_MM = 3 and B_DD = 5 give 20240305. The rows with that date and the same ACL, with null
        ' matched to '', supply the highest ID, whose LAST_NUMMER is shown. Since A splits by ACL,
        ' one address can appear once per ACL.
        gcFormatRech.DataSource = Table(SQL)

        'Colonnes
        With gvFormatRech

            ' ID_EINST_RECHNR and ID_EINST_RECHNR_NUM are hidden but remain in the bound table
            ' next to the visible columns.
            For i = 0 To .Columns.Count - 1

                Select Case .Columns(i).FieldName

                    Case "LANG"

                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).Caption = ColString("1176")

                    Case "ACL"

                        .Columns(i).OptionsColumn.AllowEdit = False
                        ' ACL is read-only, as it comes from the ACL table matched through
                        ' VERM_BEZEICH, using its lowest matching ID.
                        .Columns(i).Caption = ColString("3157")

                    Case "FORMATNR"

                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Caption = ColString("1177")
                        .Columns(i).ColumnEdit = FormatColText(20)

                    Case "MANUELL"

                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Caption = ColString("1178")

                    Case "LAST_NUMMER"

                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Caption = ColString("5119")
                        .Columns(i).ColumnEdit = FormatColNum("########0")

                    Case Else

                        .Columns(i).Visible = False

                End Select

            Next

        End With

    End Sub

    ''' <summary>
    ''' Same pattern for offers on EINST_ANGEBOTNR. The name falls back from BEZEICHNUNG_RECH, not a
    ''' separate offer name, to LANG to KURZ.
    ''' </summary>
    Private Sub RefreshGenAngebotNr()

        'Grid Angebotsnummern pro Rechnungsempf. 
        '------------------------------------

        Dim SQL As String

        '1. HF Standard prüfen

        '1.1 Zu viele Standards
        SQL = "SELECT ID_T_KAT_ADRESS,MAX(ID) AS ID FROM EINST_ANGEBOTNR WHERE STANDART = 1 GROUP BY ID_T_KAT_ADRESS HAVING COUNT(*) > 1"

        ' The same duplicate repair as above, here on EINST_ANGEBOTNR.
        With Table(SQL)

            For i As Integer = 0 To .Rows.Count - 1

                SQL = "UPDATE EINST_ANGEBOTNR SET STANDART = (CASE WHEN ID = " & .Rows(i)("ID") _
                    & " THEN 1 ELSE 0 END) WHERE STANDART = 1 AND ID_T_KAT_ADRESS = " & .Rows(i)("ID_T_KAT_ADRESS") & ""

                ExecuteSQL(SQL)

            Next
        End With


        '2. Daten
        SQL = "SELECT T_KAT_ADRESS.ID,ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_RECH,T_KAT_ADRESS.LANG)," _
            & "T_KAT_ADRESS.KURZ) AS LANG,EINST_ANGEBOTNR.FORMATNR,ISNULL(EINST_ANGEBOTNR.MANUELL,0) AS MANUELL" _
            & " FROM T_KAT_ADRESS" _
            & " LEFT JOIN EINST_ANGEBOTNR ON EINST_ANGEBOTNR.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID AND EINST_ANGEBOTNR.STANDART = 1" _
            & " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0)=0 AND ISNULL(T_KAT_ADRESS.IST_RECHNUNG,0)=1" _
            & " ORDER BY T_KAT_ADRESS.LDNR"

        ' Lists the same permitted invoice-recipient addresses as the other two grids, each with
        ' its standard offer format if any.
        gcFormatAngebot.DataSource = Table(SQL)

        'Colonnes
        With gvFormatAngebot

            For i = 0 To .Columns.Count - 1

                Select Case .Columns(i).FieldName

                    Case "LANG"

                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).Caption = ColString("1176")

                    Case "FORMATNR"

                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Caption = ColString("1177")
                        .Columns(i).ColumnEdit = FormatColText(20)

                    Case "MANUELL"

                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Caption = ColString("1178")

                    Case Else

                        .Columns(i).Visible = False

                End Select

            Next

        End With

    End Sub

    ''' <summary>
    ''' Shows the single standard number format of one module. pModul picks both the grid and the
    ''' label text, and is quoted by doubling apostrophes before being put into SQL.
    ''' </summary>
    Private Sub RefreshGenNr(pModul As String)

        'Grid Nummern pro Modul
        '------------------------------------

        Dim SQL As String

        '1. HF Standard prüfen
        SQL = "SELECT MAX(ID) AS ID FROM EINST_NR WHERE STANDART = 1 AND MODUL = '" & Replace(pModul, "'", "''") & "' HAVING COUNT(ID) > 1"

        ' Without GROUP BY, the HAVING applies to all standard rows of the module, so this returns
        ' one row only when there are two or more, and none otherwise.
        With Table(SQL)

            If .Rows.Count > 0 Then

                ' Clears the standard flag on every standard row of the module except the highest
                ' ID.
                SQL = "UPDATE EINST_NR SET STANDART = 0 WHERE STANDART = 1 AND MODUL = '" & Replace(pModul, "'", "''") & "' AND ID <> " & .Rows(0)("ID").ToString

                ExecuteSQL(SQL)


            End If

        End With

        Dim Lang As String = ""

        ' These new instances are replaced for the listed modules; an unlisted pModul leaves Lang
        ' empty and binds data to a grid that is not on the form.
        Dim gC As New GridControl
        Dim gV As New GridView

        Select Case pModul

            Case "AUFTRAG"

                Lang = xtpAuftrag.Text
                gC = gcFormatAuftrag
                gV = gvFormatAuftrag

            Case "BELEG"

                Lang = xtpBeleg.Text
                gC = gcFormatBeleg
                gV = gvFormatBeleg

            Case "BM"

                Lang = xtpBM.Text
                gC = gcFormatBM
                gV = gvFormatBM

            Case "LOGBER"

                Lang = xtpLogistikBM.Text
                gC = gcFormatLogistikBM
                gV = gvFormatLogistikBM

            Case "TRANSPORT"

                Lang = xtpTransport.Text
                gC = gcFormatTransport
                gV = gvFormatTransport

            Case "LIEFERSCHEIN"

                Lang = xtpLieferschein.Text
                gC = gcFormatLieferschein
                gV = gvFormatLieferschein

            Case "ANLIEFERBESTAETIGUNG"

                Lang = xtpAnlieferbestatigung.Text
                gC = gcFormatAnlieferbestatigung
                gV = gvFormatAnlieferbestatigung

        End Select


        '2. Daten
        SQL = "SELECT EINST_NR.ID,'" & Replace(Lang, "'", "''") & "' AS LANG,EINST_NR.FORMATNR,ISNULL(EINST_NR.MANUELL,0) AS MANUELL" _
          & " FROM (SELECT 1 AS ID) KOPF LEFT JOIN EINST_NR ON EINST_NR.STANDART = 1 AND EINST_NR.MODUL = '" & Replace(pModul, "'", "''") & "'"

        ' KOPF is a one-row table, so after the repair the result has exactly one row. With no
        ' standard setting, ID and FORMATNR are null and MANUELL is 0. LANG is the tab page text,
        ' with its apostrophes doubled.
        gC.DataSource = Table(SQL)

        'Colonnes
        With gV

            ' Only LANG, FORMATNR and MANUELL stay visible; ID stays in the data but is hidden.
            For i = 0 To .Columns.Count - 1

                Select Case .Columns(i).FieldName

                    Case "LANG"

                        .Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).Caption = ColString("1176")

                    Case "FORMATNR"

                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Caption = ColString("1177")
                        .Columns(i).ColumnEdit = FormatColText(20)

                    Case "MANUELL"

                        .Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).Caption = ColString("1178")

                    Case Else

                        .Columns(i).Visible = False

                End Select

            Next

        End With

    End Sub

End Class
