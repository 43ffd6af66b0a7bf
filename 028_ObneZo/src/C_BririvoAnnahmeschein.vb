' Keeps acceptance notes (ANNAHMESCHEIN rows) in step with the JALVEVIA exchange, mails them,
' copies notes and templates, deletes and cancels notes, finds the client address and prints a
' note to a PDF stored in the database. All members are shared, and they read the user, ACL and
' temp path from c_SharedData; the shared constructor hands the user and ACL to C_LogistikDLL
' before any member runs. Saving a status mails the note again when it already has DATUM_SENDEN,
' and a successful mail by address sets that date. Copying goes through CreateAnnahmeschein, which
' picks the header columns and passes them to Copy for the header, positions, details and geo
' position.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports MidetorLocCore
Imports SoltaRo
Imports MidetorNGgen
Imports DevExpress.XtraBars.Ribbon
Imports WfpNGgen

Public Class C_BririvoAnnahmeschein

    ''' <summary>
    ''' Runs once before the first shared member is used, so every later call to the logistics
    ''' library works with the current user and ACL.
    ''' </summary>
    Shared Sub New()
        C_LogistikDLL.ID_USER = c_SharedData.ID_User
        C_LogistikDLL.ID_ACL = c_SharedData.ID_ACL
    End Sub

    ''' <summary>
    ''' Gives the document type passed to every JALVEVIA helper call and to the PDF description, so
    ''' all of them refer to the same kind of document.
    ''' </summary>
    Private Shared Function jalveviaTyp() As JalveviaType
        Return JalveviaType.Annahmeschein
    End Function
