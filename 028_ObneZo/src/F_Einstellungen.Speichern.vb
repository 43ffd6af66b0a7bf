' Writes the settings of whichever tab page is open when the ribbon Save button is clicked, all
' within one handler of this partial settings form. Check boxes, text fields and radio groups go
' to the options store through C_Optionen.SetNumber and SetText. The grids of number formats,
' licence modules and map providers are written with SQL built here and run through C_Data. Checks
' run before the table writes they guard, and a failed check leaves the handler at once, without
' clearing the edit flag or running the refreshes. A save that gets through clears the edit flag,
' re-enables the buttons, reloads C_AppSettings and refreshes the shared pages.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports LanreTo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DorlaVex
Imports DevExpress.XtraGrid.Views.Grid
Imports C_Layout = LanviVo.C_Layout

Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Only the page selected in xtcSetting is saved. Its branch is chosen by comparing that page's
    ''' Name with each known page, and a page that matches none of them falls into the path branch
    ''' at the end. Validation failures use Exit Sub and skip the common tail below the Select;
    ''' every other path reaches it.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Reused by several branches for the text of the current statement. In the licence loop an
        ' empty value means that no statement runs for that row.
        Dim strStatement As String
        ' The cast to Control gives access to Name, so the selected page is matched by its name.
        Select Case CType(xtcSetting.SelectedTabPage, Control).Name
            Case xtpAllgemein.Name
                ' IIf returns Object, so the checked state becomes 1 or 0 before it is stored as a
                ' number; most flags in this handler follow the same pattern.
                C_Optionen.SetNumber("ADRNR_SICHTBARKEIT_DREHEN", IIf(uccADRAcl.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("ADRNR_EINDEUTIG_ACL", IIf(uccADRUniq.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("KLR_IZ_REFRESH", IIf(uccKLR_IZ_Refresh.ValueChecked = True, 1, 0))
                ' The UID check flag and its URL are stored independently, so the URL is written
                ' even when the check box is off.
                C_Optionen.SetNumber("WEBAPI_UID_CHECK", IIf(uccADReVART.ValueChecked = True, 1, 0))
                C_Optionen.SetText("WEBAPI_UID_URL", uctADReVARTUrl.Value)
                C_Optionen.SetNumber("CHECK_SETTINGS_ON_START", IIf(uccNgSettingsCheckOnStart.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("MODULE_MESSANGER", IIf(uccMessangerActive.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("MODULE_TASK", IIf(uccTaskActive.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("LOSCHEN_BMREGS", IIf(uccLoschenBMREGS.ValueChecked = True, 1, 0))
                ' The first checked box among 10, 25, 50 and 75 wins, and 100 is the fallback when
                ' none of those four is checked. Example: with 10 unchecked and 25 checked the
                ' value is 25; with all four unchecked it is 100, so the 100 option needs no test
                ' of its own.
                C_Optionen.SetNumber("PDFQUALITY", IIf(uccPdfQuality10.ValueChecked = True, 10, IIf(uccPdfQuality25.ValueChecked = True, 25, IIf(uccPdfQuality50.ValueChecked = True, 50, IIf(uccPdfQuality75.ValueChecked = True, 75, 100)))))
                ' Stored as text, "ACL" when the box is checked and "DB" otherwise; the machine
                ' number setting on the next line uses the same two values.
                C_Optionen.SetText("ARTIKEL_NR_UNQ_OVER", IIf(uccArtNrOrgEinheit.ValueChecked = True, "ACL", "DB"))
                C_Optionen.SetText("MASCH_NR_UNQ_OVER", IIf(uccMaschNrOrgEinheit.ValueChecked = True, "ACL", "DB"))
                ' Prefixing "0" lets an empty field convert to 0 instead of failing, and "8"
                ' becomes "08", which converts to 8. The valid-days field uses the same prefix.
                C_Optionen.SetNumber("APP_PASSWORD_MIN_LENGTH", CInt("0" & ucnPswMinimumLength.Value))
                C_Optionen.SetNumber("APP_PASSWORD_VALID_DAYS", CInt("0" & ucnPswValidDays.Value))
                ' The password rule flags are saved independently of each other and of the length
                ' values above; nothing here checks that they fit together.
                C_Optionen.SetNumber("APP_PASSWORD_CHECK", IIf(uccPswCheck.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("APP_PASSWORD_LOWERCASE", IIf(uccPswLowercase.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("APP_PASSWORD_UPPERCASE", IIf(uccPswUppercase.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("APP_PASSWORD_DIGITS", IIf(uccPswDigits.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("APP_PASSWORD_SPECIALCHAR", IIf(uccPswSpecialCharact.ValueChecked = True, 1, 0))

            Case xtpAppearance.Name
                ' The appearance control stores its own values first, and the user layout is
                ' refreshed only afterwards, so it is rebuilt from what was just saved.
                ucAppAussehen.SaveData()
                ucAppAussehen.RefreshUserLayout()
            Case xtpSyncPathAdr.Name
                ' The Tag of bbiNeu carries the mode of the sync path page: "NEW" adds the export
                ' path as a further entry, and any other value edits the focused entry.
                If CType(bbiNeu, DevExpress.XtraBars.BarItem).Tag = "NEW" Then
                    ' The new key is the base name with the current row count appended, or with
                    ' nothing appended when the grid is empty. Example: 0 rows give
                    ' "ADR_EXPORT_XML", and 2 rows give "ADR_EXPORT_XML2".
                    C_Optionen.SetText("ADR_EXPORT_XML" & IIf(gvSyncPathAdr.DataRowCount = 0, "", gvSyncPathAdr.DataRowCount), ucPathSyncExport.Value)
                Else
                    ' A negative handle means no data row is focused, and then the export path is
                    ' not written at all.
                    If gvSyncPathAdr.FocusedRowHandle >= 0 Then
                        ' The key to update is read from the focused row, so the edited path
                        ' replaces the value of that entry.
                        Dim strProp As String = gvSyncPathAdr.GetDataRow(gvSyncPathAdr.FocusedRowHandle).Item("PROPERTY_NAME").ToString
                        ' With a single row the key is forced back to the base name, so the only
                        ' entry lands on the unnumbered key whatever its PROPERTY_NAME says.
                        If gvSyncPathAdr.DataRowCount = 1 Then strProp = "ADR_EXPORT_XML"
                        C_Optionen.SetText(strProp, ucPathSyncExport.Value)
                    End If
                End If
                ' The import path has a single key and is written in both modes, independently of
                ' the grid.
                C_Optionen.SetText("ADR_IMPORT_XML", ucPathSyncImport.Value)
                ' Reloads the grid so that a newly added key shows up as its own row.
                RefreshSyncAdrPath()
            Case xtpSyncPathWPV.Name
                ' The WPV page mirrors the address page, except that its import path is written
                ' before the export entry.
                C_Optionen.SetText("WPV_IMPORT_XML", ucPathSyncWPVimp.Value)
                If CType(bbiNeu, DevExpress.XtraBars.BarItem).Tag = "NEW" Then
                    ' The numbering matches the address page: 0 rows give "WPV_EXPORT_XML", and 3
                    ' rows give "WPV_EXPORT_XML3".
                    C_Optionen.SetText("WPV_EXPORT_XML" & IIf(gvSyncPathWPV.DataRowCount = 0, "", gvSyncPathWPV.DataRowCount), ucPathSyncWPVexp.Value)
                Else
                    If gvSyncPathWPV.FocusedRowHandle >= 0 Then
                        Dim strProp As String = gvSyncPathWPV.GetDataRow(gvSyncPathWPV.FocusedRowHandle).Item("PROPERTY_NAME").ToString
                        ' As on the address page, a single row is written to the unnumbered base
                        ' key.
                        If gvSyncPathWPV.DataRowCount = 1 Then strProp = "WPV_EXPORT_XML"
                        C_Optionen.SetText(strProp, ucPathSyncWPVexp.Value)
                    End If
                End If
                RefreshSyncWPVPath()
            Case xtpLicence.Name
                ' Rows are visited by visible index and turned into handles, so only rows that the
                ' grid currently lists are saved.
                For i As Integer = 0 To gvLicence.RowCount - 1
                    Dim dr As DataRowView = CType(gvLicence.GetRow(gvLicence.GetRowHandle(i)), DataRowView)
                    ' An empty ANZAHL cell counts as 0. This includes a null cell, whose ToString
                    ' is empty.
                    Dim anzahl As Integer = CInt(IIf(dr("ANZAHL").ToString = "", 0, dr("ANZAHL")))
                    ' Looks up the stored row for this module name. Single quotes are doubled so
                    ' that a name containing ' stays inside the literal.
                    Dim dtAktuel As DataTable = C_Data.Table("SELECT ID FROM LIZENZ_MODULE WHERE MODULE = '" & dr("MODULE").ToString.Replace("'", "''") & "'")
                    ' The outcome depends on whether a stored row exists and whether the count is
                    ' 0. Example: with no row and count 0 nothing happens; with no row and count 3
                    ' the module is inserted; with a row and count 0 it is deleted; with a row and
                    ' count 3 its count and change date are updated.
                    If dtAktuel.Rows.Count = 0 Then
                        If anzahl = 0 Then
                            strStatement = ""
                        Else
                            strStatement = "INSERT INTO LIZENZ_MODULE (MODULE,ANZAHL) VALUES ('" & dr("MODULE").ToString.Replace("'", "''") & "'," & anzahl & ")"
                        End If
                    Else
                        If anzahl = 0 Then
                            ' A count of 0 removes the row rather than storing zero, so each
                            ' module the grid lists ends up with either no row or a non-zero
                            ' count.
                            strStatement = "DELETE FROM LIZENZ_MODULE WHERE ID = " & dtAktuel.Rows(0)("ID")
                        Else
                            ' Only the first matching ID is used when the lookup returns more than
                            ' one row.
                            strStatement = "UPDATE LIZENZ_MODULE SET ANZAHL = " & anzahl & ",DATUM_ANDERUNG = GETDATE() WHERE ID = " & dtAktuel.Rows(0)("ID")
                        End If
                    End If
                    ' An empty statement is the case of no row and count 0, which needs no
                    ' database call.
                    If strStatement <> "" Then C_Data.ExecuteSQL(strStatement)
                    dtAktuel = Nothing
                Next
                ' Reloads the licence grid from the table, so deleted modules disappear and new
                ' ones show their IDs.
                RefreshLizenz()
            Case xtpVertrag.Name
                ' These three flags are written before the grid checks below, so they are kept
                ' even when a check then ends the handler.
                C_Optionen.SetNumber("VERTRAG_PREIS_LEER", IIf(uccVertragPreisLeer.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("VERTRAG_POS_BEZ_AKTUAL", IIf(uccPosBezAktual.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("VERTRAG_MANDANT_ZERT", IIf(uccMandantZert.ValueChecked = True, 1, 0))
                ' Commits a cell that is still being edited, so the required check and the loops
                ' below see its value instead of the old one.
                gvFormatVertrag.CloseEditor()
                ' A failed required check ends the handler here, before the table is touched, and
                ' skips the common tail, so the edit flag stays set.
                If C_Layout.RequiredCheckDX("", gcVertrag, True, xtpVertrag) = False Then Exit Sub

                For i As Integer = 0 To gvFormatVertrag.RowCount - 1
                    Dim formatnr As String = (gvFormatVertrag.GetRowCellValue(gvFormatVertrag.GetRowHandle(i), "FORMATNR")).ToString
                    ' Rejects a format that contains any of the nine characters < > : " / \ | ? *,
                    ' which Windows does not allow in file names. All rows are checked before
                    ' anything is written, so one bad row leaves the table unchanged.
                    If InStr(formatnr, "<") <> 0 Or InStr(formatnr, ">") <> 0 Or InStr(formatnr, ":") <> 0 Or InStr(formatnr, """") <> 0 Or InStr(formatnr, "/") <> 0 Or InStr(formatnr, "\") <> 0 Or InStr(formatnr, "|") <> 0 Or InStr(formatnr, "?") <> 0 Or InStr(formatnr, "*") <> 0 Then
                        ' The message is shown once, for the first offending row, and nothing
                        ' further on this page is saved.
                        C_MssgBox.Meldung("FE-GL-88", ucMssgBoxTyp.ucOKKopieren, "", "")
                        Exit Sub
                    End If
                Next

                ' Clears the default mark on every contract format of every address. The loop
                ' below sets it back to 1 for the rows in the grid, so a stored format that no
                ' longer appears there stays non-default.
                C_Data.ExecuteSQL("UPDATE EINST_VERTRAGNR SET STANDART = 0")

                For i As Integer = 0 To gvFormatVertrag.RowCount - 1
                    Dim formatnr As String = (gvFormatVertrag.GetRowCellValue(gvFormatVertrag.GetRowHandle(i), "FORMATNR")).ToString
                    ' AndAlso keeps a null cell from reaching CBool, so a missing MANUELL value
                    ' counts as False.
                    Dim manuell As Boolean = CBool(Not IsDBNull(gvFormatVertrag.GetRowCellValue(gvFormatVertrag.GetRowHandle(i), "MANUELL")) AndAlso gvFormatVertrag.GetRowCellValue(gvFormatVertrag.GetRowHandle(i), "MANUELL"))
                    Dim eingabe As Boolean = CBool(Not IsDBNull(gvFormatVertrag.GetRowCellValue(gvFormatVertrag.GetRowHandle(i), "EINGABE")) AndAlso gvFormatVertrag.GetRowCellValue(gvFormatVertrag.GetRowHandle(i), "EINGABE"))
                    ' A stored row matches on its address ID and on the exact bytes of the format
                    ' text. Casting both sides to VARBINARY makes the match independent of the
                    ' column collation, so "VN-01" and "vn-01" count as different formats.
                    strStatement = "SELECT ID FROM EINST_VERTRAGNR WHERE ID_T_KAT_ADRESS = " & gvFormatVertrag.GetRowCellValue(gvFormatVertrag.GetRowHandle(i), "ID").ToString & " AND CAST(FORMATNR AS VARBINARY(MAX)) = CAST( N'" & formatnr.Replace("'", "''") & "' AS VARBINARY(MAX))"
                    Dim dt As DataTable = C_Data.Table(strStatement)
                    ' With no match the format is inserted for this address as the default. A
                    ' match is marked as the default again and gets the current manual flag.
                    If dt.Rows.Count = 0 Then
                        strStatement = "INSERT INTO EINST_VERTRAGNR (FORMATNR,STANDART,MANUELL,ID_T_KAT_ADRESS) VALUES ('" & formatnr.Replace("'", "''") & "',1," & IIf(manuell = True, 1, 0) & "," & gvFormatVertrag.GetRowCellValue(gvFormatVertrag.GetRowHandle(i), "ID").ToString & ")"
                    Else
                        strStatement = "UPDATE EINST_VERTRAGNR SET STANDART=1,MANUELL=" & IIf(manuell = True, 1, 0) & " WHERE ID = " & dt.Rows(0).Item("ID")
                    End If
                    C_Data.ExecuteSQL(strStatement)
                    dt = Nothing
                    ' The input flag belongs to the address itself, so it is updated for every
                    ' grid row, whether the format row was inserted or updated.
                    strStatement = "UPDATE T_KAT_ADRESS SET IST_VERTRAGNR_EINGABE = " & IIf(eingabe = True, 1, 0) & " WHERE ID = " & gvFormatVertrag.GetRowCellValue(gvFormatVertrag.GetRowHandle(i), "ID").ToString
                    C_Data.ExecuteSQL(strStatement)
                Next
                ' Reloads the contract grid so that inserted rows show their new IDs.
                RefreshGenVertragNr()
            Case xtpVermarktung.Name
                ' Commits the cell being edited, as on the contract page, so the required check
                ' and the loops see the current text.
                gvFormatRech.CloseEditor()
                If C_Layout.RequiredCheckDX("", gcSonstigeVermarktung, True, xtpVermarktung) = False Then Exit Sub
                ' The same character check as for contract formats; it ends the handler before any
                ' invoice format is changed.
                For i As Integer = 0 To gvFormatRech.RowCount - 1
                    Dim formatnr As String = (gvFormatRech.GetRowCellValue(gvFormatRech.GetRowHandle(i), "FORMATNR")).ToString
                    If InStr(formatnr, "<") <> 0 Or InStr(formatnr, ">") <> 0 Or InStr(formatnr, ":") <> 0 Or InStr(formatnr, """") <> 0 Or InStr(formatnr, "/") <> 0 Or InStr(formatnr, "\") <> 0 Or InStr(formatnr, "|") <> 0 Or InStr(formatnr, "?") <> 0 Or InStr(formatnr, "*") <> 0 Then
                        C_MssgBox.Meldung("FE-GL-88", ucMssgBoxTyp.ucOKKopieren, "", "")
                        Exit Sub
                    End If
                Next

                ' Clears the default mark on all invoice formats; the loop below sets it back for
                ' the rows that are listed.
                C_Data.ExecuteSQL("UPDATE EINST_RECHNR SET STANDART = 0")

                For i As Integer = 0 To gvFormatRech.RowCount - 1
                    Dim formatnr As String = (gvFormatRech.GetRowCellValue(gvFormatRech.GetRowHandle(i), "FORMATNR")).ToString
                    Dim manuell As Boolean = CBool(Not IsDBNull(gvFormatRech.GetRowCellValue(gvFormatRech.GetRowHandle(i), "MANUELL")) AndAlso gvFormatRech.GetRowCellValue(gvFormatRech.GetRowHandle(i), "MANUELL"))
                    ' The grid already carries the IDs of the setting row and of its counter row.
                    ' Prefixing "0" turns a missing ID into 0, which marks the row as not yet
                    ' stored.
                    Dim idEinst As Integer = CInt("0" & (gvFormatRech.GetRowCellValue(gvFormatRech.GetRowHandle(i), "ID_EINST_RECHNR")).ToString)
                    Dim idNummer As Integer = CInt("0" & (gvFormatRech.GetRowCellValue(gvFormatRech.GetRowHandle(i), "ID_EINST_RECHNR_NUM")).ToString)
                    ' The last used number is read as text and goes into the SQL without quotes,
                    ' so it is normalised first.
                    Dim nummer As String = (gvFormatRech.GetRowCellValue(gvFormatRech.GetRowHandle(i), "LAST_NUMMER")).ToString
                    If nummer <> "" Then
                        ' Parsing with the invariant culture and writing the number back strips
                        ' spaces and leading zeros. Example: " 0042 " becomes "42". Text that is
                        ' not a whole number makes Long.Parse throw.
                        nummer = Long.Parse(nummer.Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
                    End If
                    ' Unlike the contract page, invoice rows are matched by their stored ID rather
                    ' than by their text, so a changed FORMATNR updates the existing row.
                    If idEinst = 0 Then
                        ' OUTPUT INSERTED.ID returns the new key as a one-row result. That is why
                        ' this insert runs through C_Data.Table and not ExecuteSQL: the key is
                        ' needed for the counter row below.
                        strStatement = "INSERT INTO EINST_RECHNR (FORMATNR,STANDART,MANUELL,ID_T_KAT_ADRESS) OUTPUT INSERTED.ID VALUES ('" & formatnr.Replace("'", "''") & "',1," & IIf(manuell = True, 1, 0) & "," & (gvFormatRech.GetRowCellValue(gvFormatRech.GetRowHandle(i), "ID")).ToString & ")"
                        idEinst = DorlaVex.C_Data.Table(strStatement).Rows(0).Item(0)
                    Else
                        strStatement = "UPDATE EINST_RECHNR SET STANDART=1  ,MANUELL=" & IIf(manuell = True, 1, 0) & " ,FORMATNR=" & "'" & formatnr.Replace("'", "''") & "'" & " WHERE ID = " & idEinst
                        C_Data.ExecuteSQL(strStatement)
                    End If
                    ' With no counter row and no number, nothing is written. With no counter row
                    ' and a number, a counter row is inserted under idEinst. An existing counter
                    ' row is updated, and an empty number is stored as NULL. Example: idNummer 0
                    ' and nummer "42" insert the pair (idEinst, 42).
                    If idNummer = 0 Then
                        If nummer <> "" Then
                            C_Data.ExecuteSQL("INSERT INTO EINST_RECHNR_NUM (ID_EINST_RECHNR,LAST_NUMMER) VALUES (" & idEinst & "," & nummer & ")")
                        End If
                    Else
                        C_Data.ExecuteSQL("UPDATE EINST_RECHNR_NUM SET LAST_NUMMER = " & IIf(nummer = "", "NULL", nummer) & " WHERE ID = " & idNummer)
                    End If
                Next
                ' The invoice options are saved only after all format rows have been written.
                C_Optionen.SetNumber("STORNO_RECHNUNG", IIf(uccRechnungStorno.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("RECH_DRUCK_GESPERRT", IIf(uccRechnungDruckGesspert.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("ABSCHLAGS_UNBEGRENZTE", IIf(uccRechAbschlagUnbegrenzt.ValueChecked = True, 1, 0))
                C_Optionen.SetText("PFAD_XSD_STANDARD_ABRECH", uctXSDSepaAbrechnung.Value)
                C_Optionen.SetText("PFAD_XSD_STANDARD_RECH", uctXSDSepaRechnung.Value)
                C_Optionen.SetNumber("INCOTERM_MATRIX", IIf(uccIncotermMatrix.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("AKTIV_SI_RE_03", IIf(uccAktiv_SI_RE_03.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("GUTSCHRIFT_LOSCHEN", IIf(uccGutschriftenLoschen.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("ZUSCHLAGE_ERLOSREL", IIf(uccZuschlageMitElosrel.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("ST_SKONTO_HOLZ_DEAKT", IIf(uccStSkontoHolzDeakt.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("ST_SKONTO_ARTIKEL_DEAKT", IIf(uccStSkontoArtikelDeakt.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("RECH_PREIS_VERTRAG_LADEN", IIf(uccRechPreisVertrag.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("VERMITTLUNG_PREISE", IIf(uccVermittlungPreise.ValueChecked = True, 1, 0))

                ' The stored value is read before the SetNumber call below overwrites it, so a
                ' news entry is added only when the option changes to on. Example: stored 0 with
                ' the box checked adds an entry; stored 1 with the box checked does not;
                ' unchecking never adds one.
                If uccBelegFurStorno.ValueChecked = True AndAlso C_Optionen.GetNumber("BELEG_FUR_STORNO") <> 1 Then
                    ' Passes wfp_NEWS_UPD_INFO_ADD with four bound parameters: a title built from
                    ' the version of the running assembly, a fixed text, and the current user and
                    ' ACL IDs from C_SharedData.
                    DorlaVex.C_Data.Table("wfp_NEWS_UPD_INFO_ADD", New Microsoft.Data.SqlClient.SqlParameter() {
                        DorlaVex.C_Data.ParBindNVarCh("pTITEL", 250, $"Version {System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString}"),
                        DorlaVex.C_Data.ParBindNVarCh("pTEXT", 1000, "Stornologik mit eigenem Beleg wurde angepasst."),
                        DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
                        DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)})
                End If

                ' Must stay after the check above, which compares against the previously stored
                ' value.
                C_Optionen.SetNumber("BELEG_FUR_STORNO", IIf(uccBelegFurStorno.ValueChecked = True, 1, 0))

                C_Optionen.SetNumber("BELEG_STORNO_MINUS", IIf(uccStornoMinus.ValueChecked = True, 1, 0))

            Case xtpAngebot.Name
                ' Commits the edited cell. Unlike the contract and invoice pages, no
                ' required-field check runs on this page.
                gvFormatAngebot.CloseEditor()
                ' The character check for offer formats, which ends the handler before any row is
                ' changed.
                For i As Integer = 0 To gvFormatAngebot.RowCount - 1
                    Dim formatnr As String = (gvFormatAngebot.GetRowCellValue(gvFormatAngebot.GetRowHandle(i), "FORMATNR")).ToString
                    If InStr(formatnr, "<") <> 0 Or InStr(formatnr, ">") <> 0 Or InStr(formatnr, ":") <> 0 Or InStr(formatnr, """") <> 0 Or InStr(formatnr, "/") <> 0 Or InStr(formatnr, "\") <> 0 Or InStr(formatnr, "|") <> 0 Or InStr(formatnr, "?") <> 0 Or InStr(formatnr, "*") <> 0 Then
                        C_MssgBox.Meldung("FE-GL-88", ucMssgBoxTyp.ucOKKopieren, "", "")
                        Exit Sub
                    End If
                Next

                ' Clears the default mark on all offer formats before the listed ones are set
                ' back.
                C_Data.ExecuteSQL("UPDATE EINST_ANGEBOTNR SET STANDART = 0")

                For i As Integer = 0 To gvFormatAngebot.RowCount - 1
                    Dim formatnr As String = (gvFormatAngebot.GetRowCellValue(gvFormatAngebot.GetRowHandle(i), "FORMATNR")).ToString
                    Dim manuell As Boolean = CBool(Not IsDBNull(gvFormatAngebot.GetRowCellValue(gvFormatAngebot.GetRowHandle(i), "MANUELL")) AndAlso gvFormatAngebot.GetRowCellValue(gvFormatAngebot.GetRowHandle(i), "MANUELL"))
                    ' Offer formats are matched by address ID and by the exact bytes of the text,
                    ' as on the contract page.
                    strStatement = "SELECT ID FROM EINST_ANGEBOTNR WHERE ID_T_KAT_ADRESS = " & gvFormatAngebot.GetRowCellValue(gvFormatAngebot.GetRowHandle(i), "ID").ToString & " AND CAST(FORMATNR AS VARBINARY(MAX)) = CAST( N'" & formatnr.Replace("'", "''") & "' AS VARBINARY(MAX))"
                    Dim dt As DataTable = C_Data.Table(strStatement)
                    If dt.Rows.Count = 0 Then
                        strStatement = "INSERT INTO EINST_ANGEBOTNR (FORMATNR,STANDART,MANUELL,ID_T_KAT_ADRESS) VALUES ('" & formatnr.Replace("'", "''") & "',1," & IIf(manuell = True, 1, 0) & "," & gvFormatAngebot.GetRowCellValue(gvFormatAngebot.GetRowHandle(i), "ID").ToString & ")"
                    Else
                        strStatement = "UPDATE EINST_ANGEBOTNR SET STANDART=1,MANUELL=" & IIf(manuell = True, 1, 0) & " WHERE ID = " & dt.Rows(0).Item("ID")
                    End If
                    C_Data.ExecuteSQL(strStatement)
                    dt = Nothing
                Next

            Case xtpAuftrag.Name
                ' These three order flags are written before the format check, so they are kept
                ' even if a format is then rejected.
                C_Optionen.SetNumber("AUFTRAG_VERM_COPY_NULL", IIf(uccAuftragVermCopyNull.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("AUFTRAG_STAMM_FILTER", IIf(uccAuftragsstammfilter.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("AUFTRAG_NR_ORG", IIf(uccAuftragNrProOrgEinh.ValueChecked = True, 1, 0))
                ' Commits the edited cell before the order formats are checked.
                gvFormatAuftrag.CloseEditor()
                For i As Integer = 0 To gvFormatAuftrag.RowCount - 1
                    Dim formatnr As String = (gvFormatAuftrag.GetRowCellValue(gvFormatAuftrag.GetRowHandle(i), "FORMATNR")).ToString
                    If InStr(formatnr, "<") <> 0 Or InStr(formatnr, ">") <> 0 Or InStr(formatnr, ":") <> 0 Or InStr(formatnr, """") <> 0 Or InStr(formatnr, "/") <> 0 Or InStr(formatnr, "\") <> 0 Or InStr(formatnr, "|") <> 0 Or InStr(formatnr, "?") <> 0 Or InStr(formatnr, "*") <> 0 Then
                        C_MssgBox.Meldung("FE-GL-88", ucMssgBoxTyp.ucOKKopieren, "", "")
                        Exit Sub
                    End If
                Next

                ' Order formats share EINST_NR with other modules, and the MODUL filter limits the
                ' reset to rows marked 'AUFTRAG'.
                C_Data.ExecuteSQL("UPDATE EINST_NR SET STANDART = 0 WHERE MODUL = 'AUFTRAG'")

                For i As Integer = 0 To gvFormatAuftrag.RowCount - 1
                    Dim formatnr As String = (gvFormatAuftrag.GetRowCellValue(gvFormatAuftrag.GetRowHandle(i), "FORMATNR")).ToString
                    Dim manuell As Boolean = CBool(Not IsDBNull(gvFormatAuftrag.GetRowCellValue(gvFormatAuftrag.GetRowHandle(i), "MANUELL")) AndAlso gvFormatAuftrag.GetRowCellValue(gvFormatAuftrag.GetRowHandle(i), "MANUELL"))
                    ' Matched only by module and by the exact format bytes, because order formats
                    ' carry no address ID.
                    strStatement = "SELECT ID FROM EINST_NR WHERE MODUL = 'AUFTRAG' AND CAST(FORMATNR AS VARBINARY(MAX)) = CAST( N'" & formatnr.Replace("'", "''") & "' AS VARBINARY(MAX))"
                    Dim dt As DataTable = C_Data.Table(strStatement)
                    If dt.Rows.Count = 0 Then
                        strStatement = "INSERT INTO EINST_NR (MODUL,FORMATNR,STANDART,MANUELL) VALUES ('AUFTRAG','" & formatnr.Replace("'", "''") & "',1," & IIf(manuell = True, 1, 0) & ")"
                    Else
                        strStatement = "UPDATE EINST_NR SET STANDART=1,MANUELL=" & IIf(manuell = True, 1, 0) & " WHERE ID = " & dt.Rows(0).Item("ID")
                    End If
                    C_Data.ExecuteSQL(strStatement)
                    dt = Nothing
                Next
                ' Reloads the order grid; the common tail refreshes it once more.
                RefreshAuftrag()
            Case xtpBeleg.Name
                ' The receipt page works like the order page, with MODUL 'BELEG' and no flags of
                ' its own.
                gvFormatBeleg.CloseEditor()
                For i As Integer = 0 To gvFormatBeleg.RowCount - 1
                    Dim formatnr As String = (gvFormatBeleg.GetRowCellValue(gvFormatBeleg.GetRowHandle(i), "FORMATNR")).ToString
                    If InStr(formatnr, "<") <> 0 Or InStr(formatnr, ">") <> 0 Or InStr(formatnr, ":") <> 0 Or InStr(formatnr, """") <> 0 Or InStr(formatnr, "/") <> 0 Or InStr(formatnr, "\") <> 0 Or InStr(formatnr, "|") <> 0 Or InStr(formatnr, "?") <> 0 Or InStr(formatnr, "*") <> 0 Then
                        C_MssgBox.Meldung("FE-GL-88", ucMssgBoxTyp.ucOKKopieren, "", "")
                        Exit Sub
                    End If
                Next

                ' The reset is limited to the 'BELEG' rows of EINST_NR.
                C_Data.ExecuteSQL("UPDATE EINST_NR SET STANDART = 0 WHERE MODUL = 'BELEG'")

                For i As Integer = 0 To gvFormatBeleg.RowCount - 1
                    Dim formatnr As String = (gvFormatBeleg.GetRowCellValue(gvFormatBeleg.GetRowHandle(i), "FORMATNR")).ToString
                    Dim manuell As Boolean = CBool(Not IsDBNull(gvFormatBeleg.GetRowCellValue(gvFormatBeleg.GetRowHandle(i), "MANUELL")) AndAlso gvFormatBeleg.GetRowCellValue(gvFormatBeleg.GetRowHandle(i), "MANUELL"))
                    ' Matched by module and by the exact bytes of the format text.
                    strStatement = "SELECT ID FROM EINST_NR WHERE MODUL = 'BELEG' AND CAST(FORMATNR AS VARBINARY(MAX)) = CAST( N'" & formatnr.Replace("'", "''") & "' AS VARBINARY(MAX))"
                    Dim dt As DataTable = C_Data.Table(strStatement)
                    If dt.Rows.Count = 0 Then
                        strStatement = "INSERT INTO EINST_NR (MODUL,FORMATNR,STANDART,MANUELL) VALUES ('BELEG','" & formatnr.Replace("'", "''") & "',1," & IIf(manuell = True, 1, 0) & ")"
                    Else
                        strStatement = "UPDATE EINST_NR SET STANDART=1,MANUELL=" & IIf(manuell = True, 1, 0) & " WHERE ID = " & dt.Rows(0).Item("ID")
                    End If
                    C_Data.ExecuteSQL(strStatement)
                    dt = Nothing
                Next

            Case xtpBM.Name
                ' Both map groups must pass their required checks before anything on this page is
                ' written.
                If C_Layout.RequiredCheckDX("", gcMapOverview, True, xtpBM) = False Then Exit Sub
                If C_Layout.RequiredCheckDX("", gcMapSingle, True, xtpBM) = False Then Exit Sub

                ' The zoom change handler runs directly, before the zoom values are read.
                UcnMapZoom_ValueChanged()
                C_Optionen.SetText("PFAD_BM_KAUFER_VORLAGEN", uchRepBMKauferTemplate.ValueID)
                C_Optionen.SetText("PFAD_BM_SPEDITEUR_VORLAGEN", uchRepBMSpeditTemplate.ValueID)
                ' An empty field stores the default 11 for the overview zoom, and an empty
                ' single-map field on the next line stores 13.
                C_Optionen.SetNumber("GMAP_OVERVIEW_MAP_MAXZOOM", IIf(ucnMapMaxZoom.Value = "", 11, ucnMapMaxZoom.Value))
                C_Optionen.SetNumber("GMAP_SINGLE_MAP_ZOOM", IIf(ucnMapZoom.Value = "", 13, ucnMapZoom.Value))
                C_Optionen.SetText("GMAP_OVERVIEW_MAP_PROVIDER", uchMapOverview.ValueID)
                C_Optionen.SetText("GMAP_SINGLE_MAP_PROVIDER", uchMapSingle.ValueID)
                C_Optionen.SetNumber("BEREITS_VERRECHNETES_HOLZ", IIf(uccBereitsVerrechnetesHolz.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("BM_DRUCK_PRUFUNG", IIf(uccBMcheckDruck.ValueChecked = True, 1, 0))
                Dim strSource As String = ""
                ' Builds one text of the form value=1;value=0 from the checklist, with ";" only
                ' between entries. Example: item A checked and item B unchecked give "A=1;B=0",
                ' and an empty list gives an empty text.
                For i As Integer = 0 To listTooltipPolter.ItemCount - 1
                    strSource &= IIf(strSource = "", "", ";") & listTooltipPolter.GetItemValue(i) & "=" & IIf(listTooltipPolter.GetItemChecked(i) = True, "1", "0")
                Next
                C_Optionen.SetText("GMAP_POLTER_TOOLTIP", strSource)

                ' The BM format grid is handled after the map options, so a rejected format still
                ' leaves those options saved.
                gvFormatBM.CloseEditor()
                For i As Integer = 0 To gvFormatBM.RowCount - 1
                    Dim formatnr As String = (gvFormatBM.GetRowCellValue(gvFormatBM.GetRowHandle(i), "FORMATNR")).ToString
                    If InStr(formatnr, "<") <> 0 Or InStr(formatnr, ">") <> 0 Or InStr(formatnr, ":") <> 0 Or InStr(formatnr, """") <> 0 Or InStr(formatnr, "/") <> 0 Or InStr(formatnr, "\") <> 0 Or InStr(formatnr, "|") <> 0 Or InStr(formatnr, "?") <> 0 Or InStr(formatnr, "*") <> 0 Then
                        C_MssgBox.Meldung("FE-GL-88", ucMssgBoxTyp.ucOKKopieren, "", "")
                        Exit Sub
                    End If
                Next

                ' The reset is limited to rows of module 'BM'.
                C_Data.ExecuteSQL("UPDATE EINST_NR SET STANDART = 0 WHERE MODUL = 'BM'")

                For i As Integer = 0 To gvFormatBM.RowCount - 1
                    Dim formatnr As String = (gvFormatBM.GetRowCellValue(gvFormatBM.GetRowHandle(i), "FORMATNR")).ToString
                    Dim manuell As Boolean = CBool(Not IsDBNull(gvFormatBM.GetRowCellValue(gvFormatBM.GetRowHandle(i), "MANUELL")) AndAlso gvFormatBM.GetRowCellValue(gvFormatBM.GetRowHandle(i), "MANUELL"))
                    strStatement = "SELECT ID FROM EINST_NR WHERE MODUL = 'BM' AND CAST(FORMATNR AS VARBINARY(MAX)) = CAST( N'" & formatnr.Replace("'", "''") & "' AS VARBINARY(MAX))"
                    Dim dt As DataTable = C_Data.Table(strStatement)
                    If dt.Rows.Count = 0 Then
                        strStatement = "INSERT INTO EINST_NR (MODUL,FORMATNR,STANDART,MANUELL) VALUES ('BM','" & formatnr.Replace("'", "''") & "',1," & IIf(manuell = True, 1, 0) & ")"
                    Else
                        strStatement = "UPDATE EINST_NR SET STANDART=1,MANUELL=" & IIf(manuell = True, 1, 0) & " WHERE ID = " & dt.Rows(0).Item("ID")
                    End If
                    C_Data.ExecuteSQL(strStatement)
                    dt = Nothing
                Next

            Case xtpLogistik.Name
                ' The logistics page holds its own tab control, and only its selected inner page
                ' is saved.
                Select Case CType(xtcBRIRIVO.SelectedTabPage, Control).Name
                    Case xtpBRIRIVO_JALVEVIA.Name
                        ' Four groups of the inner page are checked in turn, and the first failure
                        ' ends the handler.
                        If C_Layout.RequiredCheckDX("", gcBRIRIVO_JALVEVIA, True, xtpBRIRIVO_JALVEVIA) = False Then Exit Sub
                        If C_Layout.RequiredCheckDX("", gcJALVEVIAAutoDel, True, xtpBRIRIVO_JALVEVIA) = False Then Exit Sub
                        If C_Layout.RequiredCheckDX("", gcLieferscheinAbgleich, True, xtpBRIRIVO_JALVEVIA) = False Then Exit Sub
                        If C_Layout.RequiredCheckDX("", gcCIMAbgleich, True, xtpBRIRIVO_JALVEVIA) = False Then Exit Sub

                        ' With automatic deletion on, a day count of 0 or less is rejected.
                        ' Prefixing "0" makes an empty field count as 0, so an empty field is
                        ' rejected too.
                        If uccJALVEVIAAutoDel.ValueChecked = True Then
                            If CInt("0" & ucnJALVEVIAAutoDelTage.Value) <= 0 Then
                                ' The message gets the field caption and 0 in braces, and focus
                                ' then moves to the field.
                                C_MssgBox.Meldung("FE-G1-41{" & ucnJALVEVIAAutoDelTage.ValueCaption & "}{0}", ucMssgBoxTyp.ucOKKopieren, "", "")
                                ucnJALVEVIAAutoDelTage.Focus()
                                Exit Sub
                            End If
                        End If
                        ' The page's values are saved by SaveLogistikJALVEVIA_Global only after
                        ' all the checks above have passed.
                        SaveLogistikJALVEVIA_Global()
                    Case xtpBririvoMail.Name
                        ' The mail page is saved without any required check in this handler.
                        SaveLogistikJALVEVIA_Mail()
                    Case xtpLogistikBM.Name
                        If C_Layout.RequiredCheckDX("", gcLogistikBM, True, xtpLogistikBM) = False Then Exit Sub

                        ' The template path and the map symbol are written before the format check
                        ' below, so a rejected format leaves them saved.
                        C_Optionen.SetText("PFAD_BRIRIVO_BM_VORLAGEN", uchBririvoBMDefTemplate.ValueID)
                        C_Optionen.SetText("BRIRIVO_BM_KARTE_SYMBOL", uctBririvoBMPoiSymbol.Value)
                        gvFormatLogistikBM.CloseEditor()
                        For i As Integer = 0 To gvFormatLogistikBM.RowCount - 1
                            Dim formatnr As String = (gvFormatLogistikBM.GetRowCellValue(gvFormatLogistikBM.GetRowHandle(i), "FORMATNR")).ToString
                            If InStr(formatnr, "<") <> 0 Or InStr(formatnr, ">") <> 0 Or InStr(formatnr, ":") <> 0 Or InStr(formatnr, """") <> 0 Or InStr(formatnr, "/") <> 0 Or InStr(formatnr, "\") <> 0 Or InStr(formatnr, "|") <> 0 Or InStr(formatnr, "?") <> 0 Or InStr(formatnr, "*") <> 0 Then
                                C_MssgBox.Meldung("FE-GL-88", ucMssgBoxTyp.ucOKKopieren, "", "")
                                Exit Sub
                            End If
                        Next
                        ' The reset is limited to rows of module 'LOGBER'.
                        C_Data.ExecuteSQL("UPDATE EINST_NR SET STANDART = 0 WHERE MODUL = 'LOGBER'")
                        For i As Integer = 0 To gvFormatLogistikBM.RowCount - 1
                            Dim formatnr As String = (gvFormatLogistikBM.GetRowCellValue(gvFormatLogistikBM.GetRowHandle(i), "FORMATNR")).ToString
                            Dim manuell As Boolean = CBool(Not IsDBNull(gvFormatLogistikBM.GetRowCellValue(gvFormatLogistikBM.GetRowHandle(i), "MANUELL")) AndAlso gvFormatLogistikBM.GetRowCellValue(gvFormatLogistikBM.GetRowHandle(i), "MANUELL"))
                            ' Matched by module and by the exact format bytes.
                            strStatement = "SELECT ID FROM EINST_NR WHERE MODUL = 'LOGBER' AND CAST(FORMATNR AS VARBINARY(MAX)) = CAST( N'" & formatnr.Replace("'", "''") & "' AS VARBINARY(MAX))"
                            Dim dt As DataTable = C_Data.Table(strStatement)
                            If dt.Rows.Count = 0 Then
                                strStatement = "INSERT INTO EINST_NR (MODUL,FORMATNR,STANDART,MANUELL) VALUES ('LOGBER','" & formatnr.Replace("'", "''") & "',1," & IIf(manuell = True, 1, 0) & ")"
                            Else
                                strStatement = "UPDATE EINST_NR SET STANDART=1,MANUELL=" & IIf(manuell = True, 1, 0) & " WHERE ID = " & dt.Rows(0).Item("ID")
                            End If
                            C_Data.ExecuteSQL(strStatement)
                            dt = Nothing
                        Next

                    ' On the transport page the template path and one flag are written first. The
                    ' same format check, reset and insert-or-update then run for module
                    ' 'TRANSPORT'.
                    Case xtpTransport.Name
                        If C_Layout.RequiredCheckDX("", gcTransport, True, xtpTransport) = False Then Exit Sub
                        C_Optionen.SetText("PFAD_BRIRIVO_TA_VORLAGEN", uchBririvoTADefTemplate.ValueID)
                        C_Optionen.SetNumber("BRIRIVO_ZUGEORG_MENGE_IGNORE", IIf(uccBRIRIVOMengeIgnore.ValueChecked = True, 1, 0))
                        gvFormatTransport.CloseEditor()
                        For i As Integer = 0 To gvFormatTransport.RowCount - 1
                            Dim formatnr As String = (gvFormatTransport.GetRowCellValue(gvFormatTransport.GetRowHandle(i), "FORMATNR")).ToString
                            If InStr(formatnr, "<") <> 0 Or InStr(formatnr, ">") <> 0 Or InStr(formatnr, ":") <> 0 Or InStr(formatnr, """") <> 0 Or InStr(formatnr, "/") <> 0 Or InStr(formatnr, "\") <> 0 Or InStr(formatnr, "|") <> 0 Or InStr(formatnr, "?") <> 0 Or InStr(formatnr, "*") <> 0 Then
                                C_MssgBox.Meldung("FE-GL-88", ucMssgBoxTyp.ucOKKopieren, "", "")
                                Exit Sub
                            End If
                        Next
                        ' The reset is limited to rows of module 'TRANSPORT'.
                        C_Data.ExecuteSQL("UPDATE EINST_NR SET STANDART = 0 WHERE MODUL = 'TRANSPORT'")
                        For i As Integer = 0 To gvFormatTransport.RowCount - 1
                            Dim formatnr As String = (gvFormatTransport.GetRowCellValue(gvFormatTransport.GetRowHandle(i), "FORMATNR")).ToString
                            Dim manuell As Boolean = CBool(Not IsDBNull(gvFormatTransport.GetRowCellValue(gvFormatTransport.GetRowHandle(i), "MANUELL")) AndAlso gvFormatTransport.GetRowCellValue(gvFormatTransport.GetRowHandle(i), "MANUELL"))
                            strStatement = "SELECT ID FROM EINST_NR WHERE MODUL = 'TRANSPORT' AND CAST(FORMATNR AS VARBINARY(MAX)) = CAST( N'" & formatnr.Replace("'", "''") & "' AS VARBINARY(MAX))"
                            Dim dt As DataTable = C_Data.Table(strStatement)
                            If dt.Rows.Count = 0 Then
                                strStatement = "INSERT INTO EINST_NR (MODUL,FORMATNR,STANDART,MANUELL) VALUES ('TRANSPORT','" & formatnr.Replace("'", "''") & "',1," & IIf(manuell = True, 1, 0) & ")"
                            Else
                                strStatement = "UPDATE EINST_NR SET STANDART=1,MANUELL=" & IIf(manuell = True, 1, 0) & " WHERE ID = " & dt.Rows(0).Item("ID")
                            End If
                            C_Data.ExecuteSQL(strStatement)
                            dt = Nothing
                        Next
                    ' The acceptance page stores only its template path.
                    Case xtpAnnahmeschein.Name
                        If C_Layout.RequiredCheckDX("", gcAnnahmeschein, True, xtpAnnahmeschein) = False Then Exit Sub
                        C_Optionen.SetText("PFAD_BRIRIVO_ANH_VORLAGEN", uchBririvoANHDefTemplate.ValueID)
                    ' The delivery note page stores its template and one flag, then the formats of
                    ' module 'LIEFERSCHEIN'.
                    Case xtpLieferschein.Name
                        If C_Layout.RequiredCheckDX("", gcLieferschein, True, xtpLieferschein) = False Then Exit Sub
                        C_Optionen.SetText("PFAD_BRIRIVO_LI_VORLAGEN", uchBririvoLIDefTemplate.ValueID)
                        C_Optionen.SetNumber("LIEFERSCHEIN_VERM_COPY_NULL", IIf(uccLieferscheinVermCopyNull.ValueChecked = True, 1, 0))
                        gvFormatLieferschein.CloseEditor()
                        For i As Integer = 0 To gvFormatLieferschein.RowCount - 1
                            Dim formatnr As String = (gvFormatLieferschein.GetRowCellValue(gvFormatLieferschein.GetRowHandle(i), "FORMATNR")).ToString
                            If InStr(formatnr, "<") <> 0 Or InStr(formatnr, ">") <> 0 Or InStr(formatnr, ":") <> 0 Or InStr(formatnr, """") <> 0 Or InStr(formatnr, "/") <> 0 Or InStr(formatnr, "\") <> 0 Or InStr(formatnr, "|") <> 0 Or InStr(formatnr, "?") <> 0 Or InStr(formatnr, "*") <> 0 Then
                                C_MssgBox.Meldung("FE-GL-88", ucMssgBoxTyp.ucOKKopieren, "", "")
                                Exit Sub
                            End If
                        Next
                        ' The reset is limited to rows of module 'LIEFERSCHEIN'.
                        C_Data.ExecuteSQL("UPDATE EINST_NR SET STANDART = 0 WHERE MODUL = 'LIEFERSCHEIN'")
                        For i As Integer = 0 To gvFormatLieferschein.RowCount - 1
                            Dim formatnr As String = (gvFormatLieferschein.GetRowCellValue(gvFormatLieferschein.GetRowHandle(i), "FORMATNR")).ToString
                            Dim manuell As Boolean = CBool(Not IsDBNull(gvFormatLieferschein.GetRowCellValue(gvFormatLieferschein.GetRowHandle(i), "MANUELL")) AndAlso gvFormatLieferschein.GetRowCellValue(gvFormatLieferschein.GetRowHandle(i), "MANUELL"))
                            strStatement = "SELECT ID FROM EINST_NR WHERE MODUL = 'LIEFERSCHEIN' AND CAST(FORMATNR AS VARBINARY(MAX)) = CAST( N'" & formatnr.Replace("'", "''") & "' AS VARBINARY(MAX))"
                            Dim dt As DataTable = C_Data.Table(strStatement)
                            If dt.Rows.Count = 0 Then
                                strStatement = "INSERT INTO EINST_NR (MODUL,FORMATNR,STANDART,MANUELL) VALUES ('LIEFERSCHEIN','" & formatnr.Replace("'", "''") & "',1," & IIf(manuell = True, 1, 0) & ")"
                            Else
                                strStatement = "UPDATE EINST_NR SET STANDART=1,MANUELL=" & IIf(manuell = True, 1, 0) & " WHERE ID = " & dt.Rows(0).Item("ID")
                            End If
                            C_Data.ExecuteSQL(strStatement)
                            dt = Nothing
                        Next
                    ' The delivery confirmation page stores its template, then the formats of
                    ' module 'ANLIEFERBESTAETIGUNG'.
                    Case xtpAnlieferbestatigung.Name
                        If C_Layout.RequiredCheckDX("", gcAnlieferung, True, xtpAnlieferbestatigung) = False Then Exit Sub
                        C_Optionen.SetText("PFAD_BRIRIVO_AN_VORLAGEN", uchBririvoANDefTemplate.ValueID)
                        gvFormatAnlieferbestatigung.CloseEditor()
                        For i As Integer = 0 To gvFormatAnlieferbestatigung.RowCount - 1
                            Dim formatnr As String = (gvFormatAnlieferbestatigung.GetRowCellValue(gvFormatAnlieferbestatigung.GetRowHandle(i), "FORMATNR")).ToString
                            If InStr(formatnr, "<") <> 0 Or InStr(formatnr, ">") <> 0 Or InStr(formatnr, ":") <> 0 Or InStr(formatnr, """") <> 0 Or InStr(formatnr, "/") <> 0 Or InStr(formatnr, "\") <> 0 Or InStr(formatnr, "|") <> 0 Or InStr(formatnr, "?") <> 0 Or InStr(formatnr, "*") <> 0 Then
                                C_MssgBox.Meldung("FE-GL-88", ucMssgBoxTyp.ucOKKopieren, "", "")
                                Exit Sub
                            End If
                        Next
                        ' The reset is limited to rows of module 'ANLIEFERBESTAETIGUNG'.
                        C_Data.ExecuteSQL("UPDATE EINST_NR SET STANDART = 0 WHERE MODUL = 'ANLIEFERBESTAETIGUNG'")
                        For i As Integer = 0 To gvFormatAnlieferbestatigung.RowCount - 1
                            Dim formatnr As String = (gvFormatAnlieferbestatigung.GetRowCellValue(gvFormatAnlieferbestatigung.GetRowHandle(i), "FORMATNR")).ToString
                            Dim manuell As Boolean = CBool(Not IsDBNull(gvFormatAnlieferbestatigung.GetRowCellValue(gvFormatAnlieferbestatigung.GetRowHandle(i), "MANUELL")) AndAlso gvFormatAnlieferbestatigung.GetRowCellValue(gvFormatAnlieferbestatigung.GetRowHandle(i), "MANUELL"))
                            strStatement = "SELECT ID FROM EINST_NR WHERE MODUL = 'ANLIEFERBESTAETIGUNG' AND CAST(FORMATNR AS VARBINARY(MAX)) = CAST( N'" & formatnr.Replace("'", "''") & "' AS VARBINARY(MAX))"
                            Dim dt As DataTable = C_Data.Table(strStatement)
                            If dt.Rows.Count = 0 Then
                                strStatement = "INSERT INTO EINST_NR (MODUL,FORMATNR,STANDART,MANUELL) VALUES ('ANLIEFERBESTAETIGUNG','" & formatnr.Replace("'", "''") & "',1," & IIf(manuell = True, 1, 0) & ")"
                            Else
                                strStatement = "UPDATE EINST_NR SET STANDART=1,MANUELL=" & IIf(manuell = True, 1, 0) & " WHERE ID = " & dt.Rows(0).Item("ID")
                            End If
                            C_Data.ExecuteSQL(strStatement)
                            dt = Nothing
                        Next
                    ' Any other inner page saves nothing but still reaches the common tail.
                    Case Else
                End Select

            ' Every page not matched above is saved here in one pass. This covers the paths, maps,
            ' mail, update, backup and the remaining general options.
            Case Else  'Pfade
                ' The path group is checked only while the address sync page is visible; the
                ' groups below are checked unconditionally. Each call also names the page its
                ' group sits on.
                If xtpSyncPathAdr.PageVisible = True AndAlso C_Layout.RequiredCheckDX("", gcPath, True, xtpPath) = False Then Exit Sub
                If C_Layout.RequiredCheckDX("", gcGMap, True, xtpGmap) = False Then Exit Sub
                If C_Layout.RequiredCheckDX("", gcMapAll, True, xtpKarteGlobal) = False Then Exit Sub
                If C_Layout.RequiredCheckDX("", gcQgis, True, xtpQgis) = False Then Exit Sub
                If C_Layout.RequiredCheckDX("", gcMailCommon, True, xtpMailGlobal) = False Then Exit Sub
                If C_Layout.RequiredCheckDX("", gcMailFehlerProtokol, True, xtpMailGlobal) = False Then Exit Sub
                If C_Layout.RequiredCheckDX("", gcMailVersand, True, xtpMailGlobal) = False Then Exit Sub
                If C_Layout.RequiredCheckDX("", gcUpdate, True, xtpUpdate) = False Then Exit Sub
                If C_Layout.RequiredCheckDX("", gcStehend, True, xtpStehend) = False Then Exit Sub

                ' These two options are written before the mail, provider, procedure and folder
                ' checks, so they are kept even if one of those checks fails.
                C_Optionen.SetNumber("STEH_IMP_KUB_CALC", IIf(uccStehImpKubCalc.ValueChecked = True, 1, 0))
                ' The stored value is the Tag of the selected radio item, not its caption or its
                ' index.
                C_Optionen.SetText("STEH_NR_UNQ_OVER", rgStehUnqName.Properties.Items(rgStehUnqName.SelectedIndex).Tag)

                ' An empty error address is allowed; only a filled one is validated.
                If uctMailtoErr.Value <> "" Then
                    Dim c_msg As String = ""
                    ' On failure the mail page is selected first, so the message and the focus
                    ' land on a field that is in view. The c_msg passed to the check is embedded
                    ' in the message.
                    If C_MailChecking.CheckEmailAddres(uctMailtoErr.Value, c_msg) = False Then
                        xtcSetting.SelectedTabPage = xtpMailGlobal
                        C_MssgBox.Meldung("FE-AD-04{" & c_msg & "}", ucMssgBoxTyp.ucOKKopieren, "", "")
                        uctMailtoErr.Focus()
                        Exit Sub
                    End If
                End If

                ' Outside demo mode, an empty NavLog user is rejected while the NavLog provider is
                ' selected in the provider grid.
                If uccNavLogDemo.ValueChecked = False Then
                    If uctNavLog_User.Value = "" Then
                        For i As Integer = 0 To gvMapProvider.DataRowCount - 1
                            ' A provider counts as selected when AUSWAHL is true and its KURZ is
                            ' "NavLogMapDeProvider".
                            If gvMapProvider.GetDataRow(i).Item("AUSWAHL") = True AndAlso gvMapProvider.GetDataRow(i).Item("KURZ").ToString = "NavLogMapDeProvider" Then
                                C_MssgBox.Meldung("FE-GL-49{" & uctNavLog_User.ValueCaption & "}", ucMssgBoxTyp.ucOKKopieren, "", "")
                                uctNavLog_User.Focus()
                                Exit Sub
                            End If
                        Next
                    End If
                End If

                ' Tests the same condition from the provider side; either loop stops the save with
                ' the same message.
                For i As Integer = 0 To gvMapProvider.DataRowCount - 1
                    If gvMapProvider.GetDataRow(i).Item("AUSWAHL") = True AndAlso gvMapProvider.GetDataRow(i).Item("KURZ").ToString = "NavLogMapDeProvider" Then
                        If uccNavLogDemo.ValueChecked = False And uctNavLog_User.Value = "" Then
                            C_MssgBox.Meldung("FE-GL-49{" & uctNavLog_User.ValueCaption & "}", ucMssgBoxTyp.ucOKKopieren, "", "")
                            uctNavLog_User.Focus()
                            Exit Sub
                        End If
                    End If
                Next

                ' Commits the edited cell so that the procedure names below are current.
                gvCustomSP.CloseEditor()
                For i As Integer = 0 To gvCustomSP.DataRowCount - 1
                    If gvCustomSP.GetDataRow(i) Is Nothing = False Then
                        Dim strCustSP As String = gvCustomSP.GetDataRow(i).Item("SP_NAME").ToString
                        If strCustSP <> "" Then
                            ' Counts the procedures of that name by OBJECT_ID and IsProcedure, and
                            ' a count of 0 stops the save. Rows with an empty name are skipped.
                            strStatement = "SELECT  COUNT(name)  FROM dbo.sysobjects  WHERE id = OBJECT_ID(N'" & strCustSP.Replace("'", "''") & "')  AND OBJECTPROPERTY(id, N'IsProcedure') = 1 "
                            If DorlaVex.C_Data.Table(strStatement).Rows(0).Item(0) = 0 Then
                                C_MssgBox.ucMssgBox("Die gespeicherte Prozedur [" & strCustSP & "] wurde nicht gefunden.", ucMssgBoxTyp.ucOKKopieren, "", "")
                                ' On failure the custom query page is shown and its grid focused,
                                ' and nothing further is saved.
                                xtcSetting.SelectedTabPage = xtpAngepassteAbfragen
                                gvCustomSP.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                Next

                ' OrElse stops at the first folder check that returns False, so the later checks
                ' do not run and the handler ends. Each check receives a group caption, a path
                ' control and an option key.
                If Not DokumemtFileSystemCheck(gcDokRechnung.Text, ucPathDokRechInFilesystem, "DOK_IN_FILESYSTEM_RECH") _
                    OrElse Not DokumemtFileSystemCheck(gcDokBereitstellung.Text, ucPathDokBMInFilesystem, "DOK_IN_FILESYSTEM_BM") _
                    OrElse Not DokumemtFileSystemCheck(gcPolterfotos.Text, ucPathPolterFotoInFilesystem, "DOK_IN_FILESYSTEM_POLTER") Then
                    Exit Sub
                End If

                Dim strOptNm As String, strSPNm As String, bolMan As Boolean
                ' For each custom query row, the option named in OPTIONEN_NAME gets the procedure
                ' name when IS_MANUAL is set and an empty text otherwise. Example: a row with
                ' SP_NAME p_x and IS_MANUAL false stores "" under its option name.
                For i As Integer = 0 To gvCustomSP.DataRowCount - 1
                    If Not gvCustomSP.GetDataRow(i) Is Nothing Then
                        strOptNm = gvCustomSP.GetDataRow(i).Item("OPTIONEN_NAME").ToString
                        strSPNm = gvCustomSP.GetDataRow(i).Item("SP_NAME").ToString
                        bolMan = gvCustomSP.GetDataRow(i).Item("IS_MANUAL")
                        C_Optionen.SetText(strOptNm, If(bolMan, strSPNm, ""))
                    End If
                Next
                ' An empty selection keeps the stored value rather than clearing it.
                If uchAdr.ValueID <> "" Then C_Optionen.SetText("EXP_IMP_ADR", uchAdr.ValueID)
                If uchWPV.ValueID <> "" Then C_Optionen.SetText("EXP_IMP_WPV", uchWPV.ValueID)
                C_Optionen.SetText("LAST_ADR_EXPORT", IIf(ucdLastAdrExp.Value = "", "", ucdLastAdrExp.Value))
                C_Optionen.SetText("LAST_WPV_EXPORT", IIf(ucdLastWPVExp.Value = "", "", ucdLastWPVExp.Value))
                ' The stored text is trimmed. The shared runtime path is set at once from the
                ' field through c_format.PathEnviroVariables.
                C_Optionen.SetText("AUSDRUCK_TEMP", ucPathAusdruckeTemp.Value.Trim)
                C_SharedData.PathPrintTemp = c_format.PathEnviroVariables(ucPathAusdruckeTemp.Value)
                C_Optionen.SetText("ADR_DOKUMENTEN", UcPathAdresseDokumenten.Value)
                C_Optionen.SetText("PFAD_TEMPLATES", ucPathTemplates.Value)
                ' The template folder is stored as entered, and its shared runtime value is also
                ' set through PathEnviroVariables.
                C_SharedData.PathPrintTempLates = c_format.PathEnviroVariables(ucPathTemplates.Value)
                C_Optionen.SetText("WFPNGPORTAL_SERVICES_XML", ucPathObneZoPortServices.Value)
                C_Optionen.SetText("OBNEZO_GIS", ucPathNGgis.Value)
                C_Optionen.SetText("PFAD_SEPA", ucPathSEPA.Value)
                C_Optionen.SetText("PFAD_AUFTRAG_VORLAGEN", ucPathAuftragVorlagen.Value)
                C_Optionen.SetText("PFAD_GIS_IMP_FILE", ucPathGisImport.Value)
                C_Optionen.SetText("PFAD_CIM_IMP", ucPathCimImport.Value)
                C_Optionen.SetNumber("PRINT_XLS", IIf(uccPrintXLSX.ValueChecked = True, 1, 0))
                ' The print class flag is set in memory as well as in the stored option.
                C_PrintXtra.Print_XLS = uccPrintXLSX.ValueChecked
                C_Optionen.SetText("DOK_IN_FILESYSTEM_RECH", ucPathDokRechInFilesystem.Value)
                C_Optionen.SetText("DOK_IN_FILESYSTEM_BM", ucPathDokBMInFilesystem.Value)
                C_Optionen.SetText("DOK_IN_FILESYSTEM_POLTER", ucPathPolterFotoInFilesystem.Value)
                C_Optionen.SetText("QGIS_TEMPLATE", uctGISPath.Value)
                C_Optionen.SetText("ADR_EXPORT_CSV", ucPathADR_ExportCsv.Value)
                C_Optionen.SetText("PFAD_OLD_DX_REPORT_EXE", ucPathReportExe.Value)
                ' An empty choice stores 4326.
                C_Optionen.SetNumber("STANDART_SRID", IIf(uchMapSrid.Value = "", 4326, uchMapSrid.Value))
                Dim strWGS84Format As String = "DMS"
                ' Prefixing "0" keeps the SQL valid when nothing is selected: an empty ID gives
                ' "ID = 0", and "5" gives "ID = 05", which SQL Server reads as 5.
                Dim dtWGS84Format As DataTable = C_Data.Table("SELECT NUMMER  FROM T_GEO_WGS84_FORMAT WHERE ID = 0" & uchWgs84Format.ValueID)
                ' Without a matching row the format stays "DMS".
                If dtWGS84Format.Rows.Count > 0 Then strWGS84Format = dtWGS84Format.Rows(0).Item("NUMMER").ToString
                dtWGS84Format = Nothing
                C_Optionen.SetText("WGS84_FORMAT", strWGS84Format)
                ' Colour, transparency and border width are applied to the shared polygon settings
                ' first and then saved, so the saved values are the ones just applied. The active
                ' polygon follows the same order.
                With C_AppSettings.Polygon
                    .ApplyPolygonSettings(ceGeoPolygonBackground.Color, ucnGeoPolygonBckgTransparent.Value, ceGeoPolygonBorder.Color, ucnGeoPolygonBorderWidth.Value)
                    .SavePolygonSettings()
                End With
                With C_AppSettings.PolygonActive
                    .ApplyPolygonSettings(ceGeoPolygonActBackground.Color, ucnGeoPolygonActBckgTransparent.Value, ceGeoPolygonActBorder.Color, ucnGeoPolygonActBorderWidth.Value)
                    .SavePolygonSettings()
                End With
                ' The POI settings take a marker and a tooltip size, and an empty size becomes 0
                ' through the "0" prefix. The active POI is handled the same way.
                With C_AppSettings.POI
                    .ApplyPoiSettings(uchGeoPOIMarker.Value, CInt("0" & ucnGeoPOIToolTipSize.Value))
                    .SavePoiSettings()
                End With
                With C_AppSettings.POIActive
                    .ApplyPoiSettings(uchGeoPOIActMarker.Value, CInt("0" & ucnGeoPOIActToolTipSize.Value))
                    .SavePoiSettings()
                End With

                ' The mail error and mailing module settings are saved by their own methods, after
                ' all the checks above have passed.
                SaveMailFehler()
                SaveMailVersandModul()

                ' Every provider row is written back: AUSWAHL as 1 or 0, and LDNR with its decimal
                ' comma turned into a point so SQL reads it as a number, or NULL when it is empty.
                ' Example: "1,5" is written as 1.5.
                For i As Integer = 0 To gvMapProvider.DataRowCount - 1
                    C_Data.ExecuteSQL("UPDATE T_GMAP_PROVIDER SET AUSWAHL =" & IIf(CType(gvMapProvider.GetDataRow(i).Item("AUSWAHL"), Boolean) = True, 1, 0) & " ,LDNR =" & IIf(gvMapProvider.GetDataRow(i).Item("LDNR").ToString = "", "NULL", Replace(gvMapProvider.GetDataRow(i).Item("LDNR").ToString, ",", ".")) & " WHERE ID=0" & gvMapProvider.GetDataRow(i).Item("ID").ToString)
                Next
                ' In demo mode the stored NavLog user is left unchanged. The demo state itself is
                ' stored as the text "1" or "0".
                If uccNavLogDemo.ValueChecked = False Then C_Optionen.SetText("GMAP_NAVLOG_USER", uctNavLog_User.Value)
                C_Optionen.SetText("GMAP_NAVLOG_LAT", IIf(uccNavLogDemo.ValueChecked = True, "1", "0"))

                C_Optionen.SetText("GMAP_ACCESS_MODE", rgMapAccessMode.Properties.Items(rgMapAccessMode.SelectedIndex).Tag)
                ' Unlike the radio groups around it, this option stores the selected index itself,
                ' not an item Tag.
                C_Optionen.SetNumber("STKL_BERECHNUNG_RINDENABZUG", rgSTKL_Rindenabzug.SelectedIndex)

                C_Optionen.SetNumber("HAB_MENGE_RUNDUNG_EINZEL", rgHabMengeRundungEinzel.Properties.Items(rgHabMengeRundungEinzel.SelectedIndex).Tag)
                ' When the length group has no selection (index -1), the index of the quantity
                ' rounding group picks the length item. Example: length index -1 and quantity
                ' index 2 store the Tag of the third length item.
                C_Optionen.SetNumber("LAENGE_DEC", rgLaengeRundungEinzel.Properties.Items(If(rgLaengeRundungEinzel.SelectedIndex < 0, rgHabMengeRundungEinzel.SelectedIndex, rgLaengeRundungEinzel.SelectedIndex)).Tag)
                C_Optionen.SetText("HAB_NAME_UNQ_OVER", rgHabUnqName.Properties.Items(rgHabUnqName.SelectedIndex).Tag)
                C_Optionen.SetText("AUTOM_IMP_SI_IE_01", rgSI_IE_01.Properties.Items(rgSI_IE_01.SelectedIndex).Tag)

                C_Optionen.SetText("PFAD_HAB_VORLAGEN", uchRepHabTemplate.ValueID)
                C_Optionen.SetNumber("STKL_VERTEILUNG", IIf(uccStklVerteilung.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("VERTRAGPREISE_AKTUALIS", IIf(uccVertragPreise.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("HAB_AKTUALIS_AUFTRAG", IIf(uccAufragUpd.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("HAB_NEU_AUFTRAG_KOPIE", IIf(uccAutragNewHab.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("PFLICHT_QUASATOR_ADR_WB", IIf(uccQuasatorWBRequired.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("IMPORT_KEIN_QUASATOR", IIf(uccQuasatorImport.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("HAB_LOS_KOPF_AUTO_INS", IIf(uccLosAutoIns.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("POLTER_AUTO_INS", IIf(uccPolterAutoIns.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("HAB_BTN_VISIBLE_NATURAL", IIf(uccHabBtnVisible_Natural.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("HAB_BTN_VISIBLE_NH_HOLZ", IIf(uccHabBtnVisible_NhHolz.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("DISABLE_SI_HE_04", IIf(uccDisableHabImpCheck.ValueChecked = True, 1, 0))
                C_Optionen.SetNumber("LOSVORGABE_VERWENDEN", IIf(uccLosvorgabe.ValueChecked = True, 1, 0))
                ' An empty backup count passes Nothing to SetNumber instead of a number.
                C_Optionen.SetNumber("SICHERUNG_DB_ANZAHL", IIf(ucnAnzahl.Value = "", Nothing, ucnAnzahl.Value))
                C_Optionen.SetText("SICHERUNG_DB_PATH", ucPathSicherungsPfad.Value)
                C_Optionen.SetNumber("SICHERUNG_DB_AM_SCHLIESSEN", IIf(tsDBBeendenSpeichern.IsOn = True, 1, 0))
                C_Optionen.SetNumber("SICHERUNG_DB_AM_SCHLIESSEN_FRAGEN", IIf(tsDBBeendenSpeichernFragen.IsOn = True, 1, 0))
                C_Optionen.SetNumber("UPGRADE_VERSION", IIf(uccUpgrade.ValueChecked = True, 1, 0))
                C_Optionen.SetText("UPGRADE_PATH", ucpcUpgradePath.Value)
                ' An empty admin user selection stores 0.
                C_Optionen.SetNumber("UPGRADE_USERS_ID", IIf(uchUpgradeAdminUser.ValueID = "", 0, uchUpgradeAdminUser.ValueID))
        End Select

        ' Reached only when no check above ended the handler. The form leaves edit mode and its
        ' buttons are enabled again.
        bolEdit = False
        EnableButtons(True)

        ' The settings are reloaded from the store, and then the listed pages are refreshed
        ' whichever page was saved, so their grids show the stored rows with their current keys.
        C_AppSettings.LoadSettings(True)
        'Reload noch nötig weil gelöschte schon da stehen
        RefreshImpExp()
        RefreshPath()
        RefreshMap()
        RefreshMailFehler()
        RefreshVersandModul()
        RefreshLogistikJALVEVIA_Global()
        RefreshAuftrag()
        RefreshDBSicherung()
        RefreshLogistikJALVEVIA()
        RefreshGMap()
        RefreshAngepassteAbfragen()
        RefreshUpgrade()
        RefreshStehend()

    End Sub

End Class
