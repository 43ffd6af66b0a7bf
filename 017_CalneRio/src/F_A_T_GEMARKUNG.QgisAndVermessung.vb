' Maintains land-parcel records on a grid form: it guards closing with unsaved edits, checks
' records for duplicates, fills municipality and Gemarkung fields from the TSP_GEMKAT catalogue,
' and builds the Flurstück label. Three buttons work with geometry. The QGIS button writes every
' grid row into GIS_EXPORT for the current user and opens a copy of a project template. The
' polygon button links the form's pending IdGeoPosition to the focused row. The survey button
' fetches the parcel outline from a WFS service, logs each stage through C_WebService, and
' replaces the row's stored geometry. These paths share the focused grid row and the bbiNeu.Tag
' value "NEW", which marks a record that has not yet been saved.
Imports System.IO
Imports System.Xml
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports LanviVo
Imports LanviVo.c_grid
Imports LanviVo.C_SharedData
Imports DorlaVex
Imports LanreTo
Imports Microsoft.Data.SqlClient
Imports CalbeTra.c_format
Imports GalleZa
Imports System.Xml.Linq
Imports ZenroRa
Imports GMap.NET
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET.WindowsForms
Imports JalviVia
Imports WfpLocCore
Imports WfpNGgen

Partial Public Class F_A_T_GEMARKUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' An enabled save button is the sign of unsaved edits. Yes runs save and keeps the form open
    ''' if the button is still enabled afterwards. No runs the cancel action. Cancel keeps the form
    ''' open.
    ''' </summary>
    Private Sub F_A_T_GEMARKUNG_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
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

        ' The Cancel branches exit before this point, so the grid layout and the map toggle are
        ' stored only when the form really closes.
        C_Position.SaveFormDX(Me, gcGemarkung)

        c_LetzteWerte.setBitUser("GMAP_GEMARKUNG_SHOW", tgsShowMap.Checked, C_SharedData.ID_User)
    End Sub
    ''' <summary>
    ''' Returns True when another permitted record has the same organisation, Gemarkung, Gemeinde,
    ''' Flur and Flurstück, so True means a duplicate. With no organisation chosen, or when the
    ''' record is marked not permitted, it returns False without a query, so such records are never
    ''' reported as duplicates.
    ''' </summary>
    Private Function UniqueValue() As Boolean
        UniqueValue = False

        If uchACLOrg.ValueID <> "" Then
            If uccUnzulassig.ValueChecked Then
                UniqueValue = False
            Else

                Dim stSQL As String
                ' A new record has no row of its own to exclude. While editing, the focused row's
                ' own ID is excluded so the record does not match itself.
                If bbiNeu.Tag = "NEW" Then
                    stSQL = ""
                Else
                    stSQL = " AND T_GEMARKUNG.ID <> " & gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle).Item("ID").ToString
                End If
                ' CLng("0" & ID) turns an empty organisation into 0 and "12" into 12. An empty
                ' text field is matched against NULL rather than ''. Flur has its commas removed
                ' before CLng, so "1,234" compares as 1234. CBool is True for any count above
                ' zero.
                UniqueValue = CBool(C_Data.Table("SELECT COUNT(T_GEMARKUNG.ID) AS POCET " &
                            " FROM T_GEMARKUNG " &
                            " WHERE ISNULL(T_GEMARKUNG.UNZULASSIG,0)=0 and T_GEMARKUNG.ID_ACL_ORG =" & CLng("0" & uchACLOrg.ValueID) &
                            " AND T_GEMARKUNG.GEMARKUNG " & IIf(uctGemarkung.Value = "", " IS NULL", " = '" & Replace(uctGemarkung.Value, "'", "''") & "'") &
                            " AND T_GEMARKUNG.GEMEINDE " & IIf(uctGemeinde.Value = "", " IS NULL", " = '" & Replace(uctGemeinde.Value, "'", "''") & "'") &
                            " AND T_GEMARKUNG.FLUR " & IIf(ucnFlur.Value = "", " IS NULL", " = " & If(ucnFlur.Value = "", "", CStr(CLng(Replace(ucnFlur.Value, ",", ""))))) &
                            " AND T_GEMARKUNG.FLURSTUECK " & IIf(uctFlurstuck.Value = "", " IS NULL ", " = '" & Replace(uctFlurstuck.Value, "'", "''") & "'") &
                            stSQL).Rows(0).Item("POCET"))

            End If
        End If

    End Function
    ''' <summary>
    ''' Returns False before any query when the ID field is empty or no row is focused. Otherwise it
    ''' returns True when another row already uses the typed ID.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False
        If ucnID.Value = "" Or gvGemarkung.FocusedRowHandle < 0 Then
            Exit Function
        End If

        Dim stSQL As String
        If bbiNeu.Tag = "NEW" Then
            stSQL = ""
        Else
            stSQL = " AND T_GEMARKUNG.ID <> " & gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle).Item("ID").ToString
        End If
        UniqueID = CBool(C_Data.Table("SELECT COUNT(T_GEMARKUNG.ID) AS POCET " &
                    " FROM T_GEMARKUNG " &
                    " WHERE T_GEMARKUNG.ID =" & CLng(ucnID.Value) & stSQL).Rows(0).Item("POCET"))
    End Function
    ''' <summary>
    ''' A duplicate ID only raises an error message and puts focus back on the field; the entered
    ''' value is kept.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            ucnID.Focus()
        End If

    End Sub
    ''' <summary>
    ''' One handler serves every export format; Export receives the clicked item to tell the formats
    ''' apart.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToMHT.ItemClick, bbiExportToPdf.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick

        Export(gcGemarkung, gvGemarkung, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        C_PrintXtra.DruckPreview(gcGemarkung, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' When the form was opened to link a geo position, focus goes to the organisation field and
    ''' the grid is not scrolled.
    ''' </summary>
    Private Sub F_A_T_GEMARKUNG_Shown(sender As Object, e As EventArgs) Handles Me.Shown


        If IdGeoPosition <> "" Then
            uchACLOrg.Focus()
            Exit Sub
        End If
        Dim handle As Integer
        ' The search starts at handle 0. A matching row that has no visible index, for example one
        ' hidden by a filter, is left unscrolled.
        handle = gvGemarkung.LocateByDisplayText(handle, gvGemarkung.Columns("ID"), IdTGemarkung)
        If handle <> GridControl.InvalidRowHandle AndAlso gvGemarkung.GetVisibleIndex(handle) >= 0 Then
            gvGemarkung.TopRowIndex = gvGemarkung.GetVisibleIndex(handle)
        End If
    End Sub

    ''' <summary>
    ''' The GIS folder option and the template file must both exist before anything is written. The
    ''' template is then copied to the temp folder, GIS_EXPORT is filled, and the project is
    ''' prepared for the GEM_ALL marker and opened.
    ''' </summary>
    Private Sub bbiQGIS_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiQGIS.ItemClick

        Dim stDir As String = ""
        stDir = PathEnviroVariables(C_Optionen.GetText("OBNEZO_GIS"))
        If stDir = "" OrElse System.IO.Directory.Exists(stDir) = False Then
            C_MssgBox.Meldung("FE-GL-56{OBNEZO_GIS}{" & stDir & "}", ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If
        Dim stTemplate As String = C_Optionen.GetText("QGIS_TEMPLATE")

        Dim stQgis As String = ""
        If stTemplate = "" OrElse IO.File.Exists(stTemplate) = False Then
            C_MssgBox.Meldung("FE-GL-56{QGIS_TEMPLATE}{" & stTemplate & "}", ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If


        ' The file name is fixed, and Copy is called with overwrite, so each run replaces the
        ' previous project file.
        stQgis = C_SharedData.WindowsTempPath + "\GIS-Project.qgs"

        Try
            System.IO.File.Copy(stTemplate, stQgis, True)
        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.ToString, ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End Try


        ' Builds one SELECT per grid data row with the row ID, user, ACL, a NULL address and the
        ' marker 'GEM_ALL'. For rows 5 and 9 the result is "SELECT 5,… UNION ALL SELECT 9,…",
        ' which is inserted in a single statement.
        Dim stFilter() As String = {}
        ' With no data rows the upper bound is -1, which gives an empty array, so the export below
        ' is skipped.
        ReDim Preserve stFilter(gvGemarkung.DataRowCount - 1)
        For i As Integer = 0 To gvGemarkung.DataRowCount - 1
            Dim dr As DataRow = gvGemarkung.GetDataRow(i)
            stFilter(i) = String.Format("SELECT {0},{1},{2},{3},{4}", dr("ID"), C_SharedData.ID_User, C_SharedData.ID_ACL, "NULL", "'GEM_ALL'")
            dr = Nothing
        Next


        If stFilter.Length > 0 Then
            ' The user's earlier export rows are removed first, so GIS_EXPORT holds only this
            ' run's rows for them.
            C_Data.ExecuteSQL("wfp_GIS_EXPORT_DEL", C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
            C_Data.ExecuteSQL("INSERT INTO GIS_EXPORT (ID_T_GEMARKUNG,ID_USERS,ID_ACL,ID_ADR,KENNUNG_HERKUNFT) " &
                               " " & Join(stFilter, " UNION ALL "))

            C_Map.Init_QGISfile(stQgis, "GEM_ALL", "", "")
            C_PrintXtra.OpenFile(stQgis)

        End If
        stFilter = {}

    End Sub

    ''' <summary>
    ''' Runs only when the form carries an IdGeoPosition and a row is focused. The grid is refreshed
    ''' in every case.
    ''' </summary>
    Private Sub bbiQGISFlaeche_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiQGISFlaeche.ItemClick

        If IdGeoPosition <> "" AndAlso gvGemarkung.FocusedRowHandle >= 0 Then

            ' The one-row derived table joined with LEFT JOIN always returns a row, so Rows(0)
            ' exists even for an unknown position. A missing position or a NULL FUR_GIS reads as
            ' not free.
            Dim IsFree As Boolean = CBool(C_Data.Table(" SELECT  ISNULL(FUR_GIS,0) IS_FREE from (SELECT 0" & IdGeoPosition & " AS ID) M LEFT JOIN GEO_POSITION ON M.ID = GEO_POSITION.ID ").Rows(0).Item(0))
            Dim Id = CInt(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle).Item("ID").ToString)
            If IsFree Then
                ' The link insert and the clearing of FUR_GIS run in one batch, so a position that
                ' has been linked is no longer offered as free.
                C_Data.ExecuteSQL(" INSERT INTO T_GEMARKUNG_GEO  " &
                              " (ID_T_GEMARKUNG,TYP,ID_GEO_POSITION ) " &
                              " VALUES ( " & Id & " ,'POLYGON' , " & IdGeoPosition & " ) " &
                              " UPDATE GEO_POSITION SET FUR_GIS = 0 WHERE ID = 0" & IdGeoPosition)

                C_MssgBox.Meldung("IN-SD-01{Gemarkung}", ucMssgBoxTyp.Information, "", "")

            Else
                ' A position that is not free is checked for an existing link. The message says
                ' whether it belongs to this row or to another row; with no link row at all, no
                ' message appears.
                Dim dt = C_Data.Table("SELECT GG.ID_T_GEMARKUNG FROM T_GEMARKUNG_GEO GG WHERE GG.ID_GEO_POSITION = 0" & IdGeoPosition)
                If dt.Rows.Count > 0 Then
                    If CDbl(dt.Rows(0).Item("ID_T_GEMARKUNG").ToString) = Id Then
                        C_MssgBox.Meldung("FE-SD-07", ucMssgBoxTyp.Fehler, "", "")
                    ElseIf CDbl(dt.Rows(0).Item("ID_T_GEMARKUNG").ToString) <> Id Then
                        C_MssgBox.Meldung("FE-SD-06", ucMssgBoxTyp.Fehler, "", "")
                    End If
                End If
                dt = Nothing
            End If

        End If
        RefreshGrid(0)

    End Sub

    ''' <summary>
    ''' Joins Flur, Zähler and Nenner. For "12", "345" and "2" the result is "12-345/2"; Flur and
    ''' Zähler alone give "12-345"; Zähler and Nenner alone give "345/2". Any other mix leaves the
    ''' current value unchanged.
    ''' </summary>
    Private Sub BuildFlurstuck()

        If ucnFlur.Value <> "" And ucnZaehler.Value <> "" And ucnNenner.Value <> "" Then
            uctFlurstuck.Value = ucnFlur.Value & "-" & ucnZaehler.Value & "/" & ucnNenner.Value
        ElseIf ucnFlur.Value <> "" And ucnZaehler.Value <> "" Then
            uctFlurstuck.Value = ucnFlur.Value & "-" & ucnZaehler.Value
        ElseIf ucnZaehler.Value <> "" And ucnNenner.Value <> "" Then
            uctFlurstuck.Value = ucnZaehler.Value & "/" & ucnNenner.Value
        End If
    End Sub

    ''' <summary>
    ''' Each of the three parts rebuilds the label whenever it changes.
    ''' </summary>
    Private Sub ucnFlur_ValueChanged() Handles ucnFlur.ValueChanged
        BuildFlurstuck()
    End Sub

    Private Sub ucnZaehler_ValueChanged() Handles ucnZaehler.ValueChanged
        BuildFlurstuck()
    End Sub

    Private Sub ucnNenner_ValueChanged() Handles ucnNenner.ValueChanged
        BuildFlurstuck()
    End Sub
    ''' <summary>
    ''' Ctrl opens a pick list of TSP_GEMKAT entries for the chosen Landkreis, narrowed by the
    ''' Gemarkungskennzahl if one is entered. With no Landkreis the filter compares against ID 0.
    ''' </summary>
    Private Sub uctGemeindeSchls_ValuePressCtrl() Handles uctGemeindeSchls.ValuePressCtrl

        Dim stSQL As String = ""
        stSQL = " SELECT TSP_GEMKAT.ID, " &
                " TSP_GEMKAT.VERMESSUNGSAMT_NUMMER, " &
                " TSP_GEMKAT.GEMEINDESCHLUESSEL, " &
                " TSP_GEMKAT.GEMEINDENAME, " &
                " TSP_GEMKAT.VERMESSUNGSAMT_NAME " &
                " FROM " &
                " TSP_GEMKAT " &
                " WHERE TSP_GEMKAT.ID_T_LANDKREIS = " & CLng("0" & uchLandkreis.ValueID) &
                 IIf(uctGemarkungKnzhl.Value = "", "", " AND GEMARKUNGSKENNZAHL ='" & Replace(uctGemarkungKnzhl.Value, "'", "''") & "'")

        Dim stID As String = ""
        If C_Position.GridHelp(Me, uctGemeinde.ValueCaption, stID, stSQL) Then
            If stID <> "" Then
                stSQL = " SELECT TSP_GEMKAT.ID, " &
                            " TSP_GEMKAT.GEMEINDESCHLUESSEL, " &
                            " TSP_GEMKAT.GEMEINDENAME " &
                            " FROM " &
                            " TSP_GEMKAT " &
                            " WHERE TSP_GEMKAT.ID =0" & stID

                ' The picked ID is read again to fill the key and the name. Rows(0) assumes the
                ' entry still exists.
                Dim dt = C_Data.Table(stSQL)

                uctGemeindeSchls.Value = dt.Rows(0).Item("GEMEINDESCHLUESSEL").ToString
                uctGemeinde.Value = dt.Rows(0).Item("GEMEINDENAME").ToString


            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the Gemeinde lookup: the list is narrowed by the Gemeindeschlüssel, and the pick
    ''' fills the Kennzahl and the Gemarkung name.
    ''' </summary>
    Private Sub uctGemarkungKnzhl_ValuePressCtrl() Handles uctGemarkungKnzhl.ValuePressCtrl
        Dim stSQL As String = ""
        stSQL = " SELECT TSP_GEMKAT.ID, " &
                " TSP_GEMKAT.VERMESSUNGSAMT_NUMMER, " &
                " TSP_GEMKAT.GEMARKUNGSKENNZAHL, " &
                " TSP_GEMKAT.GEMARKUNGSTEIL, " &
                " TSP_GEMKAT.GEMARKUNGSNAME, " &
                " TSP_GEMKAT.VERMESSUNGSAMT_NAME " &
                " FROM " &
                " TSP_GEMKAT " &
                " WHERE TSP_GEMKAT.ID_T_LANDKREIS = " & CLng("0" & uchLandkreis.ValueID) &
                 IIf(uctGemeindeSchls.Value = "", "", " AND GEMEINDESCHLUESSEL ='" & Replace(uctGemeindeSchls.Value, "'", "''") & "'")

        Dim stID As String = ""
        If C_Position.GridHelp(Me, uctGemarkung.ValueCaption, stID, stSQL) Then
            If stID <> "" Then
                stSQL = " SELECT TSP_GEMKAT.ID, " &
                            " TSP_GEMKAT.GEMARKUNGSKENNZAHL, " &
                            " TSP_GEMKAT.GEMARKUNGSNAME " &
                            " FROM " &
                            " TSP_GEMKAT " &
                            " WHERE TSP_GEMKAT.ID =0" & stID

                Dim dt = C_Data.Table(stSQL)

                uctGemarkungKnzhl.Value = dt.Rows(0).Item("GEMARKUNGSKENNZAHL").ToString
                uctGemarkung.Value = dt.Rows(0).Item("GEMARKUNGSNAME").ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs a focused row, the user's confirmation, all three service settings, and the row's
    ''' Gemeindeschlüssel, Gemarkungskennzahl, Zähler and Nenner before any request is sent.
    ''' </summary>
    Private Sub bbiVermessungsamt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVermessungsamt.ItemClick
        If gvGemarkung.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If


        ' Only an explicit No stops the request.
        If C_MssgBox.Meldung("SI-SD-03", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.No Then


            Dim GEO_USERNAME = C_Optionen.GetText("GEO_USERNAME")
            Dim GEO_PASSWORD = C_Password.PasswordDecryptGet(C_Optionen.GetText("GEO_PASSWORD"), "<PASSWORD_KEY>", "<PASSWORD_VECTOR>")
            Dim GEO_SERVICE = C_Optionen.GetText("GEO_SERVICE")
            If GEO_USERNAME = "" OrElse GEO_PASSWORD = "" OrElse GEO_SERVICE = "" Then

                C_MssgBox.Meldung("FE-WS-04", ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If

            Dim dr = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)

            ' The check reads the saved grid row, not the editors, so unsaved edits in these
            ' fields are not taken into account. The message lists the captions of the required
            ' fields.
            If dr("GEMEINDESCHLUESSEL").ToString = "" OrElse dr("GEMARKUNGSKENNZAHL").ToString = "" OrElse dr("ZAEHLER").ToString = "" OrElse dr("NENNER").ToString = "" Then
                Dim stText = C_Loc.MeldungText("FE-GL-10")
                stText = stText + vbCrLf + vbCrLf + uctGemeindeSchls.ValueCaption + vbCrLf + uctGemarkungKnzhl.ValueCaption + vbCrLf + ucnZaehler.ValueCaption + vbCrLf + ucnNenner.ValueCaption

                C_MssgBox.ucMssgBox(stText, ucMssgBoxTyp.Fehler, "", "")
                Exit Sub
            End If

            dr = Nothing

            ' One GUID ties together the START, RESULT and STORED log calls for this single
            ' request.
            Dim stId = Guid.NewGuid().ToString

            Dim Id As Integer = CInt(gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle).Item("ID").ToString)

            ' If logging START fails, nothing further happens.
            If C_WebService.GeoFlaeche_Vermessung(stId, "START", CStr(Id), "", "") Then

                Dim Row As DataRow = gvGemarkung.GetDataRow(gvGemarkung.FocusedRowHandle)
                Dim stURL = CreateWFS_URl_200(GEO_SERVICE, Row("GEMARKUNGSKENNZAHL").ToString, Row("ZAEHLER").ToString, Row("NENNER").ToString, Row("GEMEINDESCHLUESSEL").ToString)
                Row = Nothing

                Dim FileName = "C:\Users\zalvonex\AppData\Local\Temp\Ixrira\wfs_data_20200703_100438.xml"

                ' A download failure is logged as RESULT with the error text, and the stored
                ' geometry stays untouched.
                Try
                    FileName = C_Map.DownloadFileWFS(stURL, GEO_USERNAME, GEO_PASSWORD)
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-WS-06{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
                    C_WebService.GeoFlaeche_Vermessung(stId, "RESULT", CStr(Id), "Anfrage war nicht erfolgreich FEHLER: " & ex.Message, "")
                    Exit Sub
                End Try


                ' When no file exists after the download, the method ends without a message.
                If File.Exists(FileName) Then

                    Dim xmdDoc As New XDocument

                    xmdDoc = XDocument.Load(FileName)
                    ' The full response XML is logged before it is parsed.
                    C_WebService.GeoFlaeche_Vermessung(stId, "RESULT", CStr(Id), xmdDoc.ToString, "")
                    Dim Geos As List(Of WfsData) = C_Map.GeoFromWfs_BayerischeVermessungsverwaltung(FileName)

                    ' Only the first returned feature's coordinates are used; an empty result
                    ' stops here, before any deletion.
                    If Geos.Count = 0 OrElse Geos(0).Coordinates.Count = 0 Then
                        C_MssgBox.Meldung("FE-WS-06{" & vbCrLf & "Koordinaten nicht gefunden}", ucMssgBoxTyp.Fehler, "", "")
                        Exit Sub
                    End If

                    ' The linked position IDs are read before the link rows are deleted, because
                    ' they cannot be found afterwards. Each old GEO_POSITION is then removed.
                    Dim GeoPosition As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM T_GEMARKUNG_GEO WHERE ID_T_GEMARKUNG =0" & Id)

                    C_Data.ExecuteSQL("DELETE T_GEMARKUNG_GEO WHERE ID_T_GEMARKUNG =0" & Id)
                    For I = 0 To GeoPosition.Rows.Count - 1

                        C_Data.ExecuteSQL("DELETE FROM GEO_POSITION WHERE ID =0" & GeoPosition.Rows(I).Item(0))
                    Next

                    C_Stammdaten.SaveGeoData_ImpFile(FileName)

                    ' 25832 is the same SRID requested as SRSNAME in the WFS URL. The original
                    ' polygon and the file name go into GEO_POSITION_ORIG, and SCOPE_IDENTITY in
                    ' the same batch returns the new ID.
                    Dim s_id As String = "25832"
                    Dim geo As New C_GeoData(s_id)
                    Dim newGeoOrig As Integer = CInt(C_Data.Table("INSERT INTO GEO_POSITION_ORIG " &
                                              " ( GEO ,DATUM,DATUM_ANDERUNG,ID_USERS,ID_USERS_ANDERUNG,ID_ACL,DOKUMENT) VALUES ( " & geo.GetSQL_Geometry_Polygon(Geos(0).Coordinates, CInt(s_id)) & ", GETDATE() , GETDATE() ," & ID_User & "," & ID_User & "," & ID_ACL & ",'" & Replace(FileName, "'", "''") & "')  SELECT SCOPE_IDENTITY() ").Rows(0).Item(0))

                    ' A second polygon from the same coordinates is built by a C_GeoData created
                    ' with the STANDART_SRID option, for use in GEO_POSITION.
                    Dim stGeo As String = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Polygon(Geos(0).Coordinates, CInt(s_id))
                    ' The link row is created without a position first, because its ID is needed
                    ' for the update below.
                    Dim newGemaGeo = C_Data.Table(" INSERT INTO T_GEMARKUNG_GEO  " &
                              " (ID_T_GEMARKUNG,TYP ) " &
                              " VALUES ( " & CStr(Id) & " ,'POLYGON' )  " &
                              "  SELECT SCOPE_IDENTITY()  ").Rows(0).Item(0).ToString

                    ' The position insert and the link update run in one batch, so SCOPE_IDENTITY
                    ' refers to the GEO_POSITION row that was just inserted.
                    C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG , ID_GEO_POSITION_ORIG ,GEO)  VALUES(" & ID_User & "," & ID_User & ",GETDATE() , GETDATE() , " & newGeoOrig & " , " & stGeo & ") UPDATE T_GEMARKUNG_GEO SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & newGemaGeo)
                    If newGemaGeo <> 0 Then
                        ' STORED is logged with the new link row ID.
                        C_WebService.GeoFlaeche_Vermessung(stId, "STORED", CStr(Id), "", newGemaGeo)

                    End If
                    C_MssgBox.Meldung("IN-WS-03", ucMssgBoxTyp.Information, "", "")
                    RefreshGrid(CInt("0" & CStr(Id)))
                End If
            End If


        End If


    End Sub
    ''' <summary>
    ''' Builds a WFS 2.0.0 GetFeature request for Flurstueck features in EPSG 25832. Its nested FES
    ''' And elements require all four equalities: gemaschl, flstnrzae, flstnrnen and gmdschl. For
    ''' example, "1234", "56" and "2" fill the first three literals in that order.
    ''' </summary>
    Private Function CreateWFS_URl_200(Url As String, gemarkungSchl As String, zaehler As String, nenner As String, gemeindeSchl As String) As String


        CreateWFS_URl_200 = Url & "?SERVICE=WFS&VERSION=2.0.0&REQUEST=GetFeature&TYPENAMEs=ave:Flurstueck&SRSNAME=urn:ogc:def:crs:EPSG::25832&FILTER=<fes:Filter xmlns:fes=""http://www.opengis.net/fes/2.0"" xmlns:ave=""http://repository.gdi-de.org/schemas/adv/produkt/alkis-vereinfacht/2.0"" > " &
                            "<fes:And>" &
                            "<fes:And>" &
                            "<fes:And>" &
                               "<fes:PropertyIsEqualTo>" &
                                  "<fes:ValueReference>ave:gemaschl</fes:ValueReference>" &
                                  "<fes:Literal>" + gemarkungSchl + "</fes:Literal>" &
                               "</fes:PropertyIsEqualTo>" &
                               "<fes:PropertyIsEqualTo>" &
                                  "<fes:ValueReference>ave:flstnrzae</fes:ValueReference>" &
                                  "<fes:Literal>" + zaehler + "</fes:Literal>" &
                               "</fes:PropertyIsEqualTo>" &
                                "</fes:And>" &
                               "<fes:PropertyIsEqualTo>" &
                                  "<fes:ValueReference>ave:flstnrnen</fes:ValueReference>" &
                                  "<fes:Literal>" + nenner + "</fes:Literal>" &
                               "</fes:PropertyIsEqualTo>" &
                               "</fes:And>" &
                               "<fes:PropertyIsEqualTo>" &
                                  "<fes:ValueReference>ave:gmdschl</fes:ValueReference>" &
                                  "<fes:Literal>" + gemeindeSchl + "</fes:Literal>" &
                               "</fes:PropertyIsEqualTo>" &
                            "</fes:And>" &
                         "</fes:Filter>"

    End Function
End Class