#Region "Fachhandelsplattform"
    ''' <summary>
    ''' Mails only if the note was sent before: a DATUM_SENDEN value gives True, while a NULL (which
    ''' ToString turns into "") or a missing row gives False.
    ''' </summary>
    Public Shared Function save_JALVEVIA_Data(ByRef formParent As RibbonForm, ByVal ID_Kopf As Integer, _StatusID As String) As Integer
        Dim nJalvevia As Integer
        Dim bolSendEmail As Boolean = False
        ' The "0" prefix keeps the literal numeric even when glued to the id; for example, id 42
        ' gives "ID=042", which SQL Server reads as 42.
        Dim dt = DorlaVex.C_Data.Table("SELECT DATUM_SENDEN FROM ANNAHMESCHEIN WHERE ID=0" & ID_Kopf)
        If dt.Rows.Count > 0 Then
            bolSendEmail = (dt.Rows(0)("DATUM_SENDEN").ToString <> "") 'Datum_Senden vorhanden  
        End If
        dt = Nothing
        nJalvevia = save_JALVEVIA_Data(formParent, ID_Kopf, _StatusID, bolSendEmail)
        Return nJalvevia
    End Function
    ''' <summary>
    ''' The status record is inserted before any mail is sent. bolSendEmail is overwritten with the
    ''' mail result so the caller learns whether mailing worked. The returned file id comes from the
    ''' insert and does not depend on the mail outcome.
    ''' </summary>
    Public Shared Function save_JALVEVIA_Data(ByRef formParent As RibbonForm, ByVal ID_Kopf As Integer, _StatusID As String, ByRef bolSendEmail As Boolean) As Integer

        Dim objJALVEVIA As C_JALVEVIA_AN = New C_JALVEVIA_AN
        objJALVEVIA.InsertIntoJALVEVIA(ID_Kopf, _StatusID)

        If bolSendEmail = True Then

            ' The error text of the mail routine is not passed back from here; only the Boolean
            ' result reaches the caller.
            bolSendEmail = send_JALVEVIA_Email(formParent, ID_Kopf, False, "")

        End If

        Return objJALVEVIA.ID_JALVEVIA_File

    End Function

    ''' <summary>
    ''' Creates a JALVEVIA file record, gets the recipients and sends to each one. It stops at the
    ''' first failed send, returns False and puts the error in returnMessage. It returns True only
    ''' if at least one recipient was processed to the end. Recipients with an empty address or no
    ''' mail data are skipped, so if all of them are skipped the result is False.
    ''' </summary>
    Public Shared Function send_JALVEVIA_Email(ByRef formParent As RibbonForm, ByVal ID_Kopf As Integer, inBackground As Boolean, ByRef returnMessage As String) As Boolean

        Dim result As Boolean = False

        ' A result of 0 means no file record was created; the method stops before any dialog is
        ' opened or any file is written.
        Dim id_Jalvevia_File As Integer = C_LogistikJALVEVIA_Comm.save_JALVEVIA_Data_BeforeMail(ID_Kopf, jalveviaTyp())
        If id_Jalvevia_File = 0 Then
            returnMessage = "Eintrag in JALVEVIA-Tabellen kann nicht eingefügt werden$"
            Return False
        End If
        'MailAdressen ermitteln 
        Dim arr As List(Of JalveviaAdrMail) = C_LogistikJALVEVIA_Comm.GetMailAdresses(jalveviaTyp(), ID_Kopf)

        If arr.Count = 0 Then
            returnMessage = "Keine oder Fehlerhafte E-Mailadresse(n)$"
            Return False
        End If

        ' One temp file path is used for every recipient, which is why the file is deleted before
        ' each one.
        Dim FileName As String = System.IO.Path.Combine(c_SharedData.WindowsTempPath, C_LogistikJALVEVIA_Comm.GetFileName(jalveviaTyp(), ID_Kopf))
        ' The wait dialog appears only for interactive calls, and each later return closes it
        ' under the same condition. The early returns above come before it is shown.
        If Not inBackground Then
            WaitFormDialog.ShowForm(formParent, "Bitte warten ...", "Dateninitialisierung...")
            WaitFormDialog.SetWaitFormDescription("E-Mail senden ...")
        End If

        Dim ok As Boolean = True
        Dim msg As String = ""

        For i As Integer = 0 To arr.Count - 1
            Try
                ' A delete that fails is ignored; the XML save below then tries to overwrite the
                ' file.
                If System.IO.File.Exists(FileName) Then
                    System.IO.File.Delete(FileName)
                End If
            Catch ex As Exception
            End Try

            ' Entries without JalveviaIds get an XML file built here for their address id. Entries
            ' with ids are passed whole to the other Email_JALVEVIA overload, which builds nothing
            ' here and leaves DATUM_SENDEN unchanged.
            If arr(i).JalveviaIds.Count = 0 Then
                Dim MailTo = arr(i).MailTo
                If MailTo = "" Then
                    Continue For
                End If
                Dim objJALVEVIA As C_JALVEVIA_AN = New C_JALVEVIA_AN With {.ID_JALVEVIA_File = id_Jalvevia_File, .ID_KOPF = ID_Kopf}

                ' Mail data is built for each address id, so each recipient gets its own XML in
                ' the shared temp file.
                Dim objJALVEVIAData = objJALVEVIA.CreateEmailData(ID_Kopf, arr(i).IdAdr)
                If objJALVEVIAData Is Nothing Then
                    returnMessage = objJALVEVIA.StrErrMessage
                    Continue For
                End If
                Dim xmlFileName = objJALVEVIA.GetFileName(ID_Kopf, "xml")

                Try
                    If System.IO.File.Exists(FileName) Then
                        System.IO.File.Delete(FileName)
                    End If

                Catch ex As Exception
                End Try
                ' The generated XML is written to the temp path that Email_JALVEVIA receives next.
                objJALVEVIAData.GenerateXML.Save(FileName)

                ok = C_LogistikJALVEVIA_Comm.Email_JALVEVIA(objJALVEVIA, arr(i).IdAdr, MailTo, FileName, msg)
                If Not ok Then
                    If inBackground = False Then
                        WaitFormDialog.CloseForm()
                    End If
                    returnMessage = msg
                    Return ok
                Else
                    ' The send date is set again after each successful mail by address. From then
                    ' on, the two-argument save_JALVEVIA_Data mails again on every status save.
                    C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN SET  DATUM_SENDEN = GETDATE() WHERE ID=" & ID_Kopf)

                End If
            Else
                ok = C_LogistikJALVEVIA_Comm.Email_JALVEVIA(arr(i), msg)
                If Not ok Then
                    If inBackground = False Then
                        WaitFormDialog.CloseForm()
                    End If
                    returnMessage = msg
                    Return ok
                End If

            End If
            ' Set only when an iteration ends without skipping, so it means at least one recipient
            ' was handled.
            result = True
        Next
        If inBackground = False Then
            WaitFormDialog.CloseForm()
        End If
        Return result

    End Function
#End Region
    ''' <summary>
    ''' MainFromWhere fills the extra FROM clause and the WHERE condition for the template selection
    ''' under the user's ACL. The result is number/id pairs sorted by number, or an empty list when
    ''' nothing matches.
    ''' </summary>
    Public Shared Function GetVorlagen() As List(Of MyList)
        Dim col As New List(Of MyList)
        Dim fromNewI = ""
        Dim wherteNewI = ""
        C_Selection.MainFromWhere("ANNAHMESCHEIN_VORLAGE", fromNewI, wherteNewI, c_SharedData.ID_ACL)

        Dim tIds As DataTable = DorlaVex.C_Data.Table("SELECT ANNAHMESCHEIN.ID , ANNAHMESCHEIN.NUMMER FROM ANNAHMESCHEIN " +
         fromNewI + " WHERE " + wherteNewI + " ORDER BY ANNAHMESCHEIN.NUMMER")

        For i As Integer = 0 To tIds.Rows.Count - 1
            col.Add(New MyList(CStr(tIds.Rows(i).Item("NUMMER")), CInt(tIds.Rows(i).Item("ID"))))
        Next
        tIds = Nothing
        Return col
    End Function
    ''' <summary>
    ''' Copies a note into a new row and returns its id. It returns 0 and does nothing when lFields
    ''' is empty. The steps are: create an empty row with the stored procedure, fill it from the
    ''' source with a self-join, copy the geo position, then copy positions and details.
    ''' </summary>
    Private Shared Function Copy(IdSource As Integer, strNummer As String, intNummer As Integer, ByVal lFields As List(Of String)) As Integer
        Dim result As Integer = 0

        If lFields.Count <> 0 Then

            Dim nGeoPos As Integer = 0
            Dim dt = DorlaVex.C_Data.Table("SELECT ID_GEO_POSITION FROM ANNAHMESCHEIN  WHERE ID = " & IdSource)
            If dt.Rows.Count > 0 Then
                If dt.Rows(0).Item("ID_GEO_POSITION").ToString <> "" Then
                    nGeoPos = CInt(dt.Rows(0).Item("ID_GEO_POSITION").ToString)
                End If
            End If
            dt = Nothing

            Dim strUpd As String = ""
            For i As Integer = 0 To lFields.Count - 1
                ' Builds the SET list for the self-join below; for example, fields {"A","B"} give
                ' "A = T_SOURCE.A , B = T_SOURCE.B".
                strUpd &= IIf(strUpd = "", "", " , ") & lFields(i) & " = T_SOURCE." & lFields(i)
            Next

            ' The procedure's first cell holds the new id, and the ACL and user parameters set
            ' ownership of the empty row.
            Dim newId As Object = C_Data.Table("midetor_BRIRIVO_ANNAHMESCHEIN_INS", New Microsoft.Data.SqlClient.SqlParameter() {
                DorlaVex.C_Data.ParBindInt32("pID_ACL", c_SharedData.ID_ACL),
                DorlaVex.C_Data.ParBindInt32("pID_USERS", c_SharedData.ID_User),
                DorlaVex.C_Data.ParBindInt32("pID_USERS_ANDERUNG", c_SharedData.ID_User)
            }).Rows(0)(0)
            ' The join puts source row IdSource next to target row newId, so only the listed
            ' columns are copied. The number is set from the prompt with quotes doubled, and the
            ' note date is set to now.
            DorlaVex.C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN SET " & strUpd & ", NUMMER = '" & Replace(strNummer, "'", "''") & "', DATUM_ANNAHMESCHEIN = GETDATE()  " &
                                          "FROM ANNAHMESCHEIN INNER JOIN ANNAHMESCHEIN AS T_SOURCE   " &
                                          "ON T_SOURCE.ID = 0" & IdSource &
                                          " WHERE ANNAHMESCHEIN.ID =0" & newId)

            ' The geo position is copied as a new GEO_POSITION row, so the copy does not share it
            ' with the source. OUTPUT INSERTED.ID returns the new id. ID_GEO_POSITION is not in
            ' the header column list, so the copy has none unless this step sets it.
            If nGeoPos > 0 Then
                Dim tmp = DorlaVex.C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG, GEO ) " &
            " OUTPUT INSERTED.ID " &
             " SELECT " & CStr(c_SharedData.ID_User) & "," & CStr(c_SharedData.ID_User) & ",GETDATE(),GETDATE(), GEO " &
             " FROM GEO_POSITION WHERE ID = 0" & CStr(nGeoPos))
                If tmp.Rows.Count > 0 Then
                    DorlaVex.C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN SET ID_GEO_POSITION =" & tmp.Rows(0)(0) & " WHERE ID=0" & newId)
                End If
                tmp = Nothing
            End If

            lFields = New List(Of String)
            ' The column list comes from the table schema, so new position columns are copied
            ' without code changes. Excluded columns are either set explicitly in the INSERT or
            ' left to their defaults.
            Dim dtMirror As DataTable = DorlaVex.C_Data.Table("SELECT TOP 1 * FROM ANNAHMESCHEIN_WAREN")
            For i As Integer = 0 To dtMirror.Columns.Count - 1
                Select Case dtMirror.Columns(i).ColumnName
                    Case "ID" : Continue For
                    Case "ID_ACL" : Continue For
                    Case "ID_USERS" : Continue For
                    Case "DATUM_ANDERUNG" : Continue For
                    Case "DATUM" : Continue For
                    Case "ID_USERS_ANDERUNG" : Continue For
                    Case "ID_ANNAHMESCHEIN" : Continue For
                    Case "ORDNUNG" : Continue For
                End Select
                lFields.Add(dtMirror.Columns(i).ColumnName)
            Next
            dtMirror = Nothing
            ' ORDNUNG is renumbered as text in source id order; for example, source positions with
            ' ids 7, 9 and 12 get "1", "2" and "3".
            DorlaVex.C_Data.ExecuteSQL(" INSERT INTO ANNAHMESCHEIN_WAREN (ID_ANNAHMESCHEIN,ID_ACL,ID_USERS, ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG,ORDNUNG, " & Join(lFields.ToArray, ",") & ") " &
                                          " SELECT " & newId & "," & c_SharedData.ID_ACL & "," & CStr(c_SharedData.ID_User) & "," & CStr(c_SharedData.ID_User) & ", GETDATE(), GETDATE() ," &
                                          " CONVERT( NVARCHAR(10), row_number() OVER ( ORDER BY ID  )) , " & Join(lFields.ToArray, ",") &
                                          " FROM ANNAHMESCHEIN_WAREN WHERE ID_ANNAHMESCHEIN=0" & IdSource)

            lFields = New List(Of String)
            ' PROJEKT_NUMMER is excluded here because the INSERT names it explicitly; keeping it
            ' in the list would name the column twice.
            dtMirror = DorlaVex.C_Data.Table("SELECT TOP 1 * FROM ANNAHMESCHEIN_DETAIL")
            For i As Integer = 0 To dtMirror.Columns.Count - 1
                Select Case dtMirror.Columns(i).ColumnName
                    Case "ID" : Continue For
                    Case "ID_ACL" : Continue For
                    Case "ID_USERS" : Continue For
                    Case "DATUM_ANDERUNG" : Continue For
                    Case "DATUM" : Continue For
                    Case "ID_USERS_ANDERUNG" : Continue For
                    Case "ID_ANNAHMESCHEIN" : Continue For
                    Case "ORDNUNG" : Continue For

                    Case "JALVEVIA_PROJECT_ID" : Continue For
                    Case "PROJEKT_NUMMER" : Continue For
                End Select
                lFields.Add(dtMirror.Columns(i).ColumnName)
            Next
            dtMirror = Nothing
            ' Detail rows drop JALVEVIA_PROJECT_ID and get a fresh PROJEKT_NUMMER of the new number, an
            ' underscore and the row position. For example, for number "A-100" the second source
            ' row becomes "A-100_2". Both row_number calls use the same ORDER BY ID, so ORDNUNG
            ' and the suffix always match.
            DorlaVex.C_Data.ExecuteSQL(" INSERT INTO ANNAHMESCHEIN_DETAIL (ID_ANNAHMESCHEIN,ID_ACL,ID_USERS, ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG,ORDNUNG, PROJEKT_NUMMER, " &
                            Join(lFields.ToArray, ",") & ") " &
                            " SELECT " & newId & "," & c_SharedData.ID_ACL & "," & CStr(c_SharedData.ID_User) & "," & CStr(c_SharedData.ID_User) & ", GETDATE(), GETDATE() ," &
                            " CONVERT( NVARCHAR(10), row_number() OVER ( ORDER BY ID  )) , '" & Replace(strNummer, "'", "''") & "' + '_' +  " &
                            "CONVERT( NVARCHAR(10), row_number() OVER ( ORDER BY ID  )) , " & Join(lFields.ToArray, ",") &
                            " FROM ANNAHMESCHEIN_DETAIL WHERE ID_ANNAHMESCHEIN=0" & IdSource)

            result = CInt(newId)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Saves an existing note as a template: the copy gets IST_VORLAGE = 1.
    ''' </summary>
    Public Shared Function CreateAnnahmescheinVorlage(IdSource As Integer) As Integer

        Return CreateAnnahmeschein(IdSource, True)

    End Function
    ''' <summary>
    ''' Creates a normal note from a template. IST_VORLAGE is not copied, so the new row keeps the
    ''' value the insert procedure gives it.
    ''' </summary>
    Public Shared Function CreateAnnahmescheinFromVorlage(IdSource As Integer) As Integer


        Return CreateAnnahmeschein(IdSource, False)

    End Function

    ''' <summary>
    ''' Asks for a number until the user enters a non-blank one that is not yet used, or cancels.
    ''' Blank or duplicate input just shows the prompt again. The result is 0 on cancel.
    ''' </summary>
    Private Shared Function CreateAnnahmeschein(IdSource As Integer, isVorlage As Boolean) As Integer
        Dim result As Integer = 0
        ' Loads the two prompt texts by key; the mode decides which one is shown.
        Dim loc As Collection = C_Loc.LoadColString(0, "2864,2216", "")
        Dim strNummer As String = ""
        With New CalneRio.F_InputBox
            Do
                If .Run("", CStr(If(isVorlage, loc("2864"), loc("2216"))), strNummer, "", 50) Then
                    If Trim(strNummer) <> "" Then
                        ' The number must be unique only among rows of the same kind, so a
                        ' template and a note may share a number.
                        If C_Data.Table("SELECT COUNT(ANNAHMESCHEIN.ID) AS CNT  FROM ANNAHMESCHEIN " &
                        " WHERE ANNAHMESCHEIN.NUMMER ='" & Replace(strNummer, "'", "''") & "' AND IST_VORLAGE=" & If(isVorlage, "1", "0")).Rows(0)(0) = 0 Then
                            ' The input dialog is disposed before the copy starts, and the loop
                            ' ends right after the copy.
                            .Dispose()

                            If strNummer <> "" Then

                                Dim lFields As New List(Of String)
                                Dim newId As Integer
                                ' Builds the header columns to copy. It excludes identity, row
                                ' version, links to other documents, audit and status fields, send
                                ' date, numbers, GUIDs and the template flag. Copy or the
                                ' procedure sets these, or they stay at their defaults.
                                Dim dtMirror As DataTable = C_Data.Table(" SELECT TOP 1 * FROM ANNAHMESCHEIN ")
                                For i As Integer = 0 To dtMirror.Columns.Count - 1
                                    Select Case dtMirror.Columns(i).ColumnName
                                        Case "ID" : Continue For
                                        Case "ROW_VERSION" : Continue For
                                        Case "ID_ACL" : Continue For
                                        Case "ID_TRANSPORTAUFTRAG" : Continue For
                                        Case "ID_BEREITSMELDUNG" : Continue For
                                        Case "ID_LIEFERSCHEIN" : Continue For
                                        Case "ID_ANLIEFERBESTAETIGUNG" : Continue For
                                        Case "ID_USERS" : Continue For
                                        Case "DATUM_ANDERUNG" : Continue For
                                        Case "DATUM" : Continue For
                                        Case "ID_USERS_ANDERUNG" : Continue For
                                        Case "ID_GEO_POSITION" : Continue For
                                        Case "DATUM_SENDEN" : Continue For
                                        Case "NUMMER" : Continue For
                                        Case "NUMBER_" : Continue For
                                        Case "GUID" : Continue For
                                        Case "GUID2" : Continue For

                                        Case "DATUM_STORNO" : Continue For
                                        Case "ID_USERS_STORNO" : Continue For
                                        Case "ID_USERS_FREIGABE" : Continue For
                                        Case "DATUM_FREIGABE" : Continue For
                                        Case "DATUM_ABGESCHLOSSEN" : Continue For
                                        Case "ID_USERS_ABGESCHLOSSEN" : Continue For
                                        Case "DATUM_ANNAHMESCHEIN" : Continue For
                                        Case "IST_VORLAGE" : Continue For
                                    End Select
                                    lFields.Add(dtMirror.Columns(i).ColumnName)
                                Next
                                dtMirror = Nothing


                                ' The source's geo position, positions and details come along; the
                                ' new id is 0 only when the column list is empty.
                                newId = Copy(IdSource, strNummer, 0, lFields)
                                If isVorlage = True Then
                                    C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN SET IST_VORLAGE =1 WHERE ID=0" & CStr(newId))
                                End If

                                result = newId

                            End If
                            Exit Do
                        End If
                    End If

                Else
                    .Dispose()
                    Exit Do
                End If
            Loop

        End With
        Return result

    End Function

    ''' <summary>
    ''' IDs is a comma-separated list. With bolQuestion, the method stops if any note is open in its
    ''' form or if the user does not confirm. Then each note is locked and checked; deletion runs
    ''' only if every lock and question passed. The result is True if at least one delete committed.
    ''' </summary>
    Public Shared Function deleteAnnahmeschein(IDs As String, bolQuestion As Boolean) As Boolean
        Dim bolResult As Boolean = False
        Dim arrID() As String = Split(IDs, ",")

        If bolQuestion Then
            For i As Integer = 0 To UBound(arrID)
                If c_mdiRun.RunF_BRIRIVO_Annahmeschein_isOpen(arrID(i)) Then
                    Exit Function
                End If
            Next
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
                Exit Function
            End If
        End If


        Dim bolOK As Boolean = True
        Dim bolAsked As Boolean = False
        Dim dt As DataTable
        For i As Integer = 0 To UBound(arrID)
            ' When a lock fails, nothing is deleted; the final loop still releases every id.
            If Not C_Lock.LockOn("ID_ANNAHMESCHEIN", CInt(arrID(i))) Then
                bolOK = False
                Exit For
            End If

            ' Reads the acceptance-note status of the newest JALVEVIA file for this note. Because
            ' of the inner joins, a note with no file record gives no row and triggers no
            ' question.
            dt = C_Data.Table(" SELECT  JALVEVIA_ACCEPTANCE_NOTE.ID_T_JALVEVIA_STATUS , ANNAHMESCHEIN.DATUM_SENDEN " &
                " FROM ANNAHMESCHEIN " &
                " INNER JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID  " &
                " AND JALVEVIA_FILE.ID = (SELECT max(id)  FROM JALVEVIA_FILE WHERE JALVEVIA_FILE.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID ) " &
                " INNER JOIN  JALVEVIA_ACCEPTANCE_NOTE ON JALVEVIA_ACCEPTANCE_NOTE.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " &
                " WHERE   ANNAHMESCHEIN.ID=0" & CInt(arrID(i)))

            If Not bolAsked AndAlso dt.Rows.Count > 0 Then
                ' The first note whose status is not 10, or that was already sent, asks one
                ' question. The answer decides for the whole batch; after a Yes the later notes
                ' are still locked but not asked about.
                If dt.Rows(0).Item("ID_T_JALVEVIA_STATUS").ToString <> "10" OrElse dt.Rows(0)("DATUM_SENDEN").ToString <> "" Then
                    bolOK = MsgBoxResult.Yes = C_MssgBox.Meldung("SI-LG-08", ucMssgBoxTyp.YesNo, "", "")
                    bolAsked = True
                    If Not bolOK Then Exit For
                End If
            End If
            dt = Nothing
        Next
        If bolOK Then
            For i As Integer = 0 To UBound(arrID)
                ' Each note has its own transaction, so a failing delete rolls back only that
                ' note, shows the error and the loop continues with the rest.
                c_Data.BeginTransaction()
                Try
                    C_Data.ExecuteSQL("midetor_BRIRIVO_ANNAHMESCHEIN_DEL", New Microsoft.Data.SqlClient.SqlParameter() {
                    DorlaVex.C_Data.ParBindInt32("pID", arrID(i))
                })
                    bolResult = True
                    c_Data.Commit()
                Catch ex As Exception

                    LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Err, "", "")
                    c_Data.Rollback()
                End Try

            Next
        End If



        ' LockOff runs for every id, including ids after a failed LockOn and ids that were never
        ' locked.
        For i As Integer = 0 To UBound(arrID)
            C_Lock.LockOff("ID_ANNAHMESCHEIN", CInt(arrID(i)))
        Next
        Return bolResult
    End Function

    ''' <summary>
    ''' Refuses a note that is already cancelled. After the user confirms, it sets the cancel user
    ''' and date, then records status 30 through save_JALVEVIA_Data, which mails again if the note
    ''' was sent before.
    ''' </summary>
    Public Shared Function StornoAnnahmeschein(ByRef formParent As RibbonForm, IdKopf As Integer) As Boolean
        Dim result As Boolean = False
        Dim loc As Collection = C_Loc.LoadColString("1", "2705", "")
        If IsStorniertAnnahmeschein(IdKopf) Then
            c_MssgBox.Meldung("FE-LG-02{" & loc("2705") & "}", ucMssgBoxTyp.Err, "", "")
            Return result
        End If
        If c_MssgBox.Meldung("SI-LG-01{" & loc("2705") & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            C_Data.ExecuteSQL("UPDATE ANNAHMESCHEIN SET ID_USERS_STORNO = " & c_SharedData.ID_User & ",DATUM_STORNO = GETDATE() WHERE ANNAHMESCHEIN.ID = " & IdKopf)
            save_JALVEVIA_Data(formParent, IdKopf, 30)
            result = True
        End If
        Return result
    End Function

    ''' <summary>
    ''' True when DATUM_STORNO has a value; False when it is NULL or the row is missing.
    ''' </summary>
    Public Shared Function IsStorniertAnnahmeschein(IdKopf As Integer) As Boolean
        Dim result As Boolean = False
        Dim dt = c_Data.Table("SELECT DATUM_STORNO FROM ANNAHMESCHEIN WHERE ID=0" & IdKopf)
        If dt.Rows.Count > 0 Then
            result = dt.Rows(0)("DATUM_STORNO").ToString <> ""
        Else
            dt = Nothing
        End If
        Return result
    End Function

    ''' <summary>
    ''' Gets the template path from C_JALVEVIA_AN, using the configured print template folder.
    ''' </summary>
    Public Shared Function ReportTemplateAnnahmeschein(ByVal ID_Kopf As Integer) As String
        Return New C_JALVEVIA_AN().GetReportTemplate(ID_Kopf, c_SharedData.PathPrintTempLates)
    End Function

    ''' <summary>
    ''' Finds the client address through the note's ACL by taking the first non-NULL ID_ADR from the
    ''' ACL_0 to ACL_4 levels, in that order. It returns 0 when the note is missing or no level has
    ''' an address.
    ''' </summary>
    Public Shared Function GetMandantId(ByVal ID_Kopf As Integer) As Integer
        Dim result As Integer = 0
        Dim dt As DataTable = C_Data.Table("SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT" +
                                         "    FROM ANNAHMESCHEIN" +
                                         "   LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR" +
                                         "    FROM ANNAHMESCHEIN L_TEMP" +
                                         "  LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID" +
                                         "  LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0" +
                                         "  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1" +
                                         "  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2" +
                                         "  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3" +
                                         "  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4" +
                                         "  WHERE L_TEMP.ID = ANNAHMESCHEIN.ID)" +
                                         "  WHERE ANNAHMESCHEIN.ID = 0" & ID_Kopf)


        If dt.Rows.Count > 0 Then
            result = If(IsDBNull(dt.Rows(0)("ID_ADR_MANDANT")), 0, dt.Rows(0)("ID_ADR_MANDANT"))
        End If
        Return result
    End Function

    ''' <summary>
    ''' Prints with the template that ReportTemplateAnnahmeschein gives for this note.
    ''' </summary>
    Public Shared Function DruckAnnahmeschein(ID_Kopf As Integer) As String
        Return DruckAnnahmeschein(ID_Kopf, ReportTemplateAnnahmeschein(ID_Kopf))
    End Function

    ''' <summary>
    ''' Exports the report to a PDF in the temp folder, named after the note number plus a
    ''' timestamp, or "LI" when there is no number. It stores the file bytes in
    ''' ANNAHMESCHEIN_DOKUMENTE and returns the full path, or "" on any failure.
    ''' </summary>
    Public Shared Function DruckAnnahmeschein(ID_Kopf As Integer, strTemplate As String) As String
        Dim result As String = ""
        Dim Path As String = c_SharedData.WindowsTempPath
        Dim FileName As String = ""

        If Path = "" Or Not System.IO.Directory.Exists(Path) Then
            c_MssgBox.Meldung("FE-GL-47{" & Path & "}", ucMssgBoxTyp.Err, "", "")
            Return result
        Else
            ' A trailing backslash is added so that Path & FileName forms a valid path.
            If Right(Path, 1) <> "\" Then
                Path += "\"
            End If
        End If

        Dim sqlString As String = " SELECT NUMMER FROM ANNAHMESCHEIN WHERE ID =0" & ID_Kopf
        Dim strNummer As String = "LI"
        Dim dt As DataTable = c_Data.Table(sqlString)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0)("NUMMER").ToString <> "" Then
                strNummer = dt.Rows(0)("NUMMER").ToString
            End If
        End If

        FileName = strNummer & "_" & System.DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".pdf"
        dt = Nothing

        FileName = CalbeTra.c_format.replaceIlegallCharFilename(FileName, "_")
        ' Removes an older file with the same name; if it cannot be deleted, the method reports
        ' the error and returns "".
        If System.IO.File.Exists(Path & FileName) Then
            Try
                System.IO.File.Delete(Path & FileName)
            Catch ex As Exception
                c_MssgBox.ucMssgBox("Fehler: " + vbCrLf & vbCrLf &
                              "Path: " & Path.ToString & "\" & FileName.ToString & vbCrLf & vbCrLf &
                              ex.Message, ucMssgBoxTyp.Err, "", "")
                Return result
            End Try
        End If

        ' The report is disposed at the end of the Using block.
        Using report As DevExpress.XtraReports.UI.XtraReport = New C_JALVEVIA_AN().GenerateReport(ID_Kopf, strTemplate)
            report.ExportToPdf(Path & FileName, c_PrintXtra.AddPdfDocumentDescription(strNummer, jalveviaTyp().JALVEVIA_Table, c_SharedData.User_Lang, C_Optionen.GetNumber("PDFQUALITY")))

            If System.IO.File.Exists(Path & FileName) Then

                Dim objStreamFile As New System.IO.FileStream(Path & FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim fileinfo As New System.IO.FileInfo(Path & FileName)
                ' The buffer is sized to the file length, and ReadExactly fills it completely.
                Dim rawData() As Byte = New Byte(CInt(objStreamFile.Length - 1)) {}
                objStreamFile.ReadExactly(rawData, 0, objStreamFile.Length)
                objStreamFile.Close()

                ' The UPDATE is built first and runs after the row check below, which inserts a
                ' missing row, so together they act as an upsert. An empty template path is stored
                ' as NULL, and the PDF bytes travel as a parameter.
                sqlString = "UPDATE ANNAHMESCHEIN_DOKUMENTE SET " &
                    " DATUM = GETDATE() " &
                    ", ID_USERS =" & CStr(c_SharedData.ID_User) &
                    ", LAST_TEMPLATE_PATH = " & If(strTemplate = "", "NULL", "'" & Replace(strTemplate, "'", "''") & "'") &
                    ", DOKUMENT ='" & FileName.Replace("'", "''") & "', DOKUMENT_FILE = @DOKUMENT_FILE" &
                    " WHERE ID_ANNAHMESCHEIN =0" & ID_Kopf

                If sqlString <> "" Then
                    If c_Data.Table("SELECT COUNT(ID) as CNT FROM ANNAHMESCHEIN_DOKUMENTE WHERE  ID_ANNAHMESCHEIN =0" & ID_Kopf).Rows(0)(0) = 0 Then
                        c_Data.ExecuteSQL("INSERT INTO ANNAHMESCHEIN_DOKUMENTE( ID_ANNAHMESCHEIN )  VALUES (" & ID_Kopf & ") ")
                    End If
                    c_Data.ExecuteSQL(sqlString, New Microsoft.Data.SqlClient.SqlParameter() {c_Data.ParBindVarBinary("@DOKUMENT_FILE", rawData)})
                    ' The full path is returned only after the document row has been written.
                    result = Path & FileName

                Else
                    result = ""

                End If
            End If
        End Using

        Return result

    End Function

End Class
