' Lists address-category records in a grid, shows the focused record in the detail editors, and
' writes edits or new records back to T_KAT_ADRESS. RefreshGrid loads rows from
' wfp_T_KAT_ADRESS_SEL and adds three text columns for the stored UPD_RECH codes. It takes column
' captions from the matching editors, then refocuses a chosen ID and calls
' gvKatAdr_FocusedRowChanged to fill the editors. bbiSpeichern_ItemClick validates the editors and
' inserts a minimal row when bbiNeu.Tag is "NEW", or records history otherwise. It then updates
' every column, clears STANDART on all other rows when needed, and refreshes the grid with the
' saved ID.
Imports DorlaVex.C_Data
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Imports JalviVia.C_Layout

Partial Public Class F_A_T_KAT_ADRESS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub RefreshGrid(pSelID As Integer)

        Dim tmpDxgvRowIdx As Integer
        Dim dtSource As DataTable
        Dim i As Integer
        Dim idxRow As Integer
        Dim idxColNo As Integer
        Dim strCol As String
        Dim strTmpFieldValue As String

        ' The three added columns exist only in this in-memory table for display. Saving reads the
        ' editors through UpdRechget, not these columns.
        dtSource = Table("wfp_T_KAT_ADRESS_SEL")
        dtSource.Columns.Add("COLKUNDE", GetType(String))
        dtSource.Columns.Add("COLPREIS", GetType(String))
        dtSource.Columns.Add("COLMWST", GetType(String))

        For idxRow = 0 To dtSource.Rows.Count - 1 Step 1
            For idxColNo = 1 To 3 Step 1
                strTmpFieldValue = ""
                ' Choose uses the same index here and at the assignment below, so 1 pairs
                ' UPD_RECH_KUNDE with COLKUNDE, 2 pairs PREIS and 3 pairs MWST. Both sides are
                ' upper-cased, so the match ignores case: a stored "polter" becomes "POLTER" and
                ' gets colString("732"). A null or unknown code becomes an empty string.
                strCol = dtSource.Rows(idxRow).Item(Choose(idxColNo, "UPD_RECH_KUNDE", "UPD_RECH_PREIS", "UPD_RECH_MWST")).ToString.ToUpper
                If strCol = "Liste".ToUpper Then
                    strTmpFieldValue = colString("730")
                ElseIf strCol = "Los".ToUpper Then
                    strTmpFieldValue = colString("731")
                ElseIf strCol = "Polter".ToUpper Then
                    strTmpFieldValue = colString("732")
                ElseIf strCol = "Einzel".ToUpper Then
                    strTmpFieldValue = colString("733")
                Else
                    strTmpFieldValue = ""
                End If
                dtSource.Rows(idxRow).Item(Choose(idxColNo, "COLKUNDE", "COLPREIS", "COLMWST")) = strTmpFieldValue
            Next idxColNo
        Next idxRow

        ' The caption loop runs after binding and walks the view's columns as they are after that
        ' binding.
        gcKatAdr.DataSource = dtSource
        With gvKatAdr
            For i = 0 To .Columns.Count - 1 Step 1

                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctLang.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = uccStandart.ValueCaption
                    Case "TYP" : .Columns(i).Caption = uctTyp.ValueCaption
                    Case "STEUERARTKURZ" : .Columns(i).Caption = uchSteuerart.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case "IST_BAHN" : .Columns(i).Caption = uccIstBahn.ValueCaption
                    Case "T_BAHN_KAT_KURZ" : .Columns(i).Caption = uchBahnTyp.ValueCaption
                    Case "IST_AUSGANGSRECHNUNG" : .Columns(i).Caption = uccIstAugangsRechnung.ValueCaption
                    Case "IST_GUTSCHRIFT2" : .Columns(i).Caption = uccIstGutschrift2.ValueCaption
                    Case "IST_RECHNUNG" : .Columns(i).Caption = uccIstRechnung.ValueCaption
                    Case "IST_BEARBEITBAR" : .Columns(i).Caption = uccIstBearbeitbar.ValueCaption
                    Case "IST_WALDBESITZER" : .Columns(i).Caption = uccIstWaldbesitzer.ValueCaption
                    Case "IST_LIEFERANT" : .Columns(i).Caption = uccIstLieferant.ValueCaption
                    Case "IST_AUSFUHRENDE" : .Columns(i).Caption = uccIstAusfuhrende.ValueCaption
                    Case "ADR_NUMMER_VON" : .Columns(i).Caption = ucnAdrNrVon.ValueCaption
                    Case "ADR_NUMMER_BIS" : .Columns(i).Caption = ucnAdrNrBis.ValueCaption
                    Case "BEZEICHNUNG_RECH" : .Columns(i).Caption = uctBezeichnungRech.ValueCaption
                    Case "BEZEICHNUNG_ANGEBOT" : .Columns(i).Caption = uctBezeichnungAngebot.ValueCaption
                    Case "T_HABART_KURZ" : .Columns(i).Caption = uchHabArt.ValueCaption
                    Case "BEZEICHNUNG_VERTRAG" : .Columns(i).Caption = uctBezeichnungVertrag.ValueCaption
                    Case "COLKUNDE" : .Columns(i).Caption = uchUpdRechKunde.ValueCaption
                    Case "COLPREIS" : .Columns(i).Caption = uchUpdRechPreis.ValueCaption
                    Case "COLMWST" : .Columns(i).Caption = uchUpdRechMwst.ValueCaption
                    Case "IST_VERTRAG_PREIS_SONSTIGE" : .Columns(i).Caption = uccPreisFurAndereAdr.ValueCaption
                    Case "IST_PREISKALK_NICHT_ANZEIGEN" : .Columns(i).Caption = uccIST_PREISKALK_NICHT_ANZEIGEN.ValueCaption
                    Case "IST_KALK_AUSSCHLIESSEN" : .Columns(i).Caption = uccIST_KALK_AUSSCHLIESSEN.ValueCaption
                    Case "IST_HDS_GRID_ANZEIGEN" : .Columns(i).Caption = uccIST_HAB_ANZEIGEN.ValueCaption
                    ' Every field not named above is hidden and removed from the customization
                    ' form. This includes the raw UPD_RECH_*, ID_T_* and TEMPLATE_PATH_* columns,
                    ' which the focus handler still reads from the data row.
                    Case Else : .Columns(i).Visible = False : .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        gvKatAdr.ClearGrouping()
        gcKatAdr.ForceInitialize()
        gvKatAdr.OptionsSelection.EnableAppearanceFocusedCell = False

        ' A pSelID of 0 means no row is to be selected after the refresh.
        If pSelID <> 0 Then
            ' tmpDxgvRowIdx is still 0 here, so the search starts at the first row handle. The ID
            ' is matched by its display text, and a miss returns Integer.MinValue, which the next
            ' line checks.
            tmpDxgvRowIdx = gvKatAdr.LocateByDisplayText(tmpDxgvRowIdx, gvKatAdr.Columns("ID"), CType(pSelID, String))

            If Not tmpDxgvRowIdx = Integer.MinValue Then
                gvKatAdr.FocusedRowHandle = tmpDxgvRowIdx
                ' The handler reads FocusedRowHandle rather than its arguments, so passing Nothing
                ' is enough to load the located row into the editors.
                gvKatAdr_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

    End Sub

    Private Sub gvKatAdr_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKatAdr.FocusedRowChanged

        Dim dr As DataRow = gvKatAdr.GetDataRow(gvKatAdr.FocusedRowHandle)

        ' A negative handle means no data row is focused. In that case the editors in gcKatAdress
        ' are cleared instead of reading dr.
        If gvKatAdr.FocusedRowHandle < 0 Then
            ClearGroupBoxControlsValue(gcKatAdress)
        Else
            ucnID.Value = dr("ID").ToString
            ucnNummer.Value = dr("NUMMER").ToString
            uctKurz.Value = dr("KURZ").ToString
            uctLang.Value = dr("LANG").ToString
            ucnLDNR.Value = dr("LDNR").ToString
            uctTyp.Value = dr("TYP").ToString
            ' Lookup editors get three parts from the row: the foreign key as ValueID, the short
            ' text as Value and the long text as ValueLong.
            uchSteuerart.ValueID = dr("ID_T_STEUERART").ToString
            uchSteuerart.Value = dr("STEUERARTKURZ").ToString
            uchSteuerart.ValueLong = dr("STEUERARTLONG").ToString
            uccIstBahn.ValueChecked = dr("IST_BAHN")
            uchBahnTyp.ValueID = dr("ID_T_BAHN_KAT").ToString
            uchBahnTyp.Value = dr("T_BAHN_KAT_KURZ").ToString
            uchBahnTyp.ValueLong = dr("T_BAHN_KAT_LANG").ToString
            ucnAdrNrVon.Value = dr("ADR_NUMMER_VON").ToString
            ucnAdrNrBis.Value = dr("ADR_NUMMER_BIS").ToString
            uccIstBearbeitbar.ValueChecked = dr("IST_BEARBEITBAR")
            uccIstWaldbesitzer.ValueChecked = dr("IST_WALDBESITZER")
            uccIstLieferant.ValueChecked = dr("IST_LIEFERANT")
            uccIstAusfuhrende.ValueChecked = dr("IST_AUSFUHRENDE")
            uccIstAugangsRechnung.ValueChecked = dr("IST_AUSGANGSRECHNUNG")
            uccIstGutschrift2.ValueChecked = dr("IST_GUTSCHRIFT2")
            uccIstRechnung.ValueChecked = dr("IST_RECHNUNG")
            uccPreisFurAndereAdr.ValueChecked = dr("IST_VERTRAG_PREIS_SONSTIGE")
            uccIST_PREISKALK_NICHT_ANZEIGEN.ValueChecked = dr("IST_PREISKALK_NICHT_ANZEIGEN")
            uccIST_KALK_AUSSCHLIESSEN.ValueChecked = dr("IST_KALK_AUSSCHLIESSEN")
            uccIST_HAB_ANZEIGEN.ValueChecked = dr("IST_HDS_GRID_ANZEIGEN")
            uccUnzulassig.ValueChecked = dr("UNZULASSIG")
            uccStandart.ValueChecked = dr("STANDART")
            uctBezeichnungRech.Value = dr("BEZEICHNUNG_RECH").ToString
            uctBezeichnungAngebot.Value = dr("BEZEICHNUNG_ANGEBOT").ToString
            uctBezeichnungVertrag.Value = dr("BEZEICHNUNG_VERTRAG").ToString
            uchHabArt.ValueID = dr("ID_T_HABART").ToString
            uchHabArt.Value = dr("T_HABART_KURZ").ToString
            uchHabArt.ValueLong = dr("T_HABART_LANG").ToString

            ' Each template editor ends up holding either the full path and file name, or nothing
            ' if the file is missing.
            LoadReportTemplate(uchRepTemplate, dr("TEMPLATE_PATH_STANDART").ToString)
            LoadReportTemplate(uchRepLieferTemplate, dr("TEMPLATE_PATH_LIEFER_REP_STANDART").ToString)
            LoadReportTemplate(uchRepVertragTemplate, dr("TEMPLATE_PATH_VERTRAG_STANDART").ToString)

            ' UpdRechSet loads the stored code into the lookup editor. UpdRechget turns the editor
            ' back into a code when saving.
            UpdRechSet(uchUpdRechKunde, dr("UPD_RECH_KUNDE").ToString)
            UpdRechSet(uchUpdRechPreis, dr("UPD_RECH_PREIS").ToString)
            UpdRechSet(uchUpdRechMwst, dr("UPD_RECH_MWST").ToString)

            SetReqRech()

        End If

        dr = Nothing

        ' These steps run whether or not a row is focused. They restore the button state and
        ' reapply the field locks for the loaded values.
        EnableButtons(True)
        SetLockFieldsIstBearbeitbar(istBearbeitbar)
        SetLockFields()
        uccIstBahn_ValueChanged()
    End Sub

    Private Sub LoadReportTemplate(pUchTemplate As ObraBex.ucHelp, pTemplatePath As String)
        Dim tmpTemplateFielInfo As IO.FileInfo

        ' For an empty path these two assignments are final. For a non-empty path they are
        ' overwritten below, depending on whether the file exists.
        pUchTemplate.ValueID = pTemplatePath
        pUchTemplate.Value = pTemplatePath

        If pTemplatePath = "" Then
        Else
            tmpTemplateFielInfo = New IO.FileInfo(pTemplatePath)
            ' A missing file clears both values, so a later save writes an empty TEMPLATE_PATH for
            ' this editor. An existing file keeps the full path as ValueID, which is what gets
            ' saved, and shows only its name: a path ending in Lief.repx displays as Lief.repx.
            If tmpTemplateFielInfo.Exists = False Then
                pUchTemplate.ValueID = ""
                pUchTemplate.Value = ""
            Else
                pUchTemplate.ValueID = pTemplatePath
                pUchTemplate.Value = tmpTemplateFielInfo.Name
            End If
        End If
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Puts the form into edit mode. Clearing bbiNeu.Tag makes the next save take the update
        ' path rather than the insert path.
        EnableButtons(False)
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Dim strMesg As String
        Dim intTmpID As Integer
        Dim parKATADRESS() As Microsoft.Data.SqlClient.SqlParameter


        ' Both group boxes must pass the required-field check. gcVermarktung is checked only after
        ' gcKatAdress passes, and a failure in either stops the save.
        If RequiredCheckDX("", gcKatAdress) Then
            If RequiredCheckDX("", gcVermarktung) Then
            Else
                Return
            End If
        Else
            Return
        End If

        ' True means another record already uses this KURZ. The message code carries the field
        ' caption in braces, and focus moves to the offending editor.
        If UniqueKurz() Then
            strMesg = "FE-SD-01{" & uctKurz.ValueCaption & "}"
            Meldung(strMesg, LanviVo.ucMssgBoxTyp.Fehler, "", "")
            uctKurz.Focus()
            Return
        End If

        ' Prüfung auf Vergabe des TYP
        If UniqueTYP() Then
            strMesg = "FE-SD-01{" & uctTyp.ValueCaption & "}"
            Meldung(strMesg, LanviVo.ucMssgBoxTyp.Fehler, "", "")
            uctTyp.Focus()
            Return
        End If

        ' Adresskriterium
        ' Prüfen ob ADR-bis größer als ADR-Von
        If CInt(ucnAdrNrBis.Value) <= CInt(ucnAdrNrVon.Value) Then
            strMesg = "FE-GL-35{" & ucnAdrNrBis.ValueCaption & "}"
            Meldung(strMesg, LanviVo.ucMssgBoxTyp.Fehler, "", "")
            ucnAdrNrBis.Focus()
            Return
        End If

        ' Bahnkategorie
        ' Prüfung ob eine doppelte Bahnkategorie existiert
        If UniqueBahnKategorie() Then
            strMesg = "FE-SD-01{" & uchBahnTyp.ValueCaption & "}"
            Meldung(strMesg, LanviVo.ucMssgBoxTyp.Fehler, "", "")
            uchBahnTyp.Focus()
            Return
        End If

        ' Only the exact Tag "NEW" inserts. Any other value, including the one set by
        ' bbiBearbeiten, updates the focused row.
        If bbiNeu.Tag = "NEW" Then
            ' The insert passes only the key, KURZ (up to 15 characters), TYP (up to 10), the user
            ' and the tax type. All remaining columns are filled by the shared update call below,
            ' so new and edited records are written the same way.
            parKATADRESS = {
            ParBindInt32("ID", ucnID.Value),
            ParBindNVarCh("KURZ", 15, uctKurz.Value),
            ParBindNVarCh("TYP", 10, uctTyp.Value),
            ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User),
            ParBindInt32("ID_T_STEUERART", uchSteuerart.ValueID)
        }

            Table("wfp_T_KAT_ADRESS_INS", parKATADRESS)

            ' A new record's ID comes from the ID editor, not from the database.
            intTmpID = ucnID.Value
        Else
            ' An edited record's ID comes from the grid's focused row. The history call runs
            ' before the update below.
            intTmpID = gvKatAdr.GetFocusedRowCellValue("ID")

            C_History.CreateHistory("ALTER_T_KAT_ADRESS", "T_KAT_ADRESS", intTmpID)
        End If

        ' Each pair maps a table column to an editor or a value. The template columns use ValueID,
        ' so the full path is stored, not the displayed file name.
        ExecuteFormatSQL("T_KAT_ADRESS", "ID", intTmpID, {
                         {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
                         {"DATUM_ANDERUNG", "GETDATE()"},
                         {"NUMMER", ucnNummer}, {"KURZ", uctKurz},
                         {"TYP", uctTyp}, {"LANG", uctLang}, {"LDNR", ucnLDNR},
                         {"ID_T_STEUERART", uchSteuerart},
                         {"ID_T_BAHN_KAT", uchBahnTyp},
                         {"STANDART", uccStandart},
                         {"UNZULASSIG", uccUnzulassig},
                         {"ADR_NUMMER_VON", ucnAdrNrVon},
                         {"ADR_NUMMER_BIS", ucnAdrNrBis},
                         {"IST_AUSGANGSRECHNUNG", uccIstAugangsRechnung},
                         {"IST_GUTSCHRIFT2", uccIstGutschrift2},
                         {"IST_RECHNUNG", uccIstRechnung},
                         {"IST_BEARBEITBAR", uccIstBearbeitbar},
                         {"IST_WALDBESITZER", uccIstWaldbesitzer},
                         {"IST_LIEFERANT", uccIstLieferant},
                         {"IST_AUSFUHRENDE", uccIstAusfuhrende},
                         {"BEZEICHNUNG_RECH", uctBezeichnungRech},
                         {"BEZEICHNUNG_ANGEBOT", uctBezeichnungAngebot},
                         {"ID_T_HABART", uchHabArt},
                         {"IST_VERTRAG_PREIS_SONSTIGE", uccPreisFurAndereAdr},
                         {"IST_PREISKALK_NICHT_ANZEIGEN", uccIST_PREISKALK_NICHT_ANZEIGEN},
                         {"IST_KALK_AUSSCHLIESSEN", uccIST_KALK_AUSSCHLIESSEN},
                         {"IST_HDS_GRID_ANZEIGEN", uccIST_HAB_ANZEIGEN},
                         {"BEZEICHNUNG_VERTRAG", uctBezeichnungVertrag},
                         {"TEMPLATE_PATH_STANDART", uchRepTemplate.ValueID},
                         {"TEMPLATE_PATH_LIEFER_REP_STANDART", uchRepLieferTemplate.ValueID},
                         {"TEMPLATE_PATH_VERTRAG_STANDART", uchRepVertragTemplate.ValueID},
                         {"UPD_RECH_KUNDE", UpdRechget(uchUpdRechKunde)},
                         {"UPD_RECH_PREIS", UpdRechget(uchUpdRechPreis)},
                         {"UPD_RECH_MWST", UpdRechget(uchUpdRechMwst)}
                        })

        ' Prüfung ob standart markiert ist auf diesem ADRESSE ist 
        ' und Aktualisierung im gesamten TABLE T_KAT_ADRESS

        If uccStandart.ValueChecked Then
            ' This keeps at most one STANDART row in the table. It runs after the update, so
            ' saving ID 7 as standard sets STANDART to 0 on every row except 7, and row 7 keeps
            ' its flag.
            ExecuteSQL("UPDATE T_KAT_ADRESS" _
                & " SET STANDART = 0" _
                & " WHERE ID <> " & intTmpID.ToString _
                )
        End If

        EnableButtons(True)
        ' Reloads the grid so the saved record and any cleared STANDART flags show, then refocuses
        ' the saved ID.
        RefreshGrid(intTmpID)
    End Sub


End Class
