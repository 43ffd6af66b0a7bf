' Handles focus, double-click and ribbon events of the F_Waldpflegevertrag form. It copies the
' focused proof row into the detail editors, feeds the owner lookup, opens stored documents by
' writing them to the Windows temp folder, builds a QGIS project from GIS_EXPORT rows, and sends
' "add" clicks to the routine for the active tab. Several handlers reach others through
' PerformClick, so a grid double-click runs the same code as the matching ribbon button. Opened
' temp files are tracked in alOpenFile as {path, last-write time, ID, kind}, and any older entry
' for the same path is dropped first. IDs are put into SQL text behind a literal 0, so an empty ID
' still gives the valid number 0.
Imports System.Data.Common
Imports System.IO
Imports DevExpress.XtraBars
Imports LanviVo
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports WfpNGgen
Imports DevExpress.XtraGrid.Views.Base
Imports Microsoft.Data.SqlClient
Imports System.ServiceModel
Imports System.IO.Compression
Imports DevExpress.XtraScheduler
Imports c_format = CalbeTra.c_format
Imports LanviVo.C_Comm
Imports LanviVo.C_MssgBox
Imports DorlaVex.C_Data
Imports CalbeTra.c_format
Imports JalviVia.xtra_Grid

Partial Public Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' With no focused row (negative handle) or a row without an ID, the Gemarkung and Quasator
    ''' sub-lists are reloaded for parent 0 and the editors keep their values. Because Or does not
    ''' short-circuit, the cell value is also read when the handle is negative.
    ''' </summary>
    Private Sub gvNachweis_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles gvNachweis.FocusedRowChanged
        If gvNachweis.FocusedRowHandle < 0 Or IsDBNull(gvNachweis.GetFocusedRowCellValue("ID")) Then
            RefreshNachweisGemarkung(0)
            RefreshNachweisQuasator(0)
        Else
            ' Each lookup editor gets a triplet from the row: ValueID takes the key column, Value
            ' the short text and ValueLong the long text.
            With gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle)
                ucdDatum_Rech.Value = .Item("DATUM_RECH")
                uctNummer_Rech.Value = .Item("NUMMER_RECH").ToString
                ucdDatum_Leist.Value = .Item("DATUM_LEIST")

                uchMass.ValueID = .Item("ID_T_MASSNAHME").ToString
                uchMass.Value = .Item("MASS_KURZ").ToString
                uchMass.ValueLong = .Item("MASS_LANG").ToString

                ucRTFBemerkung.Value = .Item("BEMERKUNG").ToString

                ' Amounts go through c_format.to_string with the pattern "0.00" before they reach
                ' the numeric editors.
                ucnEinNahmen.Value = c_format.to_string(.Item("EINNAHMEN"), "0.00")
                ucnAusGaben.Value = c_format.to_string(.Item("AUSGABEN"), "0.00")

                uchHaGr_Nach.ValueID = .Item("ID_TSM_HAG_WPV").ToString
                uchHaGr_Nach.Value = .Item("HAG_KURZ").ToString
                uchHaGr_Nach.ValueLong = .Item("HAG_LANG").ToString

                uchHsGr_Nach.ValueID = .Item("ID_TSM_HSG_WPV").ToString
                uchHsGr_Nach.Value = .Item("HSG_KURZ").ToString
                uchHsGr_Nach.ValueLong = .Item("HSG_LANG").ToString

                uchME_Nach.ValueID = .Item("ID_T_ME").ToString
                uchME_Nach.Value = .Item("ME_KURZ").ToString
                uchME_Nach.ValueLong = .Item("ME_LANG").ToString

                ucnMenge.Value = .Item("MENGE").ToString

                ' The DBNull check above means ID holds a value on this path, so CInt gets a
                ' number.
                RefreshNachweisGemarkung(CInt(.Item("ID").ToString))
                RefreshNachweisQuasator(CInt(.Item("ID").ToString))
            End With
        End If

        ' Runs on both paths, so the button state follows the focus even when no row is focused.
        EnableButtons()
    End Sub

    ''' <summary>
    ''' Builds the lookup query for the owner editor. MainFromWhere is given the ADR_WALDB_HELP
    ''' selection and the current ACL to fill FromTemp and SelectTemp. A WHERE clause is added only
    ''' when SelectTemp comes back non-empty.
    ''' </summary>
    Private Sub uchWaldbesitzer_ValueDataSource() Handles uchWaldbesitzer.ValueDataSource
        Dim FromTemp As String = "" : Dim SelectTemp As String = ""

        C_Selection.MainFromWhere("ADR_WALDB_HELP", FromTemp, SelectTemp, C_SharedData.ID_ACL)
        uchSQL(uchWaldbesitzer, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & FromTemp & IIf(SelectTemp = "", "", " WHERE " & SelectTemp))

    End Sub

    ''' <summary>
    ''' Ctrl-press opens the address search, starting from the current owner ID. ValuePressCtrlOK is
    ''' set to "ID" only when Run returns True.
    ''' </summary>
    Private Sub uchWaldbesitzer_ValuePressCtrl() Handles uchWaldbesitzer.ValuePressCtrl
        Using F As New F_Adresse_Suchen
            If F.Run(uchWaldbesitzer.ValueID, "ADR_WALDB_HELP", C_SharedData.ID_ACL) Then
                uchWaldbesitzer.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Reads the WPV_EXPORT_XML option and stops with a message carrying the path when it is empty
    ''' or not an existing directory.
    ''' </summary>
    Private Sub bbiWPVExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiWPVExport.ItemClick

        Dim strExportDir As String = ""

        strExportDir = C_Optionen.GetText("WPV_EXPORT_XML")
        If strExportDir = "" Or Not System.IO.Directory.Exists(strExportDir) Then
            C_MssgBox.Meldung("FE-GL-56{WPV_EXPORT}{" & strExportDir & "}")
            Exit Sub
        End If

        ' A trailing backslash is added so a file name can be appended directly.
        If Not Strings.Right(strExportDir, 1) = "\" Then
            strExportDir = strExportDir & "\"
        End If


    End Sub

    Private Sub uchWaldbesitzer_Load(sender As Object, e As EventArgs) Handles uchWaldbesitzer.Load

    End Sub

    Private Sub uctNummer_Rech_Load(sender As Object, e As EventArgs) Handles uctNummer_Rech.Load

    End Sub

    ''' <summary>
    ''' Shows detail information for record Id_Wpv of WPV_KOPF.
    ''' </summary>
    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        Using F As New F_DetailInfo
            F.Run(Id_Wpv, "WPV_KOPF")
        End Using
    End Sub


    ''' <summary>
    ''' Writes the WPV_DOKUMENTE blob with this ID to the temp folder and opens it. A plain file is
    ''' written under its DOKUMENT name. A zipped entry is first saved as a .zip and then unpacked
    ''' into a folder named after the document.
    ''' </summary>
    Private Sub OpenWPVDokumente(ByVal _id_Dokumente As Integer)

        Dim strsaveDir As String = C_SharedData.WindowsTempPath

        If strsaveDir = "" Or Not System.IO.Directory.Exists(strsaveDir) Then
            C_MssgBox.Meldung("FE-GL-47{" & strsaveDir & "}")
            Exit Sub
        End If

        ' The trailing backslash is removed because the paths below add their own separator. For
        ' example, C:\Temp\ becomes C:\Temp, so the archive path comes out as C:\Temp\name.zip.
        If Strings.Right(strsaveDir, 1) = "\" Then
            strsaveDir = strsaveDir.Substring(0, strsaveDir.Length - 1)
        End If

        ' When VarBinaryValue returns Nothing, the method ends without a message.
        Dim btefile() As Byte = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM WPV_DOKUMENTE WHERE ID = " & _id_Dokumente)

        If Not btefile Is Nothing Then

            Dim FName As String = ""
            ' Name and zip flag come from a second query. If it returns no row, the empty branch
            ' skips opening.
            With C_Data.Table("SELECT DOKUMENT, IST_ZIP FROM  WPV_DOKUMENTE DOC WHERE ID=0" & _id_Dokumente)
                If .Rows.Count = 0 Then

                Else
                    FName = .Rows(0).Item("DOKUMENT").ToString()
                    Dim bolZip As Boolean = .Rows(0).Item("IST_ZIP")

                    If Not bolZip Then

                        Dim filename As String = Path.Combine(strsaveDir, FName)
                        Try
                            ' An older copy is deleted first. If another program still holds it,
                            ' the delete throws, and the Catch shows the path with the full
                            ' exception text.
                            If File.Exists(filename) Then
                                File.Delete(filename)
                            End If


                            Using fs As New FileStream(filename, FileMode.Create, FileAccess.Write)
                                fs.Write(btefile, 0, btefile.Length)
                            End Using

                            ' The loop runs backwards because entries are removed while iterating,
                            ' which leaves at most one entry per path.
                            For r = alOpenFile.Count - 1 To 0 Step -1
                                If alOpenFile(r)(0) = filename Then
                                    alOpenFile.Remove(alOpenFile(r))
                                End If
                            Next
                            Dim finfo As FileInfo = New FileInfo(filename)
                            ' The timestamp is read after writing and formatted dd.MM.yyyy
                            ' HH:mm:ss. This branch stores the focused gvDokumente ID and kind
                            ' "DOCUMENT", while the zip branch stores _id_Dokumente and
                            ' "WPV_DOCUMENT".
                            alOpenFile.Add(New Object() {filename, c_format.to_string(finfo.LastWriteTime, "dd.MM.yyyy HH:mm:ss"), gvDokumente.GetFocusedRowCellValue("ID"), "DOCUMENT"})

                            C_PrintXtra.OpenFile(filename)
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-66{" & filename & "}{" & vbCrLf & ex.ToString & "}")
                        End Try
                    Else

                        Dim filename As String
                        Dim folder As String

                        ' The name is split at its last dot: "plan.v2.pdf" gives archive
                        ' plan.v2.zip and folder plan.v2. A name without a dot is used whole:
                        ' "plan" gives plan.zip and folder plan.
                        If FName.Contains("."c) Then
                            filename = strsaveDir & "\" & FName.Substring(0, FName.LastIndexOf(".")) & ".zip"
                            folder = strsaveDir & "\" & FName.Substring(0, FName.LastIndexOf("."))
                        Else
                            filename = strsaveDir & "\" & FName & ".zip"
                            folder = strsaveDir & "\" & FName

                        End If
                        Try

                            ' The old folder is removed recursively because ExtractToDirectory
                            ' throws when a file it extracts already exists.
                            If Directory.Exists(folder) Then
                                Directory.Delete(folder, True)
                            End If
                            If File.Exists(filename) Then
                                File.Delete(filename)
                            End If

                            Dim fstr As New System.IO.FileStream(filename, IO.FileMode.Create, IO.FileAccess.Write)
                            fstr.Write(btefile, 0, btefile.Length)
                            ' Close flushes the bytes and releases the write handle before
                            ' ExtractToDirectory opens the archive.
                            fstr.Close()

                            Compression.ZipFile.ExtractToDirectory(filename, folder)

                            ' The archive has to contain a file named exactly like DOKUMENT at its
                            ' top level, since that path is the one tracked and opened.
                            Dim finfo As New FileInfo(folder & "\" & FName)
                            For r = alOpenFile.Count - 1 To 0 Step -1
                                If alOpenFile(r)(0) = folder & "\" & FName Then
                                    alOpenFile.Remove(alOpenFile(r))
                                End If
                            Next
                            alOpenFile.Add(New Object() {folder & "\" & FName, c_format.to_string(finfo.LastWriteTime, "dd.MM.yyyy HH:mm:ss"), _id_Dokumente, "WPV_DOCUMENT"})

                            C_PrintXtra.OpenFile(folder & "\" & FName)
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-66{" & folder & "\" & FName & "}{" & vbCrLf & ex.ToString & "}")
                        End Try

                    End If

                End If
            End With

        End If
    End Sub

    ''' <summary>
    ''' Opens the file linked to the focused proof row. DOC_FILENAME comes from the grid,
    ''' DOC_DIRECTORY is looked up in WPV_NACHWEIS by that name, and the two are joined with exactly
    ''' one backslash.
    ''' </summary>
    Private Sub bbiOpenDoc_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOpenDoc.ItemClick
        Dim strPath As String = ""
        If Not gvNachweis.FocusedRowHandle < 0 Then


            If Not gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle)("DOC_FILENAME").ToString = "" Then

                ' Single quotes in the name are doubled to keep the literal valid. Because the
                ' match is by file name, with duplicate names the first returned row supplies the
                ' directory.
                Dim strSQL As String = " SELECT WPV_NACHWEIS.DOC_DIRECTORY, WPV_NACHWEIS.DOC_FILENAME " &
                            " FROM WPV_NACHWEIS" &
                            " WHERE WPV_NACHWEIS.DOC_FILENAME ='" & gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle)("DOC_FILENAME").ToString.Replace("'", "''") & "'"

                ' Count works as the condition: 0 is False and any other count is True. The same
                ' query then runs a second time to read the row.
                If DorlaVex.C_Data.Table(strSQL).Rows.Count Then

                    strPath = DorlaVex.C_Data.Table(strSQL).Rows(0).Item("DOC_DIRECTORY").ToString
                    If Not strPath = "" Then

                        If strPath.EndsWith("\") Then
                            strPath = strPath & gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle)("DOC_FILENAME").ToString
                        Else
                            strPath = strPath & "\" & gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle)("DOC_FILENAME").ToString
                        End If
                    End If

                    ' If DOC_DIRECTORY is empty, strPath stays empty, File.Exists is False, and
                    ' the information message shows an empty path.
                    If File.Exists(strPath) Then
                        Try

                            C_PrintXtra.OpenFile(strPath)
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-66{" & vbCrLf & "}{" & vbCrLf & ex.Message & "}")

                        End Try

                    Else
                        C_MssgBox.Meldung("IN-GL-40{" & strPath & "}", ucMssgBoxTyp.Information)
                    End If

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a QGIS project for the selected owner and contract. It checks the OBNEZO_GIS
    ''' directory option (after PathEnviroVariables) and the QGIS_TEMPLATE file, copies the template
    ''' into the temp folder, refills GIS_EXPORT for this user and opens the project.
    ''' </summary>
    Private Sub bbiQGIS_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiQGIS.ItemClick

        Dim strExportDir As String = ""
        strExportDir = c_format.PathEnviroVariables(C_Optionen.GetText("OBNEZO_GIS"))

        If strExportDir = "" OrElse Not System.IO.Directory.Exists(strExportDir) Then
            C_MssgBox.Meldung("FE-GL-56{OBNEZO_GIS}{" & strExportDir & "}")
            Exit Sub
        End If

        Dim strPath As String = C_Optionen.GetText("QGIS_TEMPLATE")
        Dim targetPath As String = ""
        If strPath = "" OrElse Not System.IO.File.Exists(strPath) Then
            C_MssgBox.Meldung("FE-GL-56{QGIS_TEMPLATE}{" & strPath & "}")
            Exit Sub
        End If
        ' The file name is appended directly, so WindowsTempPath has to end with a backslash here.
        targetPath = C_SharedData.WindowsTempPath & "QGIS-Project.qgs"
        Try
            ' Overwrite is True so a project left by an earlier run is replaced. A failure shows
            ' the exception and stops before GIS_EXPORT is touched.
            System.IO.File.Copy(strPath, targetPath, True)

        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.ToString)
            Exit Sub
        End Try
        ' Collects Quasator IDs tagged 'WO' and Gemarkung IDs tagged 'GEM' from three sources
        ' each: those of the selected owner, those linked to this contract's plans, and those
        ' linked to its proofs. DISTINCT in each half keeps each ID once per tag.
        With DorlaVex.C_Data.Table(" SELECT QGIS.* FROM ( " &
                                     " SELECT  DISTINCT A.ID  ,'WO' as typ " &
                                     " FROM ( " &
                                     "SELECT W.* FROM ( " &
                                     " SELECT T_QUASATOR.ID FROM T_QUASATOR" &
                                     " WHERE T_QUASATOR.ID_ADR_WB = 0" & uchWaldbesitzer.ValueID &
                                     " UNION ALL " &
                                     " SELECT PW.ID_T_QUASATOR FROM WPV_PLAN_T_QUASATOR PW" &
                                     " LEFT JOIN WPV_PLAN on WPV_PLAN.ID = PW.ID_WPV_PLAN " &
                                     " WHERE WPV_PLAN.ID_WPV_KOPF =0" & Id_Wpv &
                                     " UNION ALL " &
                                     " SELECT NW.ID_T_QUASATOR FROM WPV_NACHWEIS_T_QUASATOR NW" &
                                     " LEFT JOIN WPV_NACHWEIS on WPV_NACHWEIS.ID = NW.ID_WPV_NACHWEIS " &
                                     " WHERE WPV_NACHWEIS.ID_WPV_KOPF =0" & Id_Wpv &
                                     " ) AS W ) AS A " &
                                     " UNION ALL " &
                                     " SELECT  DISTINCT B.*,'GEM'  FROM ( SELECT G.* FROM ( " &
                                     " SELECT T_GEMARKUNG.ID FROM T_GEMARKUNG " &
                                     " INNER JOIN ADR_GEMARKUNGEN ON T_GEMARKUNG.ID = ADR_GEMARKUNGEN.ID_T_GEMARKUNG " &
                                     " WHERE ADR_GEMARKUNGEN.ID_ADR_WB = 0" & uchWaldbesitzer.ValueID &
                                     " UNION ALL " &
                                     " SELECT PG.ID_T_GEMARKUNG FROM WPV_PLAN_T_GEMARKUNG PG" &
                                     " LEFT JOIN WPV_PLAN on WPV_PLAN.ID = PG.ID_WPV_PLAN " &
                                     " WHERE WPV_PLAN.ID_WPV_KOPF =0" & Id_Wpv &
                                     " UNION ALL " &
                                     " SELECT NG.ID_T_GEMARKUNG FROM WPV_NACHWEIS_T_GEMARKUNG NG" &
                                     " LEFT JOIN WPV_NACHWEIS on WPV_NACHWEIS.ID = NG.ID_WPV_NACHWEIS " &
                                     " WHERE WPV_NACHWEIS.ID_WPV_KOPF =0" & Id_Wpv &
                                     " ) AS G ) AS B " &
                                     " ) AS QGIS ")

            ' Holds one SELECT per result row. With zero rows the upper bound is -1, the array is
            ' empty, and the Length check below skips the whole export.
            Dim sqlSTr(.Rows.Count - 1) As String

            For r = 0 To .Rows.Count - 1

                If .Rows(r)("TYP").ToString = "WO" Then
                    ' Values follow the INSERT column order: quasator, gemarkung, user, ACL,
                    ' owner, contract, origin. A 'WO' row fills the quasator slot with NULL for
                    ' gemarkung, and 'GEM' does the reverse. An empty owner ID becomes NULL.
                    ' SetHerkunft runs queries for every row.
                    sqlSTr(r) = $"SELECT {.Rows(r)("ID")},{"NULL"},{C_SharedData.ID_User},{C_SharedData.ID_ACL},{If(uchWaldbesitzer.ValueID = "", "NULL", uchWaldbesitzer.ValueID)},{Id_Wpv},'{SetHerkunft(.Rows(r)("ID"), "WO")}'"
                Else
                    sqlSTr(r) = $"SELECT {"NULL"},{.Rows(r)("ID")},{C_SharedData.ID_User},{C_SharedData.ID_ACL},{If(uchWaldbesitzer.ValueID = "", "NULL", uchWaldbesitzer.ValueID)},{Id_Wpv},'{SetHerkunft(.Rows(r)("ID"), "GEM")}'"
                End If
            Next

            If sqlSTr.Length > 0 Then
                ' wfp_GIS_EXPORT_DEL runs before the insert, keyed by the current user ID.
                C_Data.ExecuteSQL("wfp_GIS_EXPORT_DEL", ParBindInt32("ID_USERS", C_SharedData.ID_User))

                ' All rows go in with one INSERT … SELECT joined by UNION ALL. For example, two
                ' rows give "SELECT 5,NULL,… UNION ALL SELECT NULL,9,…".
                C_Data.ExecuteSQL("INSERT INTO GIS_EXPORT (ID_T_QUASATOR,ID_T_GEMARKUNG,ID_USERS,ID_ACL,ID_ADR,ID_WPV_KOPF,KENNUNG_HERKUNFT)  " & Join(sqlSTr, " UNION ALL "))
                Call C_Map.Init_QGISfile(targetPath, "WPV", uchWaldbesitzer.ValueID, Id_Wpv)
                C_PrintXtra.OpenFile(targetPath)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Returns the origin code of an ID within contract Id_Wpv: 'WPF_LNW' if a proof links it,
    ''' otherwise 'WPF_PL' if a plan links it, otherwise 'WPF_WB'. A Quasator linked to both a plan
    ''' and a proof gives WPF_LNW. A missing contract row, or a Table other than WO or GEM, returns
    ''' the default WPF_WB.
    ''' </summary>
    Private Function SetHerkunft(ID As String, Table As String) As String

        Dim strHerkunfttyp As String = "WPF_WB"

        Dim SQL As String = ""
        Select Case Table
            Case "WO"
                SQL = "  SELECT CASE WHEN LKW.ID_T_QUASATOR IS NOT NULL THEN 'WPF_LNW' " &
                        "ELSE CASE WHEN PL.ID_T_QUASATOR IS NOT NULL THEN 'WPF_PL' else 'WPF_WB' end end   AS TYP " &
                        " FROM WPV_KOPF " &
                        " LEFT JOIN (SELECT PW.ID_T_QUASATOR , WPV_PLAN.ID_WPV_KOPF FROM WPV_PLAN_T_QUASATOR PW" &
                        " LEFT JOIN WPV_PLAN on WPV_PLAN.ID = PW.ID_WPV_PLAN " &
                        " WHERE PW.ID_T_QUASATOR = 0" & ID & " GROUP BY PW.ID_T_QUASATOR, WPV_PLAN.ID_WPV_KOPF ) AS PL ON PL.ID_WPV_KOPF = WPV_KOPF.ID " &
                        " LEFT JOIN (SELECT NW.ID_T_QUASATOR , WPV_NACHWEIS.ID_WPV_KOPF FROM WPV_NACHWEIS_T_QUASATOR NW" &
                        " LEFT JOIN WPV_NACHWEIS on WPV_NACHWEIS.ID = NW.ID_WPV_NACHWEIS " &
                        " WHERE NW.ID_T_QUASATOR = 0" & ID & " GROUP BY NW.ID_T_QUASATOR, WPV_NACHWEIS.ID_WPV_KOPF ) AS LKW ON LKW.ID_WPV_KOPF = WPV_KOPF.ID " &
                        " WHERE ID = 0" & Id_Wpv

                ' The query runs once to test for a row and again to read TYP from it.
                If DorlaVex.C_Data.Table(SQL).Rows.Count > 0 Then
                    strHerkunfttyp = DorlaVex.C_Data.Table(SQL).Rows(0).Item("TYP").ToString
                End If

            Case "GEM"

                SQL = " SELECT " &
                    " CASE WHEN LKW.ID_T_GEMARKUNG IS NOT NULL THEN 'WPF_LNW' " &
                    "ELSE CASE WHEN PL.ID_T_GEMARKUNG IS NOT NULL THEN 'WPF_PL' else 'WPF_WB' end end   AS TYP " &
                        " FROM WPV_KOPF " &
                    " LEFT JOIN (SELECT PG.ID_T_GEMARKUNG , " &
                    " WPV_PLAN.ID_WPV_KOPF FROM WPV_PLAN_T_GEMARKUNG PG" &
                    " LEFT JOIN WPV_PLAN on WPV_PLAN.ID = PG.ID_WPV_PLAN " &
                    " WHERE  PG.ID_T_GEMARKUNG = 0" & ID & " GROUP BY PG.ID_T_GEMARKUNG,WPV_PLAN.ID_WPV_KOPF ) AS PL ON PL.ID_WPV_KOPF = WPV_KOPF.ID " &
                    " LEFT JOIN (SELECT NG.ID_T_GEMARKUNG , " &
                    " WPV_NACHWEIS.ID_WPV_KOPF FROM WPV_NACHWEIS_T_GEMARKUNG NG" &
                    " LEFT JOIN WPV_NACHWEIS on WPV_NACHWEIS.ID = NG.ID_WPV_NACHWEIS " &
                    " WHERE  NG.ID_T_GEMARKUNG = 0" & ID & " GROUP BY NG.ID_T_GEMARKUNG,WPV_NACHWEIS.ID_WPV_KOPF ) AS LKW ON LKW.ID_WPV_KOPF = WPV_KOPF.ID " &
                    " WHERE ID = 0" & Id_Wpv

                If DorlaVex.C_Data.Table(SQL).Rows.Count > 0 Then
                    strHerkunfttyp = DorlaVex.C_Data.Table(SQL).Rows(0).Item("TYP").ToString
                End If

        End Select

        Return strHerkunfttyp

    End Function

    ''' <summary>
    ''' Clicks save, then clicks close only if bbiBearbeiten is enabled afterwards. Otherwise the
    ''' form stays open.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()

        If bbiBearbeiten.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Editing starts only when the edit button is enabled and always visible and the click lands
    ''' on a data row. Double-clicks on headers or empty space do nothing.
    ''' </summary>
    Private Sub gvPlanung_DoubleClick(sender As Object, e As EventArgs) Handles gvPlanung.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then


            Dim xgrid As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            ' MousePosition is in screen coordinates and is converted to the grid control's client
            ' space for CalcHitInfo.
            Dim P As Point = xgrid.GridControl.PointToClient(System.Windows.Forms.Control.MousePosition)

            Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = xgrid.CalcHitInfo(P)
            If hitInfo.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a proof opens its linked file through the open-document button.
    ''' </summary>
    Private Sub gvNachweis_DoubleClick(sender As Object, e As EventArgs) Handles gvNachweis.DoubleClick
        bbiOpenDoc.PerformClick()
    End Sub

    ''' <summary>
    ''' Unlike the plan grid, this handler forwards without checking the button state or the hit
    ''' position.
    ''' </summary>
    Private Sub gvDokumente_DoubleClick(sender As Object, e As EventArgs) Handles gvDokumente.DoubleClick
        bbiBearbeiten.PerformClick()
    End Sub

    ''' <summary>
    ''' Chooses the main tab, then the sub-tab, and passes the focused plan or proof ID to the
    ''' matching add routine. After that it refreshes that row and marks the contract as changed.
    ''' </summary>
    Private Sub bbiAddData_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddData.ItemClick

        Dim XTabName = xtcWpv.SelectedTabPage.Name
        Select Case XTabName
            'Planung
            Case xtpWpvPlanung.Name

                If gvPlanung.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01")
                    Exit Sub
                End If

                ' The ID of the focused plan row is the parent for every sub-tab routine below.
                Dim AddToID As Integer = CInt(gvPlanung.GetDataRow(gvPlanung.FocusedRowHandle).Item("ID").ToString)
                Dim XTabchildName = xtcPlanungTables.SelectedTabPage.Name
                Select Case XTabchildName

                    Case xtpPlanGem.Name
                        GemarkungAddToPlan(AddToID)

                    Case xtpPlanWO.Name
                        QuasatorAddToPlan(AddToID)

                    Case xtpPlanMaterial.Name
                        Using F2 As New F_WPV_Material

                            ' The material list reloads only when the dialog returns True.
                            ' bolReadOnly is passed through to the dialog.
                            If F2.Run(bolReadOnly, AddToID) Then
                                RefreshPlanMaterial(AddToID)
                            End If

                        End Using

                    Case xtpPlanSort.Name
                        Using F3 As New F_WPV_Sortiment

                            If F3.Run(bolReadOnly, AddToID) Then

                                UpdatePlanSortiment(AddToID)
                            End If

                        End Using

                End Select


                ' Focus is cleared before RefreshPlanung receives the ID of the row just extended.
                gvPlanung.FocusInvalidRow()
                RefreshPlanung(AddToID)

            Case xtpWpvNachweis.Name

                If gvNachweis.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01")
                    Exit Sub
                End If

                Dim AddToID As Integer = CInt(gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle).Item("ID").ToString)
                Select Case xtcLNWTables.SelectedTabPage.Name

                    Case xtpLNWGem.Name
                        GemarkungAddToLNW(AddToID)

                    Case xtpLNWWO.Name
                        QuasatorAddtoLNW(AddToID)

                End Select

                gvNachweis.FocusInvalidRow()
                RefreshNachweis(AddToID)

        End Select

        ' Reached after either tab branch, and also when the selected tab matches neither. An
        ' unfocused grid exits earlier and never gets here.
        WPV_changed()

    End Sub


End Class
