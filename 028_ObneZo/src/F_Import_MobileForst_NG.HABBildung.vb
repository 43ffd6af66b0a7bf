' Writes the MobileForst data shown in the form's four grids to the database in a single
' transaction when the HAB button is clicked. A header row is created first, and its ID links the
' lot, polter and wood rows that follow. Header, lot, polter and wood rows are each created by a
' stored procedure that returns the new ID, and an UPDATE then fills in the remaining columns. A
' wait dialog shows progress for each section, and any exception rolls the whole import back.
' Afterwards the source file is moved into an "importiert" or "abgewiesen" subfolder, and the form
' closes only on success.
Imports Microsoft.Data.SqlClient
Imports System.IO
Imports System.Threading
Imports DevExpress.XtraBars
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports GalleZa

Partial Public Class F_Import_MobileForst_NG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiHABBildung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHABBildung.ItemClick
        Dim ID_HAB_KOPF As Integer = 0
        Dim id_lfd As Integer = 0
        ' A fresh quantity object is made on each click, so values from an earlier run cannot leak
        ' in.
        cl_Menge = New c_HAB_UFakt

        WaitFormDialog.ShowForm(Me, "Bitte warten ...", "Dateninitialisierung...")
        WaitFormDialog.SetWaitFormCaption("Import MobileForst$...")

        ' Both placeholders are the constant 1, so this always reads "Kopfdaten$ 1/1".
        WaitFormDialog.SetWaitFormDescription($"Kopfdaten$ {1}/{1}")
        ' This blocks the UI thread for 700 ms while the wait form shows the current step. The
        ' other Sleep calls do the same with 200 or 700 ms.
        Thread.Sleep(700)

        ' Every insert and update below runs inside one transaction. An exception anywhere,
        ' including an empty result set at Rows(0), lands in the Catch, and nothing is kept.
        Try
            'BeginTransaction
            C_Data.BeginTransaction()

            Dim cmd As String = "midetor_HAB_KOPF_INS"

            Dim par() As SqlParameter =
                {
                C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)
            }

            ' The new header ID is read from the first cell of the first row returned by the
            ' procedure. Every later row hangs off this ID.
            ID_HAB_KOPF = C_Data.Table(cmd, par).Rows(0)(0)

            ' Only grid row 0 of the header data is used. An empty LISTE or UUID is written as
            ' NULL. Otherwise the value is quoted with single quotes doubled, so O'Neil becomes
            ' 'O''Neil'.
            C_Data.ExecuteSQL(
                $"UPDATE HAB_KOPF " &
                $"Set DATUM_DU= {c_format.TransDate_toSQL(c_format.to_string(gvKopfdaten.GetRowCellValue(0, "DATUM"), "dd.MM.yyyy"))}, " &
                $"NAME = {If(gvKopfdaten.GetRowCellValue(0, "LISTE").ToString() = "", "NULL", "'" & gvKopfdaten.GetRowCellValue(0, "LISTE").ToString.Replace("'", "''") & "'")}," &
                $"GUID = {If(gvKopfdaten.GetRowCellValue(0, "UUID").ToString() = "", "NULL", "'" & gvKopfdaten.GetRowCellValue(0, "UUID").ToString.Replace("'", "''") & "'")}" &
                $" WHERE ID = {ID_HAB_KOPF}")

            '**************************************************************
            'Losdaten
            '**************************************************************

            For iRow As Integer = 0 To gvLosdaten.RowCount - 1

                ' The counter is one-based, so the third of five lots shows "Losdaten$ 3/5".
                WaitFormDialog.SetWaitFormDescription($"Losdaten$ {iRow + 1}/{gvLosdaten.RowCount}")

                Thread.Sleep(200)

                cmd = "midetor_HAB_LOS_KOPF_INS"

                par =
            {
                C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF),
                C_Data.ParBindNVarCh("LOSNR", 20, gvLosdaten.GetRowCellValue(iRow, "LOS").ToString),
                C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)
            }

                ' id_lfd is reused for each section and always holds the ID of the row just
                ' inserted, which the following UPDATE targets.
                id_lfd = C_Data.Table(cmd, par).Rows(0)(0)

                C_Data.ExecuteSQL($"UPDATE HAB_LOS_KOPF " &
                                  $"SET DATUM_LOS= {c_format.TransDate_toSQL(c_format.to_string(gvLosdaten.GetRowCellValue(iRow, "DATUM"), "dd.MM.yyyy"))}" &
                                  $" WHERE ID = {id_lfd}")
            Next

            '**************************************************************
            'Polterdaten
            '**************************************************************
            Thread.Sleep(700)
            ' Each polter row gets its own POLTER record tied to the header, and a geo position
            ' when coordinates are present.
            For iRow As Integer = 0 To gvPolterdaten.RowCount - 1

                WaitFormDialog.SetWaitFormDescription($"Polterdaten$ {iRow + 1}/{gvPolterdaten.RowCount}")
                Thread.Sleep(200)

                cmd = "midetor_HAB_POLTER_INS"

                par =
                    {
                        C_Data.ParBindNVarCh("NUMMER", 20, gvPolterdaten.GetRowCellValue(iRow, "POLTER").ToString),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                         C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF)
                    }

                id_lfd = C_Data.Table(cmd, par).Rows(0)(0)
                ' The unquoted text NULL goes straight into the UPDATE when no coordinates are
                ' given.
                Dim _geopoint_id As String = "NULL"
                ' Both LONGITUDE and LATITUDE must be non-empty. If either is missing, no
                ' GEO_POSITION row is created.
                If gvPolterdaten.GetRowCellValue(iRow, "LONGITUDE").ToString <> "" And gvPolterdaten.GetRowCellValue(iRow, "LATITUDE").ToString <> "" Then
                    ' Each coordinate string gets a degree sign inserted at index 2, a minute mark
                    ' at index 6 and a seconds quote at index 13. Each index counts characters
                    ' already inserted, and spaces are removed afterwards.
                    Dim _GEO_Coord As C_CoordWGS84 = New C_CoordWGS84(
                            gvPolterdaten.GetRowCellValue(iRow, "LATITUDE").ToString.Insert(2, "°").Insert(6, "’").Insert(13, """").Replace(" ", ""),
                            gvPolterdaten.GetRowCellValue(iRow, "LONGITUDE").ToString.Insert(2, "°").Insert(6, "’").Insert(13, """").Replace(" ", ""))

                    ' The spatial reference ID comes from the STANDART_SRID option. The point is
                    ' built latitude first, then longitude.
                    Dim _GEO_Data As C_GeoData = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                    ' OUTPUT INSERTED.ID returns the new position's ID in the result table, and
                    ' this ID then links the polter.
                    _geopoint_id = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                                  $"  OUTPUT INSERTED.ID " &
                                  $" VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & _GEO_Data.GetSQL_Geometry_Point(New GeoPoint(_GEO_Coord.Latitude, _GEO_Coord.Longitude)) & ") ").Rows(0)(0)

                End If

                ' The polter date, geo link and GUID are filled in after the insert. An empty UUID
                ' becomes NULL, just as in the header update.
                C_Data.ExecuteSQL($"UPDATE POLTER " &
                                  $"SET DATUM_POLTER= {c_format.TransDate_toSQL(c_format.to_string(gvPolterdaten.GetRowCellValue(iRow, "DATUM"), "dd.MM.yyyy"))},ID_GEO_POSITION = {_geopoint_id}" &
                                  $",GUID = {If(gvPolterdaten.GetRowCellValue(iRow, "UUID").ToString() = "", "NULL", "'" & gvPolterdaten.GetRowCellValue(iRow, "UUID").ToString.Replace("'", "''") & "'")}" &
                                  $" WHERE ID = {id_lfd}")

            Next

            ' This runs after the header and polter rows exist and before any wood rows, within
            ' the same transaction.
            ValueDataSource(ID_HAB_KOPF)
            Thread.Sleep(700)
            '**************************************************************
            'Holzdaten
            '**************************************************************
            For iRow As Integer = 0 To gvHolzdaten.RowCount - 1
                ' The quantity values are reset for each row, so a row without quantities gets
                ' none from the row before it.
                cl_Menge.SetNull()
                WaitFormDialog.SetWaitFormDescription($"Holzdaten$ {iRow + 1}/{gvHolzdaten.RowCount}")
                Thread.Sleep(200)
                ' Only rows whose ID_TYPE parses to 1 become HAB records, and all other rows are
                ' skipped. An empty ID_TYPE makes CDbl throw, which rolls back the entire import.
                If CDbl(gvHolzdaten.GetRowCellValue(iRow, "ID_TYPE").ToString) = 1 Then
                    cmd = "midetor_HAB_INS"

                    par =
                        {
                            C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF),
                            C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                            C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)
                        }

                    ' Each wood row gets its own HAB record under the header. Its ID is the target
                    ' of the large UPDATE below.
                    id_lfd = C_Data.Table(cmd, par).Rows(0)(0)

                    ' Periods in MENGE, KUBATUR and UFAKT are turned into commas before they are
                    ' handed to the quantity object.
                    cl_Menge.SetValue(ConvHABDaten("ID_T_ME", iRow), ConvHABDaten("MENGE", iRow).Replace(".", ","), ConvHABDaten("KUBATUR", iRow).Replace(".", ","), ConvHABDaten("UFAKT", iRow).Replace(".", ","), ConvHABDaten("MANUEL_KUBATUR_UFAKT", iRow), ConvHABDaten("ID_T_HOLZART", iRow), ConvHABDaten("ID_T_HOLZSORTE", iRow), ConvHABDaten("ID_T_GKL", iRow),
                          ConvHABDaten("ID_T_RINDENKENNZ", iRow), ConvHABDaten("LAENGE", iRow), "")
                    ' When HNr is empty, the whole NUMMER assignment, including its comma, is left
                    ' out, so NUMMER is not set. Each unit's quantity and factor become NULL when
                    ' empty. Otherwise they go through CDec and get a period separator, so under a
                    ' comma culture "1,5" is written as 1.5.
                    C_Data.ExecuteSQL(
                    "UPDATE HAB SET " &
                    $"{IIf(gvHolzdaten.GetRowCellValue(iRow, "HNr").ToString = "", "", "NUMMER = '" & gvHolzdaten.GetRowCellValue(iRow, "HNr").ToString.Replace("'", "''") & "',")}" &
                    $"ID_T_HABART = {ConvHABDatenNotEmpty("ID_T_HABART", iRow)}, " &
                    $"ID_T_ERFASSUNGSART = {ConvHABDatenNotEmpty("ID_T_ERFASSUNGSART", iRow)}, " &
                    $"ID_POLTER = {ConvHABDatenNotEmpty("ID_POLTER", iRow)}," &
                    $"ID_T_HOLZART = {ConvHABDatenNotEmpty("ID_T_HOLZART", iRow)}," &
                    $"ID_T_HOLZSORTE = {ConvHABDatenNotEmpty("ID_T_HOLZSORTE", iRow)}," &
                    $"ID_T_GKL = {ConvHABDatenNotEmpty("ID_T_GKL", iRow)}," &
                    $"ID_T_STKL = {ConvHABDatenNotEmpty("ID_T_STKL", iRow)}," &
                    $"LAENGE = {ConvHABDatenNotEmpty("LAENGE", iRow)}," &
                    $"DM = {ConvHABDatenNotEmpty("DM", iRow)}," &
                    $"MENGE = {ConvHABDatenNotEmpty("MENGE", iRow)}," &
                    $"ID_T_ME = {ConvHABDatenNotEmpty("ID_T_ME", iRow)}," &
                    $"KUBATUR = {ConvHABDatenNotEmpty("KUBATUR", iRow)}," &
                    $"UFAKT = {ConvHABDatenNotEmpty("UFAKT", iRow)}," &
                    $"MANUEL_KUBATUR_UFAKT = {ConvHABDatenNotEmpty("MANUEL_KUBATUR_UFAKT", iRow)}," &
                    $"MENGE_RM = {If(cl_Menge.RM.Menge = "", "NULL", CDec(cl_Menge.RM.Menge).ToString.Replace(",", "."))}," &
                    $"MENGE_ATTO = {If(cl_Menge.ATTO.Menge = "", "NULL", CDec(cl_Menge.ATTO.Menge).ToString.Replace(",", "."))}," &
                    $"MENGE_SRM = {If(cl_Menge.SRM.Menge = "", "NULL", CDec(cl_Menge.SRM.Menge).ToString.Replace(",", "."))}," &
                    $"MENGE_MWH = {If(cl_Menge.MWH.Menge = "", "NULL", CDec(cl_Menge.MWH.Menge).ToString.Replace(",", "."))}," &
                    $"MENGE_TRANSP = {If(cl_Menge.TRANSP.Menge = "", "NULL", CDec(cl_Menge.TRANSP.Menge).ToString.Replace(",", "."))}," &
                    $"MENGE_LUTRO = {If(cl_Menge.LUTRO.Menge = "", "NULL", CDec(cl_Menge.LUTRO.Menge).ToString.Replace(",", "."))}," &
                    $"UFAKT_RM = {If(cl_Menge.RM.Ufakt = "", "NULL", CDec(cl_Menge.RM.Ufakt).ToString.Replace(",", "."))}," &
                    $"UFAKT_ATTO = {If(cl_Menge.ATTO.Ufakt = "", "NULL", CDec(cl_Menge.ATTO.Ufakt).ToString.Replace(",", "."))}," &
                    $"UFAKT_SRM = {If(cl_Menge.SRM.Ufakt = "", "NULL", CDec(cl_Menge.SRM.Ufakt).ToString.Replace(",", "."))}," &
                    $"UFAKT_MWH = {If(cl_Menge.MWH.Ufakt = "", "NULL", CDec(cl_Menge.MWH.Ufakt).ToString.Replace(",", "."))}," &
                    $"UFAKT_TRANSP = {If(cl_Menge.TRANSP.Ufakt = "", "NULL", CDec(cl_Menge.TRANSP.Ufakt).ToString.Replace(",", "."))}," &
                    $"UFAKT_LUTRO = {If(cl_Menge.LUTRO.Ufakt = "", "NULL", CDec(cl_Menge.LUTRO.Ufakt).ToString.Replace(",", "."))}," &
                    $"MANUEL_RM_UFAKT = {If(cl_Menge.RM.Manual, 1, 0)}," &
                    $"MANUEL_ATTO_UFAKT = {If(cl_Menge.ATTO.Manual, 1, 0)}," &
                    $"MANUEL_SRM_UFAKT = {If(cl_Menge.SRM.Manual, 1, 0)}," &
                    $"MANUEL_MWH_UFAKT = {If(cl_Menge.MWH.Manual, 1, 0)}," &
                    $"MANUEL_TRANSP_UFAKT = {If(cl_Menge.TRANSP.Manual, 1, 0)}," &
                    $"STK = {ConvHABDatenNotEmpty("STK", iRow)}," &
                    $"ID_T_RINDENKENNZ = {ConvHABDatenNotEmpty("ID_T_RINDENKENNZ", iRow)}," &
                    $"RINDE_WERT = {ConvHABDatenNotEmpty("RINDE_WERT", iRow)}," &
                    $"RINDE_PROZENT = {ConvHABDatenNotEmpty("RINDE_PROZENT", iRow)}," &
                    $"BEMERKUNG = {ConvHABDatenNotEmpty("BEMERKUNG", iRow)}," &
                    $"GUID = {ConvHABDatenNotEmpty("GUID", iRow)}" &
                    $" WHERE ID = {id_lfd}")

                End If
            Next

            ' The commit happens only after all four sections have been written without an
            ' exception.
            C_Data.Commit()

            WaitFormDialog.CloseForm()
            C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information, "", "")

            ' This flag decides below which subfolder receives the file and whether the form
            ' closes.
            bolImport = True

        Catch ex As Exception
            ' Rolling back removes the header and every row inserted so far in this click.
            C_Data.Rollback()

            bolImport = False
            WaitFormDialog.CloseForm()
            C_MssgBox.Meldung("IN-GL-24", ucMssgBoxTyp.Fehler, "", "")

        End Try


        ' The file is handled after both outcomes, so a rejected import is moved as well.
        If File.Exists(FileName) Then
            Try
                ' The subfolder name goes between the directory and the file name, and the copy
                ' overwrites an existing file. For example, "C:\in\a.xml" with success becomes
                ' "C:\in\importiert\a.xml". Mid keeps the leading backslash of the file name.
                File.Copy(FileName, Strings.Left(FileName, InStrRev(FileName, "\")) & IIf(bolImport, "importiert", "abgewiesen") & Mid(FileName, InStrRev(FileName, "\")), True)
                ' The original file is deleted only after the copy has succeeded.
                File.Delete(FileName)
            Catch
                C_MssgBox.ucMssgBox(Err.Description, ucMssgBoxTyp.Fehler, "", "")
                ' If the copy or delete fails, the form stays open even after a committed import.
                Exit Sub
            End Try
        End If
        ' After a failed import the form stays open, so the grids remain visible.
        If bolImport = True Then
            Me.Close()
        End If
    End Sub


End Class
