Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports LanviVo
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore

''' <summary>
''' Funktionen für die Datenbanktwartung, wie BackupDB, Statistikupdate,...
''' </summary>
Public Class C_DBmaintenance

    Private ReadOnly MainForm As Form

    Public Sub New(pformParent As Form)
        MainForm = pformParent
    End Sub

    ''' <summary>
    ''' Führt ein Statistikupdate für die SQL-Datenbank durch.
    ''' </summary>
    ''' <param name="bolWithMeldung">Gibt an, ob eine interaktive Meldung vor der Durchführung angezeigt werden soll.</param>
    ''' <returns>True bei erfolgreichem Update, sonst False.</returns>
    Public Function UpdStatisics(bolWithMeldung As Boolean) As Boolean

        UpdStatisics = False

        ' When bolWithMeldung is False, the update runs without asking.
        If bolWithMeldung = False OrElse C_MssgBox.Meldung("SI-G1-02", ucMssgBoxTyp.OKCancel, "", "") = MsgBoxResult.Yes Then
            'Ladebalken einblenden
            Dim locCol As Collection = C_Loc.LoadColString(0, "311,2619", "") 'Bitte Warten, Führe DB Statisik aus...
            WaitFormDialog.ShowForm(MainForm, locCol.Item("311"), locCol("2619"))

            ' The return code of sp_updatestats is selected as a single row, and 0 means success.
            Dim strSQL As String = "DECLARE @result  INT  EXECUTE @result = sp_updatestats  SELECT @result "
            Dim tmpTimeout As Integer = C_Data.SQLCommandTimeOut
            ' sp_updatestats can run long, so the timeout is at least 180 seconds.
            If tmpTimeout <= 180 Then tmpTimeout = 180

            Try
                Dim intResult As Integer = 0
                With C_Data.Table(strSQL, tmpTimeout)
                    ' If no row comes back, intResult stays 0 and the run counts as successful.
                    If .Rows.Count = 1 Then
                        intResult = .Rows(0).Item(0)
                    End If
                End With
                'ladebalken ausblenden
                WaitFormDialog.CloseForm()

                If intResult = 0 Then
                    'Success Meldung ausgeben, falls erfolgreich
                    UpdStatisics = True
                    C_MssgBox.Meldung("IN-G1-07", ucMssgBoxTyp.Information, "", "")
                Else
                    C_MssgBox.Meldung("FE-G1-36" & "{" & locCol("2619") & "}" & "{Command: " & strSQL & "}", ucMssgBoxTyp.Critical, "", "")
                End If
            Catch ex As Exception
                'ladebalken ausblenden
                WaitFormDialog.CloseForm()
                'Fehlemeldung ausgeben, falls Fataler Fehler
                C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Critical, "", "")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Sichert die SQL-Datenbank im entsprechenden Verzeichnis.
    ''' </summary>
    ''' <param name="bolWithMeldung">Gibt an, ob eine interaktive Meldung vor der Durchführung angezeigt werden soll.</param>
    Public Sub BackupDB(bolWithMeldung As Boolean)
        'Datenbank sichern !
        Dim strName As String     'Create Filename
        ' The name is built as yyyyMMddHHmmss, with each part padded to two digits (month 3
        ' becomes 03), so names sort in time order.
        Dim strNameDBFILE As String = Now.Year & Right("0" & Now.Month, 2) & Right("0" & Now.Day, 2) & Right("0" & Now.Hour, 2) & Right("0" & Now.Minute, 2) & Right("0" & Now.Second, 2) & ".bak"
        Dim strCommand As String
        Dim strNameDB As String = C_ConnStr.GetDBName

        If bolWithMeldung = False OrElse C_MssgBox.Meldung("SI-G1-01", ucMssgBoxTyp.OKCancel, "", "") = MsgBoxResult.Yes Then

            Dim strPath As String = C_Optionen.GetText("SICHERUNG_DB_PATH")
            Select Case strPath
                Case ""
                    C_MssgBox.Meldung("FE-G1-23", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                Case Else
                    If Microsoft.VisualBasic.Right(strPath, 1) = "\" Then
                        'Backslash für in .INI file
                        strName = strPath & strNameDBFILE
                    Else
                        strName = strPath & "\" & strNameDBFILE
                    End If
                    'Verzeichnis nach> SICHERUNG_DB_ANZAHL Dateien durchsuchen und ältere Löschen
                    If reduceFiles(strPath) = False Then
                        Exit Sub
                    End If
                    ' ] is doubled inside the bracketed database name, and ' is doubled inside the
                    ' disk path literal.
                    strCommand = "BACKUP DATABASE [" & Replace(strNameDB, "]", "]]") & "] TO DISK='" & Replace(strName, "'", "''") & "'"

                    'Ladebalken einblenden
                    Dim locCol As Collection = C_Loc.LoadColString(0, "311,1452", "") 'Bitte Warten, Sichere Datenbank durch...
                    WaitFormDialog.ShowForm(MainForm, locCol.Item("311"), locCol("1452"))
                    ' Uses the configured timeout, but never less than 60 seconds.
                    Dim tmpTimeout As Integer = Math.Max(60, C_Data.SQLCommandTimeOut)
                    Try
                        'mindestens 60 Sekunden Timeout -> genügend Zeit geben
                        C_Data.ExecuteSQL(strCommand, tmpTimeout)
                        'Ladebalken ausblenden
                        WaitFormDialog.CloseForm()

                        C_MssgBox.Meldung("IN-G1-02", ucMssgBoxTyp.Information, "", "")
                    Catch ex As Exception
                        'Ladebalken ausblenden
                        WaitFormDialog.CloseForm()

                        C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Critical, "", "")
                    End Try

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Löscht die Logistik-Fahrtenhefte Daten.
    ''' </summary>
    ''' <returns>True bei erfolgreichem Löschen, sonst False.</returns>
    Public Function Logistik_FhpdataDelete() As Boolean

        Logistik_FhpdataDelete = False

        ' A non-zero option value enables the purge.
        If C_Optionen.GetNumber("JALVEVIA_AUTO_LOSCHEN") Then

            'Ladebalken einblenden
            Dim locCol As Collection = C_Loc.LoadColString(0, "311,2885", "")
            WaitFormDialog.ShowForm(MainForm, locCol.Item("311"), locCol("2885")) 'Bitte Warten, Lösche Anzeigelisten durch...
            Try
                C_Data.Table("cust_wfp_BRIRIVO_JALVEVIA_DATA_DEL",
                             {C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                              C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)})
                WaitFormDialog.CloseForm() 'Ladebalken ausblenden
                Logistik_FhpdataDelete = True
            Catch ex As Exception
                WaitFormDialog.CloseForm() 'Ladebalken ausblenden
                C_MssgBox.Meldung("FE-LG-18" & "{" & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            End Try
        End If


    End Function

    ''' <summary>
    ''' Löscht die E-mail-Daten aus dem Versandmodul.
    ''' </summary>
    ''' <returns>True bei erfolgreichem Löschen, sonst False.</returns>
    Public Function Versandmodul_EmailDelete() As Boolean

        Versandmodul_EmailDelete = False

        ' Purging runs only when the option is set and the mail module is visible.
        If C_Optionen.GetNumber("VERSANDMODUL_AUTO_LOSCHEN") AndAlso C_VersandMail.IsModuleVisible Then
            ' Versandmodul eingeschaltet 
            'Ladebalken einblenden
            Dim locCol As Collection = C_Loc.LoadColString(0, "311,2885", "") 'Titel "Bitte Warten" , Lösche alte Daten...
            WaitFormDialog.ShowForm(MainForm, locCol.Item("311"), locCol("2885"))
            ' The transaction is opened before deleting, so a failure rolls back all deleted mail
            ' data.
            C_Data.BeginTransaction()

            Try
                Dim objVersandMail As New C_VersandMail(MainForm)
                C_VersandMail.DeleteSendetData()
                WaitFormDialog.CloseForm() 'Ladebalken ausblenden
                Versandmodul_EmailDelete = True
                C_Data.Commit()
            Catch ex As Exception
                C_Data.Rollback()
                WaitFormDialog.CloseForm() 'Ladebalken ausblenden
                C_MssgBox.ucMssgBox("Fehler beim bereinigen der Mailversand Daten:" & vbNewLine & ex.Message, ucMssgBoxTyp.Critical, "", "")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Prüft alle SP auf fehler. Dabei wird die Abhängigkeit anderer Objekte Ermittelt (auch Linked Server)
    ''' Dazu muss die SP aufgerufen werden und erzeugt sonst Fehlermeldungen, was beim SW Based Code nicht der fall ist
    ''' </summary>
    ''' <returns>Bool True wenn kein Fehler, False wenn ein Fehler vorliegt</returns>
    Public Shared Function CheckStorageProcedures() As Boolean
        ' Prefixes listed here are excluded. They match anywhere in the procedure name through
        ' LIKE '%...%'.
        Dim listSkipSP As New List(Of String) From {
            "cust_wfp_SW_"
        }

        Dim strSkipSP As String = ""
        For Each itmSP As String In listSkipSP
            strSkipSP = strSkipSP & strSkipSP & String.Format(" AND p.name NOT LIKE '%{0}%' ", itmSP)
        Next

        ' dm_exec_describe_first_result_set_for_object reports an error row for each procedure
        ' whose first result set cannot be described. STUFF with FOR XML PATH joins all messages
        ' with '|' and removes the leading '|'. DISTINCT keeps one row per procedure, because
        ' CROSS APPLY can return several.
        Dim strSQL As String = String.Format("SELECT DISTINCT
                p.name AS [SP_NAME] ,
                STUFF((
                    SELECT '|' + r2.error_message
                    FROM sys.dm_exec_describe_first_result_set_for_object(p.object_id, 0) r2
                    WHERE r2.error_number IS NOT NULL
                      AND r2.error_number < 10000
                    FOR XML PATH(''), TYPE
                ).value('.', 'nvarchar(max)'), 1, 1, '') AS [SP_ERROR]
            FROM    sys.procedures p
            JOIN    sys.schemas s ON s.schema_id = p.schema_id
            CROSS APPLY sys.dm_exec_describe_first_result_set_for_object(p.object_id, 0) r
            WHERE   r.error_number IS NOT NULL 
                    AND r.error_number < 10000 
                    {0}
            ORDER BY 1", strSkipSP)

        Dim tmpDT As New DataTable

        Dim tmpResult As String = ""
        ' The transaction makes the news entries for all faulty procedures commit together or not
        ' at all.
        C_Data.BeginTransaction()

        Try
            tmpDT = C_Data.Table(strSQL, 60)
            With tmpDT
                For intI As Integer = 0 To .Rows.Count - 1
                    ' The '|' separators from the query become line breaks in the news text.
                    tmpResult = String.Format("Fehler in der sp [{0}]", .Rows(intI)("SP_NAME").ToString()) & vbCrLf & vbCrLf & .Rows(intI)("SP_ERROR").ToString.Replace("|", vbCrLf)

                    ' Meldung ins News schreiben
                    C_Data.Table("wfp_NEWS_UPD_INFO_ADD",
                                    {C_Data.ParBindNVarCh("pTITEL", 250, String.Format("Version {0}", System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString)),
                                     C_Data.ParBindNVarCh("pTEXT", 1000, Microsoft.VisualBasic.Left(tmpResult, 1000)),
                                     C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                     C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
                                 )
                Next
            End With

            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            ' The function returns False without a message when the check itself fails.
            CheckStorageProcedures = False
            Exit Function
        End Try

        ' True only when no procedure reported an error.
        CheckStorageProcedures = (tmpDT.Rows.Count = 0)

    End Function

#Region "Local Helper Functions"
    ''' <summary>
    ''' Funktion um die Anzahl der Sicherungsdateien zu begrenzen. Dateien werden nach Alter geordnet. Das Älteste wird zuerst gelöscht, wenn sich mehr als x Sicherungsdateien im Verzeichnis befinden.
    ''' <para>Folgende Optionen müssen Konfiguriert sein, um die Funktion zu aktivieren</para>
    ''' <para>SICHERUNG_DB_PATH: Erzeugter Pfad in Optionen >Andere< enthalten</para>
    ''' <para>Wenn eine der Optionen fehlt (SICHERUNG_DB_PATH und SICHERUNG_DB_ANZAHL) wird die Fuktion übersprungen</para>
    ''' <para>SICHERUNG_DB_ANZAHL: Maximale Anzahl Sicherungsdateien <c>!Achtung muss > 0 sein</c></para>
    ''' </summary>
    ''' <param name="strPath">Verzeichnis wo sich die Sicherungsdateien befinden</param>
    ''' <returns>Immer True</returns>
    Private Shared Function reduceFiles(strPath As String) As Boolean

        Dim BakDT As DataTable = Nothing
        Dim strSQL As String
        ' The option value is kept as a string, and an empty value is mapped to 0 below.
        Dim strAnzahl As String = C_Optionen.GetNumber("SICHERUNG_DB_ANZAHL")

        Select Case strAnzahl
            Case "" : strAnzahl = 0
        End Select

        ' The function is skipped when the path is empty or the count is 0, since a count of 0
        ' would delete every listed file.
        If strPath <> "" And strAnzahl <> 0 Then
            ' Dateipfad gefüllt und Anzahl gefüllt und grösser als nul
            Dim strSafePath As String = Replace(Replace(strPath, """", ""), "'", "''")
            Try
                ' dir /B lists bare file names and /OD orders them oldest first, so the rows to
                ' delete come first and the newest rows are last.
                strSQL = "Exec master.dbo.xp_cmdshell 'dir """ & strSafePath & If(Microsoft.VisualBasic.Right(strPath, 1) = "\", "", "\") & "*.bak""/B/OD'"
                BakDT = C_Data.Table(strSQL)
            Catch ex As Exception
                C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Critical, "", "")
            End Try

            ' BakDT stays Nothing when the listing failed, and then no file is deleted.
            If BakDT IsNot Nothing Then
                ' Deletes every row except the last strAnzahl of the listing. For example, 10 rows
                ' with SICHERUNG_DB_ANZAHL 3 gives k = 0..6, so 7 are deleted.
                For k As Integer = 0 To BakDT.Rows.Count - 1 - strAnzahl
                    strSQL = "Exec master.dbo.xp_cmdshell 'del /F/Q """ & strSafePath & If(Microsoft.VisualBasic.Right(strPath, 1) = "\", "", "\") & Replace(Replace(Convert.ToString(BakDT(k).Item(0)), """", ""), "'", "''") & """'"
                    Try
                        C_Data.ExecuteSQL(strSQL)
                    Catch ex As Exception
                        C_MssgBox.ucMssgBox(ex.Message, ucMssgBoxTyp.Critical, "", "")
                        ' Stops at the first failed delete, so the remaining older files are kept.
                        Exit For
                    End Try
                Next
            End If

        End If

        ' Always True, so BackupDB continues even when listing or deleting failed.
        Return True

    End Function

#End Region

End Class
