' Builds the main form's ribbon menus that depend on the selected tree node and runs the actions
' behind them: logistics template buttons, the report drop-down, and the column-model sub-menu.
' The tree node key from tlSelNodeKey drives every part. ModifyReportsList fills pmDxReport from
' .repx files found by GetCustomReportsReports, or from a fallback entry made by AddDefReports.
' bbiReport_ItemClick then reads the clicked item's Name and the grid selection to choose and
' print a report. InitModelle_Spalten fills the model menu, and Model_Changed applies the chosen
' model and reloads the grid or cockpit control.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports WfpLocCore
Imports CylaRa

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Shows either the grid or the double-click hint label. The filter grid only appears when
    ''' scGrid.Tag also converts to True, so hiding the grid always hides the filter as well.
    ''' </summary>
    Private Sub setGridVisible(ByVal pIsVisible As Boolean)
        gcLV.Visible = pIsVisible
        gcGridFilter.Visible = pIsVisible AndAlso scGrid.Tag
        llTreeviewDoubleClick.Visible = Not pIsVisible
    End Sub


    Private Sub InitLogistikVorlage()
        ' An empty key means no usable node is selected, and the template button is left
        ' unchanged.
        Dim strTag As String = tlSelNodeKey()

        If strTag = "" Then Exit Sub

        Dim liste As New List(Of MyList)

        Select Case strTag
            Case "BER_MEL" 'Lieferretour
                liste = C_BririvoBereitstellung.GetVorlagen
            Case "ANLIEFERBESTAETIGUNG"
                liste = C_BririvoAnlieferbestatig.GetVorlagen
            Case "TRANS_AUF"
                liste = C_BririvoTransport.GetVorlagen
            Case "LIEFERSCHEIN"
                liste = C_BririvoLieferschein.GetVorlagen
            Case "ANNAHMESCHEIN"
                liste = C_BririvoAnnahmeschein.GetVorlagen
        End Select
        ' The handler is removed before any branch, so repeated calls never attach it twice to the
        ' main button. With no templates the method exits with the button disabled.
        bbiLogistikVorlage.Enabled = liste.Count > 0
        RemoveHandler bbiLogistikVorlage.ItemClick, AddressOf bbiLogistikNeuAusVorlage_ItemClick
        Select Case liste.Count
            Case 0
                Exit Sub
            Case 1
                bbiLogistikVorlage.ButtonStyle = BarButtonStyle.Default
                ' With a single template the button acts directly, and the template ID rides on
                ' its Tag.
                bbiLogistikVorlage.Tag = liste(0).ID
                AddHandler bbiLogistikVorlage.ItemClick, AddressOf bbiLogistikNeuAusVorlage_ItemClick
            Case Else
                bbiLogistikVorlage.ButtonStyle = BarButtonStyle.DropDown
                Dim oldPop As PopupMenu = TryCast(bbiLogistikVorlage.DropDownControl, PopupMenu)
                If oldPop IsNot Nothing Then
                    ' The previous popup's items and their handlers are released before the popup
                    ' itself, so the menus do not pile up as the selection changes.
                    CalneRio.C_Menu.DisposeItems(oldPop.ItemLinks, AddressOf bbiLogistikNeuAusVorlage_ItemClick)
                    oldPop.Dispose()
                End If
                Dim popControl As New PopupMenu(components)
                popControl.Ribbon = rcMain
                For i As Integer = 0 To liste.Count - 1
                    ' Each template gets its own button carrying its ID in Tag. All of them share
                    ' one click handler and the parent button's icon.
                    Dim bbiVorlage As New BarButtonItem(rcMain.Manager, liste(i).Name, 0)
                    bbiVorlage.Tag = liste(i).ID
                    With bbiVorlage
                        AddHandler .ItemClick, AddressOf bbiLogistikNeuAusVorlage_ItemClick
                        .ImageOptions.SvgImage = bbiLogistikVorlage.ImageOptions.SvgImage
                        popControl.ItemLinks.Add(bbiVorlage)
                    End With
                Next
                bbiLogistikVorlage.DropDownControl = popControl
        End Select

    End Sub

    Private Sub ModifyReportsList()
        ' Old report items are released and the links cleared before refilling, so an empty key
        ' leaves an empty menu.
        CalneRio.C_Menu.DisposeItems(pmDxReport.ItemLinks, AddressOf bbiReport_ItemClick)

        pmDxReport.ItemLinks.Clear()
        If tlSelNodeKey() = "" Then Exit Sub

        If tlSelNodeKey() = "WALDPFLEGEVERTRAGE" Then
            ' Pattern for each node: custom .repx templates win, and only when none exist is a
            ' single default entry added, whose Name is the bare report key.
            If Not GetCustomReportsReports("WPV01", pmDxReport) Then AddDefReports("WPV01-Waldpflegevertrag", "WPV01", pmDxReport)
        ElseIf Mid(tlSelNodeKey(), 1, 4) = "ADR_" Then
            If Not GetCustomReportsReports("ADR02", pmDxReport) Then AddDefReports("ADR02-Adresse", "ADR02", pmDxReport)
            If Not GetCustomReportsReports("ADR01", pmDxReport) Then AddDefReports("ADR01-Adressejournal", "ADR01", pmDxReport)
        ElseIf Strings.Left(tlSelNodeKey(), 12) = "HOLZVERTRAGE" Then
            ' `And` evaluates both calls, so templates for both the VERTRAG and CUST_VERTRAG
            ' prefixes are added. The default appears only if neither prefix matched a file.
            If Not GetCustomReportsReports("VERTRAG_", pmDxReport) And Not GetCustomReportsReports("CUST_VERTRAG_", pmDxReport) Then AddDefReports("Vertrag Selektionen", "VERTRAG_", pmDxReport)
        ElseIf tlSelNodeKey() = "STEH" Then
            If Not GetCustomReportsReports("STEH_AUFNAHME", pmDxReport) Then AddDefReports("Aufnahmeprotokoll", "STEH_AUFNAHME", pmDxReport)
            If Not GetCustomReportsReports("STEH_DM", pmDxReport) Then AddDefReports("Durchmesserstufen", "STEH_DM", pmDxReport)
            If Not GetCustomReportsReports("STEH_STKL", pmDxReport) Then AddDefReports("Stärkeklasse", "STEH_STKL", pmDxReport)
        ElseIf tlSelNodeKey() = "PERSRECHTE" Then
            If Not GetCustomReportsReports("USERS", pmDxReport) Then AddDefReports("Benutzer", "USERS", pmDxReport)
        ElseIf tlSelNodeKey() = "HAB" OrElse tlSelNodeKey.StartsWith("HAB_KOMBI_") Then
            If Not GetCustomReportsReports("HAB_", pmDxReport) And Not GetCustomReportsReports("CUST_HAB_", pmDxReport) Then AddDefReports("HAB", "HAB_", pmDxReport)
        ElseIf tlSelNodeKey() = "MITARBEIT_UBERSICHT" Then
            If Not GetCustomReportsReports("ARBEIT01", pmDxReport) Then AddDefReports("Übersicht Mitarbeiter", "ARBEIT01", pmDxReport)
        ElseIf tlSelNodeKey() = "MITARBEIT_MONATRAP" Then
            If Not GetCustomReportsReports("ARBEIT02", pmDxReport) Then AddDefReports("Monatsrapport", "ARBEIT02", pmDxReport)
        ElseIf tlSelNodeKey.StartsWith("CN") Then 'Kundenmenü
            ' Custom menu nodes are looked up by their tag. Single quotes are doubled so the key
            ' can sit inside the SQL literal.
            Dim dt As DataTable = C_Data.Table($"SELECT SQL_COMMAND , TEXT as NODE_TEXT FROM CUSTOM_MENU WHERE NODE_TAG = '{Replace(tlSelNodeKey(), "'", "''")}'")
            If dt.Rows.Count > 0 Then
                If dt.Rows(0)("SQL_COMMAND").ToString <> "" Then
                    ' For custom nodes with an SQL command, the default report is always added and
                    ' any matching templates are appended after it. The node key serves as both
                    ' Name and template prefix.
                    AddDefReports($"Bericht {dt.Rows(0)("NODE_TEXT")}", tlSelNodeKey(), pmDxReport)
                    GetCustomReportsReports(tlSelNodeKey(), pmDxReport)
                End If
            End If
            dt = Nothing
        End If
    End Sub

    Private Sub bbiReport_ItemClick(sender As Object, e As ItemClickEventArgs)


        ' Collects the selected grid rows' IDs as a comma list. The monthly overview report skips
        ' this because it works on a date range instead.
        Dim strID As String = "" 'Ein oder mehrere Datensätze
        If tlSelNodeKey() <> "MITARBEIT_UBERSICHT" Then

            If gcLV.Visible Then
                For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                    ' Negative row handles, such as group rows, have no data row and are skipped.
                    If gvMain.GetSelectedRows()(i) >= 0 Then
                        ' Wrapping both sides in commas makes the match exact. For example, with
                        ' strID "15", ",15," does not contain ",5,", so ID 5 is still added.
                        If InStr($",{strID},", $",{gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")},") = 0 Then 'Nur einfügen, wenn noch nicht enthalten.
                            strID &= IIf(strID = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
                        End If
                    End If
                Next

            End If
            ' Every report except custom-node reports needs at least one selected record;
            ' otherwise a message is shown and nothing opens.
            If Not tlSelNodeKey.StartsWith("CN") AndAlso strID = "" Then
                C_MssgBox.Meldung("FE-GL-01", , , )
                Exit Sub
            End If
        End If


        Dim frmReport As New F_R_PrintRibb
        Dim prmA As String = CType(e.Item.Tag, String)
        Dim strTag As String = e.Item.Name.ToUpper()
        ' For template items Name is the .repx file name, so this is the file's full path. For
        ' default items it is the folder joined with the bare key.
        Dim strFullPath = $"{C_SharedData.PathPrintTempLates}\{e.Item.Name}"


        ' Dispatch uses a prefix of the uppercased Name, so both "WPV01" and a file such as
        ' "WPV01_x.repx" reach the same builder.
        If strTag.StartsWith("WPV01") Then
            frmReport.PrintReport(C_Reports.Get_R_WPV01(strFullPath, strID))
        ElseIf strTag.StartsWith("ADR01") Then
            frmReport.PrintReport(C_Reports.Get_R_AdrDemo(strFullPath, strID))
        ElseIf strTag.StartsWith("ADR02") Then
            frmReport.PrintReport(C_Reports.Get_R_Adr02(strFullPath, strID))
        ElseIf strTag.StartsWith("VERTRAG_") Or strTag.StartsWith("CUST_VERTRAG_") Then
            Dim frmReportVertraege As XtraReport = c_vertrag.GenerateReport(strID, strFullPath)
            frmReport.PrintReport(frmReportVertraege)
        ElseIf strTag.StartsWith("USERS") Then
            frmReport.PrintReport(C_Reports.Get_R_Users(strFullPath, strID))
        ElseIf strTag.StartsWith("STEH_AUFNAHME") Then
            frmReport.PrintReport(C_Reports.Get_R_StehAufnahme(strFullPath, strID))
        ElseIf strTag.StartsWith("STEH_DM") Then
            frmReport.PrintReport(C_Reports.Get_R_StehDM(strFullPath, strID))
        ElseIf strTag.StartsWith("STEH_STKL") Then
            frmReport.PrintReport(C_Reports.Get_R_StehSTKL(strFullPath, strID))
        ElseIf strTag.StartsWith("HAB_") Or strTag.StartsWith("CUST_HAB_") Then

            Dim frmReportHab As XtraReport = c_hab.GenerateReport(strID, strFullPath)

            frmReport.PrintReport(frmReportHab)

        ElseIf strTag.StartsWith("CN") Then
            frmReport.PrintReport(C_Reports.Get_R_CustTvNode(strFullPath, tlSelNodeKey, strID))
        ElseIf strTag.StartsWith("ARBEIT01") Then ' ARBEIT01-Mitarbeiter
            ' Defaults to the current calendar month. Editors left empty are filled with these
            ' defaults so the user sees the range used.
            Dim dtMonthFrom As Date = New Date(Date.Now.Year, Date.Now.Month, 1)
            Dim dtMonthTo As Date = New Date(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
            If beiDateFrom.EditValue IsNot Nothing Then
                dtMonthFrom = CType(beiDateFrom.EditValue, Date)
            Else
                beiDateFrom.EditValue = dtMonthFrom
            End If
            If beiDateTo.EditValue IsNot Nothing Then
                dtMonthTo = CType(beiDateTo.EditValue, Date)
            Else
                beiDateTo.EditValue = dtMonthTo
            End If
            ' Both ends are widened to whole months. A from value on day 15 becomes day 1 of that
            ' month, and the to value becomes the last day of its own month.
            Dim dtFrom As Date = New Date(dtMonthFrom.Year, dtMonthFrom.Month, 1)
            Dim dttTo As Date = New Date(dtMonthTo.Year, dtMonthTo.Month, Date.DaysInMonth(dtMonthTo.Year, dtMonthTo.Month))
            frmReport.PrintReport(C_Reports.Get_R_LohnMitarbeiterAll(strFullPath, dtFrom, dttTo))
        ElseIf strTag.StartsWith("ARBEIT02") Then ' ARBEIT02 - Monatsrapport
            Dim dtMonthFrom As Date = New Date(Date.Now.Year, Date.Now.Month, 1)
            If beiDateFrom.EditValue IsNot Nothing Then
                dtMonthFrom = CType(beiDateFrom.EditValue, Date)
            Else
                beiDateFrom.EditValue = dtMonthFrom
            End If
            'Aktueller Monat
            Dim dtYear As Date = New Date(Date.Now.Year, Date.Now.Month, 1)
            ' The report always covers the whole month of the chosen start date.
            Dim dt As Date = New Date(dtMonthFrom.Year, dtMonthFrom.Month, 1)
            Dim dtTo As Date = New Date(dt.Year, dt.Month, Date.DaysInMonth(dt.Year, dt.Month))
            ' Closing the payroll asks for confirmation only when the chosen month is the current
            ' month or later; earlier months print without prompts.
            If btsiLohnAbschliessen.Checked Then
                Dim blnAbschliessen As Boolean = False
                If dt >= dtYear Then
                    blnAbschliessen = True
                End If

                If blnAbschliessen Then
                    C_MssgBox.textYes = ColString("1816")
                    C_MssgBox.textNo = ColString("157")
                    ' A first Yes/No prompt names the month. Any answer other than Yes disposes
                    ' the report form and stops.
                    Dim y As MsgBoxResult = C_MssgBox.ucMssgBox(C_Loc.MeldungText("FE-LA-01{" & dt.ToString("MMMM yyyy") & "}") & vbNewLine & C_Loc.MeldungText("SI-LA-01"), ucMssgBoxTyp.YesNo)
                    If y <> MsgBoxResult.Yes Then
                        frmReport.Dispose()
                        Exit Sub
                    End If
                    Dim box As New CalneRio.F_InputBox
                    Dim blnOK As Boolean = False
                    Dim strEingabe As String = ""
                    ' Repeats until the user enters the right code or cancels. The expected code
                    ' is today's year, month and day added together as a decimal number.
                    Do
                        If box.Run(dt.ToString("MMMM yyyy"), $"{C_Loc.MeldungText("IN-LA-01")}{vbNewLine}{ColString("153")}:", strEingabe, "") Then
                            If (Today.Year + Today.Month + Today.Day).ToString <> strEingabe Then
                                C_MssgBox.Meldung("FE-G1-30", , , )
                            ElseIf (Today.Year + Today.Month + Today.Day).ToString = strEingabe Then
                                blnOK = True
                                Exit Do
                            End If
                        Else 'choose cancelled
                            blnOK = False
                            Exit Do
                        End If
                    Loop
                    ' Cancelling the code prompt also disposes the unused report form before
                    ' returning.
                    If Not blnOK Then
                        frmReport.Dispose()
                        Exit Sub
                    End If
                End If
            End If
            ' The checked state of the closing toggle is passed on, so printing and closing happen
            ' in one call.
            frmReport.PrintReport(C_Reports.Get_R_LohnMitarbeiterMonth(strFullPath, strID, dt, dtTo, btsiLohnAbschliessen.Checked))
        End If

        ' The form is shown modally and disposed once the user closes it.
        frmReport.ShowDialog()
        frmReport.Dispose()
    End Sub

    Private Sub AddDefReports(ByVal strCaption As String, ByVal strTag As String, ByVal popControl As PopupMenu)
        ' Default entries keep the report key in Name and an empty Tag, which is how they differ
        ' from template items whose Tag holds a file path.
        Dim bbi As New BarButtonItem(rcMain.Manager, strCaption, 85)
        bbi.Name = strTag
        bbi.Tag = ""
        With bbi
            popControl.ItemLinks.Add(bbi)
            AddHandler bbi.ItemClick, AddressOf bbiReport_ItemClick
        End With
    End Sub

    Private Function GetCustomReportsReports(ByVal strTag As String, ByVal popControl As PopupMenu) As Boolean
        Dim blnReportsFound As Boolean = False
        ' One trailing underscore is dropped before "_*.repx" is appended. "VERTRAG_" searches
        ' "VERTRAG_*.repx", the same as "VERTRAG" would.
        If strTag.EndsWith("_") Then
            strTag = strTag.Substring(0, strTag.Length - 1)
        End If

        ' A missing template folder simply yields False, so the caller falls back to the default
        ' entry.
        If IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim dirInfo As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim fileInfos() As IO.FileInfo = dirInfo.GetFiles(strTag & "_*.repx")
            For Each fileInfo As IO.FileInfo In fileInfos
                blnReportsFound = True
                ' The caption is the file name without its extension, Name is the full file name,
                ' and Tag is the full path.
                Dim bbi As New BarButtonItem(rcMain.Manager, Microsoft.VisualBasic.Left(fileInfo.Name, fileInfo.Name.Length - fileInfo.Extension.Length), 85)
                bbi.Name = fileInfo.Name
                bbi.Tag = fileInfo.FullName
                With bbi
                    popControl.ItemLinks.Add(bbi)
                    AddHandler bbi.ItemClick, AddressOf bbiReport_ItemClick
                End With
            Next
        End If
        Return blnReportsFound
    End Function

    Private Sub InitModelle_Spalten(ByVal strRelation As String)
        ' The old model items are released and cleared so each call rebuilds the menu from
        ' scratch.
        CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf Model_Changed)

        bsiModel_Spalten.ItemLinks.Clear()
        ' All combined HAB views share the models saved for VIEW_HAB.
        If strRelation.Contains("VIEW_HAB_KOMBI_") Then strRelation = "VIEW_HAB"
        ' The first entry is a neutral choice with an empty model and the name "0". Model_Changed
        ' copies these values onto bsiModel_Spalten.
        Dim bbi As New BarButtonItem(rcMain.Manager, ColString("214"))
        AddHandler bbi.ItemClick, AddressOf Model_Changed
        bbi.Tag = ""
        bbi.Name = 0
        bsiModel_Spalten.AddItem(bbi)

        Dim strSQL As String = "wfp_MODELS_REL_SEL"
        ' The stored procedure gets the user ID, the ACL ID and the relation name (up to 70
        ' characters) to select the models this user may see.
        Dim prmA(2) As Microsoft.Data.SqlClient.SqlParameter
        prmA(0) = C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User)
        prmA(1) = C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)
        prmA(2) = C_Data.ParBindNVarCh("RELATION", 70, strRelation)

        Dim dt As DataTable = C_Data.Table(strSQL, prmA)

        For i As Integer = 0 To dt.Rows.Count - 1
            ' Each stored model becomes an item with NAME as caption, the model text in Tag and
            ' the row ID in Name.
            bbi = New BarButtonItem(rcMain.Manager, dt.Rows(i).Item("NAME").ToString)
            AddHandler bbi.ItemClick, AddressOf Model_Changed
            bbi.Tag = dt.Rows(i).Item("MODEL").ToString
            bbi.Name = dt.Rows(i).Item("ID").ToString
            bbi.ImageOptions.SvgImage = bsiModel_Spalten.ImageOptions.SvgImage
            bsiModel_Spalten.AddItem(bbi)
        Next
        dt = Nothing
    End Sub

    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
        ' Click entry point; a direct click always also resets the combined model.
        Model_Changed(sender, e, True)
        Return
    End Sub
    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs, bolChangeKombi As Boolean)
        ' Without event args, sender is late-bound and must expose an Item with Caption, Tag and
        ' Name. This lets code pass a menu link in directly.
        If e Is Nothing Then
            bsiModel_Spalten.Caption = sender.Item.Caption
            bsiModel_Spalten.Tag = sender.Item.Tag
            bsiModel_Spalten.Name = sender.Item.Name
        Else
            bsiModel_Spalten.Caption = e.Item.Caption
            bsiModel_Spalten.Tag = e.Item.Tag
            bsiModel_Spalten.Name = e.Item.Name
        End If

        ' inZusammenhang mit PreviewSpaltenModell
        ' preview Tag wird zuerst gesetzt
        bbiPreviewSpalten.Tag = LoadPreviewRowModel(bsiModel_Spalten.Name)
        ' The preview model is stored in bbiPreviewSpalten.Tag first, because
        ' OnPreviewColumnChanged reads it.
        OnPreviewColumnChanged()

        ' During loading only the menu state and preview are updated; the heavier reload is
        ' skipped.
        If Not bolLoad Then
            Dim strTyp As String = tlSelNodeKey()

            If strTyp = "COCKPIT" Then
                Dim cont As XtraUserControl = GetUserControl()
                If cont IsNot Nothing Then
                    CType(cont, ucCockpit).LoadModel(bsiModel_Spalten.Name)
                End If

            ElseIf tlSelNodeKey.StartsWith("COCKPIT_") Then
                ' InStr is 1-based, so Substring starts just after the first underscore.
                ' "COCKPIT_AB" gives InStr 8 and "AB".
                Dim strVal As String = tlSelNodeKey().Substring(InStr(tlSelNodeKey(), "_"))
                If xtpUserControl.Controls.Count > 0 AndAlso TypeOf xtpUserControl.Controls(0) Is ucCockpitGrid Then
                    Dim drUC As ucCockpitGrid = xtpUserControl.Controls(0)
                    C_Cockpit.LoadDxModel(bsiModel_Spalten.Name, drUC.gcData)
                End If
            Else
                Dim strID As String = ""
                'Ein oder mehrere Datensätze
                If gcLV.Visible Then
                    For i As Integer = 0 To gvMain.SelectedRowsCount - 1
                        If gvMain.GetSelectedRows()(i) >= 0 Then
                            ' Unlike the report handler, IDs here are joined without removing
                            ' duplicates.
                            strID &= IIf(strID = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(i))("ID")
                        End If
                    Next
                End If
                ' Custom list views, either custom nodes of type LV or any node of type CUSTOM_LV,
                ' keep their combined model. Other nodes reset it to the first combined-model
                ' entry, passing Nothing so KombiModel_Changed reads the link itself.
                If Not ((tlSelNodeKey.StartsWith("CN") AndAlso "LV" = C_Main_TreeView.tvNode_TypLV(tlSelNodeKey)) Or C_Main_TreeView.tvNode_TypLV(tlSelNodeKey()) = "CUSTOM_LV") Then

                    If bolChangeKombi Then KombiModel_Changed(bsiKombiModell.ItemLinks.Item(0), Nothing)

                End If
                ' Columns are cleared before the refresh so the new model builds them fresh. The
                ' list is refreshed with the previous selection IDs, then loadDX applies the
                ' model.
                gvMain.Columns.Clear()

                RefreshListView(strID)

                loadDX()
            End If
        End If
    End Sub

End Class
