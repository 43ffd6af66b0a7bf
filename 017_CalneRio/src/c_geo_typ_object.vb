' Builds T-SQL text that creates, renames and drops object tables, their columns and their foreign
' keys, and moves geodata between files, the database and a GMap.NET overlay. The CreateSQLcommand
' functions only return strings for the caller to run, and the constraint names they build (PK_,
' DF_ and FK_ followed by the table name) must match across create, rename and drop so that later
' batches find them. The import routines let the user pick a Shape or KML file and turn it into a
' DataTable of candidate geometries. When the file holds more than one, the user picks one in a
' grid, and it is stored as a GEO_POSITION row linked by a GEO_GTO_KARTE row to the record given
' by ID_GTO and TableName. GeoObject_Save and GeoObject_Delete maintain that same pair of rows for
' objects drawn on the map. LoadGeoObjects reads such rows back, converts them to WGS84 and adds
' markers, polygons and routes to an overlay.
Imports System.IO
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports LanviVo
Imports CalbeTra.CommExtensions
Imports DorlaVex
Imports GalleZa
Imports ZenroRa
Imports WfpLocCore

''' <summary>
''' Contains only shared members and no fields, so no setup or call order is needed between the
''' methods; every piece of state lives in the database.
''' </summary>
Public Class c_geo_typ_object

    ''' <summary>
    ''' Returns one batch: CREATE TABLE with the fixed ID, audit and GEO columns, then four foreign
    ''' keys, each added WITH CHECK and then enabled. For table T_A the names are PK_T_A,
    ''' DF_T_A_DATUM, DF_T_A_DATUM_ANDERUNG, DF_T_A_GUID, FK_T_A_ACL, FK_T_A_ACL_ORG, FK_T_A_USERS
    ''' and FK_T_A_USERS_ANDERUNG. CreateSQLcommandRenameTable renames exactly these names, so a
    ''' name changed here must change there too.
    ''' </summary>
    Public Shared Function CreateSQLcommandNewTable(_strTableName As String) As String
        Dim strSQLcommand As String = ""

        '  1.Tabelle Anlegen

        strSQLcommand = " CREATE TABLE dbo." & _strTableName & "( " & vbCrLf &
                        "   ID int IDENTITY(1,1) NOT NULL," & vbCrLf &
                        "   ID_ACL int  NOT NULL," & vbCrLf &
                        "   ID_ACL_ORG int  NULL," & vbCrLf &
                        "   ID_USERS int  NOT NULL," & vbCrLf &
                        "   DATUM datetime  NOT NULL CONSTRAINT DF_" & _strTableName & "_DATUM  DEFAULT (getdate())," & vbCrLf &
                        "   ID_USERS_ANDERUNG int  NOT NULL," & vbCrLf &
                        "   DATUM_ANDERUNG datetime  NOT NULL CONSTRAINT DF_" & _strTableName & "_DATUM_ANDERUNG  DEFAULT (getdate())," & vbCrLf &
                        "   GUID UNIQUEIDENTIFIER  NOT NULL CONSTRAINT DF_" & _strTableName & "_GUID  DEFAULT (NEWID())," & vbCrLf &
                        "   GEO geometry  NULL," & vbCrLf &
                        "   DATUM_SYNC DATETIME  NULL," & vbCrLf &
                        "   KML_FILE varbinary(max)  NULL," & vbCrLf &
                        " CONSTRAINT PK_" & _strTableName & " PRIMARY KEY NONCLUSTERED  (ID Asc) ON [PRIMARY])" & vbCrLf & vbCrLf &
                        " ALTER TABLE dbo." & _strTableName & "  WITH CHECK ADD  CONSTRAINT FK_" & _strTableName & "_ACL FOREIGN KEY(ID_ACL)" & vbCrLf &
                        " REFERENCES dbo.ACL(ID)" & vbCrLf & vbCrLf &
                        " ALTER TABLE dbo." & _strTableName & " CHECK CONSTRAINT FK_" & _strTableName & "_ACL" & vbCrLf & vbCrLf &
                        " ALTER TABLE dbo." & _strTableName & "  WITH CHECK ADD  CONSTRAINT FK_" & _strTableName & "_ACL_ORG FOREIGN KEY(ID_ACL_ORG)" & vbCrLf &
                        " REFERENCES dbo.ACL(ID)" & vbCrLf & vbCrLf &
                        " ALTER TABLE dbo." & _strTableName & " CHECK CONSTRAINT FK_" & _strTableName & "_ACL_ORG" & vbCrLf & vbCrLf &
                        " ALTER TABLE dbo." & _strTableName & "  WITH CHECK ADD  CONSTRAINT FK_" & _strTableName & "_USERS FOREIGN KEY(ID_USERS)" & vbCrLf &
                        " REFERENCES dbo.USERS(ID)" & vbCrLf & vbCrLf &
                        " ALTER TABLE dbo." & _strTableName & " CHECK CONSTRAINT FK_" & _strTableName & "_USERS" & vbCrLf & vbCrLf &
                        " ALTER TABLE dbo." & _strTableName & "  WITH CHECK ADD  CONSTRAINT FK_" & _strTableName & "_USERS_ANDERUNG FOREIGN KEY(ID_USERS_ANDERUNG)" & vbCrLf &
                        " REFERENCES dbo.USERS(ID)" & vbCrLf & vbCrLf &
                        " ALTER TABLE dbo." & _strTableName & " CHECK CONSTRAINT FK_" & _strTableName & "_USERS_ANDERUNG"

        Return strSQLcommand
    End Function
    ''' <summary>
    ''' Renames the table with sp_rename, then its primary key, its four audit foreign keys and its
    ''' three defaults, using the naming scheme of CreateSQLcommandNewTable. After that it renames
    ''' the relation keys of every field of table TableID to the scheme of CreateSQLcommandAddFK. It
    ''' queries the database while building the string, so the metadata rows for TableID must exist
    ''' when it is called.
    ''' </summary>
    Public Shared Function CreateSQLcommandRenameTable(_strTableName As String, _strOldTableName As String, TableID As Integer) As String
        Dim strSQLcommand As String
        Dim dtField As DataTable

        strSQLcommand = " EXEC sp_rename '" & _strOldTableName & "', '" & _strTableName & "'" & vbCrLf & vbCrLf &
                        " EXEC sp_rename 'PK_" & _strOldTableName & "', 'PK_" & _strTableName & "'" & vbCrLf &
                        " EXEC sp_rename 'FK_" & _strOldTableName & "_ACL', 'FK_" & _strTableName & "_ACL'" & vbCrLf &
                        " EXEC sp_rename 'FK_" & _strOldTableName & "_ACL_ORG', 'FK_" & _strTableName & "_ACL_ORG'" & vbCrLf &
                        " EXEC sp_rename 'FK_" & _strOldTableName & "_USERS', 'FK_" & _strTableName & "_USERS'" & vbCrLf &
                        " EXEC sp_rename 'FK_" & _strOldTableName & "_USERS_ANDERUNG', 'FK_" & _strTableName & "_USERS_ANDERUNG'" & vbCrLf & vbCrLf &
                        " EXEC sp_rename 'DF_" & _strOldTableName & "_DATUM', 'DF_" & _strTableName & "_DATUM'" & vbCrLf &
                        " EXEC sp_rename 'DF_" & _strOldTableName & "_DATUM_ANDERUNG', 'DF_" & _strTableName & "_DATUM_ANDERUNG'" & vbCrLf &
                        " EXEC sp_rename 'DF_" & _strOldTableName & "_GUID', 'DF_" & _strTableName & "_GUID'"


        ' Reads each relation field of TableID together with its stored constraint name. The four
        ' audit columns are left out because their keys were already renamed above. The old name
        ' comes from the stored FK_NAME_T_GEO_TYP_RELTABLE value, not from _strOldTableName.
        dtField = C_Data.Table(" SELECT FK_NAME_T_GEO_TYP_RELTABLE,FIELD_NAME_PHYSICAL " _
                               & " FROM GEO_TYP_OBJECT_FIELD" _
                               & " LEFT JOIN GEO_TYP_OBJECT_TABLE ON GEO_TYP_OBJECT_TABLE.ID = GEO_TYP_OBJECT_FIELD.ID_GEO_TYP_OBJECT_TABLE" _
                               & " WHERE GEO_TYP_OBJECT_TABLE.ID = " & TableID _
                               & " AND FK_NAME_T_GEO_TYP_RELTABLE IS NOT NULL" _
                               & " AND FIELD_NAME_PHYSICAL NOT IN ('ID_ACL','ID_USERS','ID_USERS_ANDERUNG','ID_ACL_ORG')")

        ' Adds an extra line break only when at least one relation rename will follow.
        If dtField.Rows.Count > 0 Then strSQLcommand &= vbCrLf

        For i As Integer = 0 To dtField.Rows.Count - 1

            ' Example: new table T_B with field ID_X gives sp_rename on the stored name to
            ' FK_T_B_T_GEO_TYP_RELTABLE_ID_X. sp_rename takes the new constraint name without a
            ' schema or table prefix.
            strSQLcommand = strSQLcommand & vbCrLf & " EXEC sp_rename '" & dtField.Rows(i)("FK_NAME_T_GEO_TYP_RELTABLE").ToString() & "', 'FK_" & _strTableName & "_T_GEO_TYP_RELTABLE_" & dtField.Rows(i)("FIELD_NAME_PHYSICAL").ToString() & "'"

        Next
        dtField = Nothing

        Return strSQLcommand
    End Function
    ''' <summary>
    ''' Removes everything tied to the table name, children before parents: journal documents,
    ''' appointment users and appointment ACL rows, appointments, journal entries, then documents
    ''' and map links. The table is dropped last.
    ''' </summary>
    Public Shared Function CreateSQLcommandDeleteTable(_strTableName As String) As String

        Dim strSQLcommand As String = ""

        ' The journal rows must still exist at this point, because this subquery and the next
        ' three find their rows through GEO_GTO_JOURNAL. Deleting the journal earlier would leave
        ' these statements matching nothing.
        strSQLcommand &= " DELETE FROM GEO_GTO_JOURNAL_DOKUMENTE WHERE ID_GEO_GTO_JOURNAL IN (SELECT ID FROM GEO_GTO_JOURNAL WHERE GTO_TABLE_NAME = '" & _strTableName & "')" & vbCrLf

        ' The WHERE test on a GEO_GTO_JOURNAL column drops the rows that the LEFT JOIN adds
        ' without a match, so this behaves like an inner join on the table name.
        strSQLcommand &= " DELETE FROM SCH_APPOINTMENTS_USERS WHERE SCH_APPOINTMENTS_USERS.ID_SCH_APPOINTMENTS IN (SELECT SCH_APPOINTMENTS.ID FROM SCH_APPOINTMENTS " &
                         " " & vbTab & "LEFT JOIN GEO_GTO_JOURNAL ON GEO_GTO_JOURNAL.ID =  SCH_APPOINTMENTS.ID_GEO_GTO_JOURNAL " &
                         vbTab & " WHERE GEO_GTO_JOURNAL.GTO_TABLE_NAME =  '" & _strTableName & "')" & vbCrLf

        strSQLcommand &= " DELETE FROM SCH_APPOINTMENTS_ACL WHERE SCH_APPOINTMENTS_ACL.ID_SCH_APPOINTMENTS IN (SELECT SCH_APPOINTMENTS.ID FROM SCH_APPOINTMENTS " &
                         " " & vbTab & "LEFT JOIN GEO_GTO_JOURNAL ON GEO_GTO_JOURNAL.ID =  SCH_APPOINTMENTS.ID_GEO_GTO_JOURNAL " &
                         vbTab & " WHERE GEO_GTO_JOURNAL.GTO_TABLE_NAME =  '" & _strTableName & "')" & vbCrLf


        ' Runs only after the user and ACL rows of these appointments are gone, and before the
        ' journal rows that its subquery reads are deleted.
        strSQLcommand &= " DELETE FROM SCH_APPOINTMENTS WHERE SCH_APPOINTMENTS.ID_GEO_GTO_JOURNAL  IN  ( SELECT GEO_GTO_JOURNAL.ID FROM GEO_GTO_JOURNAL" &
                         " WHERE GEO_GTO_JOURNAL.GTO_TABLE_NAME =  '" & _strTableName & "' )" & vbCrLf

        ' Runs only after every statement that looks up journal IDs by GTO_TABLE_NAME.
        strSQLcommand &= " DELETE FROM GEO_GTO_JOURNAL WHERE GTO_TABLE_NAME =  '" & _strTableName & "'" & vbCrLf

        strSQLcommand &= " DELETE FROM GEO_GTO_DOKUMENTE WHERE GTO_TABLE_NAME =  '" & _strTableName & "'" & vbCrLf
        strSQLcommand &= " DELETE FROM GEO_GTO_KARTE WHERE GTO_TABLE_NAME =  '" & _strTableName & "'" & vbCrLf

        ' Comes last, after every row that refers to the table by its name in GTO_TABLE_NAME.
        strSQLcommand &= " DROP TABLE " & _strTableName

        Return strSQLcommand
    End Function
    ''' <summary>
    ''' _isNew chooses between ADD and ALTER COLUMN. DataType is inserted as given, and Pflicht
    ''' appends NOT NULL. Example: (True, "T_A", "NAME", "nvarchar(50)", True) gives "ALTER TABLE
    ''' T_A ADD NAME nvarchar(50) NOT NULL". SQL Server rejects adding a NOT NULL column without a
    ''' default to a table that already has rows.
    ''' </summary>
    Public Shared Function CreateSQLcommandField(_isNew As Boolean, _strTableName As String, _stFieldName As String, DataType As String, Pflicht As Boolean) As String
        Dim strSQLcommand As String = ""

        If _isNew Then
            strSQLcommand = " ALTER TABLE " & _strTableName & vbCrLf &
                            " ADD " & _stFieldName & " " & DataType & If(Pflicht = True, " NOT NULL", "")
        Else

            strSQLcommand &= " ALTER TABLE " & _strTableName & vbCrLf &
                             " ALTER COLUMN " & _stFieldName & " " & DataType & If(Pflicht = True, " NOT NULL", "")
        End If

        Return strSQLcommand
    End Function
    ''' <summary>
    ''' Uses the 'table.oldcolumn' form that sp_rename needs for columns, with the bare new column
    ''' name. The two trailing line breaks let the caller append further statements.
    ''' </summary>
    Public Shared Function CreateSQLcommandRenameField(_strTableName As String, _stFieldName As String, _strOldFieldName As String) As String

        Return " EXEC sp_rename '" & _strTableName & "." & _strOldFieldName & "', '" & _stFieldName & "'" & vbCrLf & vbCrLf

    End Function

    ''' <summary>
    ''' SQL Server refuses DROP COLUMN while a constraint still references the column, so a relation
    ''' field's CreateSQLcommandDeleteFK batch must run first.
    ''' </summary>
    Public Shared Function CreateSQLcommandDeleteField(_strTableName As String, _stFieldName As String) As String
        Return " ALTER TABLE " & _strTableName & " DROP COLUMN " & _stFieldName
    End Function


    ''' <summary>
    ''' Builds the relation key name FK_&lt;table&gt;_T_GEO_TYP_RELTABLE_&lt;field&gt; pointing at
    ''' T_GEO_TYP_RELTABLE.ID. CreateSQLcommandDeleteFK drops this same name and
    ''' CreateSQLcommandRenameTable renames to it. Example: ("T_A", "ID_X") gives
    ''' FK_T_A_T_GEO_TYP_RELTABLE_ID_X.
    ''' </summary>
    Public Shared Function CreateSQLcommandAddFK(_strTableName As String, _stFieldName As String) As String
        Return " ALTER TABLE dbo." & _strTableName & "  WITH CHECK ADD  CONSTRAINT FK_" & _strTableName & "_T_GEO_TYP_RELTABLE_" & _stFieldName & " FOREIGN KEY(" & _stFieldName & ")" & vbCrLf &
               " REFERENCES dbo.T_GEO_TYP_RELTABLE(ID)" & vbCrLf & vbCrLf &
               " ALTER TABLE dbo." & _strTableName & " CHECK CONSTRAINT FK_" & _strTableName & "_T_GEO_TYP_RELTABLE_" & _stFieldName
    End Function

    ''' <summary>
    ''' Here _stFieldName is the referenced table, and the column is ID_&lt;table&gt;, with
    ''' _&lt;order&gt; appended when _strFieldOrder is not empty; this allows several keys to the
    ''' same table. Example: ("T_A", "USERS", "2") gives FK_T_A_USERS_2 on ID_USERS_2 referencing
    ''' dbo.USERS(ID); with "" it gives FK_T_A_USERS on ID_USERS.
    ''' </summary>
    Public Shared Function CreateSQLcommandAddTabelleFK(_strTableName As String, _stFieldName As String, _strFieldOrder As String) As String
        Return " ALTER TABLE dbo." & _strTableName & "  WITH CHECK ADD  CONSTRAINT FK_" & _strTableName & "_" & _stFieldName & IIf(_strFieldOrder = "", "", "_" & _strFieldOrder) & " FOREIGN KEY(" & "ID_" & _stFieldName & IIf(_strFieldOrder = "", "", "_" & _strFieldOrder) & ")" & vbCrLf &
               " REFERENCES dbo." & _stFieldName & "(ID)" & vbCrLf & vbCrLf &
               " ALTER TABLE dbo." & _strTableName & " CHECK CONSTRAINT FK_" & _strTableName & "_" & _stFieldName & IIf(_strFieldOrder = "", "", "_" & _strFieldOrder)
    End Function


    ''' <summary>
    ''' Drops the constraint named by CreateSQLcommandAddFK. DROP without a keyword is read by SQL
    ''' Server as DROP CONSTRAINT.
    ''' </summary>
    Public Shared Function CreateSQLcommandDeleteFK(_strTableName As String, _stFieldName As String) As String
        Return " ALTER TABLE " & _strTableName & " DROP FK_" & _strTableName & "_T_GEO_TYP_RELTABLE_" & _stFieldName
    End Function
    ''' <summary>
    ''' Expects the column name, not the table name. It removes the first three characters (the ID_
    ''' prefix) to rebuild the name from CreateSQLcommandAddTabelleFK. Example: ("T_A",
    ''' "ID_USERS_2") gives FK_T_A_USERS_2. Remove throws ArgumentOutOfRangeException for names
    ''' shorter than three characters.
    ''' </summary>
    Public Shared Function CreateSQLcommandDeleteTabelleFK(_strTableName As String, _stFieldName As String) As String
        Return " ALTER TABLE " & _strTableName & " DROP FK_" & _strTableName & "_" & _stFieldName.Remove(0, 3)
    End Function

    ''' <summary>
    ''' Both names are passed through unchanged; the caller supplies the complete old and new
    ''' constraint names.
    ''' </summary>
    Public Shared Function CreateSQLcommandRenameFK(_strFK As String, _strOldFK As String) As String
        Return " EXEC sp_rename '" & _strOldFK & "', '" & _strFK & "'"
    End Function

    ' Geodaten importieren
    Public Shared Function ImportGeoData_Shape(parentFrm As Form, ID_GTO As Integer, TableName As String) As Boolean

        ' Returns True only when one geometry from the chosen .shp file was inserted and confirmed
        ' to the user. A cancelled dialog, an unreadable file, an empty file or an empty grid
        ' choice all return False.
        Dim frmLocalizer As Collection
        Dim strPathfile As String
        Dim obj_Open_Dialog_Settings As New OpenFileDialog

        ' The localized strings are used only for the grid title, under key "1296", in the
        ' multi-object case.
        frmLocalizer = C_Loc.LoadColString(1, "1296", "")

        obj_Open_Dialog_Settings.Filter = "shp|*.shp"
        obj_Open_Dialog_Settings.Title = WfpLocCore.C_Loc.MeldungText("IN-G1-12")
        obj_Open_Dialog_Settings.FileName = ""

        If obj_Open_Dialog_Settings.ShowDialog() <> DialogResult.OK Then Return False

        strPathfile = obj_Open_Dialog_Settings.FileName

        Dim blnRet As Boolean = False

        ' GeoFromShp returns Nothing when the file cannot be read, which the next line turns into
        ' False. Its rows carry the GEO_TYP, SQL_GEO and DESCRIPT columns that
        ' GeoObject_InsertFromShp reads.
        Dim dtGeo As DataTable = C_Map.GeoFromShp(parentFrm, strPathfile)

        If IsNothing(dtGeo) Then Return False

        If dtGeo.Rows.Count = 0 Then
            ' Datei enhält kein Geoobjekt
            C_MssgBox.Meldung("FE-G1-15", ucMssgBoxTyp.Exclamation, "", "")
            Return False
        End If

        ' A single geometry is imported without asking; two or more are offered in a selection
        ' grid.
        If dtGeo.Rows.Count = 1 Then
            If GeoObject_InsertFromShp(dtGeo.Rows(0), ID_GTO, TableName) > 0 Then
                C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information, "", "")
                blnRet = True
            End If
        Else
            ' Datei enhält mehrere Geoobjektte ==>AUSWAHL

            C_MssgBox.Meldung("IN-SD-02", ucMssgBoxTyp.Information, "", "")  ' Es steht mehr als ein Geoobjekt zum Import bereit
            Dim strNO_Select As String = ""
            ' Single selection, so strNO_Select holds at most one chosen value.
            C_Position.GridHelpMultiselect = False

            ' The grid is filled from SQL text built from the table rows; an empty result means
            ' nothing can be shown, so the import stops.
            Dim strDataSql As String = C_Map.GeoShp_DatatableToSql(dtGeo)
            If strDataSql = "" Then Return False

            If C_Position.GridHelp(parentFrm, frmLocalizer("1296"), strNO_Select, strDataSql) Then

                ' The selected value is used as a row index, and VB converts the string to an
                ' Integer. The grid must therefore return the zero-based row position as text; a
                ' non-numeric value raises InvalidCastException.
                If strNO_Select <> "" Then
                    ' Datum Speichern
                    If GeoObject_InsertFromShp(dtGeo.Rows(strNO_Select), ID_GTO, TableName) > 0 Then
                        C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information, "", "")
                        blnRet = True
                    End If
                End If
            End If
        End If

        Return blnRet
    End Function


    ''' <summary>
    ''' Follows the same dialog, one-object or grid flow as ImportGeoData_Shape. It also reads the
    ''' file, hands it to SaveGeoData_ImpFile and passes the file name on, so the original is
    ''' recorded in GEO_POSITION_ORIG.
    ''' </summary>
    Public Shared Function ImportGeoData_KML(parentFrm As Form, ID_GTO As Integer, TableName As String) As Boolean

        Dim frmLocalizer As Collection
        Dim obj_Open_Dialog_Settings As New OpenFileDialog

        frmLocalizer = C_Loc.LoadColString(1, "1296", "")

        obj_Open_Dialog_Settings.Filter = "kml|*.kml"
        obj_Open_Dialog_Settings.Title = WfpLocCore.C_Loc.MeldungText("IN-G1-01")
        obj_Open_Dialog_Settings.FileName = ""

        If obj_Open_Dialog_Settings.ShowDialog() <> DialogResult.OK Then Return False

        ' fInfo.Name is the file name with its extension but without the folder, and it is what
        ' gets stored as the document name.
        Dim fInfo As FileInfo = New FileInfo(obj_Open_Dialog_Settings.FileName)

        ' aktuelle KML-File zum Speichern in GEO auslesen
        Dim fs As FileStream = New FileStream(obj_Open_Dialog_Settings.FileName, FileMode.Open, FileAccess.Read)
        Dim Buff_KMLFile(fs.Length) As Byte
        fs.ReadExactly(Buff_KMLFile, 0, fs.Length)
        fs.Close()

        ' Datei zwischenespeichern
        C_Stammdaten.SaveGeoData_ImpFile(obj_Open_Dialog_Settings.FileName)

        Dim strFilee As String = LanviVo.C_SharedData.WindowsTempPath & Replace(fInfo.Name, ".", "_") & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".xml"

        ' Rows from GeoFromKML carry the COORDINATE and TYP columns parsed by
        ' GeoObject_InsertFromKLM.
        Dim dtGeo As DataTable = C_Map.GeoFromKML(obj_Open_Dialog_Settings.FileName)
        Dim blnRet As Boolean = False

        If dtGeo.Rows.Count = 0 Then
            ' KML-Datei enhält kein Geoobjekt
            C_MssgBox.Meldung("FE-G1-15", ucMssgBoxTyp.Exclamation, "", "")
            Return False
        End If

        If dtGeo.Rows.Count = 1 Then
            ' The return value is the new GEO_GTO_KARTE ID; any value above 0 counts as success.
            If GeoObject_InsertFromKLM(dtGeo.Rows(0), fInfo.Name, ID_GTO, TableName) > 0 Then
                C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information, "", "")
                blnRet = True
            End If
        Else
            ' KML-Datei enhält mehrere Geoobjektte ==>AUSWAHL

            C_MssgBox.Meldung("IN-SD-02", ucMssgBoxTyp.Information, "", "")  ' Es steht mehr als ein Geoobjekt zum Import bereit
            Dim strNO_Select As String = ""
            ' Single selection, so strNO_Select holds one position that is used as a row index
            ' below.
            C_Position.GridHelpMultiselect = False

            Dim strDataSql As String = C_Map.GeoKML_DatatableToSql(dtGeo)
            If strDataSql = "" Then Return False

            ' A row is imported only when GridHelp returns True and strNO_Select is left
            ' non-empty.
            If C_Position.GridHelp(parentFrm, frmLocalizer("1296"), strNO_Select, strDataSql) Then

                If strNO_Select <> "" Then
                    ' Datum Speichern
                    If GeoObject_InsertFromKLM(dtGeo.Rows(strNO_Select), fInfo.Name, ID_GTO, TableName) > 0 Then
                        C_MssgBox.Meldung("IN-GL-23", ucMssgBoxTyp.Information, "", "")
                        blnRet = True
                    End If
                End If
            End If
        End If
        Return blnRet
    End Function

    ''' <summary>
    ''' IDGeoPos = 0 creates a new object: a GEO_GTO_KARTE row, a GEO_POSITION row and then a link
    ''' between them, with name and tooltip. A non-zero IDGeoPos rewrites only the geometry of that
    ''' existing position. The polygon and line cases take the name and tooltip from the first point
    ''' only.
    ''' </summary>
    Public Shared Sub GeoObject_Save(geoTyp As String, IDGeoPos As Integer, lPoints As List(Of C_GmapPoint), ID_GTO As Integer, TableName As String)

        ' For a new object it inserts a GEO_GTO_KARTE row of the given TYP and returns its
        ' SCOPE_IDENTITY; the text is converted to Integer on return. For an existing object it
        ' finds the map row already linked to IDGeoPos, or returns 0 if there is none.
        Dim GetIDGeoTypkarte = Function(TYP As String) As Integer
                                   Dim strSQL As String
                                   Dim ID_Return As Integer = 0

                                   If IDGeoPos = 0 Then
                                       ' Neu
                                       ID_Return = C_Data.Table(" INSERT INTO GEO_GTO_KARTE   (GTO_ID, GTO_TABLE_NAME, TYP,ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG) " &
                                                            " VALUES ( " & ID_GTO & " , '" & TableName & "' ,'" & TYP & "', " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE(), GETDATE()  ) " &
                                                             "SELECT SCOPE_IDENTITY()  ").Rows(0).Item(0).ToString
                                       Return ID_Return
                                   End If

                                   ' ID_Return aus DB suchen
                                   strSQL = " select ID from GEO_GTO_KARTE where ID_GEO_POSITION =0" & IDGeoPos

                                   ' The query reads "ID_GEO_POSITION =0" followed by the ID; for
                                   ' example 57 gives =057, which the server reads as the number
                                   ' 57.
                                   Dim dtKarte As DataTable = C_Data.Table(strSQL)
                                   If dtKarte.Rows.Count > 0 Then
                                       ID_Return = dtKarte.Rows(0).Item("ID")
                                   End If

                                   Return ID_Return
                               End Function

        ' strSQLComand is a geometry expression that is embedded as given. A new row returns its
        ' ID through OUTPUT INSERTED.ID. An existing row has its GEO and change columns updated,
        ' and IDGeoPos is returned unchanged.
        Dim GetIDGeoPosition = Function(strSQLComand As String) As Integer
                                   Dim strSQL As String = ""

                                   If IDGeoPos = 0 Then
                                       strSQL = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " & " OUTPUT INSERTED.ID " & $" VALUES({C_SharedData.ID_User},{C_SharedData.ID_User}, GETDATE(), GETDATE(),{strSQLComand} )  "
                                       Return C_Data.Table(strSQL).AsEnumerable.ElementAtOrDefault(0).Item(0)
                                   Else
                                       strSQL = "UPDATE GEO_POSITION SET DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG= " & " " & C_SharedData.ID_User & " , GEO = " & strSQLComand & " WHERE ID=" & IDGeoPos
                                       C_Data.ExecuteSQL(strSQL)
                                   End If

                                   Return IDGeoPos
                               End Function

        ' An empty point list writes nothing, not even a map row.
        If lPoints.Count = 0 Then Exit Sub

        ' Decides below whether the link UPDATE runs. Existing objects are already linked, and
        ' their name and tooltip are not rewritten.
        Dim IsNew As Boolean = (IDGeoPos = 0)

        Dim lGeoPoint As List(Of GeoPoint) = New List(Of GeoPoint)

        ' Copies the points in the same order and with the same latitude and longitude, so
        ' lGeoPoint(i) always matches lPoints(i) before any ring closing.
        For i As Integer = 0 To lPoints.Count - 1
            lGeoPoint.Add(New GeoPoint(lPoints(i).Latitude, lPoints(i).Longtitude))
        Next

        Dim strGOName As String = ""
        Dim strGOTooltop As String = ""

        Select Case geoTyp
            Case "POLYGON"    ' Poligon

                ' Closes the ring by appending a copy of the first point when it differs from the
                ' last, for example A,B,C becomes A,B,C,A. Only lGeoPoint grows; lPoints keeps its
                ' count.
                If lPoints(0).Latitude <> lPoints(lPoints.Count() - 1).Latitude OrElse lPoints(0).Longtitude <> lPoints(lPoints.Count() - 1).Longtitude Then
                    ' neuen Punkt am Ende einfügen
                    lGeoPoint.Add(New GeoPoint(lPoints(0).Latitude, lPoints(0).Longtitude))
                End If

                ' The SRID comes from the STANDART_SRID option, so stored geometry uses the
                ' configured system rather than WGS84.
                Dim strSQL As String = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Polygon(lGeoPoint)

                strGOTooltop = lPoints(0).Tooltip
                strGOName = lPoints(0).Name

                ' The map row is fetched or created before the position, so that both IDs are
                ' known for the link UPDATE. For existing objects the lookup relies on the
                ' ID_GEO_POSITION link written when the object was created.
                Dim ID_TypKarte As Integer = GetIDGeoTypkarte("POLYGON")
                Dim ID_Pos As Integer = GetIDGeoPosition(strSQL)


                If IsNew Then  ' Insert
                    C_Data.ExecuteSQL(" UPDATE GEO_GTO_KARTE SET " &
                                      $" BESCHREIBUNG = {strGOName.ToSQL}, TOOLTIP= {strGOTooltop.ToSQL}" &
                                      $", ID_GEO_POSITION = {ID_Pos} WHERE ID = " & ID_TypKarte)
                End If

            Case "LINE"
                strGOTooltop = lPoints(0).Tooltip
                strGOName = lPoints(0).Name

                Dim strSQL As String = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID")).GetSQL_Geometry_Line(lGeoPoint)

                ' The caller passes "LINE", but the map row stores "LINESTRING", the same TYP the
                ' imports write and the tag LoadGeoObjects assigns to routes.
                Dim ID_TypKarte As Integer = GetIDGeoTypkarte("LINESTRING")
                Dim ID_Pos As Integer = GetIDGeoPosition(strSQL)

                If IsNew Then  ' Insert
                    C_Data.ExecuteSQL(" UPDATE GEO_GTO_KARTE SET " &
                                       $" BESCHREIBUNG = {strGOName.ToSQL}, TOOLTIP= {strGOTooltop.ToSQL}" &
                                      $", ID_GEO_POSITION = {ID_Pos} WHERE ID = " & ID_TypKarte)
                End If
            Case Else

                ' Any geoTyp other than TEXT, SYMBOL or PICTURE is stored as POI.
                Dim strTypKarten As String = "POI"
                Select Case geoTyp
                    Case "TEXT"
                        strTypKarten = "TEXT"
                    Case "SYMBOL"
                        strTypKarten = "SYMBOL"
                    Case "PICTURE"
                        strTypKarten = "PICTURE"
                End Select

                Dim geoD As C_GeoData = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))

                ' Each point is handled as its own object. When IDGeoPos is 0, each iteration
                ' creates its own map row and position row.
                For i As Integer = 0 To lGeoPoint.Count - 1

                    Dim strPointName As String = lPoints(i).Name
                    Dim strSQL As String = geoD.GetSQL_Geometry_Point(lGeoPoint(i))

                    strGOTooltop = lPoints(i).Tooltip
                    strGOName = lPoints(i).Name
                    Dim ID_TypKarte As Integer = GetIDGeoTypkarte(strTypKarten)
                    Dim ID_Pos As Integer = GetIDGeoPosition(strSQL)

                    If IsNew Then  ' Insert
                        C_Data.ExecuteSQL(" UPDATE GEO_GTO_KARTE SET " & $" BESCHREIBUNG = {strGOName.ToSQL}, TOOLTIP= {strGOTooltop.ToSQL}" & $", ID_GEO_POSITION = {ID_Pos} WHERE ID = " & ID_TypKarte)
                    End If

                    ' Symbol name and image are written after the link. The symbol text has its
                    ' quotes doubled for the literal, and the image is bound as the varbinary
                    ' parameter IMG.
                    If geoTyp = "SYMBOL" Then
                        C_Data.ExecuteSQL("UPDATE GEO_GTO_KARTE SET SYMBOL ='" & Replace(lPoints(i).Symbol, "'", "''") & "' WHERE ID =0" & ID_TypKarte)
                    ElseIf geoTyp = "PICTURE" Then
                        C_Data.ExecuteSQL("UPDATE GEO_GTO_KARTE SET POI_PICTURE =@IMG WHERE ID =0" & ID_TypKarte, C_Data.ParBindVarBinary("IMG", lPoints(i).MapImage))
                    End If

                Next

        End Select

    End Sub

    Public Shared Sub GeoObject_Delete(geoDataTag As ZenroRa.GeoTag)
        ' Acts only when the tag holds a numeric ID. The position ID is read before the map row is
        ' deleted, because that row holds the only link to it.
        If IsNumeric(geoDataTag.ID_TABLE_GEO) Then
            Dim dt As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM GEO_GTO_KARTE WHERE ID = 0" & geoDataTag.ID_TABLE_GEO)
            C_Data.ExecuteSQL(" DELETE FROM GEO_GTO_KARTE WHERE ID =0" & geoDataTag.ID_TABLE_GEO)
            For i As Integer = 0 To dt.Rows.Count - 1
                ' If ID_GEO_POSITION is NULL, ToString gives an empty string and the "0" prefix
                ' makes the statement "ID =0" rather than invalid SQL.
                C_Data.ExecuteSQL(" DELETE FROM GEO_POSITION WHERE ID =0" & dt.Rows(i).Item(0).ToString)
            Next
        End If

    End Sub


    ' GeoObkekt in Datenbank speichern(Kml)
    Private Shared Function GeoObject_InsertFromKLM(dr As DataRow, strFileName As String, ID_GTO As Integer, TableName As String) As Integer
        ' Parses KML coordinates, written as space-separated "lon,lat[,alt]" tuples. Example:
        ' "8.5,47.3,0 8.6,47.4,0" gives the WKT list "8.5 47.3,8.6 47.4" and GeoPoints (47.3, 8.5)
        ' and (47.4, 8.6). Altitude is dropped, and tuples with fewer than two parts are skipped.
        Dim RedID As Integer = 0

        Dim strGeo As String = dr("COORDINATE").ToString
        strGeo = Trim(strGeo)

        ' Splitting on single spaces leaves empty entries where spaces are doubled; the test below
        ' skips them.
        Dim arGeoPoint() As String = strGeo.Split(" ")

        strGeo = ""

        Dim lGeoPoint As List(Of GeoPoint) = New List(Of GeoPoint)

        For i As Integer = 0 To arGeoPoint.Length - 1
            If arGeoPoint(i) <> "" Then

                Dim strPoint() As String = arGeoPoint(i).Split(",")

                If strPoint.Length >= 2 Then
                    strGeo &= IIf(strGeo = "", "", ",") & strPoint(0) & " " & strPoint(1)
                    ' GeoPoint takes latitude first, so the two parts are swapped compared with
                    ' the KML and WKT order of longitude then latitude.
                    Dim objGeoPoint As GeoPoint = New GeoPoint(strPoint(1), strPoint(0))
                    lGeoPoint.Add(objGeoPoint)
                End If
            End If
        Next

        ' Quotes are doubled because strGeo is placed inside an SQL string literal below.
        strGeo = Replace(strGeo, "'", "''")

        Dim strSQL_Geo As String = ""
        Dim strSQL_Typ As String = ""
        Dim GeoData As C_GeoData = New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
        Dim strSQL_GeoBin As String = ""

        ' The TYP values Polygon, Point and LineString are compared case-sensitively.
        If dr("TYP").ToString = "Polygon" Then
            strSQL_Typ = "POLYGON"
            ' Each import builds two forms of the geometry. The WKT built from the file
            ' coordinates with SRID 4326 goes into GEO_POSITION_ORIG, and the geometry from
            ' C_GeoData in the configured SRID goes into GEO_POSITION.
            strSQL_Geo = " geometry::STGeomFromText('POLYGON ((" & strGeo & "))',4326)"
            strSQL_GeoBin = GeoData.GetSQL_Geometry_Polygon(lGeoPoint)   'Geobinary erzeugen

        ElseIf dr("TYP").ToString = "Point" Then
            strSQL_Typ = "POI"
            strSQL_Geo = " geometry::STGeomFromText('POINT (" & strGeo & ")',4326)"
            ' A point uses only the first parsed coordinate.
            strSQL_GeoBin = GeoData.GetSQL_Geometry_Point(lGeoPoint.Item(0)) 'Geobinary erzeugen

        ElseIf dr("TYP").ToString = "LineString" Then
            strSQL_Typ = "LINESTRING"
            strSQL_Geo = " geometry::STGeomFromText('LINESTRING (" & strGeo & ")',4326)"
            strSQL_GeoBin = GeoData.GetSQL_Geometry_Line(lGeoPoint) 'Geobinary erzeugen
        End If

        Dim strSQL As String

        'INSERT GEO_POSITION_ORIG
        strSQL = "INSERT INTO GEO_POSITION_ORIG " &
                 " ( GEO ,DATUM,DATUM_ANDERUNG,ID_USERS,ID_USERS_ANDERUNG,ID_ACL,DOKUMENT)" &
                 " VALUES ( " & strSQL_Geo & ", GETDATE() , GETDATE() ," & C_SharedData.ID_User & "," & C_SharedData.ID_User & "," & C_SharedData.ID_ACL & ",'" & Replace(strFileName, "'", "''") & "') " &
                 " SELECT SCOPE_IDENTITY() "
        ' The three inserts are chained through SCOPE_IDENTITY: original, then position with
        ' ID_GEO_POSITION_ORIG, then map row with ID_GEO_POSITION. Each step needs the ID from the
        ' previous one.
        Dim ID_GEO_POSITION_ORIG As Integer = C_Data.Table(strSQL).Rows(0).Item(0)

        ' Insert in Tabelle GEO_POSITION
        strSQL = "INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG , ID_GEO_POSITION_ORIG ,GEO) " &
                 " VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & ID_GEO_POSITION_ORIG & " , " & strSQL_GeoBin & ") " &
                 " SELECT SCOPE_IDENTITY() "

        Dim ID_GEO_POSITION As Integer = C_Data.Table(strSQL).Rows(0).Item(0)

        ' Insert in Tabelle GEO_GTO_KARTE
        RedID = C_Data.Table(" INSERT INTO GEO_GTO_KARTE   (GTO_ID, GTO_TABLE_NAME ,ID_USERS, ID_USERS_ANDERUNG ,DATUM, DATUM_ANDERUNG,TYP, ID_GEO_POSITION ) " &
                             " VALUES ( " & ID_GTO & " ,'" & TableName & "' ," & C_SharedData.ID_User & ", " & C_SharedData.ID_User & ",  " &
                             " GETDATE() , GETDATE() ,'" & strSQL_Typ & "' ," & ID_GEO_POSITION & " ) " &
                             " SELECT SCOPE_IDENTITY()").Rows(0).Item(0)


        Return RedID
    End Function

    ' GeoObkekt in Datenbank speichern(Shape-File)
    Private Shared Function GeoObject_InsertFromShp(drData As DataRow, ID_GTO As Integer, TableName As String) As Integer
        ' strTyp starts as the raw GEO_TYP and keeps that value only for the error message of an
        ' unknown type.
        Dim strTyp As String = drData("GEO_TYP").ToString
        Dim strSQL_Geo As String = drData("SQL_GEO").ToString
        Dim strBeschreibung As String
        Dim ID_GEO_POSITION As Integer
        Dim ID_GeoTypKarte As Integer

        ' Case-insensitive mapping: point and multipoint become POI, line and linestring become
        ' LINESTRING, and polygon becomes POLYGON. Any other type shows a message and returns 0,
        ' which the importers treat as failure.
        Select Case drData("GEO_TYP").ToString.ToLower
            Case "point", "MULTIPOINT".ToLower
                strTyp = "POI"

            Case "line", "LINESTRING".ToLower
                strTyp = "LINESTRING"

            Case "polygon"
                strTyp = "POLYGON"

            Case Else
                C_MssgBox.Meldung("FE-GL-23{" & strTyp & "}", ucMssgBoxTyp.Exclamation, "", "")
                Return 0
        End Select

        ' The description is cut to 200 characters and has its quotes doubled below; an empty
        ' description is stored as NULL.
        strBeschreibung = drData("DESCRIPT").ToString

        ' Insert in Tabelle GEO_POSITION
        ID_GEO_POSITION = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG,GEO) " &
                                       " VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " & strSQL_Geo & ") " &
                                       " SELECT SCOPE_IDENTITY() ").Rows(0).Item(0)

        ' Insert in Tabelle GEO_GTO_KARTE
        ID_GeoTypKarte = C_Data.Table(" INSERT INTO GEO_GTO_KARTE   (GTO_ID, GTO_TABLE_NAME, TYP, BESCHREIBUNG, ID_USERS,ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG) " &
                                      " VALUES ( " & ID_GTO & " , '" & TableName & "' ,'" & strTyp & "', " & If(strBeschreibung = "", "NULL", "'" & Replace(Left(strBeschreibung, 200), "'", "''") & "'") & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE(), GETDATE()  ) " &
                                      "SELECT SCOPE_IDENTITY()  ").Rows(0).Item(0).ToString


        ' Update GEO_GTO_KARTE -Tabelle
        C_Data.ExecuteSQL("UPDATE GEO_GTO_KARTE   SET ID_GEO_POSITION = " & ID_GEO_POSITION & " WHERE ID = " & ID_GeoTypKarte)

        ' Returns the new GEO_GTO_KARTE ID. Unlike the KML path, the position is inserted first
        ' and linked by a separate UPDATE.
        Return ID_GeoTypKarte

    End Function

