' RefreshArtikel reloads the goods rows of one HAB head record, identified by IdHabKopf, into two
' temp tables named with that id, then binds two grids to them. #HAB_WAREN<id> receives copies of
' the HAB_WAREN rows, and #HWRD<id> receives their HAB_WAREN_RECH_DATA rows, linked through the
' new temp ids. Only on the first call, while dtWK is still Nothing, the catalogue, Los and Polter
' lookup tables are loaded and the address definition grid gvDef_Artikel is built and configured.
' Every call then rebuilds gcArtikel from #HAB_WAREN joined to the catalogue and its account and
' cost tables. Both temp tables must already exist when this runs, because TRUNCATE TABLE fails on
' a missing table.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports JalviVia.C_GridDX
Imports DorlaVex
Imports MidetorNGgen.C_Selection

Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Lookup data in dtWK, dtLos and dtPolter is kept across calls, so only the first call builds
    ''' the lookups and the definition grid; later calls just recopy the rows and rebuild the
    ''' article grid.
    ''' </summary>
    Private Sub RefreshArtikel()
        Dim str As String
        ' The #HAB_WAREN insert must come before the #HWRD insert, because #HWRD takes its
        ' ID_HAB_WAREN from the ID that #HAB_WAREN assigns, found through ID_ORIG. For example, if
        ' a HAB_WAREN row with ID 500 gets temp ID 7, each HAB_WAREN_RECH_DATA row with
        ' ID_HAB_WAREN 500 lands in #HWRD with ID_HAB_WAREN 7 and its own ID in ID_ORIG.
        ' Truncating both tables first keeps rows from a previous refresh from being duplicated.
        str = "TRUNCATE TABLE #HWRD" & CType(IdHabKopf, String) & vbCrLf &
              "TRUNCATE TABLE #HAB_WAREN" & CType(IdHabKopf, String) & vbCrLf &
              "INSERT INTO #HAB_WAREN" & CType(IdHabKopf, String) &
              " (ID_ORIG,ID_WARENKATALOG,ID_HAB_LOS_KOPF,ID_POLTER) SELECT HAB_WAREN.ID,HAB_WAREN.ID_WARENKATALOG,HAB_WAREN.ID_HAB_LOS_KOPF,HAB_WAREN.ID_POLTER FROM HAB_WAREN WHERE HAB_WAREN.ID_HAB_KOPF = " & CType(IdHabKopf, String) & vbCrLf &
              "INSERT INTO #HWRD" & CType(IdHabKopf, String) &
              " (ID_HAB_WAREN,ID_T_KAT_ADRESS,ID_ADR,MENGE,ID_T_ME,PREIS_EINH,RABATT,ID_T_MWST,ID_RECH_WAREN,ID_ORIG) SELECT #HAB_WAREN" & CType(IdHabKopf, String) _
         & ".ID,D.ID_T_KAT_ADRESS,D.ID_ADR,D.MENGE,D.ID_T_ME,D.PREIS_EINH,D.RABATT,D.ID_T_MWST,D.ID_RECH_WAREN,D.ID FROM #HAB_WAREN" & CType(IdHabKopf, String) & " INNER JOIN HAB_WAREN_RECH_DATA D ON D.ID_HAB_WAREN = #HAB_WAREN" & CType(IdHabKopf, String) & ".ID_ORIG"
        ' All four statements go to the server as one batch separated by line breaks.
        C_Data.ExecuteSQL(str)

        ' dtWK doubles as the first-load flag, so catalogue, Los and Polter changes made after the
        ' first call are not seen here until dtWK is reset.
        If dtWK Is Nothing Then
            Dim from, where As String
            from = ""
            where = ""
            ' from and where start empty and are used after the call as the FROM list and the
            ' filter for IdAcl; when where stays empty, the WHERE keyword is left out.
            MainFromWhere("WARENKATALOG", from, where, IdAcl)
            str = "SELECT WARENKATALOG.ID,WARENKATALOG.NUMMER,WARENKATALOG.KURZ,WARENKATALOG.LANG FROM " & from & IIf(where = "", "", " WHERE " & where) & " ORDER BY WARENKATALOG.LDNR"

            dtWK = C_Data.Table(str)

            ' Numeric LOSNR values sort by value, so "9" comes before "10". Non-numeric values get
            ' NULL, which SQL Server sorts before all numbers in ascending order, and their order
            ' among themselves is not fixed.
            dtLos = C_Data.Table("SELECT ID,LOSNR FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & CType(IdHabKopf, String) & " ORDER BY CASE WHEN ISNUMERIC(LOSNR) = 1 THEN TRY_CONVERT(float, LOSNR) ELSE NULL END")

            ' Polter numbers are ordered the same way as the Los numbers above.
            dtPolter = C_Data.Table("SELECT ID,NUMMER FROM POLTER WHERE ID_HAB_KOPF = " & CType(IdHabKopf, String) & " ORDER BY CASE WHEN ISNUMERIC(NUMMER) = 1 THEN TRY_CONVERT(float, NUMMER) ELSE NULL END")

            ' Every allowed invoice address category is listed once, whether or not a #HWRD row
            ' exists, because the join keeps only #HWRD rows whose ID_HAB_WAREN is 0; categories
            ' without such a row show NULLs. PREIS is MENGE times PREIS_EINH with no discount,
            ' e.g. 12.5 × 8.00 = 100.00. When bolShowAusgangRechData is False, categories with
            ' IST_AUSGANGSRECHNUNG set are left out, and NULL counts as 0.
            str = "SELECT T_KAT_ADRESS.ID AS ID_T_KAT_ADRESS, T_KAT_ADRESS.LANG,  T_KAT_ADRESS.TYP, ADR.ID AS ADR_ID, ADR.NUMMER AS ADR_NUMMER, ADR.KURZBEZEICHNUNG, D.MENGE, D.ID_T_ME, D.PREIS_EINH, D.RABATT, D.MENGE*D.PREIS_EINH PREIS, D.ID_T_MWST,RECH_KOPF.NUMMER RECH_KOPFNUMMER " _
                  & " FROM T_KAT_ADRESS LEFT JOIN #HWRD" & CType(IdHabKopf, String) & " D ON D.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID AND D.ID_HAB_WAREN = 0" _
                  & " LEFT JOIN ADR ON ADR.ID = D.ID_ADR" _
                  & " LEFT JOIN RECH_WAREN ON RECH_WAREN.ID = D.ID_RECH_WAREN" _
                  & " LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF" _
                  & " WHERE T_KAT_ADRESS.UNZULASSIG = 0 AND T_KAT_ADRESS.IST_RECHNUNG = 1" & If(bolShowAusgangRechData, "", " AND ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0)  = 0") & " ORDER BY T_KAT_ADRESS.LDNR"
            ' The grid columns come from this table's fields, so the loop below configures them by
            ' field name rather than by position.
            gcDef_Artikel.DataSource = C_Data.Table(str)

            With gvDef_Artikel
                ' Display-only columns are locked and coloured with the skin's disabled colour;
                ' any field not named here, such as ID_T_KAT_ADRESS, TYP and ADR_ID, is hidden.
                For i As Integer = 0 To .Columns.Count - 1
                    Select Case .Columns(i).FieldName
                        Case "LANG"
                            .Columns(i).Caption = colString2("727")
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowFocus = False
                            .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                        Case "ADR_NUMMER"
                            .Columns(i).Caption = colString2("728")
                            .Columns(i).OptionsColumn.AllowEdit = True
                            ' The address number is entered through riceKunde, while the name
                            ' beside it stays read-only.
                            .Columns(i).ColumnEdit = riceKunde

                        Case "KURZBEZEICHNUNG"
                            .Columns(i).Caption = " "
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowFocus = False
                            .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                        Case "MENGE"
                            .Columns(i).Caption = colString2("575")
                            .Columns(i).OptionsColumn.AllowEdit = True
                            .Columns(i).ColumnEdit = FormatColNum("##,###,##0.000")

                            ' The cast expects FormatColNum to return a RepositoryItemCalcEdit;
                            ' any other editor type would make CType throw. All editable cells
                            ' route their Validating event to valid_All.
                            AddHandler CType(.Columns(i).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).Validating, AddressOf valid_All

                        Case "PREIS_EINH"
                            .Columns(i).Caption = colString2("724")
                            .Columns(i).OptionsColumn.AllowEdit = True
                            .Columns(i).ColumnEdit = FormatColNum("-#,###,###,##0.00")

                            AddHandler CType(.Columns(i).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).Validating, AddressOf valid_All

                        Case "RABATT"
                            .Columns(i).Caption = colString2("757")
                            .Columns(i).OptionsColumn.AllowEdit = True
                            .Columns(i).ColumnEdit = FormatColNum("-#,###,###,##0.00")
                            AddHandler CType(.Columns(i).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit).Validating, AddressOf valid_All

                        Case "ID_T_ME"
                            .Columns(i).Caption = colString2("723")
                            .Columns(i).OptionsColumn.AllowEdit = True
                            ' Einheit
                            Dim ritelu_Einheit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
                            ' The UNION ALL adds a blank row with LDNR 0, so together with
                            ' AllowNullInput the user can clear the unit.
                            str = " SELECT ID,KURZ,LANG FROM ( " _
                                & "SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , 0 AS LDNR " _
                                & "UNION ALL " _
                                & "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG , T_ME.LDNR FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0)=0 ) TEMP " _
                                & "ORDER BY TEMP.LDNR"

                            ritelu_Einheit = FormatLookUpEdit(C_Data.Table(str))
                            ritelu_Einheit.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
                            .Columns(i).ColumnEdit = ritelu_Einheit
                            AddHandler CType(.Columns(i).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).Validating, AddressOf valid_All

                        Case "PREIS"
                            .Columns(i).Caption = colString2("827")
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowFocus = False
                            .Columns(i).ColumnEdit = FormatColNum("-###,###,###,##0.00")
                            .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                        Case "ID_T_MWST"
                            .Columns(i).Caption = colString2("726")
                            .Columns(i).OptionsColumn.AllowEdit = True

                            ' MWST 
                            Dim ritelu_Mwst As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit

                            ' Here the blank row has a NULL LDNR, which SQL Server sorts first in
                            ' ascending order, so the empty choice still comes at the top.
                            str = " SELECT ID,KURZ,LANG FROM ( " _
                                & "SELECT NULL AS ID , NULL AS KURZ, NULL AS LANG , NULL AS LDNR " _
                                & "UNION ALL " _
                                & "SELECT T_MWST.ID, T_MWST.KURZ,T_MWST.LANG , T_MWST.LDNR FROM T_MWST WHERE ISNULL(T_MWST.UNZULASSIG,0)=0 ) TEMP " _
                                & "ORDER BY TEMP.LDNR"

                            ritelu_Mwst = FormatLookUpEdit(C_Data.Table(str))
                            ritelu_Mwst.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
                            .Columns(i).ColumnEdit = ritelu_Mwst
                            AddHandler CType(.Columns(i).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).Validating, AddressOf valid_All

                        Case "RECH_KOPFNUMMER"
                            .Columns(i).Caption = colString2("1112")
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowFocus = False
                            .Columns(i).AppearanceCell.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)

                        Case Else
                            ' Unlike the article grid below, hidden columns here stay available in
                            ' the customization form.
                            .Columns(i).Visible = False
                    End Select
                Next
            End With
            ' Column widths are fitted after captions and editors are set, so the fit takes them
            ' into account.
            gvDef_Artikel.BestFitColumns()
        End If

        ' This query is rebuilt on every call. LEFT JOINs keep temp rows whose catalogue entry or
        ' account references are missing, and those rows show NULLs. The vbTab characters only add
        ' whitespace to the SQL.
        str = "SELECT #HAB_WAREN" & CType(IdHabKopf, String) & ".ID,#HAB_WAREN" & CType(IdHabKopf, String) & ".ID_ORIG,#HAB_WAREN" & CType(IdHabKopf, String) & ".ID_WARENKATALOG,#HAB_WAREN" & CType(IdHabKopf, String) & ".ID_HAB_LOS_KOPF,#HAB_WAREN" & CType(IdHabKopf, String) & ".ID_POLTER,WARENKATALOG.KURZ,WARENKATALOG.LANG,T_WAREN_GR.LANG AS T_WAREN_GR_LANG, WARENKATALOG.BEZEICHNUNG, WARENKATALOG.BEMERKUNG, WARENKATALOG.BESCHREIBUNG," & _
         vbTab & "T_KLR_KOSTENTRAEGER.NUMMER AS T_KLR_KOSTENTRAEGERNUMMER, T_KLR_TAETIGKEIT.NUMMER AS T_KLR_TAETIGKEIT_NUMMER," & _
         "T_KLR_KOSTENART.NUMMER AS T_KLR_KOSTENART_NUMMER,T_KLR_ERLOSART.NUMMER AS T_KLR_ERLOSART_NUMMER,T_KONTO_ERLOS.NUMMER AS T_KONTO_ERLOS_NR, T_KONTO_AUFWAND.NUMMER AS T_KONTO_AUFWAND_NR,T_QUASATOR.WO_KURZ,WARENKATALOG.FREITEXT1, WARENKATALOG.FREITEXT2, WARENKATALOG.FREITEXT3, WARENKATALOG.FREITEXT4, WARENKATALOG.FREITEXT5, WARENKATALOG.FREINUM1, WARENKATALOG.FREINUM2, WARENKATALOG.FREIDATUM1,WARENKATALOG.FREIDATUM2, WARENKATALOG.FREIBIT1,WARENKATALOG.FREIBIT2,WARENKATALOG.FREIBIT3,WARENKATALOG.FREIBIT4,WARENKATALOG.GEWICHT_BRUTTO,WARENKATALOG.GEWICHT_TARA,WARENKATALOG.GEWICHT_NETTO" & _
                " FROM #HAB_WAREN" & CType(IdHabKopf, String) & " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = #HAB_WAREN" & CType(IdHabKopf, String) & ".ID_WARENKATALOG" & " LEFT JOIN T_WAREN_GR ON WARENKATALOG.ID_T_WAREN_GR = T_WAREN_GR.ID" & _
         " LEFT JOIN T_KONTO T_KONTO_ERLOS ON T_KONTO_ERLOS.ID = WARENKATALOG.ID_T_KONTO_ERLOS" & _
         " LEFT JOIN T_KONTO T_KONTO_AUFWAND ON T_KONTO_AUFWAND.ID = WARENKATALOG.ID_T_KONTO_AUFWAND" & _
         " LEFT JOIN T_KLR_KOSTENART ON  T_KLR_KOSTENART.ID = WARENKATALOG.ID_T_KLR_KOSTENART" & _
         " LEFT JOIN T_KLR_ERLOSART ON  T_KLR_ERLOSART.ID = WARENKATALOG.ID_T_KLR_ERLOSART" & _
         vbTab & vbTab & " LEFT JOIN T_KLR_KOSTENTRAEGER ON  T_KLR_KOSTENTRAEGER.ID = WARENKATALOG.ID_T_KLR_KOSTENTRAEGER" & _
         " LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = WARENKATALOG.ID_T_QUASATOR" & _
         " LEFT JOIN T_KLR_TAETIGKEIT ON T_KLR_TAETIGKEIT.ID = WARENKATALOG.ID_T_KLR_TAETIGKEIT"
        ' The view columns follow this SELECT order, and the FREIBIT cases below rely on that when
        ' they read the DataTable column at the same index i.
        gcArtikel.DataSource = C_Data.Table(str)

        With gvArtikel
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    ' The catalogue, Los and Polter lookups use the tables loaded on the first
                    ' call, so their lists stay fixed for the life of the form.
                    Case "ID_WARENKATALOG"
                        .Columns(i).Caption = colString2("839")
                        .Columns(i).ColumnEdit = FormatLookUpEdit(dtWK)
                        ' Changing the catalogue entry raises EditValueChanged, so this column is
                        ' the one place where the read-only catalogue fields below can change.
                        AddHandler CType(.Columns(i).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit).EditValueChanged, AddressOf EditValueChanged

                    Case "ID_HAB_LOS_KOPF"
                        .Columns(i).Caption = colString2("566")
                        .Columns(i).ColumnEdit = FormatLookUpEdit(dtLos)

                    Case "ID_POLTER"
                        .Columns(i).Caption = colString2("567")
                        .Columns(i).ColumnEdit = FormatLookUpEdit(dtPolter)

                    Case "KURZ"
                        .Columns(i).Caption = colString2("695")
                        ' KURZ and the other catalogue-derived fields are read-only, because they
                        ' follow from ID_WARENKATALOG and are not stored in #HAB_WAREN.
                        ColumnReadOnly(.Columns(i))

                    Case "LANG"
                        .Columns(i).Caption = colString2("682")
                        ColumnReadOnly(.Columns(i))

                    Case "T_WAREN_GR_LANG"
                        .Columns(i).Caption = colString2("681")
                        ColumnReadOnly(.Columns(i))

                    Case "BEZEICHNUNG"
                        .Columns(i).Caption = colString2("683")
                        ColumnReadOnly(.Columns(i))
                    Case "BEMERKUNG"
                        .Columns(i).Caption = colString2("684")
                        ColumnReadOnly(.Columns(i))
                    Case "BESCHREIBUNG"
                        .Columns(i).Caption = colString2("3801")
                        ColumnReadOnly(.Columns(i))
                    Case "T_KLR_KOSTENTRAEGERNUMMER"
                        .Columns(i).Caption = colString2("1528")
                        ColumnReadOnly(.Columns(i))

                    Case "T_KLR_TAETIGKEIT_NUMMER"
                        .Columns(i).Caption = colString2("1530")
                        ColumnReadOnly(.Columns(i))

                    Case "T_KLR_KOSTENART_NUMMER"
                        .Columns(i).Caption = colString2("1527")
                        ColumnReadOnly(.Columns(i))

                    Case "T_KLR_ERLOSART_NUMMER"
                        .Columns(i).Caption = colString2("1525")
                        ColumnReadOnly(.Columns(i))

                    Case "T_KONTO_ERLOS_NR"
                        .Columns(i).Caption = colString2("2536")
                        ColumnReadOnly(.Columns(i))

                    Case "T_KONTO_AUFWAND_NR"
                        .Columns(i).Caption = colString2("2540")
                        ColumnReadOnly(.Columns(i))

                    Case "WO_KURZ"
                        .Columns(i).Caption = colString2("950")
                        ColumnReadOnly(.Columns(i))
                    Case "FREITEXT1"
                        .Columns(i).Caption = colString2("686")
                        ColumnReadOnly(.Columns(i))
                    Case "FREITEXT2"
                        .Columns(i).Caption = colString2("687")
                        ColumnReadOnly(.Columns(i))
                    Case "FREITEXT3"
                        .Columns(i).Caption = colString2("688")
                        ColumnReadOnly(.Columns(i))
                    Case "FREITEXT4"
                        .Columns(i).Caption = colString2("689")
                        ColumnReadOnly(.Columns(i))
                    Case "FREITEXT5"
                        .Columns(i).Caption = colString2("690")
                        ColumnReadOnly(.Columns(i))
                    Case "FREINUM1"
                        .Columns(i).Caption = colString2("691")
                        ' The free numeric fields show two decimals, while the weights further
                        ' down show four.
                        .Columns(i).ColumnEdit = FormatColNum("###,##0.00")
                        ColumnReadOnly(.Columns(i))
                    Case "FREINUM2"
                        .Columns(i).Caption = colString2("692")
                        .Columns(i).ColumnEdit = FormatColNum("###,##0.00")
                        ColumnReadOnly(.Columns(i))
                    Case "FREIDATUM1"
                        .Columns(i).Caption = colString2("759")
                        .Columns(i).ColumnEdit = FormatColDate()
                        ColumnReadOnly(.Columns(i))
                    Case "FREIDATUM2"
                        .Columns(i).Caption = colString2("760")
                        .Columns(i).ColumnEdit = FormatColDate()
                        ColumnReadOnly(.Columns(i))
                    Case "FREIBIT1"
                        .Columns(i).Caption = colString2("1817")
                        ' DataSource is an Object here, so .columns(i) is resolved late at run
                        ' time. Passing the column's DataType lets the checkbox editor match
                        ' whatever type FREIBIT1 has.
                        .Columns(i).ColumnEdit = FormatColChc(gcArtikel.DataSource.columns(i).DataType)
                        ColumnReadOnly(.Columns(i))
                    Case "FREIBIT2"
                        .Columns(i).Caption = colString2("1818")
                        .Columns(i).ColumnEdit = FormatColChc(gcArtikel.DataSource.columns(i).DataType)
                        ColumnReadOnly(.Columns(i))
                    Case "FREIBIT3"
                        .Columns(i).Caption = colString2("1819")
                        .Columns(i).ColumnEdit = FormatColChc(gcArtikel.DataSource.columns(i).DataType)
                        ColumnReadOnly(.Columns(i))
                    Case "FREIBIT4"
                        .Columns(i).Caption = colString2("1820")
                        .Columns(i).ColumnEdit = FormatColChc(gcArtikel.DataSource.columns(i).DataType)
                        ColumnReadOnly(.Columns(i))
                    Case "GEWICHT_BRUTTO"
                        .Columns(i).Caption = colString2("2682")
                        .Columns(i).ColumnEdit = FormatColNum("##0.0000")
                        ColumnReadOnly(.Columns(i))
                    Case "GEWICHT_TARA"
                        .Columns(i).Caption = colString2("2683")
                        .Columns(i).ColumnEdit = FormatColNum("##0.0000")
                        ColumnReadOnly(.Columns(i))
                    Case "GEWICHT_NETTO"
                        .Columns(i).Caption = colString2("2684")
                        .Columns(i).ColumnEdit = FormatColNum("##0.0000")
                        ColumnReadOnly(.Columns(i))
                    ' ID, ID_ORIG and any other unlisted field are hidden and also removed from
                    ' the customization form, so the user cannot bring them back.
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

    End Sub

End Class
