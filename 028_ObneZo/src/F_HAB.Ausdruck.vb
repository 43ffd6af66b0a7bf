' Part of the F_HAB form. Set_WB_RECH11 runs when the address in the header or lot selector
' changes and writes that address into HAB_RECH_DATA for the HAB rows in scope. It first checks
' the saved address and the open rows, and asks the user before it overwrites anything. The ribbon
' handlers print the header through c_hab, email it through c_hab, and open the cursor-order and
' follow-field dialog. RefreshJALVEVIA binds six grids to the upload data linked to IdHabKopf.
Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '-- Datatables für Cursorsteuerung und Folgefelder

    Private Sub Set_WB_RECH11()

        ' ID_WB stays 0 when the selector has no value, and the later UPDATE then writes NULL.
        ' Only one of ID_HAB_Kopf and ID_HAB_Pos gets set, depending on the tab, and both go to
        ' Fill_HabZertifikateEK.
        Dim ID_WB As Integer = 0
        Dim IdString As String = ""
        Dim ID_HAB_Kopf As Integer = 0
        Dim ID_HAB_Pos As Integer = 0

        ' Only these two tab pages set IdString, and every later query appends it as its filter.
        ' On the header tab the scope is all HAB rows of IdHabKopf; on the lot tab it is the HAB
        ' rows of the focused lot.
        Select Case xtcHAB.SelectedTabPage.Name
            Case xtpKopfdaten.Name
                '-- WB geändert
                If Me.ucHabKopf.uchWaldbesitzer.ValueLock = False AndAlso IdHabKopf <> 0 Then
                Else
                    ' Stops when the selector is locked or the header has not been saved yet
                    ' (IdHabKopf = 0).
                    Exit Sub
                End If

                ' If the stored address equals the selector's value, nothing has changed and the
                ' method stops. If the header row is missing, processing continues.
                Dim dtWB As DataTable = DorlaVex.C_Data.Table("SELECT ID_ADR_WB FROM HAB_KOPF_DEF WHERE ID_HAB_KOPF = " & IdHabKopf)
                If dtWB.Rows.Count <> 0 Then
                    '-- datensatz der position ändert evtl. wb
                    If dtWB.Rows(0)("ID_ADR_WB").ToString = Me.ucHabKopf.uchWaldbesitzer.ValueID Then
                        Exit Sub
                    End If
                Else
                    '-- datensatz nicht vorhanden
                End If
                dtWB = Nothing

                ' The "0" prefix turns an empty ValueID into 0 instead of a conversion error: ""
                ' becomes "0", which gives 0, and "123" becomes "0123", which gives 123.
                ID_WB = CInt("0" & Me.ucHabKopf.uchWaldbesitzer.ValueID)

                IdString = "HAB.ID_HAB_KOPF = " & IdHabKopf

                ID_HAB_Kopf = IdHabKopf


            Case xtpLosdaten.Name
                '-- WB des positions geändert
                If uchWaldbesitzerLos.ValueLock = False AndAlso bbiNeu.Tag <> "NEW" Then
                Else
                    Exit Sub
                End If

                ' Reads the ID of the focused lot from the grid row, so a row must be focused when
                ' this tab is active.
                Dim dtWB As DataTable = DorlaVex.C_Data.Table("SELECT ID_ADR_WB FROM HAB_LOS_KOPF WHERE ID = " & gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString)
                If dtWB.Rows.Count <> 0 Then
                    '-- datensatz der position ändert evtl. wb
                    If dtWB.Rows(0)("ID_ADR_WB").ToString = uchWaldbesitzerLos.ValueID Then
                        Exit Sub
                    End If
                Else
                    '-- datensatz nicht vorhanden
                End If
                dtWB = Nothing

                ID_WB = CInt("0" & uchWaldbesitzerLos.ValueID)

                ' The same "0" prefix conversion as above; the lot ID then defines the lot-tab
                ' scope.
                ID_HAB_Pos = CInt("0" & gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString)

                IdString = "HAB.ID_LOS_KOPF = " & ID_HAB_Pos

        End Select


        ' Takes the first category of type 'WALDB'. Its ID limits both the HAB_RECH_DATA rows and
        ' the invoices to that category.
        Dim dtTKatData As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.ID FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.TYP = 'WALDB'")
        Dim T_KAT_ADRESS_ID As Integer = dtTKatData.Rows(0)(0)

        '-- nachsehen ob der hab-datensatz in RECH_HOLZ_HAB ist.
        Dim bUpdateEmptyId_ADR_RECH As Boolean = False
        ' Counts the HAB rows in scope that are not in any uncancelled invoice of this category,
        ' grouped by their current HAB_RECH_DATA.ID_ADR. A missing data row also lands in the NULL
        ' group. For example, three rows with address 5 and two without an address give two result
        ' rows: (NULL, 2) and (5, 3).
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT COUNT(HAB.ID) AS CNT,HAB_RECH_DATA.ID_ADR " &
            "FROM HAB " &
            "LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & T_KAT_ADRESS_ID &
            " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
            " FROM RECH_KOPF" &
            " INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
            " WHERE RECH_KOPF.DATUM_STORNO IS NULL" &
            " AND RECH_KOPF.ID_T_KAT_ADRESS = " & T_KAT_ADRESS_ID & "" &
            " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB" &
            " WHERE R.ID_HAB IS NULL AND " & IdString &
            " GROUP BY HAB_RECH_DATA.ID_ADR ORDER BY HAB_RECH_DATA.ID_ADR")


        ' No open HAB rows means there is nothing to reassign.
        If dt.Rows.Count <> 0 Then
        Else
            Exit Sub
        End If

        ' With a single group, the method also stops if that group is empty or already carries the
        ' new address. For example, one group (ID_ADR 5, CNT 4) with ID_WB = 5 exits here.
        If dt.Rows.Count = 1 AndAlso (dt.Rows(0)("CNT").ToString = "" OrElse dt.Rows(0)("CNT") = 0 OrElse dt.Rows(0)("ID_ADR").ToString = ID_WB.ToString) Then
            Exit Sub
        End If

        ' A "No" to message SI-HE-16 ends the method without changes.
        If LanviVo.C_MssgBox.Meldung("SI-HE-16", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No Then
        Else

            ' Only when the open rows carry different addresses does the user get a second choice.
            ' The buttons are relabelled before the call: Yes overwrites all rows, No fills only
            ' the rows with no address, and Cancel stops.
            If dt.Rows.Count > 1 Then
                LanviVo.C_MssgBox.textYes = "Ja, alle"
                LanviVo.C_MssgBox.textNo = "Ja, nur leere"
                LanviVo.C_MssgBox.textCancel = "Nein"
                Select Case LanviVo.C_MssgBox.Meldung("SI-HE-17", LanviVo.ucMssgBoxTyp.YesNoCancel, "", "")
                    Case MsgBoxResult.Yes
                        '-- alles überschreiben
                    Case MsgBoxResult.No
                        '-- nur leere auf neues WB aufteilen
                        bUpdateEmptyId_ADR_RECH = True
                    Case Else
                        Exit Sub
                End Select
            End If

            ' The steps that follow must run in this order. The INSERT creates the missing
            ' HAB_RECH_DATA rows for the open HAB rows, so that the UPDATE finds a row for each of
            ' them. The UPDATE then sets ID_ADR, or NULL when ID_WB is 0, and clears
            ' ID_VERTRAG_KOPF; when "only empty" was chosen it touches only rows whose ID_ADR is
            ' NULL. Finally the certificates are refilled for the header or the lot.
            dt = Nothing

            '-- ID_HAB welche noch nicht in HAB_RECH_DATA hinzufügen (Update zu sehen für mssgbox wenn ein Fehler auftritt = Rollback)
            DorlaVex.C_Data.ExecuteSQL(" INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG) " &
                                         "SELECT HAB.ID," & T_KAT_ADRESS_ID & "," & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & " " &
                                         "FROM HAB" &
                                         " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & T_KAT_ADRESS_ID &
                                         " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                         " FROM RECH_KOPF" &
                                         " INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                                         " WHERE RECH_KOPF.DATUM_STORNO IS NULL" &
                                         " AND RECH_KOPF.ID_T_KAT_ADRESS = " & T_KAT_ADRESS_ID & "" &
                                         " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB" &
                                         " WHERE HAB_RECH_DATA.ID Is NULL AND R.ID_HAB IS NULL" &
                                         " AND " & IdString)


            '-- update hab_lohn daten für rechnung
            DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA SET ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE(),HAB_RECH_DATA.ID_ADR = " & IIf(ID_WB = 0, "NULL", ID_WB) &
                                         ",HAB_RECH_DATA.ID_VERTRAG_KOPF = NULL" &
                                         " FROM HAB" &
                                         " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & T_KAT_ADRESS_ID & "" &
                                         " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                         " FROM RECH_KOPF" &
                                         " INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                                         " WHERE RECH_KOPF.DATUM_STORNO IS NULL" &
                                         " AND RECH_KOPF.ID_T_KAT_ADRESS = " & T_KAT_ADRESS_ID & "" &
                                         " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB" &
                                         " WHERE R.ID_HAB IS NULL" & IIf(bUpdateEmptyId_ADR_RECH, " AND HAB_RECH_DATA.ID_ADR IS NULL", "") &
                                         " AND " & IdString)

            '-- Zertifikate neu füllen
            c_hab.Fill_HabZertifikateEK(ID_HAB_Kopf, ID_HAB_Pos, "", "", "HAB")
        End If

    End Sub

    ''' <summary>
    ''' A non-empty Tag holds a user report path, and that file must exist; otherwise FE-GL-25 is
    ''' shown and nothing is printed. An empty Tag passes an empty path to GenerateReport.
    ''' </summary>
    Private Sub bbiAusdruckEinfachHolz_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAusdruckEinfachHolz.ItemClick

        '------------------------------------------------------------------------------------------
        '-- da es einedeutig oder manchmal nicht einedeutig die "tag" eigenschaft hat, muss um
        '-- sicherzustellen das unsere vorgaben weitergegeben werden, muss die variable
        '-- herangezogen werden
        '------------------------------------------------------------------------------------------
        Dim sPfadUserRep As String = ""


        '-- variabler Pfad aus der Tag-Eigenschaft
        If bbiAusdruckEinfachHolz.Tag <> "" Then

            '-- Displaypfad
            Dim fiDisplayPfadUserReports As New IO.FileInfo(bbiAusdruckEinfachHolz.Tag)
            If fiDisplayPfadUserReports.Exists Then
                sPfadUserRep = bbiAusdruckEinfachHolz.Tag
            Else
                LanviVo.C_MssgBox.Meldung("FE-GL-25 {" & bbiAusdruckEinfachHolz.Tag & "}{" & bbiAusdruckEinfachHolz.Caption & "}",
                                              LanviVo.ucMssgBoxTyp.StOp, "", "")
                Exit Sub
            End If
        End If


        ' runCustProc decides whether printing may go ahead for this header. When it returns
        ' False, no report is built and the report list is not checked.
        If runCustProc("HAB_KOPF", "DRUCK", IdHabKopf) Then

            Dim repDialog As DevExpress.XtraReports.UI.XtraReport = c_hab.GenerateReport(IdHabKopf, sPfadUserRep)

            ' The preview dialog is modal, so it is disposed only after the user closes it.
            ' ModifyReportsList runs after that.
            Dim pf As New CylaRa.F_R_PrintRibb
            pf.PrintReport(repDialog)
            pf.ShowDialog()
            pf.Dispose()

            '-- Nutzerdef. Drucklisten überprüfen (ob es die datei noch wirklich gibt)
            ModifyReportsList()

        End If
    End Sub

    ''' <summary>
    ''' The whole sending step is left to c_hab, with the button's Tag passed along unchanged.
    ''' </summary>
    Private Sub bbiEmailHab_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailHab.ItemClick

        '-- Versenden von Einzel HAB per Mail
        Call c_hab.OnEmailHab_ItemClick(IdHabKopf, bbiEmailHab.Tag)

    End Sub

    ''' <summary>
    ''' First looks for upload files through JALVEVIA_ESTPRO_POS. Only if none are found does it fall
    ''' back to JALVEVIA_VDETAIL_IND and the *_IND tables. This method can only hide the tab page; it
    ''' never makes it visible again.
    ''' </summary>
    Private Sub RefreshJALVEVIA()
        ' sIn collects the distinct upload-file IDs as a comma list for the IN (...) filters
        ' below.
        Dim sIn As String = ""
        Dim dt As DataTable

        '-- von ESTPRO_POS aus
        dt = DorlaVex.C_Data.Table("Select ID_UPLOAD_FILES FROM JALVEVIA_ESTPRO_POS WHERE ID_HAB In (SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & ") GROUP BY ID_UPLOAD_FILES")
        ' Builds the list without a leading comma; for example, IDs 7 and 9 give "7,9".
        For i = 0 To dt.Rows.Count - 1
            sIn &= IIf(sIn = "", "", ",") & dt.Rows(i)(0).ToString
        Next
        dt = Nothing

        ' An empty list from JALVEVIA_ESTPRO_POS triggers the lookup through JALVEVIA_VDETAIL_IND.
        If sIn = "" Then
            '-- evtl. über v_detail_ind bzw. v_ges_ind
            dt = DorlaVex.C_Data.Table("Select ID_UPLOAD_FILES FROM JALVEVIA_VDETAIL_IND WHERE ID_HAB In (SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & ") GROUP BY ID_UPLOAD_FILES")
            For i = 0 To dt.Rows.Count - 1
                sIn &= IIf(sIn = "", "", ",") & dt.Rows(i)(0).ToString
            Next
            dt = Nothing
            If sIn = "" Then
                ' With no uploads at all, "WHERE 1=2" returns empty tables that still have the
                ' table columns, so each grid keeps its column layout while showing no rows.
                gcJALVEVIA_ESTPRO_POS.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_ESTPRO_POS WHERE 1=2")
                gcJALVEVIA_KA.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KA WHERE 1=2")
                gcJALVEVIA_KFR.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KFR WHERE 1=2")
                gcJALVEVIA_KKU.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KKU WHERE 1=2")
                gcJALVEVIA_KLI.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KLI WHERE 1=2")
                gcJALVEVIA_SUPRO.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_SUPRO WHERE 1=2")
            Else
                '-- Neuer Upload über "Kopfdaten (hier über "JALVEVIA Kopf kopieren)" über F_HAB oder lexbaz neu. 
                gcJALVEVIA_ESTPRO_POS.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_VDETAIL_IND WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
                ' In this fallback the grids keep their names but read the *_IND tables. The
                ' ESTPRO_POS grid shows JALVEVIA_VDETAIL_IND, and the SUPRO grid shows
                ' JALVEVIA_VGES_IND.
                gcJALVEVIA_KA.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KA_IND WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
                gcJALVEVIA_KFR.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KFR_IND WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
                gcJALVEVIA_KKU.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KKU_IND WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
                gcJALVEVIA_KLI.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KLI_IND WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
                gcJALVEVIA_SUPRO.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_VGES_IND WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
            End If
        Else
            ' This is the main path: every grid reads its base table, filtered to the upload files
            ' found through JALVEVIA_ESTPRO_POS.
            gcJALVEVIA_ESTPRO_POS.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_ESTPRO_POS WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
            gcJALVEVIA_KA.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KA WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
            gcJALVEVIA_KFR.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KFR WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
            gcJALVEVIA_KKU.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KKU WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
            gcJALVEVIA_KLI.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_KLI WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
            gcJALVEVIA_SUPRO.DataSource = DorlaVex.C_Data.Table("SELECT * FROM JALVEVIA_SUPRO WHERE ID_UPLOAD_FILES IN (" & sIn & ")")
        End If

        '-- Abfrage ob alle Viewer Leer sind.
        If gvJALVEVIA_ESTPRO_POS.RowCount = 0 AndAlso
              gvJALVEVIA_KA.RowCount = 0 AndAlso
              gvJALVEVIA_KFR.RowCount = 0 AndAlso
              gvJALVEVIA_KKU.RowCount = 0 AndAlso
              gvJALVEVIA_KLI.RowCount = 0 AndAlso
              gvJALVEVIA_SUPRO.RowCount = 0 Then

            '-- wenn keine jalvevia datei angezeigt wird, dann xtrapagepage ausblenden.
            xtpJALVEVIADaten.PageVisible = False
        End If

    End Sub

    Private Sub uctErfassungsgruppe_ValueChanged() Handles uctErfassungsgruppe.ValueChanged

    End Sub

    Private Sub bbiCursorSteuerung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCursorSteuerung.ItemClick

        ' Opens the shared dialog in "CURSOR" mode on dtCursor, with the button caption as its
        ' title, and disposes it once Run returns.
        F_HAB_CursFolg.Run("CURSOR", dtCursor, bbiCursorSteuerung.Caption)
        F_HAB_CursFolg.Dispose()

    End Sub

    Private Sub bbiFolgeFelder_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFolgeFelder.ItemClick

        ' Uses the same dialog in "FELDER" mode on dtFelder, and disposes it once Run returns.
        F_HAB_CursFolg.Run("FELDER", dtFelder, bbiFolgeFelder.Caption)
        F_HAB_CursFolg.Dispose()

    End Sub

End Class
