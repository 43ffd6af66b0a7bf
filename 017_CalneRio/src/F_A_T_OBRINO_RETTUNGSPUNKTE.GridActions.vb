' Maintains rescue-point records in T_OBRINO_RETTUNGSPUNKTE, each optionally linked to a
' GEO_POSITION row that holds its coordinates. RefreshGrid loads the joined rows into gvData, and
' focusing a row copies its values into the editors in gcMain, converting the stored point to
' WGS84. New and Edit mark the mode in bbiNeu.Tag ("NEW" or empty), which saving and both
' duplicate checks read to decide whether to insert and whether to exclude the focused record.
' Saving writes the record, then creates, updates or removes its geo row, then reloads the grid.
' While bbiClose is disabled the user cannot leave the row, and while bbiSpeichern is enabled
' closing asks whether to save first.
Imports DevExpress.XtraScheduler.Localization
Imports LanviVo
Imports DorlaVex
Imports GalleZa
Imports JalviVia
Imports DevExpress.XtraEditors
Imports ObraBex
Imports CalbeTra
Imports Microsoft.Data.SqlClient
Imports LanreTo
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports MidetorNGgen
Partial Public Class F_A_T_OBRINO_RETTUNGSPUNKTE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Procedury "
    ''' <summary>
    ''' Reloads all records and then refocuses the one whose ID equals pSelID; 0 leaves the focus
    ''' where the grid puts it.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        Dim SQL As String = ""
        ' The LEFT JOIN keeps records without a geo position, and their coordinate columns come
        ' back null; Y is read as latitude and X as longitude.
        SQL = " SELECT T_OBRINO_RETTUNGSPUNKTE.ID " &
           " ,T_OBRINO_RETTUNGSPUNKTE.NUMMER " &
           " ,T_OBRINO_RETTUNGSPUNKTE.KURZ " &
           " ,T_OBRINO_RETTUNGSPUNKTE.LANG " &
           " ,T_OBRINO_RETTUNGSPUNKTE.LDNR " &
           " ,T_OBRINO_RETTUNGSPUNKTE.STANDART " &
           " ,T_OBRINO_RETTUNGSPUNKTE.UNZULASSIG " &
           " ,T_OBRINO_RETTUNGSPUNKTE.SCHILD " &
           " ,T_OBRINO_RETTUNGSPUNKTE.URHEBER " &
           " ,T_OBRINO_RETTUNGSPUNKTE.GUID " &
           " ,GP.GEO.STAsText() as GEO_TEXT, GP.GEO.STSrid  AS SRID " &
           " ,GP.GEO.STY as LATITUDE, GP.GEO.STX AS LONGITUDE " &
           " ,T_OBRINO_RETTUNGSPUNKTE.ID_GEO_POSITIONEN " &
           " FROM T_OBRINO_RETTUNGSPUNKTE  " &
           " LEFT JOIN GEO_POSITION GP ON GP.ID = T_OBRINO_RETTUNGSPUNKTE.ID_GEO_POSITIONEN " &
           " ORDER BY T_OBRINO_RETTUNGSPUNKTE.ID "
        gcData.DataSource = C_Data.Table(SQL)

        With gvData
            ' Columns are captioned from their editors. GUID, GEO_TEXT, SRID and ID_GEO_POSITIONEN
            ' are hidden but stay in the DataRow, so the row-change handler can still read SRID.
            For x As Integer = 0 To .Columns.Count - 1

                Select Case .Columns(x).FieldName
                    Case "ID" : .Columns(x).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER" : .Columns(x).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ" : .Columns(x).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG" : .Columns(x).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR" : .Columns(x).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART" : .Columns(x).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(x).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "SCHILD" : .Columns(x).Caption = uctSchild.ValueCaption
                    Case "URHEBER" : .Columns(x).Caption = uctUrheber.ValueCaption
                    Case "LATITUDE" : .Columns(x).Caption = uctGeoPositionLat.ValueCaption
                    Case "LONGITUDE" : .Columns(x).Caption = uctGeoPositionLong.ValueCaption
                    Case Else : .Columns(x).Visible = False
                End Select

            Next
        End With
        gvData.ClearGrouping()

        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False

        ' For an Integer, Nothing is 0, so this is skipped when no ID was passed.
        If pSelID <> Nothing Then
            Dim tmpLocate As Integer
            ' tmpLocate is 0 here, so the search starts at the first row and matches the ID
            ' column's display text.
            tmpLocate = gvData.LocateByDisplayText(tmpLocate, gvData.Columns("ID"), pSelID)
            If tmpLocate <> GridControl.InvalidRowHandle Then
                gvData.FocusedRowHandle = tmpLocate
                ' The handler is called directly so that the editors show the located row straight
                ' after the reload.
                gvGrid_FocusedRowChanged(Nothing, Nothing)
            End If

        End If
        ' The ID is only editable while a new record is being entered; bbiNeu unlocks it.
        ucnTabelleID.ValueLock = True
    End Sub

#End Region

    ''' <summary>
    ''' Copies the focused row into the editors. Calls with Nothing arguments are common, so neither
    ''' sender nor e is used.
    ''' </summary>
    Private Sub gvGrid_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        Dim tmpRow As DataRow
        tmpRow = gvData.GetDataRow(gvData.FocusedRowHandle)

        ' A negative handle (no row, or a group row) compares below Nothing (0), so the editors
        ' are cleared instead of being read from a missing DataRow.
        If gvData.FocusedRowHandle < Nothing Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        Else
            ucnTabelleID.Value = tmpRow("ID").ToString
            uctTabelleNummer.Value = tmpRow("NUMMER").ToString
            uctTabelleKurz.Value = tmpRow("KURZ").ToString
            uctTabelleLang.Value = tmpRow("LANG").ToString
            ucnTabelleLDNR.Value = tmpRow("LDNR").ToString
            uccTabelleUnzulassig.ValueChecked = tmpRow("UNZULASSIG")
            uccTabelleStandart.ValueChecked = tmpRow("STANDART")
            uctSchild.Value = tmpRow("SCHILD").ToString
            uctUrheber.Value = tmpRow("URHEBER").ToString

            ' The coordinates are cleared first so that a row without a position, or a failed
            ' conversion, does not keep the previous row's values.
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
            If tmpRow("LATITUDE").ToString <> "" And tmpRow("LONGITUDE").ToString <> "" Then
                Dim GeoPoint As GalleZa.GeoPoint

                ' The stored point is converted from its own SRID to WGS84. The converter is built
                ' with the STANDART_SRID option.
                GeoPoint = New GalleZa.C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).ConvertToWGS84(New GalleZa.GeoPoint(tmpRow("LATITUDE"), tmpRow("LONGITUDE")), CInt(tmpRow("SRID").ToString))
                If Not GeoPoint.IsEmpty Then
                    uctGeoPositionLat.Value = GeoPoint.Wgs84_Latit
                    uctGeoPositionLong.Value = GeoPoint.Wgs84_Longit
                End If
            End If
            ' Refreshes the degree-minute-second fields to match the coordinates just set or
            ' cleared.
            uctGeoPosition_ValueChanged()
        End If
        tmpRow = Nothing


        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Starts insert mode. The "NEW" tag makes Save run an INSERT and makes the duplicate checks
    ''' consider every record.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim SQL As String

        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)

        ' The suggested ID is the highest ID plus one, or 1 on an empty table; with IDs 1, 2 and 7
        ' it proposes 8. The user may change it, and UniqueID catches clashes on save.
        SQL = " SELECT  " &
             "CASE WHEN  MAX(T_OBRINO_RETTUNGSPUNKTE.ID) IS NULL THEN 1 ELSE MAX(T_OBRINO_RETTUNGSPUNKTE.ID)+1 END AS NEW_ID " &
             " FROM T_OBRINO_RETTUNGSPUNKTE "
        ucnTabelleID.Value = C_Data.Table(SQL).Rows(0)("NEW_ID")
        ucnTabelleID.ValueLock = False
        ucnTabelleID.Focus()
    End Sub
    ''' <summary>
    ''' Edit mode: the empty tag makes Save update the focused record and makes the duplicate checks
    ''' skip it.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        uctTabelleNummer.Focus()
    End Sub
    ''' <summary>
    ''' Saving runs in order: validate, check duplicates, write the record, sync its geo row, keep
    ''' STANDART on at most one record, reload. Any failed check exits with the form still in edit
    ''' mode.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim ReturnValue As String

        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then Exit Sub

        'GEO validace
        If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
            ' The WGS84 check only runs when both coordinates are filled. With one of them empty,
            ' the geo step later treats the position as removed.
            Dim CCWGS As GalleZa.C_CoordWGS84 = New GalleZa.C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
            If CCWGS.IsValidWGS84 = False Then
                C_MssgBox.Meldung("FE-GM-08", ucMssgBoxTyp.Fehler, "", "")
                uctGeoPositionLat.Focus()
                Exit Sub
            End If
        End If

        'Pokud existuje v DB mimo aktualne editovanou polozku.
        If UniqueValue() = True Then
            ' A number counts as a duplicate only among records with the same UNZULASSIG flag.
            C_MssgBox.Meldung("FE-SD-01{" & uctTabelleNummer.ValueCaption & "}",
                                 ucMssgBoxTyp.Fehler, "", "")
            ' A duplicate number puts the focus on the number field.
            uctTabelleNummer.Focus()
            Exit Sub
        End If

        'Pokud existuje v DB mimo aktualne editovanou polozku.
        If UniqueID() = True Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Fehler, "", "")
            ucnTabelleID.Focus()
            Exit Sub
        End If

        Dim ID As Integer
        'Pokud je v pripade pridavani polozky, udelam insert do DB.
        If bbiNeu.Tag = "NEW" Then
            'Insert aby byl zaznam v databazi.
            C_Data.ExecuteSQL("INSERT INTO T_OBRINO_RETTUNGSPUNKTE (ID,NUMMER,LANG,UNZULASSIG) VALUES " &
                              "(@ID,@NUMMER,@LANG,@UNZULASSIG) ",
                              C_Data.ParBindInt32("ID", ucnTabelleID.Value),
                              C_Data.ParBindNVarCh("NUMMER", uctTabelleNummer.ValueMaxLenght, uctTabelleNummer.Value),
                              C_Data.ParBindNVarCh("LANG", uctTabelleLang.ValueMaxLenght, uctTabelleLang.Value),
                              C_Data.ParBindBit("UNZULASSIG", uccTabelleUnzulassig.ValueChecked))
            'tato prasarna je proto, aby to fungovalo i kdyz neni GridView generovan z tabulkou.
            ID = CInt(ucnTabelleID.Value)
        Else
            ' In edit mode the key is the focused row's ID, not the ID editor's value.
            ID = CInt(gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString)
        End If

        ReturnValue = ID
        ' Writes every editor to its column for the record keyed by ReturnValue. For a new record
        ' this updates the minimal row just inserted.
        LanviVo.C_Layout.ExecuteFormatSQL("T_OBRINO_RETTUNGSPUNKTE", "ID", ReturnValue,
            {{"ID", ucnTabelleID},
                {"NUMMER", uctTabelleNummer},
                {"KURZ", uctTabelleKurz},
                {"LANG", uctTabelleLang},
                {"SCHILD", uctSchild},
                {"URHEBER", uctUrheber},
                {"LDNR", ucnTabelleLDNR},
                {"STANDART", uccTabelleStandart},
                {"UNZULASSIG", uccTabelleUnzulassig}})

        ' The key used for the geo step and the refocus is taken from ReturnValue after the call.
        ID = CInt(ReturnValue)

        Dim TBL As DataTable

        ' The leading "0" keeps the SQL numeric: ID 15 gives "015", which is still 15.
        TBL = C_Data.Table("SELECT ID_GEO_POSITIONEN FROM T_OBRINO_RETTUNGSPUNKTE WHERE ID=0" & ID)


        Dim GeoCoordWGS84 As C_CoordWGS84 = New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)

        ' An empty value means no geo row is linked yet, so one is created only if both
        ' coordinates are given.
        If TBL.Rows(0)(0).ToString = "" Then
            If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
                Dim GeoClass As C_GeoData = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                Dim GEOSQL As String
                ' Both statements run as one batch; the new link takes the value SCOPE_IDENTITY
                ' reports for the GEO_POSITION insert just before.
                GEOSQL = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO)  " &
                    "VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " &
                    GeoClass.GetSQL_Geometry_Point(New GalleZa.GeoPoint(GeoCoordWGS84.Latitude, GeoCoordWGS84.Longitude)) & ") " &
                    "UPDATE T_OBRINO_RETTUNGSPUNKTE SET ID_GEO_POSITIONEN = (SELECT SCOPE_IDENTITY()) " &
                    "WHERE ID = " & ID
                C_Data.ExecuteSQL(GEOSQL)
            End If
        Else
            If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then

                Dim GeoClass As C_GeoData = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                Dim tmpGP As GalleZa.GeoPoint

                ' For an existing geo row the point is run through the standard-SRID conversion
                ' before being written.
                tmpGP = GeoClass.ConvertToStandardSrid(New GalleZa.GeoPoint(GeoCoordWGS84.Latitude, GeoCoordWGS84.Longitude))

                C_Data.ExecuteSQL("UPDATE GEO_POSITION SET " &
                                  " ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " , " &
                                  " DATUM_ANDERUNG = GETDATE() ,  " &
                                  " GEO = " & GeoClass.GetSQL_Geometry_Point(New GalleZa.GeoPoint(tmpGP.Wgs84_Latit, tmpGP.Wgs84_Longit)) &
                                  " WHERE ID =" & "0" & TBL.Rows(0)(0).ToString)
            Else
                ' The link is cleared before the geo row is deleted, so the record never points at
                ' a deleted position.
                C_Data.ExecuteSQL("UPDATE T_OBRINO_RETTUNGSPUNKTE SET ID_GEO_POSITIONEN = NULL WHERE ID =" & "0" & ID)
                C_Data.ExecuteSQL(" DELETE FROM GEO_POSITION WHERE ID= " & "0" & TBL.Rows(0)(0).ToString)
            End If
        End If

        TBL = Nothing

        'Pokud je prodana soucast zaskrtnuta jez pouze jedna muze byt zaskrtnuta. 
        'Vsechny ostatni se smazou
        If uccTabelleStandart.ValueChecked = True Then
            'Mazani vsech "STANDART" vyjma prave zmenene polozky.
            C_Data.ExecuteSQL("UPDATE T_OBRINO_RETTUNGSPUNKTE SET STANDART = 0" &
                                " WHERE ID <> " & ID)
        End If

        ' When STANDART was ticked, every other record has just had it reset, so at most one
        ' record keeps it.
        EnableButtons(True)
        ' Reloads and refocuses the saved record. A new record only shows up in the grid after
        ' this reload.
        RefreshGrid(ID)
        ' Marks the form as having changed data.
        isChange = True


    End Sub
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim RowHandleStart As Integer
        Dim tmpRow As DataRow

        ' Despite its name, this holds the focused record's ID, converted from text to Integer.
        RowHandleStart = gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString

        If Delete(RowHandleStart) = True Then
            isChange = True
            ' Removes the row from the grid's DataTable so the grid moves its focus; the ID of the
            ' newly focused row is read below.
            gvData.GetFocusedDataRow.Delete()
            Application.DoEvents()

            tmpRow = gvData.GetDataRow(gvData.FocusedRowHandle)
            ' If no data row is focused any more, 0 makes RefreshGrid skip refocusing.
            If gvData.FocusedRowHandle < Nothing Then
                RowHandleStart = 0
            Else
                RowHandleStart = tmpRow("ID").ToString
            End If
            tmpRow = Nothing
            RefreshGrid(RowHandleStart)

            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' IDs may hold several comma-separated keys. After the user confirms, each key is deleted in
    ''' its own transaction, geo row first and record second. The result reflects the last key
    ''' processed, and a failure does not stop the remaining keys.
    ''' </summary>
    Private Function Delete(ByVal IDs As String) As Boolean
        Dim SQL As String

        Delete = True

        If Delete Then
            ' Anything other than Yes cancels, and nothing is deleted.
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Frage, "", "") <> vbYes Then
                Delete = False
                Exit Function
            End If

            Dim ArrayList() As String

            'Mazani polozek v GridControlu.
            ArrayList = Split((IDs), ",")

            For i As Integer = 0 To UBound(ArrayList)

            Next

            'Pokud je vse potrebne provedeno zacne se se samotnym mazanim.
            If Delete Then
                For i As Integer = 0 To UBound(ArrayList)
                    C_Data.BeginTransaction()
                    Try
                        ' The subquery finds the linked geo row. This must run before the record
                        ' is deleted, while the link can still be read.
                        C_Data.ExecuteSQL("DELETE FROM GEO_POSITION WHERE ID = (SELECT ID_GEO_POSITIONEN FROM T_OBRINO_RETTUNGSPUNKTE WHERE ID = 0" & ArrayList(i) & ")")
                        SQL = "DELETE FROM T_OBRINO_RETTUNGSPUNKTE WHERE ID=0" & ArrayList(i)
                        C_Data.ExecuteSQL(SQL)
                        Delete = True
                        C_Data.Commit()
                    Catch ex As Exception
                        ' The error text is shown inside the message placeholder, and the
                        ' transaction for this key is rolled back.
                        C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}",
                                        ucMssgBoxTyp.Fehler, "", "")
                        C_Data.Rollback()
                        Delete = False
                    End Try
                Next
            End If
        End If
    End Function
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Cancel reloads the focused row's stored values over any edits and relocks the ID.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        gvGrid_FocusedRowChanged(Nothing, Nothing)
        ucnTabelleID.ValueLock = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' While editing (bbiClose disabled) the user cannot move to another row, so the editors always
    ''' belong to the focused row.
    ''' </summary>
    Private Sub gv_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' With unsaved edits, Yes saves and closes only if the save left edit mode (a failed check
    ''' keeps the form open), No discards the edits, and Cancel keeps the form open.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case vbYes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case vbNo
                    bbiAbbrechen.PerformClick()
                Case vbCancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If


        ' The grid layout is saved on every close that goes ahead.
        C_Position.SaveFormDX(Me, {gcData})
    End Sub

    ''' <summary>
    ''' True when another record has the same NUMMER and the same UNZULASSIG flag. An empty number
    ''' or no focused data row gives False without querying.
    ''' </summary>
    Private Function UniqueValue() As Boolean

        UniqueValue = False

        If Not (uctTabelleNummer.Value = "" Or gvData.FocusedRowHandle < Nothing) Then

            Dim TblSQL As String
            Dim SqlSQL As String

            If bbiNeu.Tag = "NEW" Then
                SqlSQL = ""
            Else
                ' In edit mode the record being edited is excluded, so saving it unchanged is not
                ' a duplicate.
                SqlSQL = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
            End If

            TblSQL = "SELECT COUNT(TBL.NUMMER) AS POCET " &
                " FROM T_OBRINO_RETTUNGSPUNKTE  TBL" &
                " WHERE TBL.NUMMER ='" & Replace(uctTabelleNummer.Value, "'", "''") & "' AND TBL.UNZULASSIG = " & IIf(uccTabelleUnzulassig.ValueChecked, 1, 0) & SqlSQL

            ' The count converts to Boolean: 0 gives False and any other count (1, 2, …) gives
            ' True.
            UniqueValue = C_Data.Table(TblSQL).Rows(0)("POCET")

        End If
    End Function
    ''' <summary>
    ''' True when another record already uses the ID in the editor. It follows the same skip and
    ''' exclusion rules as UniqueValue.
    ''' </summary>
    Private Function UniqueID() As Boolean

        UniqueID = False

        ' With no focused data row, for example on an empty table, the check is skipped and
        ' returns False.
        If Not (ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < Nothing) Then

            Dim TblSQL As String
            Dim SqlSQL As String

            If bbiNeu.Tag = "NEW" Then
                SqlSQL = ""
            Else
                SqlSQL = " AND TBL.ID <> " & gvData.GetDataRow(gvData.FocusedRowHandle).Item("ID").ToString
            End If

            TblSQL = "SELECT COUNT(TBL.ID) AS POCET " &
                " FROM T_OBRINO_RETTUNGSPUNKTE TBL " &
                " WHERE TBL.ID =" & ucnTabelleID.Value & SqlSQL

            UniqueID = C_Data.Table(TblSQL).Rows(0)("POCET")

        End If
    End Function
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' One handler serves all export buttons; the clicked item decides the format.
        c_grid.Export(gcData, gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcData, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub
    ''' <summary>
    ''' A double-click starts editing only when Edit is enabled and visible and the click landed on
    ''' a data row, not a header or empty space.
    ''' </summary>
    Private Sub gvAbfuhrStatus_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim grCheckView As GridView = CType(sender, GridView)
            Dim pt As Point = grCheckView.GridControl.PointToClient(MousePosition)
            Dim info As GridHitInfo = grCheckView.CalcHitInfo(pt)
            'Perform check of 'new row' and other info as appropriate.
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvAbfuhrStatus_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        ' After the row count changes, the editors are re-synced if a data row is still focused.
        ' The sender is used late-bound.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvGrid_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the degree-minute-second display from the current decimal coordinates whenever
    ''' either one changes.
    ''' </summary>
    Private Sub uctGeoPosition_ValueChanged() Handles uctGeoPositionLat.ValueChanged, uctGeoPositionLong.ValueChanged
        Dim cJec1 As C_CoordWGS84

        cJec1 = New C_CoordWGS84(CType(uctGeoPositionLat.Value, String), CType(uctGeoPositionLong.Value, String))
        uctGeoLat.Value = cJec1.Latitude_DMS
        uctGeoLong.Value = cJec1.Longitude_DMS
    End Sub

    Private Sub uctGeoPositionLat_ValuePressCtrl() Handles uctGeoPositionLat.ValuePressCtrl, uctGeoPositionLong.ValuePressCtrl
        Dim tmpLat As String = uctGeoPositionLat.Value
        Dim tmpLong As String = uctGeoPositionLong.Value

        Dim tmpF_CoordConvert As New F_CoordConvert
        ' The dialog gets copies of the current values, and they are written back only when Run
        ' returns True. The DMS display is refreshed either way.
        If tmpF_CoordConvert.Run(isReadOnly,
                                      tmpLat,
                                      tmpLong) = True Then
            uctGeoPositionLat.Value = tmpLat
            uctGeoPositionLong.Value = tmpLong
        End If
        uctGeoPosition_ValueChanged()
    End Sub
End Class
