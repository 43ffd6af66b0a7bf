' Fills the settings form's lookup controls with option lists and handles its log, sync and edit
' actions. The lists come from fixed values, table queries, map providers, marker enum values and
' report template files, and each is passed to uchSQL as SQL text built by chaining one SELECT per
' entry with UNION ALL. Further handlers delete import/export log rows, export records changed
' since the last stored export date, start imports, and switch buttons on or off. bolEdit links
' the edit handler to FormClosing, which asks about unsaved changes only while it is set.
' bbiNeu.Tag marks whether the form is in new-entry mode.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports CalneRio
Imports LanviVo.C_Comm
Imports LanviVo.C_Position

Partial Public Class F_Einstellungen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub ValueData()
        ' The three sync modes come from a constant query, so no table is read; ID and KURZ carry
        ' the same number, and only ID 1 ('Manuell') enables the export/import buttons in the
        ' ValueChanged handlers below.
        uchSQL(uchAdr, "SELECT 1 AS ID, 1 AS KURZ, 'Manuell' AS LANG  UNION ALL SELECT 2 AS ID, 2 AS KURZ, 'Beim Programmstart' AS LANG  UNION ALL SELECT 3 AS ID, 3 AS KURZ, 'Beim Modulverzeichnis' AS LANG ")
        uchSQL(uchWPV, "SELECT 1 AS ID, 1 AS KURZ, 'Manuell' AS LANG  UNION ALL SELECT 2 AS ID, 2 AS KURZ, 'Beim Programmstart' AS LANG  UNION ALL SELECT 3 AS ID, 3 AS KURZ, 'Beim Modulverzeichnis' AS LANG ")
        ' ISNULL(UNZULASSIG,0)=0 treats a missing flag as allowed, so only rows whose flag is null
        ' or 0 are offered, in LDNR order; NUMMER serves as both ID and the second column.
        uchSQL(uchMapSrid, " SELECT NUMMER AS ID , NUMMER, LANG FROM T_GEO_SRID WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY T_GEO_SRID.LDNR")
        uchSQL(uchWgs84Format, " SELECT ID , KURZ, LANG FROM T_GEO_WGS84_FORMAT WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY T_GEO_WGS84_FORMAT.LDNR")
        uchSQL(uchUpgradeAdminUser, " SELECT ID ,KURZ, LANG FROM USERS WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY KURZ")

        ValueData_LogistikJALVEVIA()


        ' The first part gets no UNION ALL prefix because the string is still empty. Two providers
        ' with tags A and B give " SELECT 'A' AS ID, ... UNION ALL  SELECT 'B' AS ID, ...". These
        ' rows have only ID and LANG columns, and an empty provider list leaves an empty string.
        Dim strValueMember As String = ""
        Dim listMapProviders As List(Of ZenroRa.MapType) = C_Map.GetGmapProviders()
        For i As Integer = 0 To listMapProviders.Count - 1
            strValueMember = strValueMember & IIf(strValueMember = "", "", " UNION ALL ") & " SELECT '" & listMapProviders(i).Map.MapTag & "' AS ID,  '" & listMapProviders(i).MapName & "' AS LANG "
        Next
        ' The same provider list feeds both the overview map choice and the single map choice.
        uchSQL(uchMapOverview, strValueMember)
        uchSQL(uchMapSingle, strValueMember)

        ' Every value of the GMarkerGoogleType enum is listed, and its name is used as both ID and
        ' KURZ.
        Dim listGeoMarker As List(Of GMap.NET.WindowsForms.Markers.GMarkerGoogleType) = System.Enum.GetValues(GetType(GMap.NET.WindowsForms.Markers.GMarkerGoogleType)).Cast(Of GMap.NET.WindowsForms.Markers.GMarkerGoogleType).ToList()
        Dim strMarkerList As String = ""
        For i As Integer = 0 To listGeoMarker.Count - 1
            ' The arrow and none values are left out of the choices.
            If listGeoMarker(i) <> GMap.NET.WindowsForms.Markers.GMarkerGoogleType.arrow AndAlso listGeoMarker(i) <> GMap.NET.WindowsForms.Markers.GMarkerGoogleType.none Then
                strMarkerList = strMarkerList & If(strMarkerList = "", "", " UNION ALL " & vbCrLf) & " SELECT '" & listGeoMarker(i).ToString & "' AS ID,  '" & listGeoMarker(i).ToString & "' AS KURZ "
            End If

        Next
        uchSQL(uchGeoPOIMarker, strMarkerList)

        ' Both POI marker controls get the identical marker list.
        uchSQL(uchGeoPOIActMarker, strMarkerList)
    End Sub
    ''' <summary>
    ''' The list is rebuilt each time the control asks for its data, so it reflects the current
    ''' template path. It combines standard HAB_ files with customer CUST_HAB_ files.
    ''' </summary>
    Private Sub uchRepHabTemplate_ValueDataSource() Handles uchRepHabTemplate.ValueDataSource


        Dim listFiles As New List(Of System.IO.FileInfo)
        ' The path is expanded through c_format.PathEnviroVariables before the check. If the
        ' folder does not exist, listFiles stays empty and an empty string is passed to uchSQL.
        If System.IO.Directory.Exists(c_format.PathEnviroVariables(ucPathTemplates.Value)) Then
            Dim strPathList As New IO.DirectoryInfo(c_format.PathEnviroVariables(ucPathTemplates.Value))
            Dim Files1() As System.IO.FileInfo = strPathList.GetFiles("HAB_*.repx")
            Dim Files2() As System.IO.FileInfo = strPathList.GetFiles("CUST_HAB_*.repx")
            listFiles = Files1.Union(Files2).ToList
        End If

        Dim strValueMember As String = ""
        For i As Integer = 0 To listFiles.Count - 1
            strValueMember = strValueMember & IIf(strValueMember = "", "", " UNION ALL ")
            ' Single quotes are doubled so a name such as O'Brien.repx becomes the SQL literal
            ' 'O''Brien.repx'. The full path serves as ID and LANG, and the bare file name as
            ' KURZ.
            strValueMember = strValueMember & " SELECT '" & listFiles(i).FullName.Replace("'", "''") & "' AS ID, '" & listFiles(i).Name.Replace("'", "''") & "' AS KURZ, '" & listFiles(i).FullName.Replace("'", "''") & "' AS LANG "
        Next

        uchSQL(uchRepHabTemplate, strValueMember)

    End Sub

    ''' <summary>
    ''' Same scheme as the HAB templates, for BMSPEDIT_ and CUST_BMSPEDIT_ files.
    ''' </summary>
    Private Sub uchRepBMSpeditTemplate_ValueDataSource() Handles uchRepBMSpeditTemplate.ValueDataSource
        Dim listFiles As New List(Of System.IO.FileInfo)
        If System.IO.Directory.Exists(c_format.PathEnviroVariables(ucPathTemplates.Value)) Then
            Dim strPathList As New IO.DirectoryInfo(c_format.PathEnviroVariables(ucPathTemplates.Value))
            Dim Files1() As System.IO.FileInfo = strPathList.GetFiles("BMSPEDIT_*.repx")
            Dim Files2() As System.IO.FileInfo = strPathList.GetFiles("CUST_BMSPEDIT_*.repx")
            listFiles = Files1.Union(Files2).ToList
        End If

        Dim strValueMember As String = ""
        For i As Integer = 0 To listFiles.Count - 1
            strValueMember = strValueMember & IIf(strValueMember = "", "", " UNION ALL ")
            strValueMember = strValueMember & " SELECT '" & listFiles(i).FullName.Replace("'", "''") & "' AS ID, '" & listFiles(i).Name.Replace("'", "''") & "' AS KURZ, '" & listFiles(i).FullName.Replace("'", "''") & "' AS LANG "
        Next

        uchSQL(uchRepBMSpeditTemplate, strValueMember)
    End Sub

    ''' <summary>
    ''' Same scheme again, for BMKAUFER_ and CUST_BMKAUFER_ files.
    ''' </summary>
    Private Sub uchRepBMKauferTemplate_ValueDataSource() Handles uchRepBMKauferTemplate.ValueDataSource
        Dim listFiles As New List(Of System.IO.FileInfo)
        If System.IO.Directory.Exists(c_format.PathEnviroVariables(ucPathTemplates.Value)) Then
            Dim strPathList As New IO.DirectoryInfo(c_format.PathEnviroVariables(ucPathTemplates.Value))
            Dim Files1() As System.IO.FileInfo = strPathList.GetFiles("BMKAUFER_*.repx")
            Dim Files2() As System.IO.FileInfo = strPathList.GetFiles("CUST_BMKAUFER_*.repx")
            listFiles = Files1.Union(Files2).ToList
        End If

        Dim strValueMember As String = ""
        For i As Integer = 0 To listFiles.Count - 1
            strValueMember = strValueMember & IIf(strValueMember = "", "", " UNION ALL ")
            strValueMember = strValueMember & " SELECT '" & listFiles(i).FullName.Replace("'", "''") & "' AS ID, '" & listFiles(i).Name.Replace("'", "''") & "' AS KURZ, '" & listFiles(i).FullName.Replace("'", "''") & "' AS LANG "
        Next

        uchSQL(uchRepBMKauferTemplate, strValueMember)
    End Sub

    ''' <summary>
    ''' A cutoff date has no meaning when all rows are deleted, so the date is cleared and locked.
    ''' Any other choice unlocks it and moves focus there for entry.
    ''' </summary>
    Private Sub rgDeleteLog_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgDeleteLog.SelectedIndexChanged
        If rgDeleteLog.EditValue.ToString = "DELETE_ALL" Then
            CType(ucdDeleteTo, ObraBex.ucDate).Value = ""
            CType(ucdDeleteTo, ObraBex.ucDate).Enabled = False
        Else
            CType(ucdDeleteTo, ObraBex.ucDate).Enabled = True
            CType(ucdDeleteTo, ObraBex.ucDate).Focus()
        End If
    End Sub

    ''' <summary>
    ''' Unsaved edits are only asked about while bolEdit is set. Yes saves, No discards through the
    ''' cancel button, and Cancel keeps the form open.
    ''' </summary>
    Private Sub F_A_EINSTELLUNGEN_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bolEdit Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                'SI-GL-22 = Wert {0} speichern?
                Case MsgBoxResult.Yes
                    ' Whether the save went through is read from bbiSpeichern's state right after
                    ' the click.
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then '--> Falls Validierungpflichtfehler --> order immer rot
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' Reached only when closing was not cancelled. The form layout is stored only for a known
        ' user (ID_User not 0).
        If ID_User <> 0 Then SaveFormDX(Me)
    End Sub

    ''' <summary>
    ''' DELETE_ALL empties LOG_IMP_EXP. DELETE_TO removes rows dated on or before the chosen day,
    ''' since the comparison is &lt;=.
    ''' </summary>
    Private Sub sbDelete_Click(sender As Object, e As EventArgs) Handles sbDelete.Click

        Select Case rgDeleteLog.EditValue.ToString
            Case "DELETE_ALL"
                C_Data.ExecuteSQL("DELETE FROM LOG_IMP_EXP")
            Case "DELETE_TO"
                If ucdDeleteTo.Value = "" Then
                    ' With no date entered, the date control's caption is inserted into message
                    ' FE-GL-49 and nothing is deleted.
                    C_MssgBox.Meldung("FE-GL-49{" & CType(ucdDeleteTo, ObraBex.ucDate).ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                    ucdDeleteTo.Focus()
                    Exit Sub
                End If
                C_Data.ExecuteSQL("DELETE FROM  LOG_IMP_EXP WHERE DATUM <= " & CalbeTra.c_format.TransDate_toSQL(CType(ucdDeleteTo, ObraBex.ucDate).Value))
        End Select
    End Sub

    Private Sub sbAdrExport_Click(sender As Object, e As EventArgs) Handles sbAdrExport.Click


        Dim strWhe As String = ""
        Dim strLastExportDate As String
        Dim dtAdrIDList As New DataTable
        Dim strADRList As String = ""

        ' Without a stored LAST_ADR_EXPORT value, no filter is applied and every address is
        ' exported. Otherwise an address qualifies if either of its change timestamps is later
        ' than the stored value, which is parsed with SQL Server style 104 (dd.mm.yyyy).
        If C_Optionen.GetText("LAST_ADR_EXPORT") <> "" Then
            strLastExportDate = C_Optionen.GetText("LAST_ADR_EXPORT").ToString.Replace("'", "''")
            strWhe = " WHERE ADR.DATUM_ANDERUNG_SUBDATA >  CONVERT(datetime,'" & strLastExportDate & "',104)" _
            & " OR ADR.DATUM_ANDERUNG >  CONVERT(datetime,'" & strLastExportDate & "',104)"
        End If


        ' The second SELECT adds the contact-person addresses (ID_ADR_ANSPP) of the matching
        ' addresses. UNION removes duplicate IDs, and the result column takes the name ID from the
        ' first SELECT, so Item("ID") reads both parts.
        dtAdrIDList = C_Data.Table(" SELECT ADR.ID FROM ADR " & strWhe _
        & " UNION " _
        & " SELECT   ADR_ANSPRECH.ID_ADR_ANSPP " _
        & " FROM ADR_ANSPRECH " _
        & " LEFT JOIN ADR ON ADR.ID = ADR_ANSPRECH.ID_ADR " & strWhe)

        If dtAdrIDList.Rows.Count = 0 Then
            C_MssgBox.Meldung("IN-AD-02", ucMssgBoxTyp.Information, "", "") 'Exportdaten nicht vorhanden, es wurden keine geaänderten Daten seit dem letzten Export gefunden
            Exit Sub
        End If

        ' The IDs are joined with commas, so rows 5, 9 and 12 give "5,9,12".
        For i As Integer = 0 To dtAdrIDList.Rows.Count - 1
            strADRList = strADRList & IIf(strADRList = "", "", ",") & dtAdrIDList.Rows(i).Item("ID").ToString
        Next

        C_Imp_Exp.SyncADR_Export(strADRList, "")
    End Sub

    Private Sub sbAdrImport_Click(sender As Object, e As EventArgs) Handles sbAdrImport.Click

        C_Imp_Exp.SyncADR_Import(Me, "", "")

    End Sub
    Private Sub sbWPVExport_Click(sender As Object, e As EventArgs) Handles sbWPVExport.Click

        Dim strWhe As String = ""
        Dim strLastExportDate As String
        Dim dtWPVIDList As New DataTable
        Dim strWPVList As String = ""

        ' Same incremental rule as the address export, using LAST_WPV_EXPORT and the WPV_KOPF
        ' timestamps. No related records are added here.
        If C_Optionen.GetText("LAST_WPV_EXPORT") <> "" Then
            strLastExportDate = C_Optionen.GetText("LAST_WPV_EXPORT").ToString.Replace("'", "''")
            strWhe = " WHERE WPV_KOPF.DATUM_ANDERUNG_SUBDATA >  CONVERT(datetime,'" & strLastExportDate & "',104)" _
            & " OR WPV_KOPF.DATUM_ANDERUNG >  CONVERT(datetime,'" & strLastExportDate & "',104)"
        End If

        dtWPVIDList = C_Data.Table(" SELECT WPV_KOPF.ID FROM WPV_KOPF " & strWhe)

        If dtWPVIDList.Rows.Count = 0 Then
            C_MssgBox.Meldung("IN-VE-02", ucMssgBoxTyp.Information, "", "") 'Exportdaten nicht vorhanden, es wurden keine geaänderten Daten seit dem letzten Export gefunden
            Exit Sub
        End If

        For i As Integer = 0 To dtWPVIDList.Rows.Count - 1
            strWPVList = strWPVList & IIf(strWPVList = "", "", ",") & dtWPVIDList.Rows(i).Item("ID").ToString
        Next

        C_Imp_Exp.SyncWPV_Export(Me, strWPVList, "")
    End Sub
    Private Sub sbWPVImport_Click(sender As Object, e As EventArgs) Handles sbWPVImport.Click

        C_Imp_Exp.SyncWPV_Import(Me, "", "")

    End Sub

    ''' <summary>
    ''' Only the address choice is stored in ExpImp_ADR. The buttons are usable only in mode "1"
    ''' (Manuell).
    ''' </summary>
    Private Sub uchAdr_ValueChanged() Handles uchAdr.ValueChanged
        ExpImp_ADR = uchAdr.ValueID

        sbAdrExport.Enabled = IIf(ExpImp_ADR = "1", True, False)
        sbAdrImport.Enabled = IIf(ExpImp_ADR = "1", True, False)

    End Sub

    Private Sub uchWPV_ValueChanged() Handles uchWPV.ValueChanged


        sbWPVExport.Enabled = IIf(uchWPV.ValueID = "1", True, False)
        sbWPVImport.Enabled = IIf(uchWPV.ValueID = "1", True, False)

    End Sub

    ''' <summary>
    ''' Setting bbiNeu.Tag to "NEW" marks new-entry mode. On the address or WPV sync tab, that tab's
    ''' export path is cleared and focused; on other tabs only the marker is set.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        Select Case xtcSetting.SelectedTabPage.Name
            Case xtpSyncPathAdr.Name
                ucPathSyncExport.Value = ""
                ucPathSyncExport.Focus()
            Case xtpSyncPathWPV.Name
                ucPathSyncWPVexp.Value = ""
                ucPathSyncWPVexp.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' bolEdit is set here so that FormClosing will ask about unsaved changes. The NavLog user
    ''' field becomes required only if the NavLogMapDeProvider row is selected, and it stays
    ''' unchanged if that row does not exist.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        bbiNeu.Tag = ""
        bolEdit = True

        EnableButtons(False)
        For i As Integer = 0 To gvMapProvider.DataRowCount - 1
            If gvMapProvider.GetDataRow(i).Item("KURZ").ToString = "NavLogMapDeProvider" Then
                If gvMapProvider.GetDataRow(i).Item("AUSWAHL") = True Then
                    uctNavLog_User.ValueRequired = True
                Else
                    uctNavLog_User.ValueRequired = False
                End If
            End If
        Next
        If xtcSetting.SelectedTabPage.Name = xtpPath.Name Then
            ucPathAusdruckeTemp.Focus()
        End If
    End Sub


End Class
