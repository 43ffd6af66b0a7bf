' Imports a freight-letter XML file into the FB_ tables and then derives a CIM record with its EVU
' segments from the imported data. Import_Frachtbrief checks and reads the file into a DataSet. It
' inserts the frachtbriefe row first to obtain the parent ID, then inserts each allowed child
' table with that ID as foreign key, and finally stores the XML and any same-named PDF as binary
' columns. Import_CIM takes that parent ID, runs stored procedures and can rebuild CIM_EVU rows
' through Import_CIM_EVU. StrErrMessage, filePath and the two ID fields are instance state:
' filePath must be set before ImportTable runs, because SpecialColumnsGetValue reloads the file
' from it.
Imports System.IO
Imports Microsoft.Data.SqlClient
Imports SoltaRo.DALLogistik
Imports CalbeTra

Public Class C_CIM_FB_Imp
    ''' <summary>
    ''' ID returned by the insert of the frachtbriefe row; 0 means no header row was inserted in the
    ''' current import. It becomes the foreign key for child tables and the target of the
    ''' file-storing updates.
    ''' </summary>
    Dim FB_Frachbriefe_ID As Integer = 0
    ''' <summary>
    ''' Set by Import_CIM from the first row of the stored procedure result; 0 means no CIM was
    ''' produced.
    ''' </summary>
    Dim CIM_ID As Integer = 0
    ''' <summary>
    ''' Path of the file being imported, kept so that SpecialColumnsGetValue can reload the same XML
    ''' while ImportTable is running.
    ''' </summary>
    Dim filePath As String = ""

    ''' <summary>
    ''' Empty means no error. Only Import_Frachtbrief clears it, so a message set by a later
    ''' MoveFile or Import_CIM call stays until the next import starts.
    ''' </summary>
    Public Property StrErrMessage As String

    ''' <summary>
    ''' Liefert True zurück, wenn keine Fehlermeldung vorliegt.
    ''' </summary>
    Public ReadOnly Property IsValid As Boolean
        Get
            ' In Visual Basic, Nothing compares equal to "", so an instance whose message was
            ' never set also counts as valid.
            Return StrErrMessage = ""
        End Get
    End Property

    ''' <summary>
    ''' Gibt die importierte Frachtbriefe "ID" zurück.
    ''' </summary>
    Public ReadOnly Property ID_FB_Frachbriefe As Integer
        Get
            Return FB_Frachbriefe_ID
        End Get
    End Property

    ''' <summary>
    ''' Gibt die importierte CIM "ID" zurück.
    ''' </summary>
    Public ReadOnly Property ID_CIM As Integer
        Get
            Return CIM_ID
        End Get
    End Property

    ''' <summary>
    ''' Die Methode importiert eine Frachtbriefe-XML-Datei.
    ''' </summary>
    ''' <param name="_filePath">Pfad zur XML-Datei.</param>
    ''' <returns>"True", wenn der Import erfolgreich, sonst "False".</returns>
    Public Function Import_Frachtbrief(_filePath As String) As Boolean
        ' Clears the outcome of any previous call, because callers read ID_FB_Frachbriefe and
        ' StrErrMessage after this method returns.
        StrErrMessage = ""
        FB_Frachbriefe_ID = 0
        CIM_ID = 0
        filePath = _filePath

        ' The existence test runs first because IsFrachtbrief returns False on any load error,
        ' which would otherwise report a missing file as a structure error.
        If Not File.Exists(filePath) Then
            StrErrMessage = "Datei existiert nicht [" & filePath & "]"
            Return False
        ElseIf Not IsFrachtbrief(filePath) Then
            StrErrMessage = "Ungültige XML-Struktur für Frachtbriefe [" & filePath & "]"
            Return False
        End If

        '----- XML readen
        Dim ds As New DataSet
        ' ReadXml infers the tables from the element nesting and adds generated key columns such
        ' as andere_befoerderer_Id. The SQL joins in Import_CIM_EVU depend on these columns once
        ' they are stored.
        Try
            Using fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                ds.ReadXml(fs)
            End Using
        Catch ex As Exception
            StrErrMessage = "Frachtbriefe XML [" & filePath & "]" & vbCrLf & ex.Message
            Return False
        End Try

        ' Whitelist of target SQL table names. A DataSet table is imported only when "FB_" plus
        ' its name appears here, ignoring case.
        Dim tableList_ImportAllow As List(Of String) = TableListToImport()

        '----- FB importieren
        If ds.Tables.Contains("frachtbriefe") AndAlso ds.Tables("frachtbriefe").Rows.Count > 0 Then
            FB_Frachbriefe_ID = ImportTable(ds.Tables("frachtbriefe"), 0)
            ' On 0 the import stops. Nothing in this method removes rows that were inserted before
            ' the failure.
            If FB_Frachbriefe_ID = 0 Then Return False
        End If

        '----- FB Details importieren
        For i = 0 To ds.Tables.Count - 1
            Select Case ds.Tables(i).TableName
                Case "frachtbriefe"
                    'None action
                Case Else
                    '----- nur Tabellen importieren, die angegeben ist
                    If tableList_ImportAllow.Contains("FB_" & ds.Tables(i).TableName, StringComparer.OrdinalIgnoreCase) Then
                        ' A failing child table ends the import with False before the XML and PDF
                        ' are stored, and the header row stays in the database.
                        If ImportTable(ds.Tables(i), FB_Frachbriefe_ID) = 0 Then Return False
                    End If

            End Select
        Next
        ' The DataSet is no longer needed: the steps below read the file bytes again from disk.
        ds.Clear()
        ds.Dispose()

        '----- Abholauftrag am JALVEVIA ablegen
        Dim fileName As String = Path.GetFileNameWithoutExtension(filePath)
        ' The status is the text after the last underscore of the file name without its extension.
        ' For example, "abc_42.xml" gives "abc_42", the last underscore at index 3 and the status
        ' "42". A name with no underscore, or ending in one, gives "", and the column is then set
        ' to NULL.
        Dim lastUnderscore As Integer = fileName.LastIndexOf("_"c)
        Dim StrCIM_STATUS As String = ""
        If lastUnderscore >= 0 AndAlso lastUnderscore < fileName.Length - 1 Then StrCIM_STATUS = fileName.Substring(lastUnderscore + 1)
        ' "0{ID}" produces text such as "ID =017", which SQL Server reads as 17. When the status
        ' is empty, the statement uses a literal NULL, so the bound CIM_STATUS parameter is not
        ' referenced.
        C_Data.ExecuteSQL($"UPDATE FB_frachtbriefe  SET FILE_XML =  @DOKUMENT_FILE, FILE_NAME_XML =@FILE_NAME_XML , CIM_STATUS ={If(StrCIM_STATUS = "", "NULL", "@CIM_STATUS")} WHERE ID =0{FB_Frachbriefe_ID}",
                          C_Data.ParBindVarBinary("@DOKUMENT_FILE", GetByteArrayFromFile(filePath)),
                          C_Data.ParBindNVarCh("FILE_NAME_XML", 150, Path.GetFileName(filePath)),
                          C_Data.ParBindNVarCh("CIM_STATUS", 150, StrCIM_STATUS)
                          )

        '----- pdfFile auch versuchen abzulegen
        Dim strPdfFile As String = Path.ChangeExtension(filePath, "pdf")
        If File.Exists(strPdfFile) Then
            C_Data.ExecuteSQL($"UPDATE FB_frachtbriefe  SET FILE_PDF =  @DOKUMENT_FILE, FILE_NAME_PDF =@FILE_NAME_PDF WHERE ID =0{FB_Frachbriefe_ID}",
                              C_Data.ParBindVarBinary("@DOKUMENT_FILE", GetByteArrayFromFile(strPdfFile)),
                              C_Data.ParBindNVarCh("FILE_NAME_PDF", 150, Path.GetFileName(strPdfFile))
                              )
        End If

        ' Every ImportTable failure has already returned False, so reaching this point with 0
        ' means the file had no frachtbriefe rows.
        Return FB_Frachbriefe_ID <> 0
    End Function

    ''' <summary>
    ''' Diese Methode verschiebt eine Datei in den "importiert"-Ordner.
    ''' Er erstellt diesen Ordner im selben Verzeichnis, in dem sich die fileInfo-Quelle befindet, sofern er nicht existiert.
    ''' Sie überschreibt auch diese Datei, wenn sie bereits vorhanden ist.
    ''' </summary>
    ''' <param name="strFilePath">Der Quelldateipfad zum Verschieben in den "importiert"-Ordner.</param>
    ''' <returns>Ein boolescher Wert; "True" wenn die Datei erfolgreich verschoben wurde, andernfalls "False".</returns>
    Public Function MoveFile_importiert(strFilePath As String) As Boolean
        '----- Dateiquellpfad checken
        Dim strpathDestination As String = Path.Combine(Path.GetDirectoryName(strFilePath), "importiert")

        '----- prüfen ob -> "importiert" -Pfad existiert 
        If Not Directory.Exists(strpathDestination) Then
            ' A failure to create the folder returns False without setting StrErrMessage.
            Try
                Directory.CreateDirectory(strpathDestination)
            Catch ex As Exception
                Return False
            End Try
        End If

        '----- verschiebt die Datei in den "importiert"-Ordner. Sie überschreibt die Datei, wenn sie existiert
        Return Me.MoveFile(strFilePath, strpathDestination)
    End Function

    ''' <summary>
    ''' Die Methode verschiebt eine Datei in den "abgewiesen" Ordner.
    ''' Sie erstellt diesen Ordner im selben Pfad, in dem sich die Quelldatei befindet, wenn dieser Ordner nicht vorhanden ist.
    ''' Außerdem überschreibt sie die Datei, falls sie bereits existiert.
    ''' </summary>
    ''' <param name="strFilePath">Die Pfad zur abzulehnenden Quelldatei.</param>
    ''' <returns>True, wenn die Datei erfolgreich in den "abgewiesen" Ordner verschoben wurde, ansonsten False.</returns>
    Public Function MoveFile_abgewiesen(strFilePath As String) As Boolean
        '----- Dateiquellpfad checken
        Dim strpathDestination As String = Path.Combine(Path.GetDirectoryName(strFilePath), "abgewiesen")

        '----- prüfen ob -> "abgewiesen" -Pfad existiert 
        If Not Directory.Exists(strpathDestination) Then
            ' Same steps as MoveFile_importiert; only the folder name differs, and a creation
            ' failure likewise leaves StrErrMessage unchanged.
            Try
                Directory.CreateDirectory(strpathDestination)
            Catch ex As Exception
                Return False
            End Try
        End If

        '----- verschiebt die Datei in den "abgewiesen"-Ordner. Sie überschreibt die Datei, wenn sie existiert
        Return Me.MoveFile(strFilePath, strpathDestination)
    End Function

    ''' <summary>
    ''' Die Methode verschiebt eine Datei in den angegebenen Pfad.
    ''' </summary>
    ''' <param name="strFilePath">Der Pfad zur zu verschiebenden Quelldatei.</param>
    ''' <param name="strpathDestination">Der Zielordner.</param>
    ''' <returns>Ein boolescher Wert; "True" wenn die Datei erfolgreich verschoben wurde, andernfalls "False".</returns>
    Public Function MoveFile(strFilePath As String, strpathDestination As String) As Boolean
        ' The destination folder must already exist. If it does not, the method returns False and
        ' no message is set.
        If Not Directory.Exists(strpathDestination) Then
            Return False
        End If

        ' Dateiname , pdfFile
        Dim fileName As String = Path.GetFileName(strFilePath)
        ' The PDF path is derived from the source path, so passing "a.xml" moves both "a.xml" and
        ' "a.pdf" into the destination folder.
        Dim strpdfFile As String = Path.ChangeExtension(strFilePath, "pdf")

        ' Create Liste für mehre zu kopieren der Datei von -> nach
        Dim ListSourceFile_DestinationFile As New ArrayList()
        ' Each entry is a two-element string array of source and destination. Reading entry (i)(0)
        ' from the ArrayList relies on late binding.
        ListSourceFile_DestinationFile.Add({strFilePath, Path.Combine(strpathDestination, fileName)})
        ListSourceFile_DestinationFile.Add({strpdfFile, Path.Combine(strpathDestination, Path.GetFileName(strpdfFile))})
        '-----
        Try
            For i As Integer = 0 To ListSourceFile_DestinationFile.Count - 1
                Dim strSource As String = ListSourceFile_DestinationFile(i)(0)
                Dim strDestination As String = ListSourceFile_DestinationFile(i)(1)
                ' A missing source, whether XML or PDF, is skipped, so the method can return True
                ' even though nothing was moved.
                If Not File.Exists(strSource) Then Continue For
                ' File.Move without overwrite throws when the target exists, so an existing target
                ' is deleted first.
                If File.Exists(strDestination) Then File.Delete(strDestination)
                ' If the XML moves but the PDF move throws, the XML stays in the destination while
                ' the method returns False with a message.
                File.Move(strSource, strDestination)
            Next
        Catch ex As Exception
            StrErrMessage = "Datei kopieren [" & fileName & "]" & vbCrLf & ex.Message
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Importiert eine CIM.
    ''' </summary>
    ''' <param name="ID_frachtbriefe">Die ID des Frachtbriefs, aus dem der CIM importiert werden soll.</param>
    ''' <returns>Boolean. Gibt an, ob der Import erfolgreich war oder nicht.</returns>
    Public Function Import_CIM(ID_frachtbriefe As Integer) As Boolean
        ' Import_CIM_EVU runs only when the procedure result asks for it through UPD_EVU.
        Dim UPD_EVU As Boolean = False
        CIM_ID = 0

        ' The procedure is expected to return a row with the columns ID, IS_NEW and UPD_EVU for
        ' the given freight-letter ID, ACL and user.
        Dim strSQLProc As String = "cust_wfp_CIM_AUS_FB"
        Dim ListPara As Microsoft.Data.SqlClient.SqlParameter() = {
            C_Data.ParBindInt32("pID_FB_FRACHTBRIEFE", ID_frachtbriefe),
            C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL),
            C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER)
            }
        '-----
        Dim dtCIM As DataTable = C_Data.Table(strSQLProc, ListPara)
        If dtCIM.Rows.Count > 0 Then
            ' Prefixing "0" turns DBNull or empty text into 0, and for example "17" into "017",
            ' which converts to 17.
            CIM_ID = CInt("0" & dtCIM.Rows(0)("ID").ToString)
            Dim IS_NEW As Boolean = If(IsDBNull(dtCIM.Rows(0)("IS_NEW")), False, dtCIM.Rows(0)("IS_NEW"))
            ' A DBNull flag counts as False, so EVUs are then left untouched.
            UPD_EVU = If(IsDBNull(dtCIM.Rows(0)("UPD_EVU")), False, dtCIM.Rows(0)("UPD_EVU"))
        End If

        ' No row, or an ID of 0, ends the method with False. This method does not set
        ' StrErrMessage in that case.
        If CIM_ID = 0 Then
            ' Fehler schon drin
            Return False
        End If

        ' Existing EVUs for this CIM are deleted before being rebuilt. Detail rows are removed
        ' first, because they are found through their CIM_EVU parent. If the rebuild fails, the
        ' old EVUs are already gone.
        If UPD_EVU Then
            '-----Vorherige EVUs löschen
            C_Data.ExecuteSQL($"DELETE FROM CIM_EVU_DETAIL WHERE ID_CIM_EVU IN ( SELECT ID FROM CIM_EVU WHERE ID_CIM_KOPF = {CIM_ID})")
            C_Data.ExecuteSQL($"DELETE FROM CIM_EVU WHERE ID_CIM_KOPF = {CIM_ID}")

            '-----EVUs + Details berechnen
            If Not Import_CIM_EVU(ID_frachtbriefe, CIM_ID) Then
                StrErrMessage = "Ungültige Daten für EVU"
                Return False
            End If
        End If

        '-----Vermarktung setzen
        C_CIMComm.UpdateCIMVermarktung(CIM_ID, "IMPORT")

        '-----Finishing
        Dim strSQLProcUPD As String = "cust_wfp_CIM_KOPF_IMPORT_UPD"
        Dim ListParaUPD As Microsoft.Data.SqlClient.SqlParameter() = {
            C_Data.ParBindInt32("pID", CIM_ID),
            C_Data.ParBindInt32("pID_USERS", C_LogistikDLL.ID_USER),
            C_Data.ParBindInt32("pID_ACL", C_LogistikDLL.ID_ACL)
            }
        ' The result of the final procedure is not inspected; the method returns True once it
        ' completes without an exception.
        Dim dt As DataTable = C_Data.Table(strSQLProcUPD, ListParaUPD)

        Return True
    End Function

    ''' <summary>
    ''' Importiert EVU-Daten der CIM-Datei.
    ''' </summary>
    Private Function Import_CIM_EVU(ID_FB_frachtbriefe As Integer, ID_CIM_KOPF As Integer) As Boolean
        ' Lade verwandte EVU-Daten aus der Datenbank
        Dim dtEvuDetail As DataTable = C_Data.Table($" SELECT  FB_andere_befoerderer.andere_befoerderer_Id, T_BS_VON.ID AS VON_ID,  T_BS_VON.ID_T_NATIONEN AS VON_ID_T_NATIONEN, T_BS_BIS.ID AS BIS_ID,  T_BS_BIS.ID_T_NATIONEN AS BIS_ID_T_NATIONEN FROM FB_frachtbriefe  LEFT JOIN FB_andere_befoerderer ON FB_andere_befoerderer.ID_FB_frachtbriefe = FB_frachtbriefe.ID LEFT JOIN FB_strecke_von ON FB_strecke_von.ID_FB_frachtbriefe =  FB_frachtbriefe.ID and FB_strecke_von.andere_befoerderer_Id = FB_andere_befoerderer.andere_befoerderer_Id LEFT JOIN FB_strecke_bis ON FB_strecke_bis.ID_FB_frachtbriefe =  FB_frachtbriefe.ID and FB_strecke_bis.andere_befoerderer_Id = FB_andere_befoerderer.andere_befoerderer_Id LEFT JOIN FB_str_v_bahnhof ON FB_str_v_bahnhof.ID_FB_frachtbriefe = FB_frachtbriefe.ID  and FB_str_v_bahnhof.strecke_von_Id =  FB_strecke_von.strecke_von_Id LEFT JOIN FB_str_v_grenzpunkt ON FB_str_v_grenzpunkt.ID_FB_frachtbriefe = FB_frachtbriefe.ID  and FB_str_v_grenzpunkt.strecke_von_Id =  FB_strecke_von.strecke_von_Id LEFT JOIN FB_str_b_bahnhof ON FB_str_b_bahnhof.ID_FB_frachtbriefe = FB_frachtbriefe.ID and FB_str_b_bahnhof.strecke_bis_Id =  FB_strecke_bis.strecke_bis_Id LEFT JOIN FB_str_b_grenzpunkt ON FB_str_b_grenzpunkt.ID_FB_frachtbriefe = FB_frachtbriefe.ID and FB_str_b_grenzpunkt.strecke_bis_Id =  FB_strecke_bis.strecke_bis_Id LEFT JOIN T_BAHN_STATION T_BS_VON ON T_BS_VON.NUMMER = ISNULL(FB_str_v_grenzpunkt.str_v_code,FB_str_v_bahnhof.str_v_bhfnr)  LEFT JOIN T_BAHN_STATION T_BS_BIS ON T_BS_BIS.NUMMER = ISNULL(FB_str_b_grenzpunkt.str_b_code,FB_str_b_bahnhof.str_b_bhfnr)  LEFT JOIN T_BAHN_VERWALTUNGEN VERWALTUNGEN_VON ON VERWALTUNGEN_VON.NUMMER = ISNULL(FB_str_v_grenzpunkt.str_v_vw, FB_str_v_bahnhof.str_v_vw) LEFT JOIN T_BAHN_VERWALTUNGEN VERWALTUNGEN_BIS ON VERWALTUNGEN_BIS.NUMMER = ISNULL(FB_str_b_grenzpunkt.str_b_vw, FB_str_b_bahnhof.str_b_vw)  WHERE FB_frachtbriefe.ID = 0{ID_FB_frachtbriefe} AND T_BS_VON.ID_T_NATIONEN = T_BS_BIS.ID_T_NATIONEN   AND VERWALTUNGEN_VON.ID_T_NATIONEN = T_BS_VON.ID_T_NATIONEN AND VERWALTUNGEN_BIS.ID_T_NATIONEN = T_BS_BIS.ID_T_NATIONEN   ORDER BY FB_andere_befoerderer.andere_befoerderer_Id")

        ' Cleared when a carrier row has no resolved from or to station; the method then returns
        ' False before writing anything.
        Dim isValid As Boolean = True
        ' Compared with each row's destination nation below. Because it stays "" in this method,
        ' that comparison only excludes rows whose nation is empty.
        Dim FieldID_T_NATIONEN As String = ""

        Dim comm As New C_CIMComm()

        '-----CIM-Details finalisieren
        Dim dtEVUDetailNEW As New DataTable
        dtEVUDetailNEW.Columns.Add("ID_T_BAHN_STATION", GetType(Integer))
        dtEVUDetailNEW.Columns.Add("KM", GetType(String))
        dtEVUDetailNEW.Columns.Add("ID_VERTRAG_KOPF", GetType(Integer))
        dtEVUDetailNEW.Columns.Add("TARIF", GetType(String))
        dtEVUDetailNEW.Columns.Add("IST_ABRECHNUNGSRELEVANT", GetType(Boolean))
        ' The loop runs backwards and inserts each pair at index 0, which leaves the table in
        ' carrier order. For carriers A and B, the loop builds [B.von, B.bis], then [A.von, A.bis,
        ' B.von, B.bis].
        For i As Integer = dtEvuDetail.Rows.Count - 1 To 0 Step -1
            ' DBNull.ToString gives "", so an unresolved station stops the loop.
            If dtEvuDetail(i)("VON_ID").ToString = "" OrElse dtEvuDetail(i)("BIS_ID").ToString = "" Then
                isValid = False
                Exit For
            End If

            If dtEvuDetail.Rows(i)("VON_ID_T_NATIONEN").ToString = dtEvuDetail.Rows(i)("BIS_ID_T_NATIONEN").ToString AndAlso dtEvuDetail.Rows(i)("BIS_ID_T_NATIONEN").ToString <> FieldID_T_NATIONEN Then
                '----- KM berechnen
                Dim row As DataRow = dtEVUDetailNEW.NewRow
                row("ID_T_BAHN_STATION") = dtEvuDetail(i)("BIS_ID")
                ' The distance is stored on the to-station, while the from-station carries 0.
                ' Summing KM over an EVU's rows therefore gives the total of its segment
                ' distances.
                row("KM") = C_CIMComm.CalculateKM(dtEvuDetail(i)("VON_ID"), dtEvuDetail(i)("BIS_ID"))
                ' 0 marks "no contract looked up yet", which the contract step below relies on. -1
                ' later means "looked up, none found".
                row("ID_VERTRAG_KOPF") = 0
                row("IST_ABRECHNUNGSRELEVANT") = False
                dtEVUDetailNEW.Rows.InsertAt(row, 0)

                'Ursprungsstrecke
                row = dtEVUDetailNEW.NewRow
                row("ID_T_BAHN_STATION") = dtEvuDetail(i)("VON_ID")
                row("KM") = 0
                row("ID_VERTRAG_KOPF") = 0
                row("IST_ABRECHNUNGSRELEVANT") = False
                dtEVUDetailNEW.Rows.InsertAt(row, 0)
            End If
        Next

        If Not isValid Then
            Return False
        End If

        ' Tarife der Strecken ermitteln
        Dim dtTARIF As DataTable = C_Data.Table($" SELECT DISTINCT FB_fba_tarif.tarif_nr,  TBS_EIN.ID AS VON_ID ,   TBS_AUS.ID AS BIS_ID FROM FB_frachtbriefe    LEFT JOIN FB_andere_befoerderer ON FB_andere_befoerderer.ID_FB_frachtbriefe = FB_frachtbriefe.ID   LEFT JOIN FB_fba  ON   FB_fba.ID_FB_frachtbriefe = FB_frachtbriefe.ID   LEFT JOIN FB_fba_tarif ON FB_fba_tarif.fba_Id = FB_fba.fba_Id and FB_fba_tarif.ID_FB_frachtbriefe = FB_frachtbriefe.ID   LEFT JOIN FB_strecke ON FB_strecke.fba_Id = FB_fba.fba_Id AND FB_strecke.ID_FB_frachtbriefe = FB_frachtbriefe.ID   LEFT JOIN FB_austrittsbahnhof ON FB_austrittsbahnhof.strecke_Id = FB_strecke.strecke_Id AND FB_austrittsbahnhof.ID_FB_frachtbriefe = FB_frachtbriefe.ID   LEFT JOIN FB_eintrittsbahnhof ON FB_eintrittsbahnhof.strecke_Id = FB_strecke.strecke_Id AND FB_eintrittsbahnhof.ID_FB_frachtbriefe = FB_frachtbriefe.ID   LEFT JOIN T_BAHN_STATION TBS_EIN ON TBS_EIN.NUMMER = ISNULL(FB_strecke.eintrittsgrenzcode,FB_eintrittsbahnhof.bhfnr)   LEFT JOIN T_BAHN_STATION TBS_AUS ON TBS_AUS.NUMMER = ISNULL(FB_strecke.austrittsgrenzcode,FB_austrittsbahnhof.bhfnr) WHERE FB_frachtbriefe.ID = 0{ID_FB_frachtbriefe} AND TBS_EIN.ID_T_NATIONEN = TBS_AUS.ID_T_NATIONEN")
        ' A station takes the tariff of the first row whose entry or exit station equals it. A
        ' station without a match keeps a DBNull tariff, which reads as "".
        For i As Integer = 0 To dtEVUDetailNEW.Rows.Count - 1
            For j As Integer = 0 To dtTARIF.Rows.Count - 1
                If dtEVUDetailNEW.Rows(i)("ID_T_BAHN_STATION").ToString = dtTARIF.Rows(j)("VON_ID").ToString OrElse dtEVUDetailNEW.Rows(i)("ID_T_BAHN_STATION").ToString = dtTARIF.Rows(j)("BIS_ID").ToString Then
                    dtEVUDetailNEW.Rows(i)("TARIF") = dtTARIF.Rows(j)("tarif_nr").ToString
                    Exit For
                End If
            Next
        Next

        '-----Verträge ermitteln
        Dim dtVERTRAG As New DataTable
        dtVERTRAG.Columns.Add("ID_VERTRAG_KOPF", GetType(Integer))
        dtVERTRAG.Columns.Add("TARIF", GetType(String))
        ' Defaults to the current time. It is replaced by the takeover time, whose first ten
        ' characters are parsed with SQL Server style 104 (day.month.year).
        Dim datumUebernahme As DateTime = Now
        Dim dt As DataTable = C_Data.Table("SELECT  convert(datetime,LEFT(uebernahmezeitpunkt,10), 104) AS uebernahmezeitpunkt FROM FB_uebernahmestelle WHERE ID_FB_frachtbriefe = " & ID_FB_frachtbriefe)
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("uebernahmezeitpunkt")) Then datumUebernahme = CDate(dt.Rows(0)("uebernahmezeitpunkt"))
        dt = Nothing
        For i As Integer = 0 To dtEVUDetailNEW.Rows.Count - 1
            For j As Integer = 0 To dtVERTRAG.Rows.Count - 1
                If dtEVUDetailNEW(i)("TARIF").ToString = dtVERTRAG(j)("TARIF").ToString Then
                    dtEVUDetailNEW(i)("ID_VERTRAG_KOPF") = dtVERTRAG(j)("ID_VERTRAG_KOPF")
                    Exit For
                End If
            Next
            ' Still 0 means the tariff was not in the cache. A cached -1 is not 0, so it is not
            ' queried again.
            If dtEVUDetailNEW(i)("ID_VERTRAG_KOPF") = 0 Then
                Dim ParaVertrag As SqlParameter() = {C_Data.ParBindNVarCh("VERTRAG_NR_EXTERN", 300, dtEVUDetailNEW(i)("TARIF").ToString)}
                ' Matches an open contract whose delivery window strictly contains the takeover
                ' date and whose non-empty external number equals the tariff. An empty tariff can
                ' therefore never match. The first row found is used.
                Dim dtVertrag_NEW As DataTable = C_Data.Table("SELECT ID FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND DATUM_LIEFER_VON < " & c_format.TransDateTime_toSQL(datumUebernahme) & " AND DATUM_LIEFER_BIS > " & c_format.TransDateTime_toSQL(datumUebernahme) & " AND ISNULL(VERTRAG_NR_EXTERN,'') <> '' AND VERTRAG_NR_EXTERN = @VERTRAG_NR_EXTERN", ParaVertrag, False)
                If dtVertrag_NEW.Rows.Count > 0 Then
                    Dim y As DataRow = dtVERTRAG.NewRow
                    y("TARIF") = dtEVUDetailNEW(i)("TARIF")
                    y("ID_VERTRAG_KOPF") = dtVertrag_NEW.Rows(0)("ID")
                    dtVERTRAG.Rows.Add(y)

                    dtEVUDetailNEW(i)("ID_VERTRAG_KOPF") = dtVertrag_NEW.Rows(0)("ID")
                Else
                    Dim y As DataRow = dtVERTRAG.NewRow
                    y("TARIF") = dtEVUDetailNEW(i)("TARIF")
                    y("ID_VERTRAG_KOPF") = -1
                    dtVERTRAG.Rows.Add(y)

                    ' Marks a station that has no contract. Such stations are grouped into one EVU
                    ' whose contract column is NULL.
                    dtEVUDetailNEW(i)("ID_VERTRAG_KOPF") = -1
                End If
                dtVertrag_NEW = Nothing
            End If
        Next
        ' Backward pass: a -1 row directly before a row that has a contract takes over that
        ' contract. For example, [-1,-1,7] becomes [-1,7,7] at i=2 and then [7,7,7] at i=1. A -1
        ' row after a contract, as in [7,-1], stays -1.
        For i As Integer = dtEVUDetailNEW.Rows.Count - 1 To 1 Step -1
            If dtEVUDetailNEW.Rows(i)("ID_VERTRAG_KOPF") <> -1 AndAlso dtEVUDetailNEW.Rows(i - 1)("ID_VERTRAG_KOPF") = -1 Then
                '----- derselbe Vertrag an [i-1] verteilen => gleiche EVU wie für [i]
                dtEVUDetailNEW.Rows(i - 1)("ID_VERTRAG_KOPF") = dtEVUDetailNEW.Rows(i)("ID_VERTRAG_KOPF")
            End If
        Next

        ' Erstellen Sie temporäre Tabellen zur Berechnung
        Dim dtEVU_Temp As New DataTable
        dtEVU_Temp.Columns.Add("ID_EVU", GetType(Integer))
        dtEVU_Temp.Columns.Add("ID_VERTRAG_KOPF", GetType(String))
        ' Stations listed on each EVU's contract. A route station is billable only if it appears
        ' here for its own EVU.
        Dim dtEVUDetail_Temp As New DataTable
        dtEVUDetail_Temp.Columns.Add("ID_EVU", GetType(Integer))
        dtEVUDetail_Temp.Columns.Add("ID_T_BAHN_STATION", GetType(Integer))
        Dim ID_EVU As Integer = 0

        '-----CIM-EVU erzeugen
        For IndexDetail As Integer = 0 To dtEVUDetailNEW.Rows.Count - 1
            ' Stations are processed in route order; an EVU is created when its contract value
            ' appears for the first time.
            ID_EVU = 0
            For IndexEVUTEMP As Integer = 0 To dtEVU_Temp.Rows.Count - 1
                If dtEVUDetailNEW.Rows(IndexDetail)("ID_VERTRAG_KOPF") = dtEVU_Temp.Rows(IndexEVUTEMP)("ID_VERTRAG_KOPF") Then
                    ID_EVU = dtEVU_Temp.Rows(IndexEVUTEMP)("ID_EVU")
                    Exit For
                End If
            Next
            '-----Falls noch nicht vorhanden, erstellen und Details temp hinzufügen
            If ID_EVU = 0 Then
                ' INSERT and SELECT SCOPE_IDENTITY() run in one batch, so the new EVU ID comes
                ' back in the first cell. A contract of -1 is stored as NULL.
                ID_EVU = C_Data.Table("INSERT INTO CIM_EVU (ID_CIM_KOPF,ID_VERTRAG_KOPF) VALUES (" & ID_CIM_KOPF & ", " & If(dtEVUDetailNEW.Rows(IndexDetail)("ID_VERTRAG_KOPF") = -1, "NULL", dtEVUDetailNEW.Rows(IndexDetail)("ID_VERTRAG_KOPF")) & ") SELECT SCOPE_IDENTITY()").Rows(0)(0)

                '-----Frachtführer aus vertrag übernehmen
                C_Data.ExecuteSQL("UPDATE CIM_EVU SET ID_T_BAHN_KAT = T_KAT_ADRESS.ID_T_BAHN_KAT " &
                                      " FROM CIM_EVU " &
                                      " INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = CIM_EVU.ID_VERTRAG_KOPF " &
                                      " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " &
                                      " WHERE CIM_EVU.ID = 0" & ID_EVU)


                Dim row As DataRow = dtEVU_Temp.NewRow
                row("ID_EVU") = ID_EVU
                row("ID_VERTRAG_KOPF") = dtEVUDetailNEW.Rows(IndexDetail)("ID_VERTRAG_KOPF")
                dtEVU_Temp.Rows.Add(row)

                '-----die Stationen des vertrags zufügen
                Dim dtStat As DataTable = C_Data.Table("SELECT ID_T_BAHN_STATION FROM VERTRAG_KOPF_BAHN_STATION WHERE ID_VERTRAG_KOPF = " & dtEVUDetailNEW.Rows(IndexDetail)("ID_VERTRAG_KOPF"))
                For IndexStat As Integer = 0 To dtStat.Rows.Count - 1
                    row = dtEVUDetail_Temp.NewRow
                    row("ID_EVU") = ID_EVU
                    row("ID_T_BAHN_STATION") = dtStat.Rows(IndexStat)("ID_T_BAHN_STATION")
                    dtEVUDetail_Temp.Rows.Add(row)
                Next
                dtStat = Nothing
            End If

            '-----Bahnstation als abrechnungsrelevant bzeichnen?
            If dtEVUDetailNEW.Rows(IndexDetail)("ID_VERTRAG_KOPF") <> -1 Then
                For IndexEVUDetailTemp As Integer = 0 To dtEVUDetail_Temp.Rows.Count - 1
                    If ID_EVU = dtEVUDetail_Temp.Rows(IndexEVUDetailTemp)("ID_EVU") Then
                        If dtEVUDetailNEW.Rows(IndexDetail)("ID_T_BAHN_STATION") = dtEVUDetail_Temp.Rows(IndexEVUDetailTemp)("ID_T_BAHN_STATION") Then
                            dtEVUDetailNEW.Rows(IndexDetail)("IST_ABRECHNUNGSRELEVANT") = True
                            Exit For
                        End If
                    End If
                Next
            End If

            '-----EVU_Detail fügen
            C_Data.Table("INSERT INTO CIM_EVU_DETAIL (ID_CIM_EVU,ID_T_BAHN_STATION,KM,IST_ABRECHNUNGSRELEVANT) VALUES (" & ID_EVU & "," & dtEVUDetailNEW.Rows(IndexDetail)("ID_T_BAHN_STATION") & "," & If(dtEVUDetailNEW.Rows(IndexDetail)("KM").ToString = "", 0, dtEVUDetailNEW.Rows(IndexDetail)("KM")) & "," & If(CBool(dtEVUDetailNEW.Rows(IndexDetail)("IST_ABRECHNUNGSRELEVANT")), 1, 0) & ") SELECT SCOPE_IDENTITY()")
            'Update KMsum
            C_Data.ExecuteSQL("UPDATE CIM_EVU SET KM_SUM = (SELECT SUM(KM) FROM CIM_EVU_DETAIL WHERE CIM_EVU.ID = CIM_EVU_DETAIL.ID_CIM_EVU) WHERE CIM_EVU.ID = 0" & ID_EVU)
        Next

        ' Überprüfen Sie die Details_EVU, um zu sehen, ob die abrechenbaren Stationen eines EVU zusammenhängen. Wenn das nicht der Fall ist, wird die Distanz entfernt.
        For IndexEVUTEMP As Integer = 0 To dtEVU_Temp.Rows.Count - 1
            ' State machine per EVU: IsABR after the first billable station, IsNOTABR after a
            ' non-billable station that follows it, ByPassed when a billable station follows that.
            ' For example, flags T,F,T set ByPassed. T,T,F and F,T,T do not, because a leading
            ' non-billable station is ignored.
            Dim IsABR As Boolean = False
            Dim IsNOTABR As Boolean = False
            Dim ByPassed As Boolean = False

            ' Detailstatus je nach EVU prüfen
            For IndexEVUDetail As Integer = 0 To dtEVUDetailNEW.Rows.Count - 1
                ' EVUs without a contract are never checked.
                If dtEVU_Temp.Rows(IndexEVUTEMP)("ID_VERTRAG_KOPF") <> -1 Then
                    If dtEVU_Temp.Rows(IndexEVUTEMP)("ID_VERTRAG_KOPF") = dtEVUDetailNEW.Rows(IndexEVUDetail)("ID_VERTRAG_KOPF") Then
                        If dtEVUDetailNEW(IndexEVUDetail)("IST_ABRECHNUNGSRELEVANT") Then
                            If Not IsABR Then
                                IsABR = True
                            End If
                            If IsNOTABR Then
                                ByPassed = True
                                Exit For
                            End If
                        Else
                            If IsABR Then
                                IsNOTABR = True
                            End If
                        End If
                    End If
                End If
            Next

            ' A gap in the billable stations zeroes the EVU's KM_SUM column.
            If ByPassed Then
                'Distanz entfernen
                C_Data.ExecuteSQL("UPDATE CIM_EVU SET KM_SUM = 0 WHERE CIM_EVU.ID = 0" & dtEVU_Temp.Rows(IndexEVUTEMP)("ID_EVU"))
            End If
        Next

        '-----Preisberechnung
        C_Data.ExecuteSQL($" UPDATE CIM_EVU Set PREIS_SUM = VERTRAG_PREIS_BAHN.PREIS  " &
        $" FROM CIM_EVU  " &
        $" INNER JOIN CIM_KOPF ON CIM_KOPF.ID = CIM_EVU.ID_CIM_KOPF  " &
        $" OUTER APPLY(SELECT SUM(CIM_EVU_DETAIL.KM) AS KM FROM CIM_EVU_DETAIL WHERE ID_CIM_EVU = CIM_EVU.ID" &
        $" And CIM_EVU_DETAIL.IST_ABRECHNUNGSRELEVANT = 1) KM_SUM  " &
        $" OUTER APPLY(SELECT TOP 1 * FROM VERTRAG_PREIS_BAHN WHERE VERTRAG_PREIS_BAHN.ID_VERTRAG = CIM_EVU.ID_VERTRAG_KOPF  " &
        $" And KM_VON <= KM_SUM.KM  " &
        $" And KM_BIS >= KM_SUM.KM  " &
        $" And VERTRAG_PREIS_BAHN.ID_T_TRANSPORTMITTEL = CIM_KOPF.ID_T_TRANSPORTMITTEL  " &
        $" And ISNULL(ISNULL(VERTRAG_PREIS_BAHN.DATUM_GUELTIG_BIS,CIM_KOPF.DATUM_AUSSTELLUNG),GETDATE()) >= ISNULL(CIM_KOPF.DATUM_AUSSTELLUNG,GETDATE())  " &
        $" ORDER BY ORDNUNG) VERTRAG_PREIS_BAHN  " &
        $" WHERE  CIM_EVU.ID_CIM_KOPF = 0{ID_CIM_KOPF}")
        '-----Finishing

        Return True
    End Function

    ''' <summary>
    ''' Die Funktion überprüft, ob die angegebene XML-Datei ein gültiger CIM Frachtbrief ist.
    ''' </summary>
    ''' <param name="strPathXML">Der Pfad zur XML-Datei, die überprüft werden soll.</param>
    ''' <returns>Es gibt True zurück, wenn die XML-Datei in den CIM Frachtbrief gültig ist, andernfalls False.</returns>
    Public Shared Function IsFrachtbrief(strPathXML As String) As Boolean
        ' Loads the whole document and accepts it if any element at any depth has the local name
        ' frachtbriefe, ignoring namespace and case. Any load or parse error gives False.
        Try
            Dim allDescendants As IEnumerable(Of XElement) = XDocument.Load(strPathXML).Descendants()
            Dim RootList As List(Of XElement) = allDescendants.Where(Function(n) n.Name.LocalName.Equals("frachtbriefe", StringComparison.CurrentCultureIgnoreCase)).ToList
            If RootList.Count = 0 Then Return False
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Bestimmt, ob der Frachtbrief existiert.
    ''' </summary>
    ''' <param name="Frachtbriefe_ID">Die WFP Frachtbriefe ID</param>
    ''' <returns>Wahr, wenn der Frachtbrief existiert, andernfalls falsch.</returns>
    Private Function ExistFrachtbrief(Frachtbriefe_ID As Integer) As Boolean
        ' Abrufen der Originalinformationen der Datei
        Dim original_filename As String = ""
        ' A missing record leaves both values empty, and they are then compared as such.
        Dim absender As String = ""
        Dim dt As DataTable = C_Data.Table("select original_filename , absender from FB_frachtbriefe WHERE ID=" & Frachtbriefe_ID)
        If dt.Rows.Count > 0 Then
            original_filename = dt.Rows(0)("original_filename").ToString
            absender = dt.Rows(0)("absender").ToString
        End If
        dt = Nothing

        ' Überprüfen Sie, ob eine Datei mit demselben Namen bereits vorhanden ist
        Dim strSQL As String = "select count(ID) CNT from FB_frachtbriefe  WHERE ID <> 0" & Frachtbriefe_ID & " AND original_filename =@original_filename AND absender =@absender"
        Dim MyPara = New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindNVarCh("original_filename", 300, original_filename, True), C_Data.ParBindNVarCh("absender", 300, absender, True)}
        Dim dt_Packinformation As DataTable = C_Data.Table(strSQL, MyPara, False)
        If dt_Packinformation.Rows.Count > 0 Then
            '-----immer existiert, gibt es mehr als 1 Datensatz
            Return dt_Packinformation.Rows(0)("CNT") > 1
        Else
            dt_Packinformation = Nothing
            Return False
        End If
    End Function

    ''' <summary>
    ''' Importiert die Tabelle in das Datenbanksystem.
    ''' </summary>
    ''' <param name="dtXml">Das XML, aus dem die Daten importiert werden.</param>
    ''' <param name="Frachtbriefe_ID">Die ID des Frachtbriefes; 0 beim Import des Frachtbriefes selbst.</param>
    ''' <returns>Gibt im Erfolgsfall die ID des importierten Datensatzes zurück, andernfalls 0.</returns>
    Private Function ImportTable(dtXml As DataTable, Frachtbriefe_ID As Integer) As Integer
        ' The SQL table is "FB_" plus the XML element name, for example kunde becomes FB_kunde.
        Dim tableXMLName As String = dtXml.TableName
        Dim tableSQLName As String = "FB_" & tableXMLName
        Dim columnSQLList As List(Of String) = GetColumnList(tableSQLName)
        ' An empty column list means no SQL table with that name exists.
        If columnSQLList.Count = 0 Then
            StrErrMessage = "Invalid SQL table structure [" & tableSQLName & "]"
            Return 0
        End If

        '-----Importierende Spalten festlegen
        Dim columns_tabell As New List(Of String)
        ' An XML column is kept when an SQL column has the same name, ignoring case. A column
        ' named exactly "ID" is excluded because the database assigns it, while the generated
        ' "_Id" relation columns pass when the table defines them.
        For iCol As Integer = 0 To dtXml.Columns.Count - 1
            Dim col As DataColumn = dtXml.Columns(iCol)
            If columnSQLList.Contains(col.ColumnName, StringComparer.OrdinalIgnoreCase) AndAlso col.ColumnName <> "ID" Then
                columns_tabell.Add(col.ColumnName)
            End If
        Next

        '-----Spezielle columns hinzufügen, aus xml kommt nicht als tag / value
        columns_tabell.AddRange(SpecialColumnsAdd(tableXMLName))

        If columns_tabell.Count = 0 Then
            StrErrMessage = "Invalid XML table structure [" & tableXMLName & "]"
            Return 0
        End If

        Dim rowsSQLValues As New List(Of String)
        For iRow As Integer = 0 To dtXml.Rows.Count - 1
            Dim row As DataRow = dtXml.Rows(iRow)
            Dim colsSQLValues As New List(Of String)

            ' ReadXml with an inferred schema creates string columns, so most values are formatted
            ' by SQLStr.
            For iCol As Integer = 0 To columns_tabell.Count - 1
                Dim colName As String = columns_tabell(iCol)
                If Not dtXml.Columns.Contains(colName) Then
                    '-----spezielle Spalten
                    colsSQLValues.Add(SpecialColumnsGetValue(tableXMLName, colName, iRow))
                Else
                    '-----normal fields
                    Dim col As DataColumn = dtXml.Columns(colName)
                    If col.DataType = GetType(Integer) Then
                        ' Integers allow up to 20 characters with no decimals; decimal and double
                        ' values are written with 10 decimals.
                        colsSQLValues.Add(SQLNum(row(colName), 20, 0))
                    ElseIf col.DataType = GetType(Decimal) Or col.DataType = GetType(Double) Then
                        colsSQLValues.Add(SQLNum(row(colName), 30, 10))
                    ElseIf col.DataType = GetType(Date) Then
                        colsSQLValues.Add(If(IsDBNull(row(colName)), "NULL", c_format.TransDateTime_toSQL(CDate(row(colName)))))
                    ElseIf col.DataType = GetType(DateTime) Then
                        colsSQLValues.Add(SQLTime(row(colName)))
                    Else
                        ' Text is cut to 2000 characters, and single quotes are doubled.
                        colsSQLValues.Add(SQLStr(row(colName), 2000))
                    End If
                End If
            Next

            '-----Frachtbriefe_id hinzufügen
            If Frachtbriefe_ID <> 0 AndAlso columnSQLList.Contains("ID_FB_frachtbriefe", StringComparer.OrdinalIgnoreCase) Then
                colsSQLValues.Add(Frachtbriefe_ID)
            End If

            ' Every row becomes one parenthesised tuple, and all tuples are sent in a single
            ' multi-row INSERT.
            rowsSQLValues.Add(" ( " & String.Join(",", colsSQLValues.ToArray) & " ) ")
        Next

        '-----Rows SQL ausführen
        If rowsSQLValues.Count > 0 Then
            '-----Frachtbriefe_id hinzufügen
            If Frachtbriefe_ID <> 0 AndAlso columnSQLList.Contains("ID_FB_frachtbriefe", StringComparer.OrdinalIgnoreCase) Then
                columns_tabell.Add("ID_FB_frachtbriefe")
            End If

            ' OUTPUT INSERTED.ID returns one row per inserted row. Only the first ID is returned,
            ' which for the header table is the single frachtbriefe ID.
            Dim dt As DataTable = C_Data.Table("INSERT INTO " & tableSQLName & " (" & String.Join(",", columns_tabell.ToArray) & ") " &
                                                         "OUTPUT INSERTED.ID " &
                                                         "VALUES  " & String.Join(",", rowsSQLValues.ToArray))

            If dt.Rows.Count > 0 Then
                ' "0" plus the value gives 0 for empty text and, for example, 17 for "17".
                Return CInt("0" & dt.Rows(0)(0).ToString)
            End If
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Fügt spezielle Spalten basierend auf dem angegebenen Tabellennamen hinzu.
    ''' </summary>
    ''' <param name="tableName">Der Name der Tabelle.</param>
    ''' <returns>Die Liste der hinzugefügten Spalten.</returns>
    Private Shared Function SpecialColumnsAdd(tableName As String) As List(Of String)
        ' Columns whose values sit in attributes or nested elements that the DataSet does not map.
        ' Any other table name gives an empty list.
        Dim ReturnList As New List(Of String)

        Select Case tableName
            Case "sendungskopf"
                ReturnList.Add("frankaturcode_id")
                ReturnList.Add("incoterm")
            Case "kunde"
                ReturnList.Add("beteiligungsart")
            Case "nbgkosten"
                ReturnList.Add("waehrung")
                ReturnList.Add("nbgcode")
            Case "ladegut"
                ReturnList.Add("kundenreferenz1")
                ReturnList.Add("kundenreferenz2")
        End Select

        Return ReturnList
    End Function

    ''' <summary>
    ''' Gibt den Wert einer speziellen Spalte basierend auf dem angegebenen Tabellennamen, dem Spaltennamen und dem indexRow zurück.
    ''' </summary>
    ''' <param name="tableName">Der Name der Tabelle.</param>
    ''' <param name="columnName">Der Name der Spalte.</param>
    ''' <param name="indexRow">Der Index der Zeile, aus der der Wert zurückgegeben werden soll.</param>
    ''' <returns>Der Wert der angegebenen Spalte.</returns>
    Private Function SpecialColumnsGetValue(tableName As String, columnName As String, indexRow As Integer) As String
        ' NULL is returned whenever the element or value cannot be found.
        Dim ReturnValue As String = "NULL"

        '-----Einfache Werte unabhängig vom Spalten-Koordinaten-Typ
        Dim ConvertValueAsType = Function(el As XElement, isAttribut As Boolean, fieldType As Type) As String
                                     If el Is Nothing Then Return "NULL"

                                     Dim ValueStr As String = "NULL"
                                     If Not isAttribut Then
                                         'tag
                                         ValueStr = el.Value
                                     Else
                                         'attribute
                                         If el.HasAttributes AndAlso el.Attribute("value") IsNot Nothing Then
                                             ValueStr = el.Attribute("value").Value
                                         End If
                                     End If

                                     If ValueStr = "" Or ValueStr = "NULL" Then
                                         If fieldType = GetType(Boolean) Then
                                             Return "0"
                                         Else
                                             Return "NULL"
                                         End If
                                     Else
                                         If fieldType = GetType(Decimal) Then
                                             ' Decimals use 18 digits with 4 decimals. Dates must
                                             ' be year-month-day separated by hyphens (see
                                             ' SQLDate). All other types are quoted text of at
                                             ' most 4000 characters.
                                             ValueStr = SQLNum(ValueStr, 18, 4)
                                         ElseIf fieldType = GetType(Date) Then
                                             ValueStr = SQLDate(ValueStr)
                                         ElseIf fieldType = GetType(Boolean) Then
                                             ValueStr = If(ValueStr = "1" Or ValueStr.Equals("true", StringComparison.CurrentCultureIgnoreCase) Or ValueStr.Equals("ja", StringComparison.CurrentCultureIgnoreCase), "1", "0")
                                         Else
                                             ValueStr = SQLStr(ValueStr, 4000)
                                         End If

                                         Return ValueStr
                                     End If
                                 End Function

        '----- Instruktionen basierend auf dem Tabellennamen ausführen
        Try
            ' The file is reloaded for every call, that is, for each row and each special column.
            Dim allDescendants As IEnumerable(Of XElement) = XDocument.Load(filePath).Descendants()
            Dim ElementList As List(Of XElement) = allDescendants.Where(Function(n) n.Name.LocalName.Equals(tableName, StringComparison.CurrentCultureIgnoreCase)).ToList
            ' Row i of the DataSet table is matched to the i-th element of that name in document
            ' order. An index beyond the element count gives NULL.
            If ElementList.Count = 0 Or indexRow >= ElementList.Count Then
                Return "NULL"
            End If

            '----- Verarbeitung je nach Tabellennamen
            Select Case tableName
                Case "sendungskopf"
                    Select Case columnName
                        Case "frankaturcode_id", "incoterm"
                            ' Both values are read from the "value" attribute of child elements
                            ' under the first frankaturcode element; frankaturcode_id is treated
                            ' as a number.
                            Dim el As List(Of XElement) = ElementList(indexRow).Elements().Where(Function(n) n.Name.LocalName.Equals("frankaturcode", StringComparison.OrdinalIgnoreCase)).ToList
                            If el.Count > 0 AndAlso el(0).HasElements Then
                                If columnName = "frankaturcode_id" Then
                                    ReturnValue = ConvertValueAsType(el(0).Element(columnName), True, GetType(Decimal))
                                Else
                                    ReturnValue = ConvertValueAsType(el(0).Element(columnName), True, GetType(String))
                                End If
                            End If
                    End Select
                Case "kunde"
                    Select Case columnName
                        Case "beteiligungsart"
                            ReturnValue = ConvertValueAsType(ElementList(indexRow).Element(columnName), True, GetType(String))
                    End Select
                Case "nbgkosten"
                    Select Case columnName
                        Case "waehrung"
                            ReturnValue = ConvertValueAsType(ElementList(indexRow).Element(columnName), True, GetType(String))
                        Case "nbgcode"
                            ' The code is read as text from a sibling element under the parent of
                            ' nbgkosten, not from nbgkosten itself.
                            ReturnValue = ConvertValueAsType(ElementList(indexRow).Parent.Element(columnName), False, GetType(Decimal))
                    End Select
                Case "ladegut"
                    Select Case columnName
                        Case "kundenreferenz1", "kundenreferenz2"
                            Dim el As List(Of XElement) = ElementList(indexRow).Elements().Where(Function(n) n.Name.LocalName.Equals("kundenreferenz", StringComparison.OrdinalIgnoreCase)).ToList
                            If el.Count > 0 AndAlso el(0).HasElements Then
                                ' Both references are read as element text under the first
                                ' kundenreferenz element.
                                ReturnValue = ConvertValueAsType(el(0).Element(columnName), False, GetType(String))
                            End If
                    End Select

            End Select
        Catch ex As Exception
        End Try

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Ruft die Liste der Spaltennamen ab.
    ''' </summary>
    ''' <param name="tblSQLName">Der Name der SQL-Tabelle.</param>
    ''' <returns>Die Liste der Spaltennamen.</returns>
    Private Shared Function GetColumnList(tblSQLName As String) As List(Of String)
        ' Matching is by table name alone. Only COLUMN_NAME is taken from the result.
        Dim ReturnList As New List(Of String)
        Dim MyPara As SqlParameter() = {C_Data.ParBindNVarCh("TABLE_NAME", 300, tblSQLName)}
        Dim dt As DataTable = C_Data.Table("SELECT  COLUMN_NAME,DATA_TYPE,CHARACTER_MAXIMUM_LENGTH, CASE WHEN UPPER(IS_NULLABLE) IN ('NO','NEIN') THEN 1 ELSE 0 END IS_REQUIRED" &
        " FROM information_schema.columns " &
        " WHERE TABLE_NAME = @TABLE_NAME ", MyPara, False)
        For i As Integer = 0 To dt.Rows.Count - 1
            ReturnList.Add(dt.Rows(i)("COLUMN_NAME"))
        Next
        Return ReturnList
    End Function

    ''' <summary>
    ''' Gibt die Liste der zu importierenden Tabellen zurück.
    ''' </summary>
    ''' <returns>Die Liste der zu importierenden Tabellen.</returns>
    Private Shared Function TableListToImport() As List(Of String)
        ' FB_frachtbriefe is listed, but Import_Frachtbrief skips that table in its child loop
        ' because it inserts the header separately.
        Dim RetList As New List(Of String)
        RetList.Add("FB_andere_befoerderer")
        RetList.Add("FB_ankunft_info")
        RetList.Add("FB_austrittsbahnhof")
        RetList.Add("FB_beteiligungsart")
        RetList.Add("FB_eintrittsbahnhof")
        RetList.Add("FB_empfangsbhf")
        RetList.Add("FB_fba")
        RetList.Add("FB_fba_tarif")
        RetList.Add("FB_frachtbrief")
        RetList.Add("FB_frachtbriefe")
        RetList.Add("FB_kunde")
        RetList.Add("FB_ladegut")
        RetList.Add("FB_sendungskopf")
        RetList.Add("FB_str_b_bahnhof")
        RetList.Add("FB_str_b_grenzpunkt")
        RetList.Add("FB_str_v_bahnhof")
        RetList.Add("FB_str_v_grenzpunkt")
        RetList.Add("FB_strecke")
        RetList.Add("FB_strecke_bis")
        RetList.Add("FB_strecke_von")
        RetList.Add("FB_versandbhf")
        RetList.Add("FB_wagen")
        RetList.Add("FB_uebernahmestelle")
        RetList.Add("FB_nbgkosten")
        Return RetList
    End Function

    ''' <summary>
    ''' Konvertiert ein Objekt in eine SQL-String-Darstellung für eine Datenbankabfrage.
    ''' </summary>
    ''' <param name="Value">Der Objektwert, der konvertiert werden soll.</param>
    ''' <param name="FieldLenght">Die maximale Feldlänge.</param>
    ''' <returns>Der konvertierte SQL-String-Wert.</returns>
    Private Shared Function SQLStr(Value As Object, FieldLenght As Integer) As String
        ' Nothing, DBNull and "" all become NULL. Truncation happens before quotes are doubled, so
        ' "d'x" becomes 'd''x'.
        Dim ReturnValue As String = ""
        If Value IsNot Nothing AndAlso Not IsDBNull(Value) Then ReturnValue = Value.ToString
        If ReturnValue = "" Then
            ReturnValue = "NULL"
        Else
            ReturnValue = "'" & Mid(ReturnValue, 1, FieldLenght).Replace("'", "''") & "'"
        End If

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Konvertiert ein Objekt in eine SQL-Numerische darstellung.
    ''' </summary>
    ''' <param name="Value">Das zu konvertierende Objekt.</param>
    ''' <param name="FieldLenght">Die MAX Länge des Objekts.</param>
    ''' <param name="DecimalLenght">Die MAX Länge der Dezimalwerte.</param>
    ''' <returns>Die SQL-String-Darstellung des Objekts.</returns>
    Private Function SQLNum(Value As Object, FieldLenght As Integer, DecimalLenght As Integer) As String
        ' Missing values become NULL rather than 0.
        Return SQLNum(Value, FieldLenght, DecimalLenght, False)
    End Function

    ''' <summary>
    ''' Konvertiert ein Objekt in eine SQL-Numerische darstellung.
    ''' </summary>
    ''' <param name="Value">Das zu konvertierende Objekt.</param>
    ''' <param name="FieldLenght">Die MAX Länge des Objekts.</param>
    ''' <param name="DecimalLenght">Die MAX Länge der Dezimalwerte.</param>
    ''' <param name="NotNULL">Definiert, welche Art von Rückgabe an die Datenbank erfolgen soll</param>
    ''' <returns>Die SQL-String-Darstellung des Objekts.</returns>
    Private Function SQLNum(Value As Object, FieldLenght As Integer, DecimalLenght As Integer, NotNULL As Boolean) As String
        ' Missing or empty input returns NULL, or 0 when NotNULL is set.
        Dim ReturnValue As String = ""
        If Value IsNot Nothing AndAlso Not IsDBNull(Value) Then ReturnValue = Value.ToString
        If ReturnValue = "" Then Return CType(IIf(NotNULL, "0", "NULL"), String)

        '-----Teste das Dezimalzeichen
        Select Case Mid(Format(0, "0.0"), 2, 1)
            Case "."
                ReturnValue = ReturnValue.Replace(",", ".")
            Case ","
                ReturnValue = ReturnValue.Replace(".", ",")
        End Select

        ' A leading separator gets a 0 in front, for example ".5" becomes "0.5".
        If Mid(ReturnValue, 1, 1) = "." Or Mid(ReturnValue, 1, 1) = "," Then
            ReturnValue = "0" & ReturnValue
        End If

        Try
            ' With German culture, "12.5" becomes "12,5", then 12.5, then "12,5000000000" with 10
            ' decimals, and after the comma-to-dot replace "12.5000000000". With 0 decimals, 3.7
            ' formats as "4".
            Dim x As Double = CDbl(ReturnValue)
            If DecimalLenght = 0 Then
                ReturnValue = Format(x, "0")
                ReturnValue = Mid(ReturnValue, 1, FieldLenght)
            Else
                ReturnValue = Format(x, "0." & StrDup(DecimalLenght, "0"))
                ReturnValue = Right(ReturnValue, FieldLenght + 1).Replace(",", ".")
            End If
        Catch ex As Exception
            ' Text that cannot be parsed as a number falls back to NULL, or 0 when NotNULL is set.
            ReturnValue = ""
        End Try

        '-----Leere werte
        If ReturnValue = "" Then ReturnValue = CType(IIf(NotNULL, "0", "NULL"), String)

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Konvertiert ein Objekt in eine SQL-Datumsdarstellung.
    ''' </summary>
    ''' <param name="Value">Das zu konvertierende Objekt.</param>
    ''' <returns>Die SQL-Datumsdarstellung des Objekts.</returns>
    Private Shared Function SQLDate(Value As Object) As String
        ' Nothing and DBNull become "" and then NULL.
        Dim ReturnValue As String = ""
        If Value IsNot Nothing AndAlso Not IsDBNull(Value) Then ReturnValue = Value.ToString

        ' Expects exactly three hyphen-separated parts in year-month-day order, and reorders them
        ' to day.month.year for c_format.TransDate_toSQL. Any other shape gives NULL.
        Dim tmpArr() As String = Split(ReturnValue, "-")
        If UBound(tmpArr) = 2 Then
            ReturnValue = c_format.TransDate_toSQL(tmpArr(2) & "." & tmpArr(1) & "." & tmpArr(0))
        Else
            ReturnValue = "NULL"
        End If

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Konvertiert ein Objekt in eine SQL-Zeitdarstellung.
    ''' </summary>
    ''' <param name="Value">Das zu konvertierende Objekt.</param>
    ''' <returns>Die SQL-Datumsdarstellung des Objekts.</returns>
    Private Shared Function SQLTime(Value As Object) As String
        ' Nothing and DBNull become "", and c_format.TransTime_toSQL decides how that and every
        ' other value are written.
        Dim ReturnValue As String = ""
        If Value IsNot Nothing AndAlso Not IsDBNull(Value) Then ReturnValue = Value.ToString

        ReturnValue = c_format.TransTime_toSQL(ReturnValue)

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Holt ein Byte-Array aus einer Datei.
    ''' </summary>
    ''' <param name="strPath">Der Pfad zur Datei.</param>
    ''' <returns>Ein Byte-Array, das den Inhalt der Datei darstellt.</returns>
    Private Shared Function GetByteArrayFromFile(strPath As String) As Byte()
        Dim ReturnArray() As Byte = Nothing
        ' The array is sized to the file length. CInt throws OverflowException for files larger
        ' than Int32.MaxValue bytes. An empty file gives a zero-length array, and ReadExactly
        ' throws if fewer bytes than the length can be read.
        Using FS = New FileStream(strPath, FileMode.Open, FileAccess.Read)
            ReDim ReturnArray(CInt(FS.Length) - 1)
            FS.ReadExactly(ReturnArray, 0, CInt(FS.Length))
        End Using
        Return ReturnArray
    End Function

End Class
