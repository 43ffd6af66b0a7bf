' Imports one DataSet of measurement tables into the HAB data of a single HAB_KOPF header, working
' through the tables in a fixed order. First it loads code lookup tables into class fields. Then
' it creates any missing Los, Polter (with geo positions and attached files) and T_QUASATOR rows,
' because the later sections resolve their LOS, POLTER and WO_ID values against these. Next it
' builds price definitions and HAB rows from the Probe/Summe, Sektionsvermessung and Holz tables.
' Every new HAB ID is collected through AddIds_List for the order updates and the custom add-on
' call at the end.
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports System.IO
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports GalleZa
Imports System.Windows.Forms
Imports WfpNGcHab
Imports LanreTo
Imports Microsoft.Data.SqlClient

Partial Public Class C_Imp_NG_mobile
    Inherits ImportType
    ' Add-on key of this import (the series 100002..100006 leaves 100003 free for it).
    Public Overrides ReadOnly Property AddOnId As Integer = 100003
#Region "Functions Mobile Ng"

    ''' <summary>
    ''' Importiert gem. Modells alle Daten aus einem XML
    ''' </summary>
    ''' <param name="_dsMobileNgXML">XML-Daten</param>
    ''' <param name="ID_HAB_KOPF">Kopfdaten-ID</param>
    ''' <param name="ID_MODELS">Modells-ID</param>
    ''' <param name="Cl_Import">Instanz von Import</param>
    ''' <returns>Erfolgreich oder nicht</returns>
    ''' <remarks></remarks>
    Public Function Run(ByRef _dsMobileNgXML As DataSet, ByVal ID_HAB_KOPF As Integer,
                                ByVal ID_MODELS As Integer, ByRef Cl_Import As C_Imp, bolSpecialImport As Boolean, FileName As String) As Boolean

        'Ids-Liste die in HAB gespeichert wurden und an CustomImportAddon um Zugriff aufzurufen als Parameter übergeben 
        ClearIds_List()

        ' The dataset goes into the class field that the rest of Run reads. Cl_Import gets it,
        ' together with the file name, before any row is written, so both values are already set
        ' when the later Cl_Import calls in this method run.
        dsMobileNgXML = _dsMobileNgXML
        Cl_Import.dsXML1 = dsMobileNgXML
        Cl_Import.FileName1 = FileName

        ' ret only turns True after every section has run, and Run has no other Return. The method
        ' therefore either returns True or lets an exception from any step propagate to the
        ' caller.
        Dim ret As Boolean = False
        ' ID_Hab is shared by all three HAB sections. It is passed to Exists_GUID_HAB and then
        ' overwritten by each wfp_HAB_INS result, so it always holds the most recently inserted
        ' HAB row.
        Dim ID_Hab As Integer

        ' Each code table is returned as (ID, code) pairs: the active master rows plus the model's
        ' aliases from the matching MODELS_IMP_ table. A file code therefore resolves whether it
        ' is the master code itself or an alias mapped to the same ID. The matching loops below
        ' compare column 1 ignoring case, take column 0 and never exit early, so the last matching
        ' row in the returned order wins.
        dtHA = C_Data.Table("Select ID,KURZ FROM T_HOLZART WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                    "Select ID_T_HOLZART,HA FROM MODELS_IMP_T_HOZART WHERE ID_MODELS = " & ID_MODELS)
        dtHS = C_Data.Table("Select ID,KURZ FROM T_HOLZSORTE WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                    "Select ID_T_HOLZSORTE,HS FROM MODELS_IMP_T_HOZSORTE WHERE ID_MODELS = " & ID_MODELS)
        dtGKL = C_Data.Table("Select ID,KURZ FROM T_GKL WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                    "Select ID_T_GKL,GKL FROM MODELS_IMP_T_GKL WHERE ID_MODELS = " & ID_MODELS)
        dtSTKL = C_Data.Table("Select ID,KURZ FROM T_STKL WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                    "Select ID_T_STKL,STKL FROM MODELS_IMP_T_STKL WHERE ID_MODELS = " & ID_MODELS)
        dtNA = C_Data.Table("Select ID,KURZ FROM T_NA WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                    "Select ID_T_NA,NUTZ FROM MODELS_IMP_T_NA WHERE ID_MODELS = " & ID_MODELS)
        dtKALAMITAET = C_Data.Table("Select ID,KURZ FROM T_KALAMITAET WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                    "Select ID_T_KALAMITAET,KAL FROM MODELS_IMP_T_KALAMITAET WHERE ID_MODELS = " & ID_MODELS)
        dtRinde = C_Data.Table("Select ID,KURZ FROM T_RINDENKENNZ WHERE ISNULL(UNZULASSIG,0) = 0 UNION ALL " &
                                    "Select ID_T_RINDENKENNZ,ENTR FROM MODELS_IMP_T_RINDENKENNZ WHERE ID_MODELS = " & ID_MODELS)
        ' dtKLST holds at most three synthetic rows with the codes 'K', 'F' and '-', each carrying
        ' the ID of one T_KLST row with that flag combination. A combination with no active T_KLST
        ' row is simply absent, so a KLST_A value of that code leaves ID_T_KLST_A at 0.
        dtKLST = C_Data.Table("Select TOP 1 ID, 'K' AS KURZ FROM T_KLST WHERE ISNULL(UNZULASSIG,0) = 0 AND IST_KSTUCK = 1 UNION ALL " &
                                    "Select TOP 1 ID, 'F' AS KURZ FROM T_KLST WHERE ISNULL(UNZULASSIG,0) = 0 AND IST_FSTUCK = 1 UNION ALL " &
                                    "Select TOP 1 ID, '-' AS KURZ FROM T_KLST WHERE ISNULL(UNZULASSIG,0) = 0 AND IST_KSTUCK = 0 AND IST_FSTUCK = 0")

        ' One c_HAB_UFakt instance serves every HAB row of the run. Each use calls SetNull(True),
        ' then SetValue, and only then reads its RM, ATTO, SRM, MWH, TRANSP and LUTRO results into
        ' the UPDATE statements.
        Dim c_HAB_UFakt As New c_HAB_UFakt
        Dim clhab As New WfpTimber.TimberCalculator

        Dim ID_ADR_WB As Integer
        ' An ID_ADR_WB of 0 means no WB address. It decides how T_QUASATOR rows are looked up and
        ' created, and whether ADR is touched afterwards.
        ID_ADR_WB = Cl_Import.ID_ADR_WB

        Dim bolInsertLos As Boolean
        Dim strSQL As String
        Dim sqlPar As SqlParameter()
        Dim dtLos As DataTable
        'Los nachsehen und Importieren
        dtLos = C_Data.Table("Select ID,LOSNR FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & ID_HAB_KOPF)
        bolInsertLos = False
        ' Los rows are only processed when the Los table has a LOS column. Each LOS text is
        ' matched exactly, including case, against the LOSNR values already stored for this
        ' HAB_KOPF, and only unmatched numbers are created.
        If dsMobileNgXML.Tables.Contains("Los") AndAlso dsMobileNgXML.Tables("Los").Columns.Contains("LOS") Then
            Dim dtXml As DataTable = dsMobileNgXML.Tables("Los")
            For i As Integer = 0 To dtXml.Rows.Count - 1
                Dim ID_Los As Integer = 0
                For x As Integer = 0 To dtLos.Rows.Count - 1
                    If dtLos.Rows(x)(1).ToString = dtXml.Rows(i)("LOS").ToString Then
                        ID_Los = dtLos.Rows(x)(0)
                    End If
                Next x
                If ID_Los = 0 Then 'Los nicht vorhanden neuen Los Datensatz anlegen
                    bolInsertLos = True
                    strSQL = "wfp_HAB_LOS_KOPF_INS"
                    sqlPar = {
                        C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF),
                        C_Data.ParBindNVarCh("LOSNR", 20, dtXml.Rows(i)("LOS").ToString),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)
                    }
                    ' The insert procedure returns the new HAB_LOS_KOPF ID in the first cell of
                    ' its result, which is then used as the key for the date update.
                    ID_Los = C_Data.Table(strSQL, sqlPar).Rows(0)(0)
                    'Los Datum (STATUS)
                    If dsMobileNgXML.Tables("Los").Columns.Contains("DATUM") Then
                        ' The DATUM value is formatted as dd.MM.yyyy by c_format.to_string before
                        ' TransDate_toSQL turns it into SQL. Only newly created Los rows get a
                        ' date here; existing ones keep theirs.
                        strSQL = "UPDATE HAB_LOS_KOPF SET DATUM_LOS= " & c_format.TransDate_toSQL(c_format.to_string(dtXml.Rows(i)("DATUM"), "dd.MM.yyyy")) &
                        " WHERE ID = " & ID_Los
                        C_Data.ExecuteSQL(strSQL)
                    End If
                End If
            Next
        End If
        ' The lookup is reloaded only when something was inserted, so that the LOS lookups in the
        ' Summe, Sektionsvermessung and Holz sections also find the rows created above.
        If bolInsertLos = True Then
            dtLos = C_Data.Table("Select ID,LOSNR FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & ID_HAB_KOPF)
        End If

        Dim dtPolter As DataTable
        dtPolter = C_Data.Table("Select ID,NUMMER FROM POLTER WHERE ID_HAB_KOPF = " & ID_HAB_KOPF)
        'Polter Importieren
        bolInsertLos = False
        ' The Los flag is reused as the Polter insert marker after being reset to False. Unlike
        ' Los, this section reads the POLTER column without checking that it exists.
        If dsMobileNgXML.Tables.Contains("Polter") Then
            Dim dtXml As DataTable = dsMobileNgXML.Tables("Polter")
            Dim c_Dok_File_Polter As New LanreTo.C_Dok_File_Polter

            Dim Path_XML As String
            ' Attached files are searched in the directory of _Filename, next to the imported
            ' file.
            Path_XML = IO.Path.GetDirectoryName(_Filename)
            Dim ID_Polter As Integer

            For i As Integer = 0 To dtXml.Rows.Count - 1
                ID_Polter = 0
                For x As Integer = 0 To dtPolter.Rows.Count - 1
                    ' POLTER values are matched exactly against the NUMMER of the Polter rows
                    ' already stored for this HAB_KOPF. The last equal row supplies ID_Polter, and
                    ' a row with no match is created below.
                    If dtPolter.Rows(x)(1).ToString = dtXml.Rows(i)("POLTER").ToString Then
                        ID_Polter = dtPolter.Rows(x)(0)
                    End If
                Next x
                If ID_Polter = 0 Then 'Polter nicht vorhanden neuen Polter Datensatz anlegen
                    bolInsertLos = True
                    strSQL = "wfp_HAB_POLTER_INS"
                    sqlPar = {
                        C_Data.ParBindNVarCh("NUMMER", 20, dtXml.Rows(i)("POLTER").ToString),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                        C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF)
                    }
                    ' Geodata, date and GUID are only written for Polter rows created in this run.
                    ' Existing Polter rows keep their stored values and only take part in the file
                    ' attachment step below.
                    ID_Polter = C_Data.Table(strSQL, sqlPar).Rows(0)(0)

                    'Geodaten
                    Dim ID_GEO_POSITION As String = ""

                    Dim Latitude As String = ""
                    Dim Longitude As String = ""

                    ' The Polter row's own coordinates are preferred. When either of them is
                    ' missing or empty, both are taken from the first Kopfdaten row. That fallback
                    ' reads Tables("Kopfdaten") without checking for it, so the dataset needs that
                    ' table whenever a new Polter lacks a coordinate.
                    If dsMobileNgXML.Tables("Polter").Columns.Contains("LONGITUDE") AndAlso dsMobileNgXML.Tables("Polter").Columns.Contains("LATITUDE") Then
                        Latitude = dtXml.Rows(i)("LATITUDE").ToString
                        Longitude = dtXml.Rows(i)("LONGITUDE").ToString
                    End If
                    If Latitude = "" OrElse Longitude = "" Then
                        If dsMobileNgXML.Tables("Kopfdaten").Columns.Contains("LONGITUDE") AndAlso dsMobileNgXML.Tables("Kopfdaten").Columns.Contains("LATITUDE") Then
                            Latitude = dsMobileNgXML.Tables("Kopfdaten").Rows(0)("LATITUDE").ToString
                            Longitude = dsMobileNgXML.Tables("Kopfdaten").Rows(0)("LONGITUDE").ToString
                        End If
                    End If


                    If Latitude <> "" AndAlso Longitude <> "" Then
                        ' A value of exactly three space-separated parts is rewritten into degree
                        ' notation before C_CoordWGS84 reads it. For example, "48 7 12.5" becomes
                        ' 48°7’12.5" with a closing double quote. Values in any other shape are
                        ' passed on unchanged.
                        If Split(Latitude, " ").Length = 3 Then
                            Dim tmpSplit As String() = Split(Latitude, " ")
                            Latitude = tmpSplit(0) & "°" & tmpSplit(1) & "’" & tmpSplit(2) & Chr(34)
                        End If
                        If Split(Longitude, " ").Length = 3 Then
                            Dim tmpSplit As String() = Split(Longitude, " ")
                            Longitude = tmpSplit(0) & "°" & tmpSplit(1) & "’" & tmpSplit(2) & Chr(34)
                        End If
                        Dim PunktWGS As New C_CoordWGS84(Latitude, Longitude)
                        ' The WKT point lists longitude before latitude, because POINT takes x
                        ' then y. Commas from a culture-formatted number are replaced by dots,
                        ' since WKT only accepts a dot. The original point is stored with SRID
                        ' 4326.
                        strSQL = "INSERT INTO GEO_POSITION_ORIG (GEO,DATUM,DATUM_ANDERUNG,ID_USERS,ID_USERS_ANDERUNG,ID_ACL) " &
                                        " OUTPUT INSERTED.ID " &
                                        " VALUES (geometry::STGeomFromText('POINT (" & PunktWGS.Longitude.ToString.Replace(",", ".") & " " & PunktWGS.Latitude.ToString.Replace(",", ".") & ")', 4326),GETDATE(), GETDATE() ," &
                                        C_SharedData.ID_User & "," & C_SharedData.ID_User & "," & C_SharedData.ID_ACL & ")  "

                        Dim ID_GEO_POSITION_ORIG As Integer

                        ID_GEO_POSITION_ORIG = C_Data.Table(strSQL).Rows(0)(0)

                        ' A second row in GEO_POSITION holds the same point converted by C_GeoData
                        ' to the SRID from the STANDART_SRID app setting. It is linked to the
                        ' original row through ID_GEO_POSITION_ORIG, and its ID is what POLTER
                        ' stores.
                        Dim ConvertGeoData As New C_GeoData(C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID"))
                        strSQL = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,ID_GEO_POSITION_ORIG,GEO) " &
                                        " OUTPUT INSERTED.ID " &
                                        " VALUES (" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE()," & ID_GEO_POSITION_ORIG & "," &
                                        ConvertGeoData.GetSQL_Geometry_Point(New GeoPoint(PunktWGS.Latitude, PunktWGS.Longitude)) & ") "

                        ID_GEO_POSITION = C_Data.Table(strSQL).Rows(0)(0)

                    End If

                    ' The SET list is built piece by piece, and the IIf prefix only adds a comma
                    ' once a first assignment exists. With DATUM and UUID present but no geodata,
                    ' it becomes "DATUM_POLTER= …,GUID = '…'". When none of the parts applies, no
                    ' UPDATE is run.
                    strSQL = ""
                    'Datum
                    If dsMobileNgXML.Tables("Polter").Columns.Contains("DATUM") Then
                        strSQL = strSQL & IIf(strSQL = "", "", ",") & "DATUM_POLTER= " & c_format.TransDate_toSQL(c_format.to_string(dtXml.Rows(i)("DATUM"), "dd.MM.yyyy"))
                    End If
                    'Geo
                    If ID_GEO_POSITION <> "" Then
                        strSQL = strSQL & IIf(strSQL = "", "", ",") & "ID_GEO_POSITION = " & ID_GEO_POSITION
                    End If

                    'UUID 
                    If dsMobileNgXML.Tables("Polter").Columns.Contains("UUID") Then
                        ' An empty UUID is written as NULL. Any other value is quoted with its
                        ' single quotes doubled.
                        strSQL = strSQL & IIf(strSQL = "", "", ",") & "GUID = " & IIf(dtXml.Rows(i)("UUID").ToString = "", "NULL", "'" & dtXml.Rows(i)("UUID").ToString.Replace("'", "''") & "'")
                    End If
                    If strSQL <> "" Then
                        strSQL = "UPDATE POLTER SET " & strSQL & " WHERE ID = " & ID_Polter
                        C_Data.ExecuteSQL(strSQL)
                    End If

                    'Import speichern
                    Cl_Import.SavedtFeld_Ng(0, ID_MODELS, 0, 0, ID_Polter, 0, "", dtXml.Rows(i)("POLTER").ToString, -1, -1)
                End If

                'Dokument (Datei)
                If dsMobileNgXML.Tables("Polter").Columns.Contains("UUID") AndAlso dtXml.Rows(i)("UUID").ToString <> "" Then
                    ' This runs for every Polter row with a UUID, new or existing. Every file in
                    ' the XML directory whose name contains the UUID is attached to the Polter. A
                    ' path already listed in alDokumente is skipped, so one file is saved at most
                    ' once even if several rows match it. When no file matches, UBound returns -1
                    ' and the loop body never runs.
                    Dim files As String() = Directory.GetFiles(Path_XML, "*" & dtXml.Rows(i)("UUID").ToString & "*.*")
                    For n As Integer = 0 To UBound(files)
                        If alDokumente.Contains(files(n)) = False Then
                            c_Dok_File_Polter.SavePolter(ID_Polter, files(n), True)
                            alDokumente.Add(files(n))
                        End If
                    Next n
                End If
            Next
        End If
        ' The reload makes new Polter rows visible to the Probe, Summe, Sektionsvermessung and
        ' Holz lookups further down.
        If bolInsertLos = True Then
            dtPolter = C_Data.Table("Select ID,NUMMER FROM POLTER WHERE ID_HAB_KOPF = " & ID_HAB_KOPF)
        End If

        'Quasator zur ID_HAB_QUASATOR
        Dim alQuasator As New System.Collections.ArrayList
        'Quasator Importieren
        If dsMobileNgXML.Tables.Contains("Quasator") AndAlso dsMobileNgXML.Tables("Quasator").Rows.Count > 0 Then
            ' This section fills alQuasator so that later WO_ID values can be turned into
            ' T_QUASATOR IDs. It only runs when the Quasator table has rows.
            Dim dtXml As DataTable = dsMobileNgXML.Tables("Quasator")
            ' When the option IMPORT_KEIN_QUASATOR is non-zero, unknown forest locations are
            ' not created. Their rows then get no forest location.
            Dim bolWOImpNeueAnlegen As Boolean = C_Optionen.GetNumber("IMPORT_KEIN_QUASATOR") = False
            Dim strACL As String = ""

            'welche Id bei Quasatore geprüft werden 
            Dim dtACL As DataTable
            ' The filter uses the first non-empty level of the current user's ACL row. For
            ' example, with ID_ACL_0 and ID_ACL_1 empty and ID_ACL_2 = 17, strACL becomes
            ' "ID_ACL_2 = 17", and the lookup only accepts T_QUASATOR rows whose ID_ACL_ORG
            ' belongs to an ACL with that value. Without an ACL row, or with all five levels
            ' empty, no ACL filter is applied.
            dtACL = C_Data.Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & C_SharedData.ID_ACL)
            If dtACL.Rows.Count <> 0 Then
                If dtACL.Rows(0)("ID_ACL_0").ToString <> "" Then
                    strACL = "ID_ACL_0 = " & dtACL.Rows(0)("ID_ACL_0").ToString
                ElseIf dtACL.Rows(0)("ID_ACL_1").ToString <> "" Then
                    strACL = "ID_ACL_1 = " & dtACL.Rows(0)("ID_ACL_1").ToString
                ElseIf dtACL.Rows(0)("ID_ACL_2").ToString <> "" Then
                    strACL = "ID_ACL_2 = " & dtACL.Rows(0)("ID_ACL_2").ToString
                ElseIf dtACL.Rows(0)("ID_ACL_3").ToString <> "" Then
                    strACL = "ID_ACL_3 = " & dtACL.Rows(0)("ID_ACL_3").ToString
                ElseIf dtACL.Rows(0)("ID_ACL_4").ToString <> "" Then
                    strACL = "ID_ACL_4 = " & dtACL.Rows(0)("ID_ACL_4").ToString
                End If
            End If
            dtACL = Nothing

            For i As Integer = 0 To dtXml.Rows.Count - 1
                'Parameter füllen
                Dim WO1 As String = ""
                Dim WO2 As String = ""
                Dim WO3 As String = ""
                Dim WO4 As String = ""
                Dim WO5 As String = ""
                Dim WO6 As String = ""
                Dim WO_Name As String = ""
                Dim ID_X_QUASATOR As Integer = 0                    'Original-ID (ID der mobilen Applikation)
                Dim ID_T_QUASATOR As Integer = 0
                ' Each level is cut to 25 characters, the width the insert procedure binds for WO1
                ' to WO6, so a lookup compares against the same text a created row would store.
                ' WO_NAME is cut to 100 characters.
                If dtXml.Columns.Contains("WO1") Then WO1 = Mid(dtXml.Rows(i)("WO1").ToString, 1, 25)
                If dtXml.Columns.Contains("WO2") Then WO2 = Mid(dtXml.Rows(i)("WO2").ToString, 1, 25)
                If dtXml.Columns.Contains("WO3") Then WO3 = Mid(dtXml.Rows(i)("WO3").ToString, 1, 25)
                If dtXml.Columns.Contains("WO4") Then WO4 = Mid(dtXml.Rows(i)("WO4").ToString, 1, 25)
                If dtXml.Columns.Contains("WO5") Then WO5 = Mid(dtXml.Rows(i)("WO5").ToString, 1, 25)
                If dtXml.Columns.Contains("WO6") Then WO6 = Mid(dtXml.Rows(i)("WO6").ToString, 1, 25)
                If dtXml.Columns.Contains("WO_NAME") Then WO_Name = Mid(dtXml.Rows(i)("WO_NAME").ToString, 1, 100)
                ' identity_id is converted from text to Integer here. When the column is absent,
                ' ID_X_QUASATOR stays 0.
                If dtXml.Columns.Contains("identity_id") Then ID_X_QUASATOR = dtXml.Rows(i)("identity_id").ToString

                ' Only rows with a WO1 are looked up or created. Other rows add nothing to
                ' alQuasator, so their WO_ID resolves to no forest location.
                If WO1 <> "" Then
                    ' All six levels are compared, and an empty level requires NULL. WO1 "12" with
                    ' the other levels empty therefore only matches rows whose WO2 to WO6 are all
                    ' NULL. A WB of 0 accepts only rows without a WB. With WB 5, the ISNULL form
                    ' accepts rows with 5 and rows with NULL, but not rows with 6.
                    strSQL = "SELECT TOP 1 T_QUASATOR.ID FROM T_QUASATOR " &
                                    " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0" &
                                    IIf(strACL = "", "", " AND T_QUASATOR.ID_ACL_ORG IN (SELECT ID FROM ACL WHERE " & strACL & ")") &
                                    " AND " & IIf(ID_ADR_WB = 0, "ID_ADR_WB IS NULL", "ISNULL(ID_ADR_WB," & ID_ADR_WB & ") = " & ID_ADR_WB) &
                                    " AND T_QUASATOR.WO1 " & IIf(WO1 = "", " IS NULL", " = '" & WO1.Replace("'", "''") & "'") &
                                    " AND T_QUASATOR.WO2 " & IIf(WO2 = "", " IS NULL", " = '" & WO2.Replace("'", "''") & "'") &
                                    " AND T_QUASATOR.WO3 " & IIf(WO3 = "", " IS NULL", " = '" & WO3.Replace("'", "''") & "'") &
                                    " AND T_QUASATOR.WO4 " & IIf(WO4 = "", " IS NULL", " = '" & WO4.Replace("'", "''") & "'") &
                                    " AND T_QUASATOR.WO5 " & IIf(WO5 = "", " IS NULL", " = '" & WO5.Replace("'", "''") & "'") &
                                    " AND T_QUASATOR.WO6 " & IIf(WO6 = "", " IS NULL", " = '" & WO6.Replace("'", "''") & "'")

                    Dim dt As DataTable
                    dt = C_Data.Table(strSQL)
                    If dt.Rows.Count > 0 Then
                        ID_T_QUASATOR = dt.Rows(0)(0)
                    End If
                    dt = Nothing

                    'Quasator neu Anlegen
                    If ID_T_QUASATOR = 0 Then
                        If bolWOImpNeueAnlegen Then
                            ' The new ID is MAX(ID)+1, computed here and handed to the procedure
                            ' explicitly. The "0" prefix turns an empty MAX from an empty table
                            ' into "0", giving 1. A MAX of 41 becomes "041", which is 41, giving
                            ' 42.
                            ID_T_QUASATOR = CInt("0" & C_Data.Table(" SELECT MAX(ID) FROM T_QUASATOR").Rows(0)(0).ToString) + 1
                            strSQL = "wfp_T_QUASATOR_INS"
                            sqlPar = {
                                C_Data.ParBindInt32("pID", ID_T_QUASATOR),
                                C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                C_Data.ParBindInt32("pID_ADR_WB", IIf(ID_ADR_WB = 0, Nothing, ID_ADR_WB)),
                                C_Data.ParBindNVarCh("pWO1", 25, If(WO1 = "", Nothing, WO1)),
                                C_Data.ParBindNVarCh("pWO2", 25, If(WO2 = "", Nothing, WO2)),
                                C_Data.ParBindNVarCh("pWO3", 25, If(WO3 = "", Nothing, WO3)),
                                C_Data.ParBindNVarCh("pWO4", 25, If(WO4 = "", Nothing, WO4)),
                                C_Data.ParBindNVarCh("pWO5", 25, If(WO5 = "", Nothing, WO5)),
                                C_Data.ParBindNVarCh("pWO6", 25, If(WO6 = "", Nothing, WO6)),
                                C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)
                            }
                            C_Data.Table(strSQL, sqlPar)

                            ' ORTSNAME joins the non-empty levels with hyphens. WO1 "12", WO2 ""
                            ' and WO3 "b" give "12-b". It is written together with WO_Name and the
                            ' change stamp to the new row through C_Layout.ExecuteFormatSQL.
                            Dim ort As String = WO1 & IIf(WO2 <> "", "-" & WO2, "") & IIf(WO3 <> "", "-" & WO3, "") & IIf(WO4 <> "", "-" & WO4, "") & IIf(WO5 <> "", "-" & WO5, "") & IIf(WO6 <> "", "-" & WO6, "")
                            C_Layout.ExecuteFormatSQL("T_QUASATOR", "ID", ID_T_QUASATOR,
                                      {
                                          {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                          {"DATUM_ANDERUNG", "GETDATE()"},
                                          {"LANG", WO_Name},
                                          {"ORTSNAME", ort}
                                      })
                            ' The ADR change stamp for sub-data is only updated when the location
                            ' was created for a real WB address.
                            If ID_ADR_WB <> 0 Then
                                C_Data.ExecuteSQL("UPDATE ADR SET DATUM_ANDERUNG_SUBDATA = GETDATE() WHERE ID = " & ID_ADR_WB)
                            End If
                        End If
                    End If
                End If
                If ID_T_QUASATOR <> 0 Then
                    ' Each pair is {mobile ID, T_QUASATOR ID}. The Summe, section and Holz rows
                    ' resolve WO_ID against it by string comparison, and the last matching
                    ' pair wins.
                    alQuasator.Add(New Integer() {ID_X_QUASATOR, ID_T_QUASATOR})
                End If
            Next
        End If

        'EpAngebote Importieren Start
        Dim alDefinieren As New System.Collections.ArrayList 'ID_T_ORTSART,ID_T_HOLZART,ID_T_HOLZSORTE,ID_T_GKL,ID_T_STKL,ID_T_NA,ID_T_SKA,ID_T_SLST,ID_T_KALAMITAET
        'Preise umrechnen
        Dim strPreisEinh As String = ""                                             ' Tabelle abfragen welcher Typ umgerechnet werden muss
        ' The PREISEINH mapping is read for Cl_Import.ID_KOPF_MODELS, not for ID_MODELS. Its
        ' FELD_XML value is what UpdatePreis later receives as strPreisEinh.
        Dim dt_FT_Preis As DataTable = C_Data.Table("SELECT FELD_XML,FELD_WFP FROM MODELS_IMP_KOPF WHERE ID_MODELS=" & Cl_Import.ID_KOPF_MODELS & " AND FELD_WFP = 'PREISEINH'")
        If dt_FT_Preis.Rows.Count > 0 Then
            strPreisEinh = dt_FT_Preis.Rows(0)(0)                                   'Wert zum Umrechnen
        End If
        dt_FT_Preis = Nothing
        ' Without that mapping, alDefinieren stays empty and the Preise table is ignored.
        ' UpdatePreis is still called for every HAB row, with an empty list and an empty unit.
        If strPreisEinh <> "" Then
            If dsMobileNgXML.Tables.Contains("Preise") AndAlso dsMobileNgXML.Tables("Preise").Rows.Count > 0 AndAlso dsMobileNgXML.Tables("Preise").Columns.Contains("Preis") Then
                Dim dtXml As DataTable = dsMobileNgXML.Tables("Preise")
                For i As Integer = 0 To dtXml.Rows.Count - 1
                    If dtXml.Rows(i)("Preis").ToString <> "" Then
                        Dim ID_T_Holzart As Integer = 0
                        If dtXml.Columns.Contains("HA") Then
                            For x As Integer = 0 To dtHA.Rows.Count - 1
                                ' The file value is upper-cased and passed through EmptyStr before
                                ' the comparison, which itself ignores case in the current
                                ' culture. The last matching lookup row decides the ID.
                                If dtHA.Rows(x)(1).ToString.Equals(EmptyStr(dtXml.Rows(i)("HA").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                                    ID_T_Holzart = dtHA.Rows(x)(0)
                                End If
                            Next
                        End If

                        Dim ID_T_Holzsorte As Integer = 0
                        If dtXml.Columns.Contains("HS") Then
                            For x As Integer = 0 To dtHS.Rows.Count - 1
                                If dtHS.Rows(x)(1).ToString.Equals(EmptyStr(dtXml.Rows(i)("HS").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                                    ID_T_Holzsorte = dtHS.Rows(x)(0)
                                End If
                            Next
                        End If

                        Dim ID_T_GKL As Integer = 0
                        If dtXml.Columns.Contains("GKL") Then
                            For x As Integer = 0 To dtGKL.Rows.Count - 1
                                If dtGKL.Rows(x)(1).ToString.Equals(EmptyStr(dtXml.Rows(i)("GKL").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                                    ID_T_GKL = dtGKL.Rows(x)(0)
                                End If
                            Next
                        End If

                        Dim ID_T_STKL As Integer = 0
                        If dtXml.Columns.Contains("STKL") Then
                            For x As Integer = 0 To dtSTKL.Rows.Count - 1
                                If dtSTKL.Rows(x)(1).ToString.Equals(EmptyStr(dtXml.Rows(i)("STKL").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                                    ID_T_STKL = dtSTKL.Rows(x)(0)
                                End If
                            Next
                        End If

                        ' Each entry is an Object array: index 0 holds the price text as read, and
                        ' indexes 1 to 4 hold the HA, HS, GKL and STKL IDs, with 0 for any code
                        ' that did not resolve. Rows with an empty Preis add no entry.
                        alDefinieren.Add(New Object() {dtXml.Rows(i)("Preis").ToString, ID_T_Holzart, ID_T_Holzsorte, ID_T_GKL, ID_T_STKL})
                    End If
                Next
            End If
        End If
        'EpAngebote Importieren Ende

        'ID_T_ME über Erfassungsart
        Dim ID_T_ErfassungsartEinzelstamm_FM As Integer = 0
        Dim ID_T_ErfassungsartSumme As Integer = 0
        Dim ID_T_ErfassungsartSchicht As Integer = 0

        Dim dtErfassungsart As DataTable
        ' Three Erfassungsart IDs are taken from the first row of each query, and each stays 0
        ' when no active row fits. The EINZELSTAMM_CALC one is the default for Holz rows, SUMMEN
        ' is used for type-1 Holz rows without DM, and SCHICHT for type-2 Holz rows.
        dtErfassungsart = C_Data.Table("Select ID,KURZ FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0) = 0 And EINZELSTAMM_CALC = 1")
        If dtErfassungsart.Rows.Count > 0 Then
            ID_T_ErfassungsartEinzelstamm_FM = dtErfassungsart.Rows(0)(0)
        End If
        dtErfassungsart = Nothing

        dtErfassungsart = C_Data.Table("Select ID,KURZ FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0) = 0 And TYP = 'SUMMEN'")
        If dtErfassungsart.Rows.Count > 0 Then
            ID_T_ErfassungsartSumme = dtErfassungsart.Rows(0)(0)
        End If
        dtErfassungsart = Nothing

        dtErfassungsart = C_Data.Table("Select ID,KURZ FROM T_ERFASSUNGSART WHERE ISNULL(UNZULASSIG,0) = 0 And TYP = 'SCHICHT'")
        If dtErfassungsart.Rows.Count > 0 Then
            ID_T_ErfassungsartSchicht = dtErfassungsart.Rows(0)(0)
        End If

        dtErfassungsart = Nothing

        'Schicht
        Dim dtSchicht As DataTable
        ' For each active SCHICHT Erfassungsart, this returns its standard T_ME code and ID, so a
        ' type-2 Holz row's Einht_RM can choose both. The LEFT JOIN keeps entries without a
        ' standard unit, with empty ME and ID_T_ME values.
        dtSchicht = C_Data.Table(
            "Select T_ERFASSUNGSART.ID As ID_T_ERFASSUNGSART,T_ME.KURZ As Me,T_ME.ID As ID_T_ME From T_ERFASSUNGSART " &
            "Left Join T_ME ON T_ME.ID = T_ERFASSUNGSART.ID_T_ME_STANDARD " &
            "WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG, 0) = 0 " &
            "And T_ERFASSUNGSART.TYP = 'SCHICHT'")

        Dim ID_T_ME_FM As Integer = 0
        ' Rows(0) requires at least one active T_ME row with FM = 1 and one with RM = 1. Otherwise
        ' these lines throw before any HAB row is written. Summe rows use the FM unit, while
        ' Sektionsvermessung rows and type-2 Holz rows start from the RM unit.
        ID_T_ME_FM = C_Data.Table("Select ID,KURZ,FM FROM T_ME WHERE ISNULL(UNZULASSIG,0) = 0 AND FM = 1").Rows(0)("ID")
        Dim ID_T_ME_RM As Integer = 0
        ID_T_ME_RM = C_Data.Table("Select ID,KURZ,FM FROM T_ME WHERE ISNULL(UNZULASSIG,0) = 0 AND RM = 1").Rows(0)("ID")


        '__________________________________________________Stammdaten_____________________________________________________

        If dsMobileNgXML.Tables.Contains("Probe") AndAlso dsMobileNgXML.Tables.Contains("Summe") AndAlso dsMobileNgXML.Tables("Probe").Rows.Count > 0 Then
            ' alMantel holds {Polter ID, MANTEL_ID} pairs, one per distinct resolved Polter among
            ' the Probe rows. Probe rows whose POLTER did not resolve share the key 0. The Summe
            ' loop below reuses this list to attach its rows to the same groups.
            Dim alMantel As New System.Collections.ArrayList
            'Poler und HA  = Mantel bilden
            Dim dtXml_Probe As DataTable = dsMobileNgXML.Tables("Probe")
            For i As Integer = 0 To dtXml_Probe.Rows.Count - 1
                Dim ID_T_Polter As Integer = 0
                If dtXml_Probe.Columns.Contains("POLTER") Then
                    For x As Integer = 0 To dtPolter.Rows.Count - 1
                        If dtPolter.Rows(x)(1).ToString = dtXml_Probe.Rows(i)("POLTER").ToString Then
                            ID_T_Polter = dtPolter.Rows(x)(0)
                        End If
                    Next x
                End If

                Dim ID_Mantel As Integer = 0
                'In alMantel Liste nachsehen ob Polter bereits enthalten
                For n As Integer = 0 To alMantel.Count - 1
                    If alMantel(n)(0) = ID_T_Polter Then
                        ID_Mantel = alMantel(n)(1)
                        Exit For
                    End If
                Next
                'In alMantel Liste nicht enthalten neue ID_Mantel
                If ID_Mantel = 0 Then
                    ' A new group number is MAX(MANTEL_ID)+1. Each Probe row is inserted at the
                    ' end of its own iteration, so the next new group sees a larger maximum. With
                    ' a stored maximum of 7, the first Polter gets 8, its row is inserted with 8,
                    ' and the next new Polter gets 9.
                    ID_Mantel = C_Data.Table(" SELECT (ISNULL(MAX(MANTEL_ID),0)+1) AS ID FROM HAB_MANTEL").Rows(0)("ID") 'muss eindeutig sein
                    alMantel.Add(New Integer() {ID_T_Polter, ID_Mantel})
                End If

                'HA,NHs, GKL, STKL
                Dim ID_T_Holzart As Integer = 0

                If dtXml_Probe.Columns.Contains("HA") Then

                    For x As Integer = 0 To dtHA.Rows.Count - 1
                        If dtHA.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Probe.Rows(i)("HA").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_Holzart = dtHA.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_Holzsorte As Integer = 0
                If dtXml_Probe.Columns.Contains("HS") Then
                    For x As Integer = 0 To dtHS.Rows.Count - 1
                        If dtHS.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Probe.Rows(i)("HS").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_Holzsorte = dtHS.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_GKL As Integer = 0
                If dtXml_Probe.Columns.Contains("GKL") Then
                    For x As Integer = 0 To dtGKL.Rows.Count - 1
                        If dtGKL.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Probe.Rows(i)("GKL").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_GKL = dtGKL.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_STKL As Integer = 0
                If dtXml_Probe.Columns.Contains("STKL") Then
                    For x As Integer = 0 To dtSTKL.Rows.Count - 1
                        If dtSTKL.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Probe.Rows(i)("STKL").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_STKL = dtSTKL.Rows(x)(0)
                        End If
                    Next
                End If

                Dim str_Lang As String = ""
                If dtXml_Probe.Columns.Contains("LANG") Then
                    str_Lang = dtXml_Probe.Rows(i)("LANG").ToString
                End If

                Dim str_DM As String = ""
                If dtXml_Probe.Columns.Contains("DM") Then
                    str_DM = dtXml_Probe.Rows(i)("DM").ToString
                End If

                Dim str_Stk As String = ""
                If dtXml_Probe.Columns.Contains("STUECK") Then
                    str_Stk = dtXml_Probe.Rows(i)("STUECK").ToString
                End If

                Dim str_FM As String = ""
                If dtXml_Probe.Columns.Contains("FM") Then
                    str_FM = dtXml_Probe.Rows(i)("FM").ToString
                    ' The decimal separator of the current formatting is taken as the second
                    ' character of zero formatted as "0.0", so "0,0" yields ",". FM is first
                    ' aligned to that separator. The insert later replaces commas with dots, so
                    ' ToSqlNumber always receives the dot form.
                    Dim Zahltrenner As String = Mid(c_format.to_string(0, "0.0"), 2, 1)
                    Select Case Zahltrenner
                        Case ","
                            str_FM = str_FM.Replace(".", ",")
                        Case "."
                            str_FM = str_FM.Replace(",", ".")
                    End Select
                End If

                'Rinde
                Dim ID_T_RK As Integer = 0
                If dtXml_Probe.Columns.Contains("ENTR") Then
                    For x As Integer = 0 To dtRinde.Rows.Count - 1
                        If dtRinde.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Probe.Rows(i)("ENTR").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_RK = dtRinde.Rows(x)(0)
                        End If
                    Next
                End If

                Dim str_RiAb As String = ""
                If dtXml_Probe.Columns.Contains("RiAb") Then
                    str_RiAb = dtXml_Probe.Rows(i)("RiAb").ToString
                End If
                Dim str_SQL As String
                ' Unresolved IDs (0) and empty values are written as NULL. LANG, DM, STUECK and
                ' RiAb go to ToSqlNumber exactly as read, so they must use a dot as the decimal
                ' point; a comma makes the parse throw.
                str_SQL = "INSERT INTO HAB_MANTEL (MANTEL_ID,ID_T_HOLZART,ID_T_HOLZSORTE,ID_T_GKL,ID_T_STKL,LAENGE,DM,STK,KUBATUR,ID_T_RINDENKENNZ,RINDE_WERT)" &
                           " VALUES (" & ID_Mantel & "," & IIf(ID_T_Holzart = 0, "NULL", ID_T_Holzart) & "," & IIf(ID_T_Holzsorte = 0, "NULL", ID_T_Holzsorte) & "," & IIf(ID_T_GKL = 0, "NULL", ID_T_GKL) & "," & IIf(ID_T_STKL = 0, "NULL", ID_T_STKL) &
                                "," & If(str_Lang = "", "NULL", ToSqlNumber(str_Lang)) & "," & If(str_DM = "", "NULL", ToSqlNumber(str_DM)) & "," & If(str_Stk = "", "NULL", ToSqlNumber(str_Stk)) & "," & If(str_FM = "", "NULL", ToSqlNumber(str_FM.Replace(",", "."))) & "," & IIf(ID_T_RK = 0, "NULL", ID_T_RK) & "," & If(str_RiAb = "", "NULL", ToSqlNumber(str_RiAb)) & ")"
                C_Data.ExecuteSQL(str_SQL)

            Next
            dtXml_Probe = Nothing
            ' Each Summe row becomes one HAB row in the Mantel group of its Polter. The group is
            ' found through alMantel by the resolved Polter ID. A Summe row whose Polter had no
            ' Probe row finds no group, keeps ID_Mantel at 0 and is skipped entirely by the check
            ' below.
            Dim dtXml_Summe As DataTable = dsMobileNgXML.Tables("Summe")
            For i As Integer = 0 To dtXml_Summe.Rows.Count - 1
                Dim ID_T_Polter As Integer = 0

                'LOS
                Dim Los As String = ""
                Dim ID_LOS As Integer = 0
                If dtXml_Summe.Columns.Contains("LOS") Then
                    For x As Integer = 0 To dtLos.Rows.Count - 1
                        If dtLos.Rows(x)(1).ToString = dtXml_Summe.Rows(i)("LOS").ToString Then
                            ID_LOS = dtLos.Rows(x)(0)
                            Los = dtXml_Summe.Rows(i)("LOS").ToString
                        End If
                    Next x
                End If

                'POLTER
                Dim Polter As String = ""
                If dtXml_Summe.Columns.Contains("POLTER") Then
                    For x As Integer = 0 To dtPolter.Rows.Count - 1
                        If dtPolter.Rows(x)(1).ToString = dtXml_Summe.Rows(i)("POLTER").ToString Then
                            ID_T_Polter = dtPolter.Rows(x)(0)
                            Polter = dtXml_Summe.Rows(i)("POLTER").ToString
                        End If
                    Next x
                End If


                'ID_HAB_MANTEL muss nun anhand von alMantel ermittelt werden:

                Dim ID_Mantel As Integer = 0
                'In alMantel Liste nachsehen ob Polter bereits enthalten - dann ID_Mantel übernehmen
                For n As Integer = 0 To alMantel.Count - 1
                    If alMantel(n)(0) = ID_T_Polter Then
                        ID_Mantel = alMantel(n)(1)
                        Exit For
                    End If
                Next

                'ID_T_QUASATOR
                Dim ID_T_QUASATOR As Integer = 0
                If dtXml_Summe.Columns.Contains("WO_ID") Then
                    For x As Integer = 0 To alQuasator.Count - 1
                        ' WO_ID is compared as a string with the mobile ID kept in alQuasator.
                        If alQuasator(x)(0).ToString = dtXml_Summe.Rows(i)("WO_ID").ToString Then
                            ' The last alQuasator pair whose mobile ID matches supplies the
                            ' T_QUASATOR ID, converted back from text to Integer. A WO_ID with no
                            ' pair leaves the location NULL.
                            ID_T_QUASATOR = alQuasator(x)(1).ToString
                        End If
                    Next
                End If

                'HA,NHs, GKL, STKL, Nutz, Kal
                Dim ID_T_Holzart As Integer = 0
                If dtXml_Summe.Columns.Contains("HA") Then
                    For x As Integer = 0 To dtHA.Rows.Count - 1
                        If dtHA.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Summe.Rows(i)("HA").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_Holzart = dtHA.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_Holzsorte As Integer = 0
                If dtXml_Summe.Columns.Contains("HS") Then
                    For x As Integer = 0 To dtHS.Rows.Count - 1
                        If dtHS.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Summe.Rows(i)("HS").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_Holzsorte = dtHS.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_GKL As Integer = 0
                If dtXml_Summe.Columns.Contains("GKL") Then
                    For x As Integer = 0 To dtGKL.Rows.Count - 1
                        If dtGKL.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Summe.Rows(i)("GKL").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_GKL = dtGKL.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_STKL As Integer = 0
                If dtXml_Summe.Columns.Contains("STKL") Then
                    For x As Integer = 0 To dtSTKL.Rows.Count - 1
                        If dtSTKL.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Summe.Rows(i)("STKL").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_STKL = dtSTKL.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_NA As Integer = 0
                If dtXml_Summe.Columns.Contains("Nutz") Then
                    For x As Integer = 0 To dtNA.Rows.Count - 1
                        If dtNA.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Summe.Rows(i)("Nutz").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_NA = dtNA.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_Kalamitaet As Integer = 0
                If dtXml_Summe.Columns.Contains("Kal") Then
                    For x As Integer = 0 To dtKALAMITAET.Rows.Count - 1
                        If dtKALAMITAET.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Summe.Rows(i)("Kal").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_Kalamitaet = dtKALAMITAET.Rows(x)(0)
                        End If
                    Next
                End If

                Dim str_FM As String = ""
                If dtXml_Summe.Columns.Contains("FM_GES") Then
                    str_FM = dtXml_Summe.Rows(i)("FM_GES").ToString
                    Dim Zahltrenner As String = Mid(c_format.to_string(0, "0.0"), 2, 1)
                    Select Case Zahltrenner
                        Case ","
                            str_FM = str_FM.Replace(".", ",")
                        Case "."
                            str_FM = str_FM.Replace(",", ".")
                    End Select
                End If

                Dim str_Stk As String = ""
                If dtXml_Summe.Columns.Contains("STUECK_GES") Then
                    str_Stk = dtXml_Summe.Rows(i)("STUECK_GES").ToString
                End If

                Dim str_GUID As String = ""
                If dtXml_Summe.Columns.Contains("UUID") Then
                    str_GUID = dtXml_Summe.Rows(i)("UUID").ToString
                End If

                'Neue Methode für Menge und UFakt
                Dim ID_T_ME As Integer = 0
                Dim Menge As String = ""
                Dim UFakt As String = ""

                'Aufruf C_Dok_SaveNG.SetValue  ID_T_ME,Menge, Ufakt, manuell
                'ID_T_ME, Menge,Ufakt, manuell ermitteln

                ID_T_ME = ID_T_ME_FM
                ' Summe rows always use the FM unit. Their Menge equals the FM_GES total, and
                ' UFakt is fixed at "1".
                Menge = str_FM
                UFakt = "1"

                Dim bolEditKubatur As Boolean = False
                ' SetNull(True) comes before every SetValue call in this method. The per-unit
                ' Menge, Ufakt and Manual results read in the UPDATE below come from this call.
                ' Summe rows pass empty strings for the last three arguments.
                c_HAB_UFakt.SetNull(True)
                c_HAB_UFakt.SetValue(ID_T_ME, Menge, str_FM,
                                     UFakt, bolEditKubatur,
                                     ID_T_Holzart, ID_T_Holzsorte, ID_T_GKL, "", "", "")

                'Probe
                If ID_Mantel <> 0 Then

                    ' A row is inserted when the special import is off, when it has no GUID, or
                    ' when its GUID is not yet recorded for this HAB_KOPF in
                    ' HAB_MANTEL_IMPORT_GUID. Because OrElse short-circuits, the lookup query only
                    ' runs when both earlier conditions are false.
                    If bolSpecialImport = False OrElse str_GUID = "" OrElse C_Data.Table("SELECT ID FROM HAB_MANTEL_IMPORT_GUID WHERE ID_HAB_KOPF = " & ID_HAB_KOPF &
                                                " AND GUID = '" & str_GUID.Replace("'", "''") & "'").Rows.Count = 0 Then

                        strSQL = "wfp_HAB_INS"
                        sqlPar = {
                            C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF),
                            C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                            C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)
                        }
                        ' The procedure creates a bare HAB row and returns its ID. The ID is
                        ' collected for the order update and the add-on call, and the UPDATE below
                        ' fills in all the data.
                        ID_Hab = C_Data.Table(strSQL, sqlPar).Rows(0)(0)

                        AddIds_List(ID_Hab)

                        ' IDs of 0 become NULL, and the Erfassungsart comes from the MANTEL
                        ' subquery. MENGE and KUBATUR have no empty-value guard, so a row without
                        ' an FM_GES value makes ToSqlNumber throw. The derived quantities pass
                        ' through CDec in the current culture and then get their comma replaced,
                        ' so "2,5" is written as 2.5.
                        strSQL = "UPDATE HAB Set IMPORTIEREN = 1,HAB_MANTEL_ID = " & ID_Mantel & ",ID_T_HABART = " & IIf(Cl_Import.ID_T_HABART = 0, "NULL", Cl_Import.ID_T_HABART) & "," &
                            "ID_LOS_KOPF = " & IIf(ID_LOS = 0, "NULL", ID_LOS) & "," &
                            "ID_T_ERFASSUNGSART = (SELECT TOP 1 ID FROM T_ERFASSUNGSART WHERE TYP='MANTEL' AND UNZULASSIG = 0)," &
                            "ID_POLTER = " & IIf(ID_T_Polter = 0, "NULL", ID_T_Polter) & "," &
                            "ID_T_QUASATOR = " & IIf(ID_T_QUASATOR = 0, "NULL", ID_T_QUASATOR) & "," &
                            "ID_T_HOLZART = " & IIf(ID_T_Holzart = 0, "NULL", ID_T_Holzart) & "," &
                            "ID_T_HOLZSORTE = " & IIf(ID_T_Holzsorte = 0, "NULL", ID_T_Holzsorte) & "," &
                            "ID_T_GKL = " & IIf(ID_T_GKL = 0, "NULL", ID_T_GKL) & ", " &
                            "ID_T_STKL = " & IIf(ID_T_STKL = 0, "NULL", ID_T_STKL) & ", " &
                            "MENGE = " & ToSqlNumber(Menge.Replace(",", ".")) & ", " &
                            "ID_T_ME = " & ID_T_ME & ", " &
                            "KUBATUR = " & ToSqlNumber(str_FM.Replace(",", ".")) & ", " &
                            "UFAKT = " & If(UFakt = "", "NULL", ToSqlNumber(UFakt.Replace(",", "."))) & "," &
                             "MENGE_RM = " & If(c_HAB_UFakt.RM.Menge <> "", CDec(c_HAB_UFakt.RM.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                            "MENGE_ATTO = " & If(c_HAB_UFakt.ATTO.Menge <> "", CDec(c_HAB_UFakt.ATTO.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                            "MENGE_SRM = " & If(c_HAB_UFakt.SRM.Menge <> "", CDec(c_HAB_UFakt.SRM.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                            "MENGE_MWH = " & If(c_HAB_UFakt.MWH.Menge <> "", CDec(c_HAB_UFakt.MWH.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                            "MENGE_TRANSP = " & If(c_HAB_UFakt.TRANSP.Menge <> "", CDec(c_HAB_UFakt.TRANSP.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                            "MENGE_LUTRO = " & If(c_HAB_UFakt.LUTRO.Menge <> "", CDec(c_HAB_UFakt.LUTRO.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                             "UFAKT_RM = " & If(c_HAB_UFakt.RM.Ufakt <> "", CDec(c_HAB_UFakt.RM.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                            "UFAKT_ATTO = " & If(c_HAB_UFakt.ATTO.Ufakt <> "", CDec(c_HAB_UFakt.ATTO.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                            "UFAKT_SRM = " & If(c_HAB_UFakt.SRM.Ufakt <> "", CDec(c_HAB_UFakt.SRM.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                            "UFAKT_MWH = " & If(c_HAB_UFakt.MWH.Ufakt <> "", CDec(c_HAB_UFakt.MWH.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                            "UFAKT_TRANSP = " & If(c_HAB_UFakt.TRANSP.Ufakt <> "", CDec(c_HAB_UFakt.TRANSP.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                            "UFAKT_LUTRO = " & If(c_HAB_UFakt.LUTRO.Ufakt <> "", CDec(c_HAB_UFakt.LUTRO.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                            "MANUEL_KUBATUR_UFAKT = " & If(bolEditKubatur = True, "1", "0") & ", " &
                            "MANUEL_RM_UFAKT = " & If(c_HAB_UFakt.RM.Manual = True, "1", "0") & ", " &
                            "MANUEL_ATTO_UFAKT = " & If(c_HAB_UFakt.ATTO.Manual = True, "1", "0") & ", " &
                            "MANUEL_SRM_UFAKT = " & If(c_HAB_UFakt.SRM.Manual = True, "1", "0") & ", " &
                            "MANUEL_MWH_UFAKT = " & If(c_HAB_UFakt.MWH.Manual = True, "1", "0") & ", " &
                            "MANUEL_TRANSP_UFAKT = " & If(c_HAB_UFakt.TRANSP.Manual = True, "1", "0") & ", " &
                            " MANUEL_LUTRO_UFAKT = " & If(c_HAB_UFakt.LUTRO.Manual = True, "1", "0") & "," &
                            "STK = " & If(str_Stk = "", "NULL", ToSqlNumber(str_Stk)) & ", " &
                            " ID_T_KALAMITAET = " & IIf(ID_T_Kalamitaet = 0, "NULL", ID_T_Kalamitaet) & "," &
                            " ID_T_NA = " & IIf(ID_T_NA = 0, "NULL", ID_T_NA) & "," &
                            "GUID = " & IIf(str_GUID = "", "NULL", "'" & str_GUID.Replace("'", "''") & "'") & " " &
                            " WHERE ID = " & ID_Hab

                        C_Data.ExecuteSQL(strSQL)

                        ' Recording the GUID with its MANTEL_ID is what makes a later special
                        ' import of the same data skip this row.
                        If str_GUID <> "" Then
                            strSQL = "INSERT INTO HAB_MANTEL_IMPORT_GUID (ID_HAB_KOPF,MANTEL_ID,GUID) VALUES (" &
                                 ID_HAB_KOPF & "," & ID_Mantel & ",'" & str_GUID.Replace("'", "''") & "')"
                            C_Data.ExecuteSQL(strSQL)
                        End If

                        'Preise anhand ID_T_Holzart/ID_T_Holzsorte.. umrechnen
                        Cl_Import.UpdatePreis(alDefinieren, strPreisEinh, ID_Hab, ID_T_Holzart, ID_T_Holzsorte, ID_T_GKL, ID_T_STKL)

                        ' The Summe section passes -1 for both trailing index arguments. The Holz
                        ' and Sektionsvermessung sections put their row index into one of those
                        ' two positions instead.
                        Cl_Import.SavedtFeld_Ng(ID_ADR_WB, ID_MODELS, ID_HAB_KOPF, ID_LOS, ID_T_Polter, ID_Hab, Los, Polter, -1, -1)
                    End If
                End If
            Next
        End If


        '__________________________________________________Probenhöhen_____________________________________________________

        If dsMobileNgXML.Tables.Contains("Sektionsvermessung") Then
            Dim i As Integer
            ' Each Sektionsvermessung row leads to one HAB_HOEHEN_KOPF header and one HAB row per
            ' Stkl split. Its rows in other tables are found by following IDs:
            ' Sektionsvermessung_Id leads to a Sektionen_Id and its Hoehe rows, and also to a
            ' Stkl_Verteilung_Id and its Stkl rows.
            For i = 0 To dsMobileNgXML.Tables("Sektionsvermessung").Rows.Count - 1
                Dim dtRowSekVermess As DataRow = dsMobileNgXML.Tables("Sektionsvermessung").Rows(i)
                Dim ID_HAB_HOEHEN_KOPF As Integer = 0
                'Lang_V, Lang_A
                Dim Lang_V As String = ""
                Dim Lang_H As String = ""
                Dim alHoehenVorne As New ArrayList
                Dim alHoehenHinten As New ArrayList
                Dim ID_Sektionen = ""

                If dsMobileNgXML.Tables.Contains("Sektionen") Then
                    For Each row As DataRow In dsMobileNgXML.Tables("Sektionen").Rows
                        ' Only the first matching Sektionen row counts. When none matches,
                        ' ID_Sektionen stays empty, and then only Hoehe rows whose Sektionen_Id is
                        ' also empty are taken.
                        If row("Sektionsvermessung_Id").ToString = dtRowSekVermess("Sektionsvermessung_Id").ToString Then
                            ID_Sektionen = row("Sektionen_Id").ToString
                            Exit For
                        End If
                    Next
                End If

                If dsMobileNgXML.Tables.Contains("Hoehe") AndAlso
                    dsMobileNgXML.Tables("Hoehe").Columns.Contains("TEIL") AndAlso
                    dsMobileNgXML.Tables("Hoehe").Columns.Contains("HOEHE") Then
                    Dim dt As DataTable = dsMobileNgXML.Tables("Hoehe")
                    For n As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(n)("Sektionen_Id").ToString = ID_Sektionen Then
                            ' "A vorne" and "A hinten" values are collected as lists of heights
                            ' for the front and back side. "B vorne" and "B hinten" hold a single
                            ' value each, where a later row overwrites an earlier one. Any other
                            ' TEIL text is ignored, and commas become dots.
                            Select Case dt.Rows(n)("TEIL").ToString
                                Case "A vorne"
                                    alHoehenVorne.Add(dt.Rows(n)("HOEHE").ToString.Replace(",", "."))
                                Case "B vorne"
                                    Lang_V = dt.Rows(n)("HOEHE").ToString.Replace(",", ".")
                                Case "A hinten"
                                    alHoehenHinten.Add(dt.Rows(n)("HOEHE").ToString.Replace(",", "."))
                                Case "B hinten"
                                    Lang_H = dt.Rows(n)("HOEHE").ToString.Replace(",", ".")
                            End Select
                        End If
                    Next
                End If
                '***********************************StklVerteilung_Id anhand Sektionsvermessung_Id finden********************************************************
                Dim Stkl_Verteilung_Id = ""
                If dsMobileNgXML.Tables.Contains("Stkl_Verteilung") Then
                    For Each row As DataRow In dsMobileNgXML.Tables("Stkl_Verteilung").Rows
                        ' Only the first Stkl_Verteilung row of this Sektionsvermessung is used.
                        ' Its ID selects the Stkl rows that split the measurement.
                        If row("Sektionsvermessung_Id").ToString = dtRowSekVermess("Sektionsvermessung_Id").ToString Then
                            Stkl_Verteilung_Id = row("Stkl_Verteilung_Id").ToString
                            Exit For
                        End If
                    Next
                End If

                '***********************************Massendaten nach Stückeln aufsplitten********************************************************
                Dim arStkl(6) As String
                Dim alStkl As New ArrayList

                If dsMobileNgXML.Tables.Contains("Stkl") AndAlso
                    dsMobileNgXML.Tables("Stkl").Columns.Contains("STKL") Then
                    Dim dt As DataTable = dsMobileNgXML.Tables("Stkl")

                    For n As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(n)("Stkl_Verteilung_Id").ToString = Stkl_Verteilung_Id Then
                            If dt.Rows(n)("STKL").ToString <> "" Then
                                ' A fresh array is created for every Stkl row because the
                                ' ArrayList stores the reference. Refilling one shared array would
                                ' leave every entry equal to the last row. The slots are 0 STKL, 1
                                ' POLTER, 2 RM, 3 FM, 4 STUECK, 5 PROZENT and 6 UUID. Stkl rows
                                ' with an empty STKL are skipped.
                                arStkl = New String(6) {}
                                arStkl(0) = dt.Rows(n)("STKL").ToString
                                arStkl(1) = ""
                                arStkl(2) = ""
                                arStkl(3) = ""
                                arStkl(4) = ""
                                arStkl(5) = ""
                                arStkl(6) = ""

                                If dsMobileNgXML.Tables("Stkl").Columns.Contains("POLTER") Then
                                    arStkl(1) = dt.Rows(n)("POLTER").ToString
                                End If
                                'Den Rest der dieses Stück betrifft sortieren
                                If dsMobileNgXML.Tables("Stkl").Columns.Contains("RM") Then
                                    arStkl(2) = dt.Rows(n)("RM").ToString.Replace(",", ".")
                                End If
                                If dsMobileNgXML.Tables("Stkl").Columns.Contains("FM") Then
                                    arStkl(3) = dt.Rows(n)("FM").ToString.Replace(",", ".")
                                End If
                                If dsMobileNgXML.Tables("Stkl").Columns.Contains("STUECK") Then
                                    arStkl(4) = dt.Rows(n)("STUECK").ToString.Replace(",", ".")
                                End If
                                If dsMobileNgXML.Tables("Stkl").Columns.Contains("PROZENT") Then
                                    arStkl(5) = dt.Rows(n)("PROZENT").ToString.Replace(",", ".")
                                End If
                                If dsMobileNgXML.Tables("Stkl").Columns.Contains("UUID") Then
                                    arStkl(6) = dt.Rows(n)("UUID").ToString
                                End If
                                'Stückel hinzufügen
                                alStkl.Add(arStkl)
                            End If
                        End If
                    Next
                End If

                ' This array is the fallback split built from the Sektionsvermessung row itself.
                ' It is only added when no Stkl rows were found.
                arStkl = New String(6) {}
                arStkl(0) = ""
                arStkl(1) = ""
                arStkl(2) = ""
                arStkl(3) = ""
                arStkl(4) = ""
                arStkl(5) = ""
                arStkl(6) = ""


                Dim Los As String = ""
                'Los übernehmen
                Dim ID_LOS As Integer = 0
                If dtRowSekVermess.Table.Columns.Contains("LOS") Then 'Los Importieren
                    For x As Integer = 0 To dtLos.Rows.Count - 1
                        If dtLos.Rows(x)(1).ToString = dtRowSekVermess("LOS").ToString Then
                            ID_LOS = dtLos.Rows(x)(0)
                            Los = dtRowSekVermess("LOS").ToString
                        End If
                    Next x
                End If


                'Polter übernehmen
                If dtRowSekVermess.Table.Columns.Contains("POLTER") Then
                    For x As Integer = 0 To dtPolter.Rows.Count - 1
                        If dtPolter.Rows(x)(1).ToString = dtRowSekVermess("POLTER").ToString Then
                            ' The row's POLTER is kept in the fallback slot only when it names an
                            ' existing Polter.
                            arStkl(1) = dtRowSekVermess("POLTER").ToString
                        End If
                    Next x
                End If

                Dim ID_T_QUASATOR As Integer = 0
                If dtRowSekVermess.Table.Columns.Contains("WO_ID") Then
                    For x As Integer = 0 To alQuasator.Count - 1
                        If alQuasator(x)(0).ToString = dtRowSekVermess("WO_ID").ToString Then
                            ID_T_QUASATOR = alQuasator(x)(1).ToString
                        End If
                    Next
                End If

                Dim AHL As String = ""
                If dtRowSekVermess.Table.Columns.Contains("AHL") AndAlso dtRowSekVermess("AHL").ToString <> "" Then
                    AHL = dtRowSekVermess("AHL").ToString.Replace(",", ".")
                End If

                Dim ID_T_HA As Integer = 0
                If dtRowSekVermess.Table.Columns.Contains("HA") Then
                    For x As Integer = 0 To dtHA.Rows.Count - 1
                        If dtHA.Rows(x)(1).ToString.Equals(EmptyStr(dtRowSekVermess("HA").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_HA = dtHA.Rows(x)(0)
                        End If
                    Next x
                End If

                Dim ID_T_HS As Integer = 0
                If dtRowSekVermess.Table.Columns.Contains("HS") Then
                    For x As Integer = 0 To dtHS.Rows.Count - 1
                        If dtHS.Rows(x)(1).ToString.Equals(EmptyStr(dtRowSekVermess("HS").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_HS = dtHS.Rows(x)(0)
                        End If
                    Next x
                End If

                Dim ID_T_GKL As Integer = 0
                If dtRowSekVermess.Table.Columns.Contains("GKL") Then
                    For x As Integer = 0 To dtGKL.Rows.Count - 1
                        If dtGKL.Rows(x)(1).ToString.Equals(EmptyStr(dtRowSekVermess("GKL").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_GKL = dtGKL.Rows(x)(0)
                        End If
                    Next x
                End If

                Dim ID_T_RK As Integer = 0
                If dtRowSekVermess.Table.Columns.Contains("ENTR") Then
                    For x As Integer = 0 To dtRinde.Rows.Count - 1
                        If dtRinde.Rows(x)(1).ToString.Equals(EmptyStr(dtRowSekVermess("ENTR").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_RK = dtRinde.Rows(x)(0)
                        End If
                    Next x
                End If

                Dim ID_T_NA As Integer = 0
                If dtRowSekVermess.Table.Columns.Contains("Nutz") Then
                    For x As Integer = 0 To dtNA.Rows.Count - 1
                        If dtNA.Rows(x)(1).ToString.Equals(EmptyStr(dtRowSekVermess("Nutz").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_NA = dtNA.Rows(x)(0)
                        End If
                    Next x
                End If

                Dim ID_T_Kalamitaet As Integer = 0
                If dtRowSekVermess.Table.Columns.Contains("Kal") Then
                    For x As Integer = 0 To dtKALAMITAET.Rows.Count - 1
                        If dtKALAMITAET.Rows(x)(1).ToString.Equals(EmptyStr(dtRowSekVermess("Kal").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_Kalamitaet = dtKALAMITAET.Rows(x)(0)
                        End If
                    Next x
                End If

                Dim Bemerk As String = ""
                If dtRowSekVermess.Table.Columns.Contains("Bemerk") Then
                    Bemerk = dtRowSekVermess("Bemerk").ToString
                End If

                If dtRowSekVermess.Table.Columns.Contains("FM") Then
                    arStkl(3) = dtRowSekVermess("FM").ToString
                End If

                If dtRowSekVermess.Table.Columns.Contains("STUECK") Then
                    arStkl(4) = dtRowSekVermess("STUECK").ToString
                End If

                If dtRowSekVermess.Table.Columns.Contains("UUID") Then
                    arStkl(6) = dtRowSekVermess("UUID").ToString
                End If

                '**************************** Neue Methode für Menge und UFakt ************************************************
                Dim ID_T_ME As Integer = ID_T_ME_RM
                Dim Menge As String = ""
                Dim UFakt As String = ""


                If dtRowSekVermess.Table.Columns.Contains("RM") Then
                    arStkl(2) = dtRowSekVermess("RM").ToString
                End If


                If dtRowSekVermess.Table.Columns.Contains("UFakt") Then
                    UFakt = dtRowSekVermess("UFakt").ToString
                End If
                ' UFakt is aligned to the current decimal separator, as with FM above. The same
                ' UFakt value is then used for every split of this measurement.
                Dim Zahltrenner As String = Mid(c_format.to_string(0, "0.0"), 2, 1)
                'UFakt Buchstaben- und Kommaproblem
                Select Case Zahltrenner
                    Case ","
                        UFakt = UFakt.Replace(".", ",")
                    Case "."
                        UFakt = UFakt.Replace(",", ".")
                End Select


                'Um auf keine Exception zu laufen
                Dim bolAddArStk As Boolean = alStkl.Count <> 0
                ' bolAddArStk is taken before the fallback is added, so it is True only when real
                ' Stkl splits exist. It later decides whether STK and ANTEIL are stored on the
                ' link row.
                If alStkl.Count = 0 Then alStkl.Add(arStkl)

                For n As Integer = 0 To alStkl.Count - 1
                    Dim ID_T_STKL As Integer = 0
                    If alStkl(n)(0) <> "" Then
                        For x As Integer = 0 To dtSTKL.Rows.Count - 1
                            ' Unlike the other lookups, the split's STKL is upper-cased but not
                            ' passed through EmptyStr before the case-insensitive comparison.
                            If dtSTKL.Rows(x)(1).ToString.Equals(alStkl(n)(0).ToString.ToUpper, StringComparison.CurrentCultureIgnoreCase) Then
                                ID_T_STKL = dtSTKL.Rows(x)(0)
                            End If
                        Next
                    End If

                    Dim Polter As String = ""
                    Dim ID_POLTER As Integer = 0
                    ' A split's Polter is only resolved when the Sektionsvermessung table has a
                    ' POLTER column and the split carries a value. Slot 1 of the fallback is
                    ' already limited to known Polter rows.
                    If dtRowSekVermess.Table.Columns.Contains("POLTER") AndAlso alStkl(n)(1) <> "" Then
                        For x As Integer = 0 To dtPolter.Rows.Count - 1
                            If dtPolter.Rows(x)(1).ToString = alStkl(n)(1) Then
                                ID_POLTER = dtPolter.Rows(x)(0)
                                Polter = alStkl(n)(1)
                            End If
                        Next x
                    End If

                    'NATO Sätze werden als 1 Hab gespeichert und erst mehrere HabHöhen
                    Menge = alStkl(n)(2)
                    Dim Efm As String = alStkl(n)(3)
                    Dim Stueck As String = alStkl(n)(4)
                    Dim Prozent As String = alStkl(n)(5)
                    Dim str_GUID As String = alStkl(n)(6)

                    ' RM and FM are read from the Sektionsvermessung row without a column check,
                    ' so that table must contain both columns.
                    Dim menge_RM = dtRowSekVermess("RM").ToString
                    Dim menge_FM = dtRowSekVermess("FM").ToString

                    'Buchstaben- und Kommaproblem
                    Dim Zahltrenner_2 As String = Mid(c_format.to_string(0, "0.0"), 2, 1)
                    Select Case Zahltrenner_2
                        Case ","
                            Menge = Menge.Replace(".", ",")
                            Efm = Efm.Replace(".", ",")
                            Prozent = Prozent.Replace(".", ",")
                            menge_RM = menge_RM.Replace(".", ",")
                            menge_FM = menge_FM.Replace(".", ",")
                        Case "."
                            Menge = Menge.Replace(",", ".")
                            Efm = Efm.Replace(",", ".")
                            Prozent = Prozent.Replace(",", ".")
                            menge_RM = menge_RM.Replace(",", ".")
                            menge_FM = menge_FM.Replace(",", ".")
                    End Select

                    ' With a PROZENT share and both totals present, the split quantities are
                    ' recomputed from the totals. For example, Prozent 25 with RM 8.4 and FM 6
                    ' gives 25 × 8.4 / 100 = 2.1 and 25 × 6 / 100 = 1.5, both formatted with the
                    ' pattern "0.00". Without a share, the split's own RM and FM values stay.
                    If Prozent <> "" AndAlso menge_RM <> "" AndAlso menge_FM <> "" Then
                        Menge = c_format.to_string(CDbl(Prozent) * CDbl(menge_RM) / 100, "0.00")
                        Efm = c_format.to_string(CDbl(Prozent) * CDbl(menge_FM) / 100, "0.00")
                    End If

                    Dim bolEditKubatur As Boolean = False
                    c_HAB_UFakt.SetNull(True)
                    c_HAB_UFakt.SetValue(ID_T_ME, Menge, Efm,
                                       UFakt, bolEditKubatur,
                                       ID_T_HA, ID_T_HS, ID_T_GKL, ID_T_RK, AHL, "")


                    '***************************** Sektionsvermessung Importieren
                    If bolSpecialImport = False OrElse Exists_GUID_HAB(str_GUID, ID_HAB_KOPF, ID_Hab) = False Then

                        ' Each split gets its own HAB row. When the special import is on, a split
                        ' is skipped whenever Exists_GUID_HAB returns True for its GUID.
                        strSQL = "wfp_HAB_INS"
                        sqlPar = {
                            C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF),
                            C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                            C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)
                        }
                        ID_Hab = C_Data.Table(strSQL, sqlPar).Rows(0)(0)

                        AddIds_List(ID_Hab)

                        ' The Erfassungsart comes from the HOEHEN subquery, LAENGE from AHL, and
                        ' the unit from ID_T_ME_RM. MENGE and KUBATUR are again unguarded, so each
                        ' split needs RM and FM values, either read directly or computed from the
                        ' share.
                        strSQL = "UPDATE HAB Set IMPORTIEREN = 1,ID_T_HABART = " & IIf(Cl_Import.ID_T_HABART = 0, "NULL", Cl_Import.ID_T_HABART) & "," &
                               "ID_T_ERFASSUNGSART = " & "(SELECT TOP 1 ID FROM T_ERFASSUNGSART WHERE TYP='HOEHEN')," &
                               "ID_LOS_KOPF = " & IIf(ID_LOS = 0, "NULL", ID_LOS) & "," &
                               "ID_POLTER = " & IIf(ID_POLTER = 0, "NULL", ID_POLTER) & "," &
                               "ID_T_QUASATOR = " & IIf(ID_T_QUASATOR = 0, "NULL", ID_T_QUASATOR) & "," &
                               "ID_T_HOLZART = " & IIf(ID_T_HA = 0, "NULL", ID_T_HA) & "," &
                               "ID_T_HOLZSORTE = " & IIf(ID_T_HS = 0, "NULL", ID_T_HS) & "," &
                               "ID_T_GKL = " & IIf(ID_T_GKL = 0, "NULL", ID_T_GKL) & ", " &
                               "ID_T_STKL = " & IIf(ID_T_STKL = 0, "NULL", ID_T_STKL) & ", " &
                               "LAENGE = " & If(AHL = "", "NULL", ToSqlNumber(AHL)) & ", " &
                               "MENGE = " & ToSqlNumber(Menge.Replace(",", ".")) & ", " &
                               "ID_T_ME = " & ID_T_ME & ", " &
                               "KUBATUR = " & ToSqlNumber(Efm.Replace(",", ".")) & ", " &
                               "UFAKT = " & If(UFakt = "", "NULL", ToSqlNumber(UFakt.Replace(",", "."))) & "," &
                                "MENGE_RM = " & If(c_HAB_UFakt.RM.Menge <> "", CDec(c_HAB_UFakt.RM.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                               "MENGE_ATTO = " & If(c_HAB_UFakt.ATTO.Menge <> "", CDec(c_HAB_UFakt.ATTO.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                               "MENGE_SRM = " & If(c_HAB_UFakt.SRM.Menge <> "", CDec(c_HAB_UFakt.SRM.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                               "MENGE_MWH = " & If(c_HAB_UFakt.MWH.Menge <> "", CDec(c_HAB_UFakt.MWH.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                               "MENGE_TRANSP = " & If(c_HAB_UFakt.TRANSP.Menge <> "", CDec(c_HAB_UFakt.TRANSP.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                               "MENGE_LUTRO = " & If(c_HAB_UFakt.LUTRO.Menge <> "", CDec(c_HAB_UFakt.LUTRO.Menge).ToString.Replace(",", "."), "NULL") & ", " &
                                "UFAKT_RM = " & If(c_HAB_UFakt.RM.Ufakt <> "", CDec(c_HAB_UFakt.RM.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                               "UFAKT_ATTO = " & If(c_HAB_UFakt.ATTO.Ufakt <> "", CDec(c_HAB_UFakt.ATTO.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                               "UFAKT_SRM = " & If(c_HAB_UFakt.SRM.Ufakt <> "", CDec(c_HAB_UFakt.SRM.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                               "UFAKT_MWH = " & If(c_HAB_UFakt.MWH.Ufakt <> "", CDec(c_HAB_UFakt.MWH.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                               "UFAKT_TRANSP = " & If(c_HAB_UFakt.TRANSP.Ufakt <> "", CDec(c_HAB_UFakt.TRANSP.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                               "UFAKT_LUTRO = " & If(c_HAB_UFakt.LUTRO.Ufakt <> "", CDec(c_HAB_UFakt.LUTRO.Ufakt).ToString.Replace(",", "."), "NULL") & ", " &
                               "MANUEL_KUBATUR_UFAKT = " & If(bolEditKubatur = True, "1", "0") & ", " &
                               "MANUEL_RM_UFAKT = " & If(c_HAB_UFakt.RM.Manual = True, "1", "0") & ", " &
                               "MANUEL_ATTO_UFAKT = " & If(c_HAB_UFakt.ATTO.Manual = True, "1", "0") & ", " &
                               "MANUEL_SRM_UFAKT = " & If(c_HAB_UFakt.SRM.Manual = True, "1", "0") & ", " &
                               "MANUEL_MWH_UFAKT = " & If(c_HAB_UFakt.MWH.Manual = True, "1", "0") & ", " &
                               "MANUEL_TRANSP_UFAKT = " & If(c_HAB_UFakt.TRANSP.Manual = True, "1", "0") & ", " &
                               " MANUEL_LUTRO_UFAKT = " & If(c_HAB_UFakt.LUTRO.Manual = True, "1", "0") & "," &
                               "STK = " & If(Stueck = "", "NULL", ToSqlNumber(Stueck)) & ", " &
                               "ID_T_RINDENKENNZ = " & IIf(ID_T_RK = 0, "NULL", ID_T_RK) & "," &
                               " ID_T_KALAMITAET = " & IIf(ID_T_Kalamitaet = 0, "NULL", ID_T_Kalamitaet) & "," &
                               " ID_T_NA = " & IIf(ID_T_NA = 0, "NULL", ID_T_NA) & "," &
                               " BEMERKUNG = " & IIf(Bemerk = "", "NULL", "'" & Bemerk.Replace("'", "''") & "'") & ","
                        ' The GUID is appended after BEMERKUNG, which ends with the separating
                        ' comma. An empty GUID is stored as NULL.
                        strSQL &= "GUID = " & IIf(str_GUID = "", "NULL", "'" & str_GUID.Replace("'", "''") & "'")
                        strSQL &= " "
                        strSQL &= " WHERE ID = " & ID_Hab
                        C_Data.ExecuteSQL(strSQL)

                        'Preise anhand ID_T_Holzart, ID_T_Holzsorte, ID_T_GKL, ID_T_STKL umrechnen
                        Cl_Import.UpdatePreis(alDefinieren, strPreisEinh, ID_Hab, ID_T_HA, ID_T_HS, ID_T_GKL, ID_T_STKL)
                        ' The Sektionsvermessung row index i goes into the last argument, while
                        ' the Holz index position stays -1.
                        Cl_Import.SavedtFeld_Ng(ID_ADR_WB, ID_MODELS, ID_HAB_KOPF, ID_LOS, ID_POLTER, ID_Hab, Los, Polter, -1, i)

                        'HABHoehenKopf einfügen
                        If ID_HAB_HOEHEN_KOPF = 0 Then
                            ' The header is created once per Sektionsvermessung row, by the first
                            ' split that is actually inserted. Later splits only add link rows to
                            ' it, and splits skipped by the GUID check create neither.
                            Dim alHabHoehen As New ArrayList
                            strSQL = ""
                            ' Each optional file column maps to a header column: LANG_v to LANG_V,
                            ' LANG_Av to LANG_A_V, LANG_h to LANG_H, LANG_Bv to LANG_B_V, and so
                            ' on. Empty values are left out, and the B heights from the Hoehe
                            ' table go to HOEHE_B_V and HOEHE_B_H.
                            If dtRowSekVermess.Table.Columns.Contains("LANG_v") AndAlso dtRowSekVermess("LANG_v").ToString <> "" Then
                                alHabHoehen.Add(New String() {"LANG_V", ToSqlNumber(dtRowSekVermess("LANG_v").ToString.Replace(",", "."))})
                            End If
                            If dtRowSekVermess.Table.Columns.Contains("LANG_Av") AndAlso dtRowSekVermess("LANG_Av").ToString <> "" Then
                                alHabHoehen.Add(New String() {"LANG_A_V", ToSqlNumber(dtRowSekVermess("LANG_Av").ToString.Replace(",", "."))})
                            End If
                            If dtRowSekVermess.Table.Columns.Contains("LANG_h") AndAlso dtRowSekVermess("LANG_h").ToString <> "" Then
                                alHabHoehen.Add(New String() {"LANG_H", ToSqlNumber(dtRowSekVermess("LANG_h").ToString.Replace(",", "."))})
                            End If
                            If dtRowSekVermess.Table.Columns.Contains("LANG_Bv") AndAlso dtRowSekVermess("LANG_Bv").ToString <> "" Then
                                alHabHoehen.Add(New String() {"LANG_B_V", ToSqlNumber(dtRowSekVermess("LANG_Bv").ToString.Replace(",", "."))})
                            End If
                            If Lang_V <> "" Then
                                alHabHoehen.Add(New String() {"HOEHE_B_V", ToSqlNumber(Lang_V)})
                            End If
                            If Lang_H <> "" Then
                                alHabHoehen.Add(New String() {"HOEHE_B_H", ToSqlNumber(Lang_H)})
                            End If

                            If dtRowSekVermess.Table.Columns.Contains("LANG_Ah") AndAlso dtRowSekVermess("LANG_Ah").ToString <> "" Then
                                alHabHoehen.Add(New String() {"LANG_A_H", ToSqlNumber(dtRowSekVermess("LANG_Ah").ToString.Replace(",", "."))})
                            End If
                            If dtRowSekVermess.Table.Columns.Contains("LANG_Bh") AndAlso dtRowSekVermess("LANG_Bh").ToString <> "" Then
                                alHabHoehen.Add(New String() {"LANG_B_H", ToSqlNumber(dtRowSekVermess("LANG_Bh").ToString.Replace(",", "."))})
                            End If
                            If dtRowSekVermess.Table.Columns.Contains("VOL_C") AndAlso dtRowSekVermess("VOL_C").ToString <> "" Then
                                alHabHoehen.Add(New String() {"VOL_C", ToSqlNumber(dtRowSekVermess("VOL_C").ToString.Replace(",", "."))})
                            End If
                            If dtRowSekVermess.Table.Columns.Contains("RFakt") AndAlso dtRowSekVermess("RFakt").ToString <> "" Then
                                alHabHoehen.Add(New String() {"REDFAKTOR", ToSqlNumber(dtRowSekVermess("RFakt").ToString.Replace(",", "."))})
                            End If

                            ' Without any value, a NULL LANG_V is inserted so that a header still
                            ' exists to link to.
                            If alHabHoehen.Count = 0 Then
                                alHabHoehen.Add(New String() {"LANG_V", "NULL"}) 'wenn kein Feld in der Datenbank, trotzdem ein neuen Datensatz anlegen
                            End If

                            ' The column list and the value list are built in the same order from
                            ' alHabHoehen. With LANG_V 2.4 and VOL_C 1.1 the statement becomes
                            ' "INSERT INTO HAB_HOEHEN_KOPF (LANG_V,VOL_C) OUTPUT INSERTED.ID
                            ' VALUES (2.4,1.1)", and the returned ID keys the height rows.
                            strSQL = "INSERT INTO HAB_HOEHEN_KOPF ("
                            For x As Integer = 0 To alHabHoehen.Count - 1
                                strSQL = strSQL & IIf(x = 0, "", ",") & alHabHoehen(x)(0)
                            Next
                            strSQL = strSQL & ")  OUTPUT INSERTED.ID  VALUES ("
                            For x As Integer = 0 To alHabHoehen.Count - 1
                                strSQL = strSQL & IIf(x = 0, "", ",") & alHabHoehen(x)(1)
                            Next
                            strSQL = strSQL & ") "
                            ID_HAB_HOEHEN_KOPF = C_Data.Table(strSQL).Rows(0)(0)
                            ' Each collected A height becomes its own HAB_HOEHEN row, with
                            ' IST_HINTEN 0 for the front list and 1 for the back list.
                            For x As Integer = 0 To alHoehenVorne.Count - 1
                                strSQL = "INSERT INTO HAB_HOEHEN (ID_HAB_HOEHEN_KOPF,HEIGHT,IST_HINTEN) VALUES (" & ID_HAB_HOEHEN_KOPF & "," &
                                ToSqlNumber(alHoehenVorne(x).ToString) & ",0)"
                                C_Data.ExecuteSQL(strSQL)
                            Next
                            For x As Integer = 0 To alHoehenHinten.Count - 1
                                strSQL = "INSERT INTO HAB_HOEHEN (ID_HAB_HOEHEN_KOPF,HEIGHT,IST_HINTEN) VALUES (" & ID_HAB_HOEHEN_KOPF & "," &
                                ToSqlNumber(alHoehenHinten(x).ToString) & ",1)"
                                C_Data.ExecuteSQL(strSQL)
                            Next
                        End If

                        ' With real splits, the link row also stores the split's STUECK as STK and
                        ' its PROZENT as ANTEIL. The fallback split only gets the bare link.
                        If bolAddArStk = True Then
                            C_Data.ExecuteSQL("INSERT INTO HAB_HOEHEN_HAB (ID_HAB_HOEHEN_KOPF, ID_HAB,STK,ANTEIL) VALUES (" & ID_HAB_HOEHEN_KOPF & "," & ID_Hab & "," &
                                  If(Stueck = "", "NULL", ToSqlNumber(Stueck)) & "," & If(Prozent = "", "NULL", ToSqlNumber(Prozent.Replace(",", "."))) & ")")
                        Else
                            C_Data.ExecuteSQL("INSERT INTO HAB_HOEHEN_HAB (ID_HAB_HOEHEN_KOPF, ID_HAB) VALUES (" & ID_HAB_HOEHEN_KOPF & "," & ID_Hab & ")")
                        End If
                    End If
                Next


            Next
        End If

        '__________________________________________________Stammdaten_____________________________________________________

        'Einzelstammdaten (nicht Probe)
        If dsMobileNgXML.Tables.Contains("Holz") Then
            ' Each Holz row becomes one HAB row, independent of any Mantel group.
            Dim dtXml_Stammdaten As DataTable = dsMobileNgXML.Tables("Holz")

            For i As Integer = 0 To dtXml_Stammdaten.Rows.Count - 1
                'LOS
                Dim ID_LOS As Integer = 0
                If dtXml_Stammdaten.Columns.Contains("LOS") Then
                    For x As Integer = 0 To dtLos.Rows.Count - 1
                        ' The LOS text is matched exactly against the reloaded dtLos, and the last
                        ' equal row supplies the ID.
                        If dtLos.Rows(x)(1).ToString = dtXml_Stammdaten.Rows(i)("LOS").ToString Then
                            ID_LOS = dtLos.Rows(x)(0)
                        End If
                    Next x
                End If

                'POLTER
                Dim ID_T_Polter As Integer = 0
                Dim Polter As String = ""
                If dtXml_Stammdaten.Columns.Contains("POLTER") Then
                    For x As Integer = 0 To dtPolter.Rows.Count - 1
                        If dtPolter.Rows(x)(1).ToString = dtXml_Stammdaten.Rows(i)("POLTER").ToString Then
                            ID_T_Polter = dtPolter.Rows(x)(0)
                            Polter = dtXml_Stammdaten.Rows(i)("POLTER").ToString
                        End If
                    Next x
                End If


                'ID_T_QUASATOR kann aus vorigen "Quasator" ermittelt werden: alQuasator

                Dim ID_T_QUASATOR As Integer = 0
                If dtXml_Stammdaten.Columns.Contains("WO_ID") Then
                    For x As Integer = 0 To alQuasator.Count - 1
                        ' WO_ID is resolved through alQuasator in the same way as for Summe rows.
                        If alQuasator(x)(0).ToString = dtXml_Stammdaten.Rows(i)("WO_ID").ToString Then
                            ID_T_QUASATOR = alQuasator(x)(1).ToString
                        End If
                    Next
                End If

                'HA,NHs, GKL, STKL, Ent, Nutza, Kal
                Dim ID_T_Holzart As Integer = 0
                If dtXml_Stammdaten.Columns.Contains("HA") Then

                    For x As Integer = 0 To dtHA.Rows.Count - 1
                        If dtHA.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Stammdaten.Rows(i)("HA").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_Holzart = dtHA.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_Holzsorte As Integer = 0
                If dtXml_Stammdaten.Columns.Contains("HS") Then
                    For x As Integer = 0 To dtHS.Rows.Count - 1
                        If dtHS.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Stammdaten.Rows(i)("HS").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_Holzsorte = dtHS.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_GKL As Integer = 0
                If dtXml_Stammdaten.Columns.Contains("GKL") Then
                    For x As Integer = 0 To dtGKL.Rows.Count - 1
                        If dtGKL.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Stammdaten.Rows(i)("GKL").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_GKL = dtGKL.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_STKL As Integer = 0
                If dtXml_Stammdaten.Columns.Contains("STKL") Then
                    For x As Integer = 0 To dtSTKL.Rows.Count - 1
                        If dtSTKL.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Stammdaten.Rows(i)("STKL").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_STKL = dtSTKL.Rows(x)(0)
                        End If
                    Next
                End If

                'Rinde
                Dim ID_T_RK As Integer = 0
                If dtXml_Stammdaten.Columns.Contains("ENTR") Then
                    For x As Integer = 0 To dtRinde.Rows.Count - 1
                        If dtRinde.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Stammdaten.Rows(i)("ENTR").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_RK = dtRinde.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_NA As Integer = 0
                If dtXml_Stammdaten.Columns.Contains("Nutz") Then
                    For x As Integer = 0 To dtNA.Rows.Count - 1
                        If dtNA.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Stammdaten.Rows(i)("Nutz").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_NA = dtNA.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_Kalamitaet As Integer = 0
                If dtXml_Stammdaten.Columns.Contains("Kal") Then
                    For x As Integer = 0 To dtKALAMITAET.Rows.Count - 1
                        If dtKALAMITAET.Rows(x)(1).ToString.Equals(EmptyStr(dtXml_Stammdaten.Rows(i)("Kal").ToString.ToUpper), StringComparison.CurrentCultureIgnoreCase) Then
                            ID_T_Kalamitaet = dtKALAMITAET.Rows(x)(0)
                        End If
                    Next
                End If

                Dim ID_T_KLST_A As Integer = 0
                If dtXml_Stammdaten.Columns.Contains("KLST_A") Then
                    For x As Integer = 0 To dtKLST.Rows.Count - 1
                        ' KLST_A is compared exactly, including case, with the synthetic codes
                        ' 'K', 'F' and '-' of dtKLST.
                        If dtKLST.Rows(x)(1).ToString = dtXml_Stammdaten.Rows(i)("KLST_A").ToString Then
                            ID_T_KLST_A = dtKLST.Rows(x)(0)
                        End If
                    Next
                End If

                'Daten  - Einzelstamm
                Dim str_FM As String = ""
                If dtXml_Stammdaten.Columns.Contains("FM") Then
                    str_FM = dtXml_Stammdaten.Rows(i)("FM").ToString
                    Dim Zahltrenner As String = Mid(c_format.to_string(0, "0.0"), 2, 1)
                    Select Case Zahltrenner
                        Case ","
                            str_FM = str_FM.Replace(".", ",")
                        Case "."
                            str_FM = str_FM.Replace(",", ".")
                    End Select
                End If
                Dim str_NR As String = ""
                If dtXml_Stammdaten.Columns.Contains("HNr") Then
                    str_NR = dtXml_Stammdaten.Rows(i)("HNr").ToString
                End If

                Dim str_DM As String = ""
                If dtXml_Stammdaten.Columns.Contains("DM") Then
                    str_DM = dtXml_Stammdaten.Rows(i)("DM").ToString
                End If

                Dim str_Stk As String = ""
                If dtXml_Stammdaten.Columns.Contains("STUECK") Then
                    str_Stk = dtXml_Stammdaten.Rows(i)("STUECK").ToString
                End If

                Dim str_RiAb As String = ""
                If dtXml_Stammdaten.Columns.Contains("RiAb") Then
                    str_RiAb = dtXml_Stammdaten.Rows(i)("RiAb").ToString
                End If

                'AHK
                Dim bolAHK As Boolean = False
                If dtXml_Stammdaten.Columns.Contains("RiAbArt") Then
                    ' An empty RiAbArt or "c" stores RINDE_PROZENT 0, and any other value stores
                    ' 1. Without the column, the flag stays 0.
                    If dtXml_Stammdaten.Rows(i)("RiAbArt").ToString = "" Or dtXml_Stammdaten.Rows(i)("RiAbArt").ToString = "c" Then
                        bolAHK = False
                    Else
                        bolAHK = True
                    End If
                End If

                'Bemerk
                Dim str_Bemerk As String = ""
                If dtXml_Stammdaten.Columns.Contains("Bemerk") Then
                    str_Bemerk = dtXml_Stammdaten.Rows(i)("Bemerk").ToString
                End If

                Dim str_GUID As String = ""
                If dtXml_Stammdaten.Columns.Contains("UUID") Then
                    str_GUID = dtXml_Stammdaten.Rows(i)("UUID").ToString
                End If

                '************************ neue Methode für Menge und UFakt ******************************************
                Dim ID_T_ME As Integer = 0
                Dim str_Lang As String = ""
                Dim Menge As String = ""
                Dim UFakt As String = ""
                ' Each row starts with the EINZELSTAMM_CALC Erfassungsart, which the ID_TYPE
                ' branches below may replace.
                Dim ID_T_Erfassungsart = ID_T_ErfassungsartEinzelstamm_FM

                ' ID_TYPE text is compared with the numbers 1 and 2. Any other type matches
                ' neither case, so ID_T_ME stays 0, Menge stays empty (written as NULL) and UFakt
                ' stays empty.
                Select Case dtXml_Stammdaten.Rows(i)("ID_TYPE").ToString
                    Case 1
                        ' Type 1 uses the FM unit and LANG, with Menge equal to FM and UFakt "1".
                        ' A row without DM switches to the SUMMEN Erfassungsart when one exists.
                        If str_DM = "" AndAlso ID_T_ErfassungsartSumme <> 0 Then
                            ID_T_Erfassungsart = ID_T_ErfassungsartSumme
                        End If
                        ID_T_ME = ID_T_ME_FM
                        If dtXml_Stammdaten.Columns.Contains("LANG") Then
                            str_Lang = dtXml_Stammdaten.Rows(i)("LANG").ToString
                        End If
                        Menge = str_FM
                        UFakt = "1"
                    Case 2
                        ' Type 2 starts from the RM unit and the SCHICHT Erfassungsart, reads its
                        ' length from AHL and its Menge from RM, and takes its UFakt from the
                        ' file.
                        ID_T_ME = ID_T_ME_RM
                        If ID_T_ErfassungsartSchicht <> 0 Then  'Erfassungsart über Schicht_ME auslesen
                            ID_T_Erfassungsart = ID_T_ErfassungsartSchicht
                        End If


                        If dtXml_Stammdaten.Columns.Contains("Einht_RM") AndAlso dtXml_Stammdaten.Rows(i)("Einht_RM").ToString <> "" Then
                            'Erfassungsart über Schicht_ME auslesen
                            For x As Integer = 0 To dtSchicht.Rows.Count - 1
                                ' Einht_RM is matched against the standard unit codes of the
                                ' SCHICHT entries, ignoring case, and the last match sets both the
                                ' Erfassungsart and the unit. The "0" prefix turns an empty joined
                                ' ID into 0.
                                If dtSchicht.Rows(x)("ME").ToString.Equals(dtXml_Stammdaten.Rows(i)("Einht_RM").ToString, StringComparison.CurrentCultureIgnoreCase) Then
                                    ID_T_Erfassungsart = "0" & dtSchicht.Rows(x)("ID_T_ERFASSUNGSART").ToString
                                    ID_T_ME = "0" & dtSchicht.Rows(x)("ID_T_ME").ToString
                                End If
                            Next
                        End If

                        If dtXml_Stammdaten.Columns.Contains("AHL") Then
                            str_Lang = dtXml_Stammdaten.Rows(i)("AHL").ToString
                        End If
                        If dtXml_Stammdaten.Columns.Contains("RM") Then
                            Menge = dtXml_Stammdaten.Rows(i)("RM").ToString
                            'Menge Buchstaben- und Kommaproblem
                            Dim Zahltrenner As String = Mid(c_format.to_string(0, "0.0"), 2, 1)
                            Select Case Zahltrenner
                                Case ","
                                    Menge = Menge.Replace(".", ",")
                                Case "."
                                    Menge = Menge.Replace(",", ".")
                            End Select
                        End If
                        If dtXml_Stammdaten.Columns.Contains("UFakt") Then
                            UFakt = dtXml_Stammdaten.Rows(i)("UFakt").ToString
                            'UFakt Buchstaben- und Kommaproblem
                            Dim Zahltrenner As String = Mid(c_format.to_string(0, "0.0"), 2, 1)
                            Select Case Zahltrenner
                                Case ","
                                    UFakt = UFakt.Replace(".", ",")
                                Case "."
                                    UFakt = UFakt.Replace(",", ".")
                            End Select
                        End If
                End Select

                Dim bolEditKubatur As Boolean = False
                c_HAB_UFakt.SetNull(True)
                c_HAB_UFakt.SetValue(ID_T_ME, Menge, str_FM,
                                       UFakt, bolEditKubatur,
                                       ID_T_Holzart, ID_T_Holzsorte, ID_T_GKL, ID_T_RK, str_Lang, "")

                'Einzelstamm Importieren (Nicht PROBE)
                If bolSpecialImport = False OrElse Exists_GUID_HAB(str_GUID, ID_HAB_KOPF, ID_Hab) = False Then

                    strSQL = "wfp_HAB_INS"
                    sqlPar = {
                        C_Data.ParBindInt32("ID_HAB_KOPF", ID_HAB_KOPF),
                        C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)
                    }
                    ' Same pattern as the other sections: an empty HAB row is created first, its
                    ' ID is collected, and the UPDATE fills it.
                    ID_Hab = C_Data.Table(strSQL, sqlPar).Rows(0)(0)
                    AddIds_List(ID_Hab)

                    Dim ID_HAB_KLST As Integer = 0
                    ' A 'K' piece links to itself. An 'F' piece looks for a row already stored in
                    ' this HAB_KOPF with the same NUMMER and a K-type T_KLST, so its K row must
                    ' come earlier in the file or already exist. An empty number matches NUMMER IS
                    ' NULL, and with no match ID_HAB_KLST stays NULL.
                    If ID_T_KLST_A <> 0 Then
                        Dim dtKlst_A As DataTable
                        dtKlst_A = C_Data.Table("SELECT IST_KSTUCK, IST_FSTUCK FROM T_KLST WHERE ID = 0" & ID_T_KLST_A)
                        If dtKlst_A.Rows(0)("IST_KSTUCK") = True Then
                            ID_HAB_KLST = ID_Hab
                        ElseIf dtKlst_A.Rows(0)("IST_FSTUCK") = True Then
                            Dim dtIdHab As DataTable
                            dtIdHab = C_Data.Table("SELECT ID " &
                            " FROM HAB WHERE ID_HAB_KOPF = " & ID_HAB_KOPF & " And NUMMER" & If(str_NR = "", " IS NULL", " = " & ToSqlNumber(str_NR)) &
                            " And ID_T_KLST IN (SELECT TOP 1 ID FROM T_KLST WHERE IST_KSTUCK = 1)")
                            If dtIdHab.Rows.Count > 0 Then
                                ID_HAB_KLST = "0" & dtIdHab.Rows(0)("ID").ToString
                            End If
                            dtIdHab = Nothing
                        End If
                    End If

                    ' Here MENGE is guarded and written as NULL when empty, but KUBATUR is not, so
                    ' every Holz row needs an FM value. RINDE_WERT takes RiAb as read, and
                    ' RINDE_PROZENT stores the RiAbArt flag.
                    strSQL = "UPDATE HAB Set  IMPORTIEREN = 1, ID_LOS_KOPF = " & IIf(ID_LOS = 0, "NULL", ID_LOS) & "," &
                           " NUMMER = " & If(str_NR = "", "NULL", ToSqlNumber(str_NR)) & "," &
                           " ID_T_HABART = " & IIf(Cl_Import.ID_T_HABART = 0, "NULL", Cl_Import.ID_T_HABART) & "," &
                           " ID_T_ERFASSUNGSART = " & IIf(ID_T_Erfassungsart = 0, "NULL", ID_T_Erfassungsart) & "," &
                           " ID_T_KLST = " & IIf(ID_T_KLST_A = 0, "NULL", ID_T_KLST_A) & "," &
                           " ID_HAB_KLST = " & IIf(ID_HAB_KLST = 0, "NULL", ID_HAB_KLST) & "," &
                           " ID_POLTER = " & IIf(ID_T_Polter = 0, "NULL", ID_T_Polter) & "," &
                           "ID_T_QUASATOR = " & IIf(ID_T_QUASATOR = 0, "NULL", ID_T_QUASATOR) & "," &
                           " ID_T_HOLZART = " & IIf(ID_T_Holzart = 0, "NULL", ID_T_Holzart) & "," &
                           " ID_T_HOLZSORTE = " & IIf(ID_T_Holzsorte = 0, "NULL", ID_T_Holzsorte) & "," &
                           " ID_T_GKL = " & IIf(ID_T_GKL = 0, "NULL", ID_T_GKL) & "," &
                           " ID_T_STKL = " & IIf(ID_T_STKL = 0, "NULL", ID_T_STKL) & "," &
                           " LAENGE = " & If(str_Lang = "", "NULL", ToSqlNumber(str_Lang)) & "," &
                           " DM = " & If(str_DM = "", "NULL", ToSqlNumber(str_DM)) & "," &
                           " MENGE = " & If(Menge = "", "NULL", ToSqlNumber(Menge.Replace(",", "."))) & "," &
                           " ID_T_ME = " & ID_T_ME & "," &
                           " KUBATUR = " & ToSqlNumber(str_FM.Replace(",", ".")) & "," &
                           " UFAKT = " & If(UFakt = "", "NULL", ToSqlNumber(UFakt.Replace(",", "."))) & "," &
                                " MENGE_RM = " & If(c_HAB_UFakt.RM.Menge <> "", CDec(c_HAB_UFakt.RM.Menge).ToString.Replace(",", "."), "NULL") & "," &
                               " MENGE_ATTO = " & If(c_HAB_UFakt.ATTO.Menge <> "", CDec(c_HAB_UFakt.ATTO.Menge).ToString.Replace(",", "."), "NULL") & "," &
                               " MENGE_SRM = " & If(c_HAB_UFakt.SRM.Menge <> "", CDec(c_HAB_UFakt.SRM.Menge).ToString.Replace(",", "."), "NULL") & "," &
                               " MENGE_MWH = " & If(c_HAB_UFakt.MWH.Menge <> "", CDec(c_HAB_UFakt.MWH.Menge).ToString.Replace(",", "."), "NULL") & "," &
                               " MENGE_TRANSP = " & If(c_HAB_UFakt.TRANSP.Menge <> "", CDec(c_HAB_UFakt.TRANSP.Menge).ToString.Replace(",", "."), "NULL") & "," &
                               " MENGE_LUTRO = " & If(c_HAB_UFakt.LUTRO.Menge <> "", CDec(c_HAB_UFakt.LUTRO.Menge).ToString.Replace(",", "."), "NULL") & "," &
                                " UFAKT_RM = " & If(c_HAB_UFakt.RM.Ufakt <> "", CDec(c_HAB_UFakt.RM.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                               " UFAKT_ATTO = " & If(c_HAB_UFakt.ATTO.Ufakt <> "", CDec(c_HAB_UFakt.ATTO.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                               " UFAKT_SRM = " & If(c_HAB_UFakt.SRM.Ufakt <> "", CDec(c_HAB_UFakt.SRM.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                               " UFAKT_MWH = " & If(c_HAB_UFakt.MWH.Ufakt <> "", CDec(c_HAB_UFakt.MWH.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                               " UFAKT_TRANSP = " & If(c_HAB_UFakt.TRANSP.Ufakt <> "", CDec(c_HAB_UFakt.TRANSP.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                               " UFAKT_LUTRO = " & If(c_HAB_UFakt.LUTRO.Ufakt <> "", CDec(c_HAB_UFakt.LUTRO.Ufakt).ToString.Replace(",", "."), "NULL") & "," &
                               "MANUEL_KUBATUR_UFAKT = " & If(bolEditKubatur = True, "1", "0") & ", " &
                               " MANUEL_RM_UFAKT = " & If(c_HAB_UFakt.RM.Manual = True, "1", "0") & "," &
                               " MANUEL_ATTO_UFAKT = " & If(c_HAB_UFakt.ATTO.Manual = True, "1", "0") & "," &
                               " MANUEL_SRM_UFAKT = " & If(c_HAB_UFakt.SRM.Manual = True, "1", "0") & "," &
                               " MANUEL_MWH_UFAKT = " & If(c_HAB_UFakt.MWH.Manual = True, "1", "0") & "," &
                               " MANUEL_TRANSP_UFAKT = " & If(c_HAB_UFakt.TRANSP.Manual = True, "1", "0") & "," &
                               " MANUEL_LUTRO_UFAKT = " & If(c_HAB_UFakt.LUTRO.Manual = True, "1", "0") & "," &
                               " STK = " & If(str_Stk = "", "NULL", ToSqlNumber(str_Stk)) & "," &
                               " ID_T_RINDENKENNZ = " & IIf(ID_T_RK = 0, "NULL", ID_T_RK) & "," &
                               " RINDE_WERT = " & If(str_RiAb = "", "NULL", ToSqlNumber(str_RiAb)) & "," &
                               " RINDE_PROZENT = " & IIf(bolAHK = True, "1", "0") & "," &
                               " ID_T_KALAMITAET = " & IIf(ID_T_Kalamitaet = 0, "NULL", ID_T_Kalamitaet) & "," &
                               " ID_T_NA = " & IIf(ID_T_NA = 0, "NULL", ID_T_NA) & "," &
                               " BEMERKUNG = " & IIf(str_Bemerk = "", "NULL", "'" & str_Bemerk.Replace("'", "''") & "'") & "," &
                               " GUID = " & IIf(str_GUID = "", "NULL", "'" & str_GUID.Replace("'", "''") & "'")
                    strSQL = strSQL & " "
                    strSQL = strSQL & " WHERE ID = " & ID_Hab

                    C_Data.ExecuteSQL(strSQL)

                    'Preise anhand ID_T_Holzart, ID_T_Holzsorte, ID_T_GKL, ID_T_STKL umrechnen
                    Dim strLos As String = ""
                    ' The raw LOS text is passed on even when it did not resolve to an ID, unlike
                    ' the Summe section, which only passes a resolved Los.
                    If dtXml_Stammdaten.Columns.Contains("LOS") Then
                        strLos = dtXml_Stammdaten.Rows(i)("LOS").ToString
                    End If
                    Cl_Import.UpdatePreis(alDefinieren, strPreisEinh, ID_Hab, ID_T_Holzart, ID_T_Holzsorte, ID_T_GKL, ID_T_STKL)
                    ' The Holz row index i goes into the ninth argument, while the
                    ' Sektionsvermessung position stays -1.
                    Cl_Import.SavedtFeld_Ng(ID_ADR_WB, ID_MODELS, ID_HAB_KOPF, ID_LOS, ID_T_Polter, ID_Hab, strLos, Polter, i, -1)
                End If
            Next
        End If
        '**************************************************************************************
        ret = True

        ' Order data is only copied when Cl_Import requests it, and only for HAB rows inserted in
        ' this run.
        If Cl_Import.bolAuftragUpd = True Then
            'AuftragRecht
            Dim IdHabList As String() = Ids_List.Select(Function(l) l).Select(Function(n) n.ToString).ToList.ToArray
            ' The collected IDs are joined with commas, so 101, 102 and 105 become '101,102,105'.
            ' That text is expanded by the database function Split, whose ID column limits every
            ' statement below to the new rows.
            strSQL = "SELECT ID_AUFTRAG_KOPF FROM HAB WHERE ID_AUFTRAG_KOPF IS NOT NULL AND ID IN (SELECT ID FROM Split('" & Join(IdHabList, ",") & "'))"
            With C_Data.Table(strSQL)
                For i As Integer = 0 To .Rows.Count - 1
                    ' UpdateHabRechdataFromAuftrag runs once per new HAB row that carries an
                    ' order, not once per order. An order on three new rows therefore receives
                    ' three calls with the same HAB filter.
                    c_hab.UpdateHabRechdataFromAuftrag(
                        .Rows(i)("ID_AUFTRAG_KOPF"),
                        "HAB.ID IN (SELECT ID FROM Split('" & Join(IdHabList, ",") & "'))")
                Next
            End With
            ' Grouping by order runs the KLR update once for each distinct order on the new rows.
            With C_Data.Table("SELECT ID_AUFTRAG_KOPF FROM HAB WHERE ID_AUFTRAG_KOPF IS NOT NULL AND ID IN (SELECT ID FROM Split('" & Join(IdHabList, ",") & "')) GROUP BY ID_AUFTRAG_KOPF")
                For i As Integer = 0 To .Rows.Count - 1
                    ' Each derived table yields an ID only when the order has exactly one entry of
                    ' that kind, because of HAVING COUNT(ID) = 1. ISNULL then fills only HAB
                    ' columns that are still empty. An order with two Projekt entries yields a
                    ' NULL B.ID, so ID_T_KLR_PROJEKT keeps its current value.
                    strSQL = " UPDATE HAB SET ID_T_KLR_BETRIEBSNR = ISNULL(ID_T_KLR_BETRIEBSNR,A.ID),ID_T_KLR_PROJEKT = ISNULL(ID_T_KLR_PROJEKT,B.ID),ID_T_KLR_ERLOESGRUPPE = ISNULL(ID_T_KLR_ERLOESGRUPPE,C.ID),ID_T_KLR_KOSTENTRAEGER = ISNULL(ID_T_KLR_KOSTENTRAEGER,D.ID)" &
                 " FROM HAB INNER JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = " & .Rows(i)("ID_AUFTRAG_KOPF") &
                 " LEFT JOIN (SELECT MAX(ID_T_KLR_BETRIEBSNR) ID" &
                 "    FROM AUFTRAG_T_KLR_BETRIEBSNR" &
                 "    WHERE ID_AUFTRAG_KOPF = " & .Rows(i)("ID_AUFTRAG_KOPF") &
                 " HAVING COUNT(ID) = 1) A ON 1=1" &
                 " LEFT JOIN (SELECT MAX(ID_T_KLR_PROJEKT) ID" &
                 "       FROM AUFTRAG_T_KLR_PROJEKT" &
                 "       WHERE ID_AUFTRAG_KOPF = " & .Rows(i)("ID_AUFTRAG_KOPF") &
                 " HAVING COUNT(ID) = 1) B ON 1=1" &
                 " LEFT JOIN (SELECT MAX(ID_T_KLR_ERLOESGRUPPE) ID" &
                 "  FROM AUFTRAG_T_KLR_ERLOESGRUPPE" &
                 "  WHERE ID_AUFTRAG_KOPF = " & .Rows(i)("ID_AUFTRAG_KOPF") &
                 " HAVING COUNT(ID) = 1) C ON 1=1" &
                 " LEFT JOIN (SELECT MAX(ID_T_KLR_KOSTENTRAEGER) ID" &
                 " FROM AUFTRAG_T_KLR_KOSTENTRAEGER" &
                 " WHERE ID_AUFTRAG_KOPF = " & .Rows(i)("ID_AUFTRAG_KOPF") &
                 " HAVING COUNT(ID) = 1) D ON 1=1" &
                 " WHERE HAB.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID AND HAB.ID IN (SELECT ID FROM Split('" & Join(IdHabList, ",") & "'))"
                    C_Data.ExecuteSQL(strSQL)
                Next
            End With
        End If

        'Ids-Liste die in HAB gespeichert wurden und an CustomImportAddon um Zugriff aufzurufen als Parameter übergeben 
        C_ImportType.RunCustomImportAddOn(AddOnId, Ids_List)
        Return ret
    End Function

    ''' <summary>
    ''' The text is parsed with the invariant culture and NumberStyles.Float, which allows
    ''' surrounding whitespace, a sign, a dot as decimal point and an exponent, but no thousands
    ''' separator. "1.50" comes back as 1.50 and "1e2" as 100, while "1,5" or an empty string throws
    ''' FormatException. That is why callers replace commas and write NULL for empty values first.
    ''' </summary>
    Private Shared Function ToSqlNumber(value As String) As String
        Return Decimal.Parse(value, NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

#End Region


End Class
