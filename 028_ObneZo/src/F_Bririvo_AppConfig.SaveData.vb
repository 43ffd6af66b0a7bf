' Stores an app configuration edited in this form: one header row per model, field-layout rows for
' general and filter grids, and multilingual text rows. SaveData first upserts the header, then
' uses the resulting header ID to synchronise the detail tables through SQL MERGE statements
' assembled from grid-generated SELECT fragments. ColorToHEX and IdLiteral turn form values into
' SQL-ready strings for that process. SaveData sets the bolSaved flag, which the FormClosing
' handler reads to decide whether to ask before closing; that handler also persists the grid
' layouts.
Imports DevExpress.XtraEditors.Controls
Imports LanviVo
Imports DorlaVex
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports CalbeTra
Imports ValvaLia

Partial Public Class F_Bririvo_AppConfig
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    ''' <summary>
    ''' Returns False without touching the database when no model is given, otherwise True after all
    ''' statements have run. The steps must stay in this order: the header must exist before any
    ''' detail or text row, because every later statement is keyed by its ID.
    ''' </summary>
    Private Function SaveData(pModelId As Integer) As Boolean
        If pModelId = 0 Then  'Problem!
            Return False
        End If

        WaitCursor.Show(Me)

        Dim rId As Integer = 0
        ' The ID is appended after a literal "0", so model 17 produces "ID_MODELS =017", which SQL
        ' Server reads as the number 17. Only the first matching header is used, and rId stays 0
        ' when the model has none yet.
        Dim d As DataTable = C_Data.Table("SELECT ID FROM JALVEVIA_APP_KONFIG_KOPF WHERE ID_MODELS =0" & pModelId)
        If d.Rows.Count > 0 Then
            rId = CInt(d.Rows(0).Item("ID"))
        End If
        d = Nothing

        ' Writes the header as column/value pairs, mostly taken from form controls. The three
        ' colour columns store "#RRGGBB" text, or DBNull when the colour picker is empty, so an
        ' unset colour clears the column instead of saving black.
        C_Layout.ExecuteFormatSQL("JALVEVIA_APP_KONFIG_KOPF", "ID", rId, New Object(,) {
       {"VERSION", "1.0"}, {"ID_MODELS", pModelId}, {"TO_NEU", uccToNew}, {"TO_EDIT", uccToEdit}, {"TO_LAGERORT", uccLagerort}, {"LANGUAGE", getSelectedLanguages()},
       {"SIN_NEU", uccSinNew}, {"SIN_EDIT", uccSinEdit}, {"SIN_ASSISTENT", uccSinAssistent},
       {"SIN_GALERIE", uccSINGalerie}, {"TO_GALERIE", uccTOGalerie}, {"TDN_GALERIE", uccTDNGalerie},
       {"KARTE_GEO", uccKarteGeo}, {"LFS_PROJECT_ADD_DELETE", uccTDNProjekt}, {"TA_PROJECT_ADD_DELETE", uccTAProjekt},
       {"TDN_GPS_MANUAL", uccTDNKoordManuel}, {"TDN_REST_CALC", uccTDNCalcRest}, {"TO_AUFTRAGSENDE_AUTO", uccTOAuftragEnde},
       {"TO_ZULADEN_FILTER", uccTOZuladenFilter}, {"TDN_BLANKO_DECLINE", uccTDNBlanko}, {"SIN_SPEICHERN_BTN", uccSINSave},
       {"SIN_LOESCHEN_BTN", uccSINDelete}, {"TO_SPEICHERN_BTN", uccTOSave}, {"TO_LOESCHEN_BTN", uccTOdelete},
       {"TDN_GPS_FORCE", uccTDNKoordForce}, {"TDN_STORNO_DECLINE", uccTDNStorno},
       {"TO_VALID", uccTOValid}, {"STAPEL_EDIT", uccStapel},
       {"SIN_CERT_EDIT", uccSINZertEdit}, {"SIN_CERT_ADD_DELETE", uccSINZertAdd},
       {"TO_CERT_EDIT", uccTOZertEdit}, {"TO_CERT_ADD_DELETE", uccTOZertAdd},
       {"TDN_CERT_EDIT", uccTDNZertEdit}, {"TDN_CERT_ADD_DELETE", uccTDNZertAdd},
       {"TO_SINGLE_TDN", uccTOSingleTDN},
       {"TDN_NUMBER_CENTRAL", uccTDNCENTRAL}, {"TDN_INHERIT", uccTDNInherit},
       {"TO_ARTICLE_EDIT", uccTOArtikel}, {"TDN_ARTICLE_EDIT", uccTDNArtikel},
       {"TDN_ZULADEN_DECLINE", uccTDNZuladen},
       {"NEWS_ANZEIGEN", uccShowNews}, {"INFO_ANZEIGEN", uccShowInfo},
       {"TO_SCAN_FELD", uctTOScanFeld},
       {"TRANSPORTMITTEL_1", uctTransportmittel1},
       {"TRANSPORTMITTEL_2", uctTransportmittel2},
       {"TRANSPORTMITTEL_1_MANDATORY", uccTransportmittel1Req},
       {"TRANSPORTMITTEL_2_MANDATORY", uccTransportmittel2Req},
       {"TDN_FELD_GEPRUEFT", uctTDNPrufFeld},
       {"PRETRANSP_TO_MENGE_IN_TDN", uccTOVorfracht},
       {"TDN_KENNZEICHEN_SLIDER", uccTDNSlider},
       {"CNT_VIEW", uccCNTView},
       {"CNT_EDIT", uccCNTEdit},
       {"CNT_COPY", uccCNTCopy},
       {"STORNIERT", uccStorniert},
       {"STORNIERT_MANUELL", uccStorniertManuell},
       {"STORNIERT_ONLINE", uccStorniertOnline},
       {"ANGENOMMEN", uccAngenommen},
       {"ANGENOMMEN_MANUELL", uccAngenommenManuell},
       {"ANGENOMMEN_ONLINE", uccAngenommenOnline},
       {"ABGELEHNT", uccAbgelehnt},
       {"ABGELEHNT_MANUELL", uccAbgelehntManuell},
       {"ABGELEHNT_ONLINE", uccAbgelehntOnline},
       {"UNTERBROCHEN", uccUnterbrochen},
       {"UNTERBROCHEN_MANUELL", uccUnterbrochenManuell},
       {"UNTERBROCHEN_ONLINE", uccUnterbrochenOnline},
       {"ABGEBROCHEN", uccAbgebrochen},
       {"ABGEBROCHEN_MANUELL", uccAbgebrochenManuell},
       {"ABGEBROCHEN_ONLINE", uccAbgebrochenOnline},
       {"AUFTRAGSBEGINN", uccAuftragsbeginn},
       {"AUFTRAGSBEGINN_MANUELL", uccAuftragsbeginnManuell},
       {"AUFTRAGSBEGINN_ONLINE", uccAuftragsbeginnOnline},
       {"AUFTRAGSENDE", uccAuftragsende},
       {"AUFTRAGSENDE_MANUELL", uccAuftragsendeManuell},
       {"AUFTRAGSENDE_ONLINE", uccAuftragsendeOnline},
       {"FAHREINSREVIER", uccFahreInsRevier},
       {"FAHREINSREVIER_MANUELL", uccFahreInsRevierManuell},
       {"FAHREINSREVIER_ONLINE", uccFahreInsRevierOnline},
       {"LFSERSTELLEN", uccLfsErstellen},
       {"LFSERSTELLEN_MANUELL", uccLfsErstellenManuell},
       {"LFSERSTELLEN_ONLINE", uccLfsErstellenOnline},
       {"AMLIEFERORTANGEKOMMEN", uccAmLieferortAngekommen},
       {"AMLIEFERORTANGEKOMMEN_MANUELL", uccAmLieferortAngekommenManuell},
       {"AMLIEFERORTANGEKOMMEN_ONLINE", uccAmLieferortAngekommenOnline},
       {"UNTERSCHRIFT", uccUnterschrift},
       {"UNTERSCHRIFT_MANUELL", uccUnterschriftManuell},
       {"UNTERSCHRIFT_ONLINE", uccUnterschriftOnline},
       {"VERLASSEREVIER", uccVerlasseRevier},
       {"VERLASSEREVIER_MANUELL", uccVerlasseRevierManuell},
       {"VERLASSEREVIER_ONLINE", uccVerlasseRevierOnline},
       {"EXPORTPFAD", uctFilePath},
       {"LOGO_NAME", uctLogoName},
       {"SQL_COMMAND_ARTIKEL", meSQLArtikel.Text},
       {"FARBE_HAUPT", If(Not cpeFarbeHaupt.Color.IsEmpty, ColorToHEX(cpeFarbeHaupt.Color), DBNull.Value)},
       {"FARBE_HAUPT_TEXT", If(Not cpeFarbeText.Color.IsEmpty, ColorToHEX(cpeFarbeText.Color), DBNull.Value)},
       {"FARBE_HINTERGRUND", If(Not cpeFarbeBackground.Color.IsEmpty, ColorToHEX(cpeFarbeBackground.Color), DBNull.Value)},
       {"ANZAHL_PHOTOS", ucnFotoCount}})

        ' This holds the header row ID, not pModelId. For a new header, ExecuteFormatSQL has set
        ' rId to the inserted ID. All detail and text rows are keyed by it.
        Dim ModelId As Integer = rId

        'Sichten Grid Texte speichern          
        Dim slInsertValuesSinger As New List(Of String)

        ' Shared MERGE template for JALVEVIA_APP_KONFIG: {0} takes the UNION ALL source and {1}
        ' takes the IST_FILTER flag. The CTE limits the target to this header and this flag, so
        ' WHEN NOT MATCHED BY SOURCE deletes only this header's rows of the same kind. General
        ' rows and filter rows therefore never remove each other. Rows match on header, field ID
        ' and flag.
        Dim sqlInsert As String =
            " WITH T AS ( SELECT  ID,  ID_JALVEVIA_APP_KONFIG_KOPF , ID_T_JALVEVIA_FELDER ,DATATYPE, ROWNUMBER_DETAIL,ROWNUMBER_OVERVIEW ,  ROWNUMBER_MAP_TOOLTIP, " &
            "  ZEILENUMBRUCH_DETAIL, ZEILENUMBRUCH_OVERVIEW ,  ZEILENUMBRUCH_MAP_TOOLTIP, " &
            "  BEZEICHNUNG, READONLY, MANDATORY_STATUS,BARCODE, USER_EDIT,DEFAULT_VALUE, SQL_VALUE, VALUE_DISPLAY, SQL , IST_FILTER     " &
            "FROM JALVEVIA_APP_KONFIG WHERE ISNULL(JALVEVIA_APP_KONFIG.IST_FILTER,0) = {1} And ID_JALVEVIA_APP_KONFIG_KOPF=0" & ModelId & " )  " &
            "MERGE T AS target USING ({0} ) AS Source   " &
            "ON (target.ID_JALVEVIA_APP_KONFIG_KOPF = Source.ID_KOPF And target.ID_T_JALVEVIA_FELDER = Source.ID And  target.IST_FILTER = Source.IST_FILTER  ) " &
            " WHEN Not MATCHED BY target THEN " &
            " INSERT (ID_JALVEVIA_APP_KONFIG_KOPF, ID_T_JALVEVIA_FELDER, DATATYPE, ROWNUMBER_DETAIL, ROWNUMBER_OVERVIEW,  ROWNUMBER_MAP_TOOLTIP , " &
            "BEZEICHNUNG, READONLY, ZEILENUMBRUCH_DETAIL, ZEILENUMBRUCH_OVERVIEW,  " &
            " ZEILENUMBRUCH_MAP_TOOLTIP,  MANDATORY_STATUS,BARCODE,  USER_EDIT, DEFAULT_VALUE, SQL_VALUE,VALUE_DISPLAY,  SQL ,IST_FILTER )  " &
            "VALUES  ( ID_KOPF, ID, DATATYPE, ROWNUMBER_DETAIL, ROWNUMBER_OVERVIEW,  ROWNUMBER_MAP_TOOLTIP,  BEZEICHNUNG, READONLY, " &
            "ZEILENUMBRUCH_DETAIL, ZEILENUMBRUCH_OVERVIEW,   ZEILENUMBRUCH_MAP_TOOLTIP,  MANDATORY_STATUS, BARCODE, " &
            "USER_EDIT, DEFAULT_VALUE, SQL_VALUE, VALUE_DISPLAY,  SQL, IST_FILTER )  " &
            "WHEN MATCHED  THEN  " &
            "UPDATE SET target.DATATYPE = Source.DATATYPE , target.ROWNUMBER_DETAIL = Source.ROWNUMBER_DETAIL , target.ROWNUMBER_OVERVIEW = Source.ROWNUMBER_OVERVIEW , target.ROWNUMBER_MAP_TOOLTIP = Source.ROWNUMBER_MAP_TOOLTIP , " &
            "target.BEZEICHNUNG = Source.BEZEICHNUNG , target.READONLY = Source.READONLY , " &
            "target.ZEILENUMBRUCH_DETAIL = Source.ZEILENUMBRUCH_DETAIL , target.ZEILENUMBRUCH_OVERVIEW = Source.ZEILENUMBRUCH_OVERVIEW , target.ZEILENUMBRUCH_MAP_TOOLTIP = Source.ZEILENUMBRUCH_MAP_TOOLTIP , " &
            "target.MANDATORY_STATUS = Source.MANDATORY_STATUS , target.BARCODE = Source.BARCODE , target.USER_EDIT = Source.USER_EDIT , " &
            "target.DEFAULT_VALUE = Source.DEFAULT_VALUE , target.SQL_VALUE = Source.SQL_VALUE , target.VALUE_DISPLAY = Source.VALUE_DISPLAY ," &
            " target.SQL = Source.SQL,  target.IST_FILTER = Source.IST_FILTER  " &
            "WHEN Not MATCHED BY Source  " &
            "THEN  " &
            " DELETE; "

        '1. add new General field based on TO   
        slInsertValuesSinger.AddRange(ucTOgrid.GetSqlData(False))

        '2. add new General field based on TDN
        slInsertValuesSinger.AddRange(ucTDNgrid.GetSqlData(False))

        '3. add new General fields based on SIN
        slInsertValuesSinger.AddRange(ucSINgrid.GetSqlData(False))

        '3.1 add new General fields based on VTR
        slInsertValuesSinger.AddRange(ucVertragGrid.GetSqlData(False))

        Dim sqlInsertValuesSinger As String = ""
        ' An empty grid set cannot be expressed as a MERGE source, because USING () would be
        ' invalid SQL. Instead, every general (non-filter) row of the header is deleted directly.
        ' The ISNULL matches the CTE's own test, so rows with a NULL flag count as general here
        ' too.
        If slInsertValuesSinger.Count = 0 Then
            C_Data.ExecuteSQL("DELETE FROM JALVEVIA_APP_KONFIG WHERE ISNULL(IST_FILTER,0) = 0 AND ID_JALVEVIA_APP_KONFIG_KOPF = @ID", C_Data.ParBindInt32("ID", ModelId))
        Else
            ' The fragments from GetSqlData are joined first and then formatted with the header
            ' ID, so {0} inside each fragment becomes that ID. The combined text is then passed as
            ' an argument to the template's {0}, with "0" marking the general rows.
            sqlInsertValuesSinger = String.Format(String.Join(" UNION ALL ", slInsertValuesSinger.ToList()), ModelId)
            C_Data.ExecuteSQL(String.Format(sqlInsert, sqlInsertValuesSinger, "0"))
        End If

        'Filterbars speichern
        slInsertValuesSinger.Clear()
        ' The filter grids supply fragments with the filter flag set. They go through the same
        ' template with "1", so this second MERGE only touches rows whose IST_FILTER is 1.
        slInsertValuesSinger.AddRange(ucTOgridFilter.GetSqlData(True))
        slInsertValuesSinger.AddRange(ucSINgridFilter.GetSqlData(True))
        If slInsertValuesSinger.Count = 0 Then
            ' Uses the same "=0" prefix as the header lookup, so header 5 becomes "=05". Only rows
            ' flagged exactly 1 are removed here.
            C_Data.ExecuteSQL("DELETE FROM JALVEVIA_APP_KONFIG WHERE IST_FILTER =1 And ID_JALVEVIA_APP_KONFIG_KOPF =0" & ModelId)
        Else
            sqlInsertValuesSinger = String.Format(String.Join(" UNION ALL ", slInsertValuesSinger.ToArray), ModelId)
            C_Data.ExecuteSQL(String.Format(sqlInsert, sqlInsertValuesSinger, "1"))
        End If


        Dim slInsertText As New List(Of String)
        ' A text grid with no data rows means every text row of this header is deleted. Note that
        ' when rows exist but all of them fail validation, the else branch runs and nothing is
        ' written at all, so existing text rows stay untouched.
        If gvText.DataRowCount = 0 Then
            C_Data.Table("DELETE FROM JALVEVIA_APP_KONFIG_TEXT WHERE ID_JALVEVIA_APP_KONFIG_KOPF = " & ModelId)
        Else
            ' Walks the rows by visible index and converts each index to a row handle for cell
            ' access. ValidTextDataRow is still given the index i, not the handle.
            For i As Integer = 0 To gvText.RowCount - 1
                Dim iRowHandle = gvText.GetRowHandle(i)
                ' Skips positions that have no underlying DataRow, as well as rows that
                ' ValidTextDataRow rejects. Only the remaining rows become SELECT fragments of the
                ' MERGE source.
                If gvText.GetDataRow(iRowHandle) IsNot Nothing AndAlso Me.ValidTextDataRow(i) Then
                    ' Each row becomes "SELECT id ID, header ID_KOPF, ..." with one aliased column
                    ' per text field. An empty cell becomes NULL; otherwise the value is wrapped
                    ' as an N'...' Unicode literal with its single quotes doubled, so it's becomes
                    ' N'it''s'. The ID goes through IdLiteral, so a blank or non-numeric ID
                    ' becomes 0.
                    slInsertText.Add("SELECT " & IdLiteral(gvText.GetRowCellValue(iRowHandle, "ID")) & " ID," & ModelId & " ID_KOPF," &
                                    If(gvText.GetRowCellValue(iRowHandle, "MODUL").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "MODUL").ToString(), "'", "''") & "'") & " MODUL," &
                                    If(gvText.GetRowCellValue(iRowHandle, "QUELLE").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "QUELLE").ToString(), "'", "''") & "'") & " QUELLE," &
                                    If(gvText.GetRowCellValue(iRowHandle, "NAME").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "NAME").ToString(), "'", "''") & "'") & " NAME," &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT").ToString(), "'", "''") & "'") & " TEXT, " &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_EN").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_EN").ToString(), "'", "''") & "'") & " TEXT_EN , " &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_CS").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_CS").ToString(), "'", "''") & "'") & " TEXT_CS , " &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_SK").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_SK").ToString(), "'", "''") & "'") & " TEXT_SK , " &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_HR").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_HR").ToString(), "'", "''") & "'") & " TEXT_HR , " &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_SL").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_SL").ToString(), "'", "''") & "'") & " TEXT_SL , " &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_HU").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_HU").ToString(), "'", "''") & "'") & " TEXT_HU , " &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_RU").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_RU").ToString(), "'", "''") & "'") & " TEXT_RU , " &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_PL").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_PL").ToString(), "'", "''") & "'") & " TEXT_PL , " &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_IT").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_IT").ToString(), "'", "''") & "'") & " TEXT_IT , " &
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_NL").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_NL").ToString(), "'", "''") & "'") & " TEXT_NL ,  " & _
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_BG").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_BG").ToString(), "'", "''") & "'") & " TEXT_BG ,  " & _
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_RS").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_RS").ToString(), "'", "''") & "'") & " TEXT_RS ,  " & _
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_MK").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_MK").ToString(), "'", "''") & "'") & " TEXT_MK ,  " & _
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_BA").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_BA").ToString(), "'", "''") & "'") & " TEXT_BA ,  " & _
                                    If(gvText.GetRowCellValue(iRowHandle, "TEXT_RO").ToString() = "", "NULL", "N'" & Replace(gvText.GetRowCellValue(iRowHandle, "TEXT_RO").ToString(), "'", "''") & "'") & " TEXT_RO   "
                                    )
                End If
            Next
            ' Reuses both string variables for the text MERGE. The general-field template is no
            ' longer needed at this point.
            If slInsertText.Count > 0 Then
                sqlInsertValuesSinger = String.Join(" UNION ALL ", slInsertText.ToList())
                ' The CTE limits the target to this header's text rows, so rows missing from the
                ' grid are deleted only within this header. Rows match on header, NAME, MODUL and
                ' QUELLE; the ID column in the source does not take part in matching. Because the
                ' match uses plain equality, a row whose MODUL or QUELLE is NULL never matches.
                ' Such a row is deleted and inserted again on every save, which gives it a new ID.
                sqlInsert =
                " WITH T AS ( SELECT  ID, ID_JALVEVIA_APP_KONFIG_KOPF ID_KOPF , NAME, MODUL, QUELLE  ,TEXT" & ",TEXT_EN" & ",TEXT_CS" & ",TEXT_SK" & ",TEXT_HR" & ",TEXT_SL" & ",TEXT_HU" & ",TEXT_RU" & ",TEXT_PL" & ",TEXT_IT" & ",TEXT_NL" & ",TEXT_BG" & ",TEXT_RS" & ",TEXT_MK" & ",TEXT_BA" & ",TEXT_RO " &
                "  FROM JALVEVIA_APP_KONFIG_TEXT WHERE ID_JALVEVIA_APP_KONFIG_KOPF=0" & ModelId & " )  " &
                "MERGE T AS target USING ( " & sqlInsertValuesSinger & " ) AS Source   " &
                "ON (target.ID_KOPF = Source.ID_KOPF AND target.NAME = Source.NAME AND target.MODUL = Source.MODUL AND target.QUELLE = Source.QUELLE ) " &
                " WHEN NOT MATCHED BY target THEN " &
                " INSERT ( ID_KOPF , NAME, MODUL,QUELLE " & ",TEXT" & ",TEXT_EN" & ",TEXT_CS" & ",TEXT_SK" & ",TEXT_HR" & ",TEXT_SL" & ",TEXT_HU" & ",TEXT_RU" & ",TEXT_PL" & ",TEXT_IT" & ",TEXT_NL" & ",TEXT_BG" & ",TEXT_RS" & ",TEXT_MK" & ",TEXT_BA" & ",TEXT_RO" & " ) VALUES ( ID_KOPF , NAME, MODUL " & ",QUELLE " & ",TEXT" & ",TEXT_EN" & ",TEXT_CS" & ",TEXT_SK" & ",TEXT_HR" & ",TEXT_SL" & ",TEXT_HU" & ",TEXT_RU" & ",TEXT_PL" & ",TEXT_IT" & ",TEXT_NL" & ",TEXT_BG" & ",TEXT_RS" & ",TEXT_MK" & ",TEXT_BA" & ",TEXT_RO" & " )  " &
                "WHEN MATCHED  " &
                "THEN  " &
                "UPDATE SET target.NAME = Source.NAME  " &
                ", target.TEXT = Source.TEXT  " &
                ", target.TEXT_EN = Source.TEXT_EN  " &
                ", target.TEXT_CS = Source.TEXT_CS  " &
                ", target.TEXT_SK = Source.TEXT_SK  " &
                ", target.TEXT_HR = Source.TEXT_HR  " &
                ", target.TEXT_SL = Source.TEXT_SL  " &
                ", target.TEXT_HU = Source.TEXT_HU  " &
                ", target.TEXT_RU = Source.TEXT_RU  " &
                ", target.TEXT_PL = Source.TEXT_PL  " &
                ", target.TEXT_IT = Source.TEXT_IT  " &
                ", target.TEXT_NL = Source.TEXT_NL  " &
                ", target.TEXT_BG = Source.TEXT_BG  " &
                ", target.TEXT_RS = Source.TEXT_RS  " &
                ", target.TEXT_MK = Source.TEXT_MK  " &
                ", target.TEXT_BA = Source.TEXT_BA  " &
                ", target.TEXT_RO = Source.TEXT_RO  " &
                "WHEN NOT MATCHED BY Source  " &
                "THEN  " &
                " DELETE; "

                C_Data.ExecuteSQL(sqlInsert)
            End If
        End If


        ' bolSaved is only set after every statement has executed. The closing handler relies on
        ' it to skip the unsaved-changes prompt.
        WaitCursor.Close()
        bolSaved = True
        Return True
    End Function

    ''' <summary>
    ''' Formats the red, green and blue channels as two-digit uppercase hex and drops alpha. For
    ''' example, Color.FromArgb(255, 128, 0) becomes "#FF8000".
    ''' </summary>
    Private Function ColorToHEX(c As Color) As String
        Dim HexStr As String
        Try
            HexStr = "#" + c.R.ToString("X2") + c.G.ToString("X2") + c.B.ToString("X2")
        Catch ex As Exception
            ' The fallback is the four-character text "NULL", not DBNull. Whatever receives this
            ' value gets that string.
            HexStr = "NULL"
        End Try
        Return HexStr
    End Function

    ''' <summary>
    ''' Produces an integer literal that is safe to splice into SQL text. Parsing uses invariant
    ''' culture and allows a sign and surrounding spaces, so " 42" gives "42". Nothing, DBNull
    ''' (whose ToString is empty) and non-numeric text like "abc" all give "0", as does any value
    ''' outside the Long range.
    ''' </summary>
    Private Function IdLiteral(value As Object) As String
        Dim n As Long = 0
        If value Is Nothing OrElse Not Long.TryParse(value.ToString(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, n) Then
            n = 0
        End If
        Return n.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Closing is refused outright while the edit toggle is checked. Otherwise the user may be
    ''' asked to confirm unsaved changes, and finally the grid layouts are persisted and the MDI
    ''' host is notified.
    ''' </summary>
    Private Sub F_Bririvo_AppConfig_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If btsiEdit.Checked Then
            e.Cancel = True
            Exit Sub
        End If

        ' The Name of bsiModelle is read as the current model ID; a non-numeric name counts as 0,
        ' so no prompt appears. IIf evaluates both branches, and And evaluates both conditions.
        ' The prompt only shows for a positive model ID when SaveData has not succeeded.
        If CInt(IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)) > 0 And Not bolSaved Then
            If C_MssgBox.Meldung("SI-LG-05", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Saves the layout of all seven grids shown on the form. This only runs after both cancel
        ' checks have passed, so a cancelled close stores nothing.
        C_Position.SaveFormDX(Me, {ucTOgrid.gcJALVEVIA, ucTDNgrid.gcJALVEVIA, ucSINgrid.gcJALVEVIA, ucTOgridFilter.gcJALVEVIA, ucSINgridFilter.gcJALVEVIA, gcText, ucVertragGrid.gcJALVEVIA})
        ' Runs last, after the layouts are saved, and passes the form's own window handle so the
        ' MDI host can deal with this child.
        c_mdi.MDIFormClose(MyBase.Handle, False, 0)
    End Sub
End Class