#Region "Geo-Objekte in Map laden "
    ''' <summary>
    ''' Laden der Geodaten eine Nummerkreises
    ''' </summary>
    ''' <param name="gOverlay">Overlay</param>
    Public Shared Sub LoadGeoObjects(dt As DataTable, ByRef gOverlay As GMapOverlay)

        ' Signatur der Fläche auslesen
        Dim dtGeoSignature As DataTable = DorlaVex.C_Data.Table("SELECT ID,KURZ, LANG, TYP,BKG_COLOR,BKG_TRANSP,BORDER_COLOR,BORDER_WIDTH " _
                                       & " FROM T_GEO_SIGNATURE WHERE UNZULASSIG =0")

        ' Returns True only when SignatureId matches a loaded signature with a fill colour.
        ' Colours are "r,g,b" text; ReDim Preserve forces exactly three parts, and a missing part
        ' converts to 0, so "255" gives 255,0,0 and "1,2,3,4" gives 1,2,3. BKG_TRANSP is the alpha
        ' value, and the "0" prefix turns an empty value into 0. Alpha outside 0 to 255 makes
        ' FromArgb throw.
        Dim LoadPolygonApearance_Karte = Function(pol As GMapPolygon, SignatureId As Integer) As Boolean

                                             If SignatureId = 0 Then Return False

                                             If dtGeoSignature.Rows.Count = 0 Then Return False

                                             ' The signature table is loaded once per call and
                                             ' only holds rows with UNZULASSIG = 0, so a
                                             ' disallowed signature counts as not found. Field(Of
                                             ' Integer) requires ID to be an int column.
                                             Dim drSignature As DataRow = dtGeoSignature.AsEnumerable.Where(Function(r) r.Field(Of Integer)("ID") = SignatureId).FirstOrDefault

                                             If drSignature Is Nothing Then
                                                 Return False
                                             Else

                                                 ' Cancas einfärbe( Fill)
                                                 If drSignature("BKG_COLOR").ToString = "" Then Return False
                                                 Dim arRGB() As String = Split(drSignature("BKG_COLOR"), ",")
                                                 ReDim Preserve arRGB(2)
                                                 Dim CanvasColor As System.Drawing.Color = System.Drawing.Color.FromArgb(CInt("0" & drSignature("BKG_TRANSP").ToString), CInt(arRGB(0)), CInt(arRGB(1)), CInt(arRGB(2)))

                                                 ' Rand einfärbe(Stroke)
                                                 arRGB = Split(drSignature("BORDER_COLOR").ToString, ",")
                                                 ReDim Preserve arRGB(2)
                                                 Dim StrokeColor As System.Drawing.Color = System.Drawing.Color.FromArgb(CInt(arRGB(0)), CInt(arRGB(1)), CInt(arRGB(2)))

                                                 pol.Fill = New SolidBrush(CanvasColor)
                                                 ' The "0" prefix turns an empty BORDER_WIDTH into a
                                                 ' pen width of 0 instead of a conversion error.
                                                 pol.Stroke = New Pen(StrokeColor, CSng("0" & drSignature("BORDER_WIDTH").ToString))

                                                 Return True
                                             End If
                                         End Function

        ' Same lookup as the polygon version, but routes only get a stroke, so an empty
        ' BORDER_COLOR rather than BKG_COLOR decides the False result.
        Dim LoadLineApearance_Karte = Function(route As GMapRoute, SignatureId As Integer) As Boolean

                                          If SignatureId = 0 Then Return False

                                          If dtGeoSignature.Rows.Count = 0 Then Return False

                                          Dim drSignature As DataRow = dtGeoSignature.AsEnumerable.Where(Function(r) r.Field(Of Integer)("ID") = SignatureId).FirstOrDefault


                                          If drSignature Is Nothing Then
                                              Return False
                                          Else

                                              ' Rand einfärbe(Stroke)
                                              If drSignature("BORDER_COLOR").ToString = "" Then Return False
                                              Dim arRGB() As String = Split(drSignature("BORDER_COLOR"), ",")
                                              ReDim Preserve arRGB(2)
                                              Dim StrokeColor As System.Drawing.Color = System.Drawing.Color.FromArgb(CInt(arRGB(0)), CInt(arRGB(1)), CInt(arRGB(2)))
                                              route.Stroke = New Pen(StrokeColor, CSng("0" & drSignature("BORDER_WIDTH").ToString))
                                              Return True
                                          End If
                                      End Function

        ' Declared outside the Try block so the Catch can name the row that failed.
        Dim i As Integer = 0

        Try

            For i = 0 To dt.Rows.Count - 1

                'Konvertieren in WGS84
                Dim geoObject As GeoObject = New C_GeoData(CInt("4326")).ConvertToWGS84(dt.Rows(i)("GEO_BINARY"), dt.Rows(i)("SRID"))

                If Not geoObject.IsEmpty Then
                    If geoObject.GeoTyp = "POINT" Then ' Positionsdaten sind vom Typ POINT
                        ' A point uses the first coordinate of the first element.
                        Dim geoPosi As PointLatLng = New PointLatLng(geoObject.GeoElements(0).geoPoints(0).Wgs84_Latit, geoObject.GeoElements(0).geoPoints(0).Wgs84_Longit)

                        ' Order of precedence: TEXT type first, then IS_SYMBOL, then IS_IMAGE, and
                        ' otherwise a plain marker.
                        If dt.Rows(i)("TYP").ToString = "TEXT" Then
                            ' Geo-TextField
                            C_GMapComm.SetTextfield(geoPosi, dt.Rows(i)("INFO").ToString, New GeoTagPOI("TEXT", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString}, gOverlay)
                        Else
                            If dt.Rows(i)("IS_SYMBOL") Then
                                ' Geosymbol
                                C_GMapComm.SetPoint(geoPosi, dt.Rows(i)("INFO").ToString, New GeoTagPOI("SYMBOL", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString, .IsSymbol = True, .SymbolName = dt.Rows(i)("SYMBOL").ToString}, gOverlay, GMarkerGoogle.GetGMarkerTypeByName(dt.Rows(i)("SYMBOL").ToString))
                            Else
                                If dt.Rows(i)("IS_IMAGE") Then
                                    ' Geoimage
                                    C_GMapComm.SetPoint(geoPosi, dt.Rows(i)("INFO").ToString, New GeoTagPOI("PICTURE", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString, .IsImage = True, .Image = dt.Rows(i)("POI_PICTURE")}, gOverlay,
                                                      GMarkerGoogleType.lightblue1Pushpin)
                                Else

                                    ' Normaler Marker auf der Karte hinzufügen
                                    Dim locMarker As GMapMarker = C_GMapComm.SetPoint(geoPosi, dt.Rows(i)("INFO").ToString, New GeoTagPOI("POINT", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString}, gOverlay)

                                    ' Only plain markers get the default point appearance here.
                                    C_Map.SetPoiAppearance(locMarker, True)

                                    Dim objGoogleMarker As GMarkerGoogle = locMarker
                                End If

                            End If

                        End If

                    ElseIf geoObject.GeoTyp = "POLYGON" Then
                        ' Each element of the geometry becomes its own GMapPolygon, and all of
                        ' them carry the same tag values from the row.
                        For i1 As Integer = 0 To geoObject.GeoElements.Count - 1
                            Dim geoPosi As List(Of PointLatLng) = New List(Of PointLatLng)()
                            For ip As Integer = 0 To geoObject.GeoElements(i1).geoPoints.Count - 1
                                Dim PositionPunte As PointLatLng
                                PositionPunte.Lat = geoObject.GeoElements(i1).geoPoints(ip).Wgs84_Latit
                                PositionPunte.Lng = geoObject.GeoElements(i1).geoPoints(ip).Wgs84_Longit
                                geoPosi.Add(PositionPunte)
                            Next

                            Dim locPolygon As GMapPolygon = New GMapPolygon(geoPosi, "VerbindungsPolygon") With {.Tag = New GeoTagPOI("POLYGON", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString},
                                                                                     .IsHitTestVisible = True, .TextPolygon = dt.Rows(i)("INFO").ToString}

                            ' The "0" prefix turns an empty signature into 0, for which the lambda
                            ' returns False; "12" becomes "012", which converts to 12. A polygon
                            ' styled by a signature is locked with AllowChangeAppearance = False,
                            ' and any other polygon gets the default appearance.
                            If LoadPolygonApearance_Karte(locPolygon, "0" & dt.Rows(i)("ID_T_GEO_SIGNATURE").ToString) Then
                                DirectCast(locPolygon.Tag, GeoTagPOI).AllowChangeAppearance = False
                            Else
                                C_Map.SetPolygonAppearance(locPolygon, True)
                            End If

                            gOverlay.Polygons.Add(locPolygon)
                        Next

                    ElseIf geoObject.GeoTyp = "LINE" Then

                        ' Each line element becomes its own GMapRoute with the same tag values.
                        For i1 As Integer = 0 To geoObject.GeoElements.Count - 1

                            Dim geoPosi As List(Of PointLatLng) = New List(Of PointLatLng)()

                            For i2 As Integer = 0 To geoObject.GeoElements(i1).geoPoints.Count - 1
                                Dim PositionPunte As PointLatLng
                                PositionPunte.Lat = geoObject.GeoElements(i1).geoPoints(i2).Wgs84_Latit
                                PositionPunte.Lng = geoObject.GeoElements(i1).geoPoints(i2).Wgs84_Longit
                                geoPosi.Add(PositionPunte)
                            Next

                            Dim locLine As GMapRoute = New GMapRoute(geoPosi, "VerbindungsPolygon") With {.Tag = New GeoTagPOI("LINESTRING", dt.Rows(i)("ID_TABLE_GEO").ToString, dt.Rows(i)("ID_TABLE").ToString, dt.Rows(i)("ID_GEO_POSITION").ToString) With {.Name = dt.Rows(i)("NAME").ToString},
                                                                                     .IsHitTestVisible = True}

                            ' Routes without a matching signature keep their default pen, since
                            ' this branch has no fallback call.
                            If LoadLineApearance_Karte(locLine, "0" & dt.Rows(i)("ID_T_GEO_SIGNATURE").ToString) Then
                                DirectCast(locLine.Tag, GeoTagPOI).AllowChangeAppearance = False
                            End If

                            gOverlay.Routes.Add(locLine)
                        Next
                    End If

                End If

            Next


        Catch ex As Exception
            ex.ToString()
            ' Any error ends the whole loop. Objects added before the failing row stay on the
            ' overlay, and the message names that row's ID_TABLE_GEO.
            C_MssgBox.ucMssgBox("Fehler Geoobjekte [ ID: " & dt.Rows(i)("ID_TABLE_GEO").ToString & "]: " & vbCrLf & ex.Message, ucMssgBoxTyp.Exclamation, "", "")
        End Try

    End Sub

#End Region


End Class
