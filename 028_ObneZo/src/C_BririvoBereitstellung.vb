' Reads and changes readiness-notification records in table BEREITSMELDUNG. It saves and e-mails
' their JALVEVIA data, locks and edits selected records, stamps release and closing dates, copies
' records and templates under newly generated numbers, deletes or cancels them, and prints them to
' PDF. Every method is Shared and works on the database through DorlaVex.C_Data, mostly with SQL
' built from strings; most comma-separated ID lists first pass through SafeIdList. Several flows
' depend on call order: save_JALVEVIA_Data writes the JALVEVIA record before any mail, Copy needs
' its number before the record is filled, and CopyBereitstellung chains GenerateName,
' CopyBereitsMeldung, CustPrufungOnSave and deleteBereitsMeldung.
Imports DevExpress.XtraReports.UI

Public Class C_BririvoBereitstellung



    ''' <summary>
    ''' The shared constructor runs once, before the first Shared member is used. It hands the
    ''' current user and ACL ids to SoltaRo.C_LogistikDLL, so the later SoltaRo calls in this class
    ''' run with them.
    ''' </summary>
    Shared Sub New()
        SoltaRo.C_LogistikDLL.ID_USER = LanviVo.C_SharedData.ID_User
        SoltaRo.C_LogistikDLL.ID_ACL = LanviVo.C_SharedData.ID_ACL
    End Sub

    ''' <summary>
    ''' All JALVEVIA calls in this class use the readiness notification type.
    ''' </summary>
    Private Shared Function jalveviaTyp() As SoltaRo.JalveviaType
        Return SoltaRo.JalveviaType.Bereitstellungsmeldung
    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Speichert die JALVEVIA Information für Palettenanmeldung 
    ''' </summary>
    ''' <param name="formParent"></param>
    ''' <param name="ID_Kopf"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function save_JALVEVIA_Data(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm,
                                         ByVal ID_Kopf As Integer,
                                         ByVal _StatusID As String) As Integer

        ' Starts as False, so a record ID with no matching row never triggers a mail.
        Dim bolSendEmail As Boolean = False
        ' An empty (NULL) DATUM_SENDEN means never sent. Only records already sent once are
        ' e-mailed again when their JALVEVIA data is saved.
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT DATUM_SENDEN FROM BEREITSMELDUNG WHERE ID=0" & ID_Kopf)
        ' "ID=0" & ID_Kopf with 57 gives "ID=057", which SQL Server reads as 57. A NULL
        ' DATUM_SENDEN comes back as DBNull, whose ToString is "", so the flag stays False.
        If dt.Rows.Count > 0 Then
            bolSendEmail = (dt.Rows(0)("DATUM_SENDEN").ToString <> "")
        End If
        dt = Nothing

        ' The flag is passed ByRef, so the overload overwrites it with the mail result. This
        ' overload does not use it again.
        save_JALVEVIA_Data = save_JALVEVIA_Data(formParent, ID_Kopf, _StatusID, bolSendEmail)

    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Speichert die JALVEVIA Information für Palettenanmeldung 
    ''' </summary>
    ''' <param name="formParent"></param>
    ''' <param name="ID_Kopf"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function save_JALVEVIA_Data(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm,
                                         ByVal ID_Kopf As Integer,
                                         ByVal _StatusID As String,
                                         ByRef bolSendEmail As Boolean) As Integer

        ' tmp carries ID_JALVEVIA_File out of InsertIntoJALVEVIA, and that value is this
        ' function's result.
        Dim tmp As New SoltaRo.C_JALVEVIA_SIN
        ' The JALVEVIA record is written first, whatever happens with the mail.
        tmp.InsertIntoJALVEVIA(ID_Kopf, _StatusID)

        If bolSendEmail Then
            Dim strMessage As String = ""

            ' inBackground is False here, so the wait form is shown. bolSendEmail is ByRef, so on
            ' a failed send the caller's variable becomes False. The error text in strMessage is
            ' dropped.
            bolSendEmail = send_JALVEVIA_Email(formParent, ID_Kopf, False, strMessage)
        End If

        ' Returns the JALVEVIA file ID set by InsertIntoJALVEVIA, also when the mail failed.
        Return tmp.ID_JALVEVIA_File
    End Function

    ''' <summary>
    ''' Returns True once at least one address was handled without error. The first failing
    ''' Email_JALVEVIA call ends the whole run with False, and earlier successful sends are not
    ''' undone. Entries skipped through Continue For leave the result unchanged, so if every entry
    ''' is skipped the result is False. All error texts handed back in returnMessage end with "$".
    ''' </summary>
    Public Shared Function send_JALVEVIA_Email(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, ByVal ID_Kopf As Integer,
                                      ByVal inBackground As Boolean, ByRef returnMessage As String) As Boolean

        send_JALVEVIA_Email = False


        ' The JALVEVIA record must exist before mailing. An ID of 0 means it could not be written, and
        ' nothing is sent.
        Dim jalveviaId As Integer = C_LogistikJALVEVIA_Comm.save_JALVEVIA_Data_BeforeMail(ID_Kopf, jalveviaTyp)
        If jalveviaId = 0 Then
            returnMessage = "Eintrag in JALVEVIA-Tabellen kann nicht eingefügt werden$"
            Return False
        End If

        ' Both early exits return before the wait form opens, so no CloseForm is needed on these
        ' paths.
        Dim filesAdr As List(Of SoltaRo.JalveviaAdrMail) = C_LogistikJALVEVIA_Comm.GetMailAdresses(jalveviaTyp, ID_Kopf)
        If filesAdr.Count = 0 Then
            returnMessage = "Keine oder Fehlerhafte E-Mailadresse(n)$"
            Return False
        End If

        ' One temp file path serves every address. That is why the loop deletes the file before
        ' writing it again.
        Dim file As String = IO.Path.Combine(LanviVo.C_SharedData.WindowsTempPath, C_LogistikJALVEVIA_Comm.GetFileName(jalveviaTyp, ID_Kopf))

        ' Once the wait form is open, each exit below closes it when running in the foreground.
        If Not inBackground Then
            ValvaLia.WaitFormDialog.ShowForm(formParent, "Bitte warten ...", "Dateninitialisierung...")
            ValvaLia.WaitFormDialog.SetWaitFormDescription("E-Mail senden ...")
        End If

        Dim returnValue As String = ""
        ' Holds the result of the last Email_JALVEVIA call. Only a False value changes the control
        ' flow.
        Dim ret As Boolean = True

        For i As Integer = 0 To filesAdr.Count - 1
            'zuerst eventtuell alte Datei mit dem gleichen Namen löschen
            Try
                ' A failing delete is ignored, so a leftover file does not stop the loop here.
                If IO.File.Exists(file) Then
                    IO.File.Delete(file)
                End If
            Catch ex As Exception

            End Try

            ' Entries without JalveviaIds get their XML built here, one per address. Entries that carry
            ' JalveviaIds are handed to Email_JALVEVIA as they are.
            If filesAdr.Item(i).JalveviaIds.Count = 0 Then
                Dim Email As String = filesAdr.Item(i).MailTo

                ' A blank address skips the entry. Continue For jumps past the success flag below,
                ' so a blank address never counts as sent.
                If Email = "" Then
                    Continue For
                End If

                ' A fresh helper object per address, tied to the JALVEVIA file ID created before
                ' mailing, so no further JALVEVIA record is added here.
                Dim tmp As New SoltaRo.C_JALVEVIA_SIN
                tmp.ID_JALVEVIA_File = jalveviaId
                tmp.ID_KOPF = ID_Kopf

                ' BEREITSMELDUNG mit ADR umwandeln
                Dim data As SoltaRo.C_LogistikDataJALVEVIA = tmp.CreateEmailData(ID_Kopf, filesAdr.Item(i).IdAdr)
                ' The helper's error text is kept in returnMessage but the loop goes on. The
                ' function can therefore return True while returnMessage still holds an error from
                ' an earlier address.
                If data Is Nothing Then
                    returnMessage = tmp.StrErrMessage
                    Continue For
                End If

                Dim fileName As String = tmp.GetFileName(ID_Kopf, "xml")

                'Datei löschen
                Try
                    If IO.File.Exists(file) Then
                        IO.File.Delete(file)
                    End If
                Catch ex As Exception

                End Try

                'Datei speichern
                data.GenerateXML.Save(file)
                ' Sends the XML just saved to this one address. On failure returnValue holds the
                ' error text.
                ret = C_LogistikJALVEVIA_Comm.Email_JALVEVIA(tmp, filesAdr.Item(i).IdAdr, Email, file, returnValue)
                If Not ret Then
                    ' The first failure stops the loop, so the remaining addresses are never
                    ' mailed. DATUM_SENDEN may already have been set by an earlier address.
                    If Not inBackground Then ValvaLia.WaitFormDialog.CloseForm()
                    returnMessage = returnValue
                    Return ret
                Else
                    ' Runs after each successful send of a built XML. With several addresses the
                    ' date is rewritten each time, and the last one stays. save_JALVEVIA_Data
                    ' later reads this column to decide whether saving triggers a new mail.
                    DorlaVex.C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET  DATUM_SENDEN = GETDATE() WHERE ID=0" & ID_Kopf)
                End If

            Else
                ' Entries that already carry JalveviaIds are passed whole to the other
                ' Email_JALVEVIA overload. DATUM_SENDEN is not touched on this branch.
                ret = C_LogistikJALVEVIA_Comm.Email_JALVEVIA(filesAdr.Item(i), returnValue)
                If Not ret Then
                    If Not inBackground Then ValvaLia.WaitFormDialog.CloseForm()
                    returnMessage = returnValue
                    Return ret
                End If
            End If
            ' Reached only when this entry was actually sent. Skipped entries never get here.
            send_JALVEVIA_Email = True
        Next

        ' The successful path closes the wait form here. The failure paths close it before their
        ' Return.
        If Not inBackground Then ValvaLia.WaitFormDialog.CloseForm()

    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' wechselt Organisation (id_acl)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Anderung(ByVal SelID As String) As Boolean
        ' Returns True only when every selected record could be locked and the change form's Run
        ' returned True.
        Anderung = False
        Dim doIt As Boolean = True

        ' An empty selection becomes "0" so that the IN list below stays valid SQL. SafeIdList
        ' then puts 0 in place of any entry that is not an integer.
        If SelID = "" Then SelID = "0"
        SelID = SafeIdList(SelID)

        ' A local temp table (#) is visible only in the database session that created it. The
        ' INSERT, the SELECT and the final DROP therefore all have to run on the same connection.
        DorlaVex.C_Data.ExecuteSQL("CREATE TABLE #tmp_Ander (ID int PRIMARY KEY)")
        ' Only IDs that exist in BEREITSMELDUNG reach the temp table, so unknown numbers in the
        ' list drop out here.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO #tmp_Ander (ID) " &
    " Select BEREITSMELDUNG.ID FROM BEREITSMELDUNG WHERE BEREITSMELDUNG.ID In (" & SelID & ")")
        Dim ListID As New ArrayList
        ' Ordering by NUMMER makes the locks below be taken in number order.
        Dim dt As DataTable = _
           DorlaVex.C_Data.Table(
    "Select BEREITSMELDUNG.ID,BEREITSMELDUNG.NUMMER FROM BEREITSMELDUNG WHERE BEREITSMELDUNG.ID In (Select ID FROM #tmp_Ander) ORDER BY BEREITSMELDUNG.NUMMER ")

        For j As Integer = 0 To dt.Rows.Count - 1
            Dim ID As Integer = dt.Rows(j)("ID")
            dt.Rows(j)("ID") = ID
            ' A record open in its editor, or one whose lock fails, cancels the whole action.
            ' Locks already taken stay in ListID and are released below.
            If c_mdiRun.RunF_BRIRIVO_BM_isOpen(ID) _
               OrElse Not LanviVo.C_Lock.LockOn("ID_BEREITSMELDUNG", dt.Rows(j)("ID")) Then
                doIt = False
                Exit For
            Else
                ' Only IDs that were locked successfully are recorded, so the unlock loop releases
                ' exactly those.
                ListID.Add(dt.Rows(j)("ID"))
            End If
        Next
        dt = Nothing

        If doIt Then

            ' The change form opens only when every record passed the open and lock checks.
            Dim cForm As New F_BRIRIVO_BM_Anderung
            doIt = cForm.Run
            cForm.Dispose()

            If doIt Then
                Anderung = True
            End If
        End If
        ' Unlocking runs whether the form was shown, cancelled or skipped.
        For j As Integer = 0 To ListID.Count - 1
            LanviVo.C_Lock.LockOff("ID_BEREITSMELDUNG", ListID.Item(j))
        Next
        ' Dropping the table lets the next call create #tmp_Ander again on the same session.
        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_Ander")

    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Provisorishe Prüfung um aussublenden ob schon JALVEVIA gesendet wurde oder nicht.
    ''' </summary>
    ''' <param name="ID_Kopf">ID der BEREITSMELDUNG</param>
    ''' <returns>
    ''' >0 ok(msgbox so viele sekunden angezeigt)
    ''' -1 not ok
    ''' </returns>
    ''' <remarks></remarks>

    Public Shared Function CustPrufungOnSave _
       (ByVal ID_Kopf As Integer _
         ) As Integer

        ' The stored procedure is expected to return a keyword in the first column and a message
        ' text in the second. Only the first row is read.
        Const strProcName = "cust_midetor_BRIRIVO_BEREITSMELDUNG_PRUF"

        Dim sqlParams() As Microsoft.Data.SqlClient.SqlParameter = {
        DorlaVex.C_Data.ParBindInt32("pID_BEREITSMELDUNG", ID_Kopf),
        DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
        DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)
    }

        Dim dt As DataTable = DorlaVex.C_Data.Table(strProcName, sqlParams)

        ' No rows, or fewer than two columns, means there is nothing to check, and saving may go
        ' on (1). Only 1 and -1 are produced by this function.
        If dt.Rows.Count = 0 Then
            CustPrufungOnSave = 1
        ElseIf dt.Columns.Count < 2 Then
            CustPrufungOnSave = 1
        Else
            ' Matching is case-sensitive on the exact text. Any other keyword, including an empty
            ' one, lets saving go on.
            Select Case dt.Rows(0).Item(0).ToString
                Case "INFO" ' you can proceed but will get a warning
                    Dim strTmp As String
                    ' A blank message is replaced by a fallback text naming the procedure, so the
                    ' box is never empty.
                    If Trim(dt.Rows(0).Item(1).ToString) = "" Then
                        strTmp = "leer sp ( cust_midetor_BEREITSMELDUNG_PRUF  )"
                    Else
                        strTmp = dt.Rows(0).Item(1).ToString
                    End If
                    LanviVo.C_MssgBox.ucMssgBox(strTmp, LanviVo.ucMssgBoxTyp.ucInfo)
                    CustPrufungOnSave = 1

                Case "FEHLER" 'you have to stop
                    Dim strTmp As String
                    If Trim(dt.Rows(0).Item(1).ToString) = "" Then
                        strTmp = "leer sp ( cust_midetor_BEREITSMELDUNG_PRUF  )"
                    Else
                        strTmp = dt.Rows(0).Item(1).ToString
                    End If
                    ' The flags are combined by adding them, giving an OK-only box with the
                    ' critical icon. The save is always refused afterwards.
                    LanviVo.C_MssgBox.ucMssgBox(strTmp, LanviVo.ucMssgBoxTyp.ucOkOnly + LanviVo.ucMssgBoxTyp.ucCritical)
                    CustPrufungOnSave = -1
                Case "SICHER" 'you can and have to confirm to proceede
                    Dim intStyle As Integer
                    Dim strTmp As String
                    intStyle = LanviVo.ucMssgBoxTyp.ucYesNo
                    If Trim(dt.Rows(0).Item(1).ToString) = "" Then
                        strTmp = "leer sp ( cust_midetor_BEREITSMELDUNG_PRUF  )"
                    Else
                        strTmp = dt.Rows(0).Item(1).ToString
                    End If
                    ' Only an explicit Yes lets saving go on. No or closing the box gives -1.
                    If LanviVo.C_MssgBox.ucMssgBox(strTmp, intStyle) = MsgBoxResult.Yes Then
                        CustPrufungOnSave = 1
                    Else
                        CustPrufungOnSave = -1
                    End If
                Case Else
                    CustPrufungOnSave = 1 ' you can proceed

            End Select
        End If

    End Function


    ''' <summary>
    ''' Lets the user pick an organisation and writes it as ID_ACL_ORG on all given records. Picking
    ''' the placeholder row with ID 0 sets the column to NULL. Returns False on cancel or on a
    ''' result that is not numeric.
    ''' </summary>
    Public Shared Function ChangeACLorg(ByVal IDs As String) As Boolean
        Dim ret As Boolean = False
        ' Text 2450 becomes the dialog caption and text 996 the label of the placeholder row.
        Dim loc As Collection = MidetorLocCore.C_Loc.LoadColString(0, "2450,996")

        Dim oLue As New DevExpress.XtraEditors.LookUpEdit
        ' Lists only ACL rows with UNZULASSIG = 0 that are assigned to the user. When
        ' ID_USER_VERTRETER is not 0, that deputy user's assignments are used instead of the
        ' logged-in user's.
        Dim tmpData As DataTable = DorlaVex.C_Data.Table("SELECT " & _
                                                   "ACL.ID," & _
                                                   "ACL.KURZ," & _
                                                   "ACL.LANG FROM ACL " & _
                                                   "WHERE ID IN (SELECT " & _
                                                   "ACL.ID FROM ACL " & _
                                                   "INNER JOIN TSP_USERS_ACL " & _
                                                   "ON ACL.ID = TSP_USERS_ACL.ID_ACL " & _
                                                   "WHERE ACL.UNZULASSIG = 0 " & _
                                                   "AND TSP_USERS_ACL.ID_USERS = " & _
                                                   CStr(IIf(LanviVo.C_SharedData.ID_USER_VERTRETER = 0, LanviVo.C_SharedData.ID_User, LanviVo.C_SharedData.ID_USER_VERTRETER)) & ")" & _
                                                   " ORDER BY ACL.KURZ")
        ' The extra row with ID 0 is inserted at position 0, so it appears first, above the rows
        ' sorted by KURZ. Its LANG stays empty.
        Dim NewRow As DataRow = tmpData.NewRow()
        NewRow("ID") = 0
        NewRow("KURZ") = loc.Item("996")
        tmpData.Rows.InsertAt(NewRow, 0)
        JalviVia.C_Fill.LookUpEdit(oLue, tmpData, "KURZ")

        Dim args As New DevExpress.XtraEditors.XtraInputBoxArgs
        args.Prompt = ""
        args.Caption = CStr(loc.Item("2450"))
        args.Editor = oLue
        args.Editor.Name = "EDITCONTROL"

        args.DefaultButtonIndex = 0
        ' XtraInputBox.Show returns the editor value, or Nothing when the dialog is cancelled.
        Dim oRes As Object = DevExpress.XtraEditors.XtraInputBox.Show(args)

        If oRes Is Nothing Then
            Return ret
        Else
            Dim ID_ACL As Integer = 0
            ' A result that is not numeric leaves the records unchanged and returns False without
            ' any message.
            If IsNumeric(oRes) Then
                ID_ACL = oRes
                ' The leading "0" keeps the IN list valid. For "12,15" it becomes "IN (012,15)",
                ' which matches 12 and 15. For an empty list it becomes "IN (0)".
                DorlaVex.C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET " &
                        "ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & ", " &
                        "DATUM_ANDERUNG = GETDATE()," &
                        "ID_ACL_ORG=" & IIf(ID_ACL = 0, "NULL", CStr(ID_ACL)) & "  OUTPUT INSERTED.ID  " &
                        " WHERE ID IN (0" & Trim(SafeIdList(IDs)) & ")  ")
                ret = True
                ' The confirmation is shown whether or not any row was updated.
                LanviVo.C_MssgBox.Meldung("IN-G1-04", LanviVo.ucMssgBoxTyp.ucInfo)
            End If
        End If
        Return ret
    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' aktueller Datum als DATUM_ABGESCHLOSSEN eintragen
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function SetAbgeschlossen(ByVal IDs As String) As Boolean
        ' Each ID is first checked through CustPrufungOnBitAction. Then all IDs that passed are
        ' closed in one UPDATE. Always returns True.
        Dim ret As Boolean = False

        ' SafeIdList turns "5,x,7" into "5,0,7". The entry "0" is not empty, so it is checked like
        ' any other.
        Dim strArr() As String = SafeIdList(IDs).Split(",")
        IDs = ""
        Dim prf As Boolean
        For Cnt As Integer = 0 To strArr.Count - 1
            If strArr(Cnt) <> "" Then
                ' Only a negative check result excludes the ID. Zero and positive results let it
                ' pass.
                prf = C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(strArr(Cnt), "BEREITSMELDUNG", "ABGESCHLOSSEN") >= 0
                If prf Then
                    ' Rebuilds the list from the IDs that passed. For 5 and 7 it grows from "5" to
                    ' "5,7".
                    IDs = IDs & IIf(IDs = "", "", ",") & strArr(Cnt)
                End If
            End If
        Next

        ' Only records not closed yet are stamped, so a closed record keeps its first date and
        ' user. If every ID failed the check, the list is empty and the condition becomes "IN
        ' (0)".
        DorlaVex.C_Data.Table("UPDATE BEREITSMELDUNG SET " &
                                "ID_USERS_ABGESCHLOSSEN = " & LanviVo.C_SharedData.ID_User & ", " &
                                "DATUM_ABGESCHLOSSEN = GETDATE()  " &
                                " OUTPUT INSERTED.ID  " &
                                " WHERE DATUM_ABGESCHLOSSEN IS NULL" &
                                " AND ID IN (0" & Trim(SafeIdList(IDs)) & ")")

        ' The info message appears even when no row was changed.
        LanviVo.C_MssgBox.Meldung("IN-G1-04", LanviVo.ucMssgBoxTyp.ucInfo)

        ret = True
        Return ret
    End Function
    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' aktueller Datum als DATUM_FREIGABE eintragen
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function SetFreigabe(ByVal IDs As String) As Boolean
        ' Same flow as SetAbgeschlossen but for DATUM_FREIGABE. It also fills the released
        ' quantity through OnFreigabe for the IDs that passed the check. Always returns True.
        Dim ret As Boolean = False

        Dim strArr() As String = SafeIdList(IDs).Split(",")
        IDs = ""
        Dim prf As Boolean
        For Cnt As Integer = 0 To strArr.Count - 1
            If strArr(Cnt) <> "" Then
                prf = C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(strArr(Cnt), "BEREITSMELDUNG", "FREIGABE") >= 0
                If prf Then
                    IDs = IDs & IIf(IDs = "", "", ",") & strArr(Cnt)
                End If
            End If
        Next

        DorlaVex.C_Data.Table("UPDATE BEREITSMELDUNG SET " &
                                "ID_USERS_FREIGABE = " & LanviVo.C_SharedData.ID_User & ", " &
                                "DATUM_FREIGABE = GETDATE()  " &
                                " OUTPUT INSERTED.ID  " &
                                " WHERE DATUM_FREIGABE IS NULL" &
                                " AND ID IN (0" & Trim(SafeIdList(IDs)) & ")")
        ' Receives only the IDs that passed the check, including ones whose DATUM_FREIGABE was
        ' already set before. OnFreigabe still changes only rows whose quantity is NULL.
        OnFreigabe(IDs)
        LanviVo.C_MssgBox.Meldung("IN-G1-04", LanviVo.ucMssgBoxTyp.ucInfo)

        ret = True
        Return ret
    End Function

    ''' <summary>
    ''' Sets MENGE_FREIG_ABFRACHT to MENGE_GESAMT only where it is still NULL, so a quantity entered
    ''' earlier is kept. The list gets the same leading "0" as in ChangeACLorg.
    ''' </summary>
    Public Shared Sub OnFreigabe(ByVal IDs As String)
        DorlaVex.C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET " &
                                     "MENGE_FREIG_ABFRACHT = MENGE_GESAMT  " &
                                     " WHERE MENGE_FREIG_ABFRACHT IS NULL" &
                                     " AND ID IN (0" & Trim(SafeIdList(IDs)) & ")")
    End Sub

    ''' <summary>
    ''' Returns the records of selection "BER_MEL_VORLAGE" for the current ACL as number/ID pairs,
    ''' sorted by NUMMER.
    ''' </summary>
    Public Shared Function GetVorlagen() As List(Of CalbeTra.MyList)
        Dim list As New List(Of CalbeTra.MyList)

        Dim strWhere As String = ""
        Dim strFrom As String = ""
        ' The query below uses strFrom and strWhere as MainFromWhere leaves them.
        Call MidetorNGgen.C_Selection.MainFromWhere("BER_MEL_VORLAGE", strFrom, strWhere, LanviVo.C_SharedData.ID_ACL)

        Dim dtTmp As DataTable = DorlaVex.C_Data.Table("SELECT BEREITSMELDUNG.ID , " &
                                            "BEREITSMELDUNG.NUMMER " &
                                            "FROM BEREITSMELDUNG " & strFrom & " WHERE " & strWhere & " ORDER BY BEREITSMELDUNG.NUMMER")
        For Cnt As Integer = 0 To dtTmp.Rows.Count - 1
            ' ohne Typ übergeben, denn da sind nur "A" möglich
            list.Add(New CalbeTra.MyList(dtTmp.Rows(Cnt).Item("NUMMER"), dtTmp.Rows(Cnt).Item("ID")))
        Next
        dtTmp = Nothing

        Return list
    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Kopiert die Bereitsmeldung (pIdSource)
    ''' und gibt die ID der neu erstellten Bereitsmeldung zurück
    ''' </summary>
    ''' <param name="pIdSource">ID der kopierten Bereitsmeldung</param>
    ''' <param name="pBMNummer">Neu vergeben Nummer </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CopyBereitsMeldung(ByVal pIdSource As Integer,
                                          ByVal pBMNummer As String) As Integer

        ' Builds the list of columns to copy from the columns of the BEREITSMELDUNG query. Keys,
        ' row version, owner and audit fields, status dates, number fields, GUIDs, template and
        ' file flags, the date range and DEVICE_ID are left out. Every other column is copied from
        ' the source record.
        Dim lFields As New List(Of String)
        Dim dtTmp As DataTable = DorlaVex.C_Data.Table(" SELECT TOP 1 * FROM BEREITSMELDUNG ")
        For i As Integer = 0 To dtTmp.Columns.Count - 1
            Select Case dtTmp.Columns(i).ColumnName
                Case "ID", "ROW_VERSION", "ID_ACL",
                     "ID_TRANSPORTAUFTRAG",
                     "ID_USERS",
                     "DATUM_ANDERUNG",
                     "DATUM",
                     "ID_USERS_ANDERUNG",
                     "ID_GEO_POSITION",
                     "DATUM_SENDEN",
                     "NUMMER",
                     "NUMBER_",
                     "GUID",
                     "GUID2",
                     "DATUM_STORNO",
                     "ID_USERS_STORNO",
                     "ID_USERS_FREIGABE",
                     "DATUM_FREIGABE",
                     "DATUM_ABGESCHLOSSEN",
                     "ID_USERS_ABGESCHLOSSEN",
                     "IST_VORLAGE",
                     "IST_NEW_FILE_RECEIVED",
                     "DATUM_VON",
                     "DATUM_BIS",
                     "DEVICE_ID"

                Case Else
                    lFields.Add(dtTmp.Columns(i).ColumnName)
            End Select
        Next
        dtTmp = Nothing
        ' The new number is passed in, and Copy writes it into NUMMER, which is itself excluded
        ' from lFields.
        CopyBereitsMeldung = Copy(pIdSource, pBMNummer, 0, lFields)

    End Function

    ''' <summary>
    ''' Creates a new record through procedure midetor_BRIRIVO_BEREITSMELDUNG_INS, then fills it
    ''' from the source in one UPDATE. The source's GEO_POSITION row and BEREITSMELDUNG_FREE rows
    ''' are duplicated for it. Returns the new ID, or 0 when lFields is empty.
    ''' </summary>
    Private Shared Function Copy(IdSource As Integer, strNummer As String, ByVal intNummer As Integer, ByVal lFields As List(Of String)) As Integer
        Copy = 0
        'kopie kann erst durchgeführt werden, 
        'wenn man schon eine Nummer dafür bekommen hat, wegen UNIQUE Index (Nummer)
        If lFields.Count = 0 Then
            ' With no columns to copy no record is created, and the result stays 0.
            Exit Function
        End If

        Dim strSelect As String = ""
        Dim intGeoId As Integer = 0
        Dim dtTmp As DataTable = DorlaVex.C_Data.Table("SELECT ID_GEO_POSITION FROM BEREITSMELDUNG " &
        " WHERE ID = " & IdSource)
        ' A NULL ID_GEO_POSITION gives "" through ToString, so intGeoId stays 0 and no geo row is
        ' copied.
        If dtTmp.Rows.Count > 0 AndAlso dtTmp.Rows(0)("ID_GEO_POSITION").ToString <> "" Then
            intGeoId = dtTmp.Rows(0)("ID_GEO_POSITION").ToString
        End If
        dtTmp = Nothing

        strSelect = ""

        For i As Integer = 0 To lFields.Count - 1
            ' For fields A and B this gives "A = T_SOURCE.A , B = T_SOURCE.B", the SET list of the
            ' UPDATE FROM join below.
            strSelect = strSelect & IIf(strSelect = "", "", " , ") & lFields(i) & " = T_SOURCE." & lFields(i)
        Next

        Dim strSQL_ As String = "midetor_BRIRIVO_BEREITSMELDUNG_INS"
        Dim par() As Microsoft.Data.SqlClient.SqlParameter = {
            DorlaVex.C_Data.ParBindInt32("pID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User),
            DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL),
            DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User)
            }

        ' The new record's ID is read from the first column of the first row the procedure
        ' returns, using the current user and ACL.
        Dim res As Object = DorlaVex.C_Data.Table(strSQL_, par).Rows(0)(0)

        ' Quotes in the number are doubled to keep the SQL literal intact. DATUM_VON is today's
        ' date cast to DATETIME, so its time part is 00:00:00.
        DorlaVex.C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET " & strSelect & ", NUMMER = '" & Replace(strNummer, "'", "''") & "', DATUM_VON = CAST(CAST(GETDATE() AS DATE) AS DATETIME) " &
                                     " FROM BEREITSMELDUNG INNER JOIN " &
                                     "BEREITSMELDUNG AS T_SOURCE  " &
                                     " ON T_SOURCE.ID = 0" & IdSource & " WHERE BEREITSMELDUNG.ID =0" & res)

        If intGeoId > 0 Then
            ' Copies only the GEO value into a new GEO_POSITION row with fresh audit fields, so
            ' the copy does not share the source's geo row. OUTPUT INSERTED.ID returns the new
            ' key.
            dtTmp = DorlaVex.C_Data.Table("INSERT INTO GEO_POSITION (" &
                                     "ID_USERS_ANDERUNG," &
                                     "ID_USERS," &
                                     "DATUM," &
                                     "DATUM_ANDERUNG, GEO )  OUTPUT INSERTED.ID  " &
                                     "SELECT " & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & "," &
                                     "GETDATE()," &
                                     "GETDATE(), GEO " &
                                     " FROM GEO_POSITION " &
                                     "WHERE ID = 0" & intGeoId)

            If dtTmp.Rows.Count > 0 Then
                ' Links the new geo row only when the insert returned an ID.
                DorlaVex.C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET ID_GEO_POSITION =" & dtTmp.Rows(0).Item(0) & " WHERE ID=0" & res)
            End If
            dtTmp = Nothing
        End If

        'Free Data übernehmen
        strSelect = ""
        ' Every BEREITSMELDUNG_FREE column except its own key and the link column is copied.
        Dim dtFree As DataTable = DorlaVex.C_Data.Table(" SELECT TOP 1 * FROM BEREITSMELDUNG_FREE ")
        For i As Integer = 0 To dtFree.Columns.Count - 1
            Select Case dtFree.Columns(i).ColumnName
                Case "ID", "ID_BEREITSMELDUNG"

                Case Else
                    strSelect = strSelect & IIf(strSelect = "", "", ",") & dtFree.Columns(i).ColumnName

            End Select
        Next
        dtFree = Nothing

        ' {0} and {2} are the same column list, {1} sets the link to the new ID, {3} is the new ID
        ' and {4} the source. The LEFT JOIN ON 1=1 against the new record's first FREE row makes
        ' F.ID non-NULL if one already exists, so nothing is inserted then. Example: source 10 and
        ' new 25 with no FREE row for 25 copies all FREE rows of 10 with ID_BEREITSMELDUNG 25.
        DorlaVex.C_Data.ExecuteSQL(String.Format(
            "INSERT INTO BEREITSMELDUNG_FREE (ID_BEREITSMELDUNG, {0}) 
                           SELECT  {1}, {2}
                           FROM BEREITSMELDUNG_FREE S 
                            LEFT JOIN (SELECT TOP 1 ID FROM  BEREITSMELDUNG_FREE WHERE ID_BEREITSMELDUNG = {3} ) F ON 1=1 
                           WHERE F.ID IS NULL AND S.ID_BEREITSMELDUNG = {4}",
            strSelect, res, strSelect, res, IdSource))

        ' res is the Object read from the procedure result, converted to Integer on return.
        Copy = res

    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Create Bereitsmeldung Vorlage
    ''' </summary>
    ''' <param name="IdSource"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CreateBereitsMeldungVorlage(ByVal IdSource As Integer) As Integer

        Return CreateBereitsMeldung(IdSource, True)

    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Creates Bereitsmeldung from Vorlage
    ''' </summary>
    ''' <param name="IdSource"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CreateBereitsMeldungFromVorlage(ByVal IdSource As Integer) As Integer

        Return CreateBereitsMeldung(IdSource, False)

    End Function

    ''' <summary>
    ''' Template path: asks for a name until one is entered that no template uses yet. Other path:
    ''' GenerateName proposes a number with a prompt. Both then copy through Copy. Returns the new
    ''' ID, or 0 on cancel or when no number was obtained.
    ''' </summary>
    Private Shared Function CreateBereitsMeldung(ByVal IdSource As Integer, ByVal isVorlage As Boolean) As Integer

        Dim tmpID As Integer = 0

        Dim loc As Collection = MidetorLocCore.C_Loc.LoadColString(0, "2864,2191", "")
        Dim intTryCount As Integer = 0
        Dim strBMNummer As String = ""
        If isVorlage Then
            Dim cTextInput As New CalneRio.F_InputBox
            Do
                ' This branch runs only when isVorlage is True, so the inline If always picks text
                ' 2864. Cancelling returns 0 and creates nothing.
                If Not cTextInput.Run("", CStr(If(isVorlage, loc.Item("2864"), loc.Item("2191"))), strBMNummer, "", 50) Then
                    cTextInput.Dispose()
                    Return tmpID
                End If
                ' A blank name shows the prompt again.
                If Trim(strBMNummer) = "" Then Continue Do
                ' Uniqueness is checked only against records with IST_VORLAGE = 1. The loop ends
                ' only on a name with count 0.
                If DorlaVex.C_Data.Table(
                    "SELECT COUNT(BEREITSMELDUNG.ID) AS CNT " &
                    " FROM BEREITSMELDUNG " &
                    " WHERE BEREITSMELDUNG.NUMMER ='" & Replace(strBMNummer, "'", "''") & "' AND IST_VORLAGE=1").Rows(0)(0) = 0 Then
                    Exit Do
                End If
            Loop
            cTextInput.Dispose()
        Else
            ' Runs in the foreground, so the user may see and edit the proposed number.
            ' intTryCount receives LastNr but is not used afterwards.
            strBMNummer = GenerateName(False, intTryCount)
        End If

        If strBMNummer <> "" Then


            Dim lFields As New List(Of String)
            ' Same exclusion list as CopyBereitsMeldung except DEVICE_ID, which this path does
            ' copy.
            Dim dtTmp As DataTable = DorlaVex.C_Data.Table(" SELECT TOP 1 * FROM BEREITSMELDUNG ")
            For i As Integer = 0 To dtTmp.Columns.Count - 1
                Select Case dtTmp.Columns(i).ColumnName
                    Case "ID", "ROW_VERSION", "ID_ACL",
                     "ID_TRANSPORTAUFTRAG",
                     "ID_USERS",
                     "DATUM_ANDERUNG",
                     "DATUM",
                     "ID_USERS_ANDERUNG",
                     "ID_GEO_POSITION",
                     "DATUM_SENDEN",
                     "NUMMER",
                     "NUMBER_",
                     "GUID",
                     "GUID2",
                     "DATUM_STORNO",
                     "ID_USERS_STORNO",
                     "ID_USERS_FREIGABE",
                     "DATUM_FREIGABE",
                     "DATUM_ABGESCHLOSSEN",
                     "ID_USERS_ABGESCHLOSSEN",
                     "IST_VORLAGE",
                     "IST_NEW_FILE_RECEIVED",
                     "DATUM_VON",
                     "DATUM_BIS"

                    Case Else
                        lFields.Add(dtTmp.Columns(i).ColumnName)
                End Select
            Next
            dtTmp = Nothing
            Dim tmp As Integer = Copy(IdSource, strBMNummer, 0, lFields)

            If isVorlage Then
                ' IST_VORLAGE is never copied, so only this update marks the new record as a
                ' template.
                DorlaVex.C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET IST_VORLAGE =1 WHERE ID=0" & tmp)
            End If
            Return tmp


        End If

        Return tmpID

    End Function

    ' ------------------------------------------------------------------------------------------------------------
    Public Shared Function GenerateName(ByVal InBackground As Boolean,
                                        ByRef _intNumber As Integer) As String

        'Beim InBackground = True
        'wird Name automatisch generiert und nicht gefragt ob neu 
        'generieren, wenn Name schon verwendet

        GenerateName = ""
        _intNumber = 0
        Dim loc As Collection = MidetorLocCore.C_Loc.LoadColString(0, "1851,2178,2191", "")

        Dim uTxt As New ObraBex.ucText

        Dim oNrGen As New C_GenNr("LOGBER")

        ' Without a usable generator the user gets message FE-G1-33 and "" is returned.
        If Not oNrGen.isPossibleGen Then
            LanviVo.C_MssgBox.Meldung("FE-G1-33{" & loc.Item("2178") & "}", LanviVo.ucMssgBoxTyp.ucCritical, "", "")
            Exit Function
        End If

        uTxt.ValueCaption = CStr(loc.Item("2191"))
        ' Caps the number at 20 characters.
        uTxt.ValueMaxLenght = 20

        ' Writes the proposal into uTxt. The later Check calls validate the value held there.
        oNrGen.gen(uTxt, 0)
        If InBackground Then
            If Not oNrGen.Check Then
                Exit Function
            End If
        Else
            ' And, unlike AndAlso, evaluates both operands. Only a non-empty and locked proposal
            ' skips the prompt.
            If Not uTxt.Value = "" _
                And uTxt.ValueLock Then
                'no action
            Else
                ' The prompt opens prefilled with the proposal. The user's entry is written back
                ' into uTxt before each Check.
                Dim strValue As String = uTxt.Value
                Dim cInput As New CalneRio.F_InputBox
                Do

                    If Not cInput.Run("", uTxt.ValueCaption, strValue, "") Then
                        cInput.Dispose()
                        Exit Function
                    Else
                        uTxt.Value = strValue
                    End If

                    ' The loop ends only when Check passes. Cancelling the prompt is the only
                    ' other way out.
                    If oNrGen.Check Then
                        Exit Do
                    End If
                Loop
                cInput.Dispose()
            End If
        End If


        Dim strNumer As String = uTxt.Value
        ' An empty value at this point means the generator supplied nothing, so the user is told
        ' and "" is returned.
        If strNumer = "" Then
            LanviVo.C_MssgBox.ucMssgBox("Keine Nummerngenerierung in Einstellungen$", LanviVo.ucMssgBoxTyp.ucCritical)
            Exit Function
        End If


        _intNumber = oNrGen.LastNr

        GenerateName = strNumer

    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Löschen von Bereitsmeldung
    ''' </summary>
    ''' <param name="IDs"></param>
    ''' <param name="bolQuestion">if true then question will be asked, otherwise no</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function deleteBereitsMeldung(ByVal IDs As String,
                                                        ByVal bolQuestion As Boolean) As Boolean

        deleteBereitsMeldung = False

        ' A single ID passed as an Integer becomes a one-element array after string conversion.
        Dim arrIDS() As String = Split(SafeIdList(IDs), ",")
        ' The open-editor check and the confirmation run only when bolQuestion is True. An open
        ' record ends the function silently with False.
        If bolQuestion Then
            For i As Integer = 0 To UBound(arrIDS)
                If c_mdiRun.RunF_BRIRIVO_BM_isOpen(arrIDS(i)) Then
                    Exit Function
                End If
            Next

            If LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.ucYesNo) <> MsgBoxResult.Yes Then
                Exit Function
            End If
        End If

        Dim loc As Collection = MidetorLocCore.C_Loc.LoadColString(0, "2705,2180,2179,2269")
        Dim bolOK As Boolean = True
        Dim bolConfirmed As Boolean = False
        For i As Integer = 0 To UBound(arrIDS)
            ' A failed lock stops the checks, and nothing is deleted. The final loop releases
            ' locks for every ID of the list.
            If Not LanviVo.C_Lock.LockOn("ID_BEREITSMELDUNG", arrIDS(i)) Then
                bolOK = False
                Exit For
            End If

            ' Any LIEFERSCHEIN, ANLIEFERBESTAETIGUNG, TRANSPORTAUFTRAG or ANNAHMESCHEIN row
            ' pointing at the record blocks the whole batch. The message names the blocking
            ' document kind.
            If DorlaVex.C_Data.Table("SELECT COUNT(ID) CNT " &
                       "FROM LIEFERSCHEIN where ID_BEREITSMELDUNG =" & arrIDS(i)).Rows(0).Item(0) > 0 Then
                LanviVo.C_MssgBox.Meldung("FE-LG-16{" & loc.Item("2180") & "}", LanviVo.ucMssgBoxTyp.ucCritical)
                bolOK = False
                Exit For
            End If

            If DorlaVex.C_Data.Table("SELECT COUNT(ID) CNT " &
                "FROM ANLIEFERBESTAETIGUNG where ID_BEREITSMELDUNG =" & arrIDS(i)).Rows(0).Item(0) > 0 Then
                LanviVo.C_MssgBox.Meldung("FE-LG-16{" & loc.Item("2269") & "}", LanviVo.ucMssgBoxTyp.ucCritical)
                bolOK = False
                Exit For
            End If
            If DorlaVex.C_Data.Table("SELECT COUNT(ID) CNT " &
                       "FROM TRANSPORTAUFTRAG where ID_BEREITSMELDUNG =" & arrIDS(i)).Rows(0).Item(0) > 0 Then
                LanviVo.C_MssgBox.Meldung("FE-LG-16{" & loc.Item("2179") & "}", LanviVo.ucMssgBoxTyp.ucCritical)
                bolOK = False
                Exit For
            End If

            If DorlaVex.C_Data.Table("SELECT COUNT(ID) CNT " &
                       "FROM ANNAHMESCHEIN where ID_BEREITSMELDUNG =" & arrIDS(i)).Rows(0).Item(0) > 0 Then
                LanviVo.C_MssgBox.Meldung("FE-LG-16{" & loc.Item("2705") & "}", LanviVo.ucMssgBoxTyp.ucCritical)
                bolOK = False
                Exit For
            End If

            'SuppyStatus JALVEVIA_SUPPLY_INFORMATION_NOTE.ID_T_JALVEVIA_STATUS <> 10 und "DATUM_SENDEN is NULL" == JA,
            Dim dt As DataTable = DorlaVex.C_Data.Table(
                " SELECT  JALVEVIA_SUPPLY_INFORMATION_NOTE.ID_T_JALVEVIA_STATUS , BEREITSMELDUNG.DATUM_SENDEN " &
                " FROM BEREITSMELDUNG " &
                " INNER JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID " &
                "  AND JALVEVIA_FILE.ID = (SELECT max(id)  FROM JALVEVIA_FILE WHERE JALVEVIA_FILE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID )" &
                " INNER JOIN  JALVEVIA_SUPPLY_INFORMATION_NOTE ON JALVEVIA_SUPPLY_INFORMATION_NOTE.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " &
                " WHERE   BEREITSMELDUNG.ID=0" & arrIDS(i))
            ' Looks only at the newest JALVEVIA file of the record. If its supply note status is not
            ' 10, or the record was already sent, the user is asked, and that answer decides for
            ' the whole batch.
            If dt.Rows.Count > 0 AndAlso Not bolConfirmed Then
                If dt.Rows(0)("ID_T_JALVEVIA_STATUS").ToString <> "10" OrElse
                    dt.Rows(0)("DATUM_SENDEN").ToString <> "" Then
                    bolOK = LanviVo.C_MssgBox.Meldung("SI-LG-08", LanviVo.ucMssgBoxTyp.ucYesNo) = MsgBoxResult.Yes
                    If Not bolOK Then Exit For
                    bolConfirmed = True
                End If
            End If
            dt = Nothing
        Next

        ' Each ID gets its own transaction. A failure is shown and rolled back, and the loop goes
        ' on with the next ID, so a batch can end partly deleted.
        If bolOK Then
            For i As Integer = 0 To UBound(arrIDS)
                DorlaVex.C_Data.BeginTransaction()
                Try
                    DorlaVex.C_Data.ExecuteSQL("midetor_BRIRIVO_BEREITSMELDUNG_DEL",
                    {
                       DorlaVex.C_Data.ParBindInt32("pID", arrIDS(i))
                    })
                    deleteBereitsMeldung = True

                    DorlaVex.C_Data.Commit()
                Catch ex As Exception
                    LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf &
                    ex.Message & "}", LanviVo.ucMssgBoxTyp.ucCritical)
                    DorlaVex.C_Data.Rollback()
                End Try
            Next
        End If
        ' Runs on every path after the lock checks, including when deletion was refused.
        For i As Integer = 0 To UBound(arrIDS)
            LanviVo.C_Lock.LockOff("ID_BEREITSMELDUNG", arrIDS(i))
        Next
    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Storno BereitsMeldung
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function StornoBereitsMeldung(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, ByVal IdKopf As Integer) As Boolean

        ' Returns True only when the record was not cancelled yet and the user confirmed.
        StornoBereitsMeldung = False
        Dim loc As Collection = MidetorLocCore.C_Loc.LoadColString(1, "2178")

        ' A record with DATUM_STORNO already set cannot be cancelled twice. The user gets an error
        ' and False is returned.
        If IsStorniertBereitsmeldung(IdKopf) Then
            LanviVo.C_MssgBox.Meldung("FE-LG-02{" & loc.Item("2178") & "}", LanviVo.ucMssgBoxTyp.ucCritical)
        ElseIf LanviVo.C_MssgBox.Meldung(
                  "SI-LG-01{" & loc.Item("2178") & "}", LanviVo.ucMssgBoxTyp.ucYesNo) = MsgBoxResult.Yes Then
            ' The cancel date is written before the JALVEVIA entry with status "30". save_JALVEVIA_Data
            ' mails that entry only if the record was already sent once.
            DorlaVex.C_Data.ExecuteSQL("UPDATE BEREITSMELDUNG SET " &
                                     "ID_USERS_STORNO = " & LanviVo.C_SharedData.ID_User & "," &
                                     "DATUM_STORNO = GETDATE() WHERE BEREITSMELDUNG.ID = " & IdKopf)

            ' Status "30" is stored with the JALVEVIA entry. The returned file ID is not used.
            save_JALVEVIA_Data(formParent, IdKopf, "30")
            StornoBereitsMeldung = True

        End If

    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Ist Bereitsmeldung storniert
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsStorniertBereitsmeldung(ByVal IdKopf As Integer) As Boolean

        ' A missing record counts as not cancelled.
        IsStorniertBereitsmeldung = False

        Dim t As DataTable = DorlaVex.C_Data.Table("SELECT DATUM_STORNO FROM BEREITSMELDUNG WHERE ID=0" & IdKopf)
        If t.Rows.Count > 0 Then
            IsStorniertBereitsmeldung = t.Rows(0)("DATUM_STORNO").ToString <> ""
        Else
            t = Nothing
        End If

    End Function

    ' ----------------------------------------------------------------------
    ''' <summary>
    ''' Gibt den Dateinamen für den Report zurück und legt ihn ggf. im RTF-Format als XY.rtf ab.
    ''' </summary>
    ''' <param name="ID_Kopf"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReportTemplateBM(ByVal ID_Kopf As Integer) As String

        ' The template lookup and any RTF file handling are done by
        ' C_JALVEVIA_SIN.GetReportTemplate, using the configured print template path.
        Dim tmp As New SoltaRo.C_JALVEVIA_SIN
        Return tmp.GetReportTemplate(ID_Kopf, LanviVo.C_SharedData.PathPrintTempLates)


    End Function

    ' ----------------------------------------------------------------------
    ''' <summary>
    ''' Kopf-Druck
    ''' </summary>
    ''' <param name="ID_Kopf"></param>
    ''' <remarks></remarks>
    Public Shared Function DruckBM(ByVal ID_Kopf As Integer) As String
        Return DruckBM(ID_Kopf, ReportTemplateBM(ID_Kopf))
    End Function

    ''' <summary>
    ''' Exports the report as NUMMER_yyyyMMdd_HHmmss.pdf into the Windows temp folder and stores the
    ''' bytes in BEREITSMELDUNG_DOKUMENTE. Returns the full file path, or "" if the folder is
    ''' unusable, an old file cannot be deleted, or no PDF was written.
    ''' </summary>
    Public Shared Function DruckBM(ByVal ID_Kopf As Integer, ByVal strTemplate As String) As String
        DruckBM = ""
        Dim localPath As String = LanviVo.C_SharedData.WindowsTempPath
        Dim strPdFDateiname As String = ""
        ' Or evaluates both sides. An empty path also fails Directory.Exists, so the error message
        ' appears either way.
        If localPath = "" Or Not IO.Directory.Exists(localPath) Then
            LanviVo.C_MssgBox.Meldung("FE-GL-47{" & localPath & "}", LanviVo.ucMssgBoxTyp.ucCritical)
            Exit Function
        End If

        ' Adds the trailing backslash that the file name is simply appended to.
        If Right(localPath, 1) <> "\" Then
            localPath = localPath & "\"
        End If

        Dim strSQL As String = " SELECT NUMMER FROM BEREITSMELDUNG WHERE ID =0" & ID_Kopf
        ' "BM" is the file name prefix when the record has no number.
        Dim strNUMMER As String = "BM"
        Dim dt As DataTable = DorlaVex.C_Data.Table(strSQL)
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)("NUMMER").ToString <> "" Then
            strNUMMER = dt.Rows(0)("NUMMER").ToString
        End If
        strPdFDateiname = strNUMMER & "_" &
            System.DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".pdf"
        dt = Nothing

        ' Characters not allowed in file names are replaced with "_".
        strPdFDateiname = CalbeTra.c_format.replaceIlegallCharFilename(strPdFDateiname, "_")

        If IO.File.Exists(localPath & strPdFDateiname) Then
            'Datei löschen
            Try
                IO.File.Delete(localPath & strPdFDateiname)
            Catch ex As Exception
                LanviVo.C_MssgBox.ucMssgBox("Fehler: " & vbCrLf &
                                                vbCrLf & "Path: " & localPath.ToString & "\" & strPdFDateiname.ToString & vbCrLf & vbCrLf &
                                              ex.Message, LanviVo.ucMssgBoxTyp.ucCritical)
                Exit Function
            End Try
        End If

        ' Using disposes the report after export and storage.
        Using BeraeitsmeldRep As XtraReport = (New SoltaRo.C_JALVEVIA_SIN).GenerateReport(ID_Kopf, strTemplate)

            ' The PDF gets a document description built from the number, the JALVEVIA table, the
            ' user language and option PDFQUALITY.
            BeraeitsmeldRep.ExportToPdf(localPath & strPdFDateiname, JalviVia.C_PrintXtra.AddPdfDocumentDescription(strNUMMER, jalveviaTyp.JALVEVIA_Table, LanviVo.C_SharedData.User_Lang, LanviVo.C_Optionen.GetNumber("PDFQUALITY")))


            If IO.File.Exists(localPath & strPdFDateiname) Then
                Dim aFile As New IO.FileStream(localPath & strPdFDateiname, IO.FileMode.Open, IO.FileAccess.Read)
                Dim inf As New IO.FileInfo(localPath & strPdFDateiname)

                ' VB array bounds are upper indexes, so Length - 1 gives exactly Length bytes.
                Dim content(aFile.Length - 1) As Byte

                ' Reads the whole file in one call. ReadExactly throws if fewer bytes are
                ' available.
                aFile.ReadExactly(content, 0, CInt(aFile.Length))
                aFile.Close()

                ' The template path and the file name have their quotes doubled. An empty template
                ' is stored as NULL. The PDF bytes go in through the @DOKUMENT_FILE parameter.
                strSQL = "UPDATE BEREITSMELDUNG_DOKUMENTE SET  DATUM = GETDATE() , ID_USERS =" & LanviVo.C_SharedData.ID_User &
                            ", LAST_TEMPLATE_PATH = " & If(strTemplate = "", "NULL", "'" & Replace(strTemplate, "'", "''") & "'") &
                            ", DOKUMENT ='" & strPdFDateiname.Replace("'", "''") &
                            "', DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID_BEREITSMELDUNG =0" & ID_Kopf
                If strSQL <> "" Then
                    ' Creates the document row first when none exists, so the UPDATE below always
                    ' finds a row to fill.
                    If DorlaVex.C_Data.Table("SELECT COUNT(ID) as CNT FROM BEREITSMELDUNG_DOKUMENTE WHERE  ID_BEREITSMELDUNG =0" & ID_Kopf).Rows(0).Item(0) = 0 Then
                        DorlaVex.C_Data.ExecuteSQL("INSERT INTO BEREITSMELDUNG_DOKUMENTE( ID_BEREITSMELDUNG )" &
                                         "  VALUES (" & ID_Kopf & ") ")

                    End If

                    DorlaVex.C_Data.ExecuteSQL(strSQL,
                        {
                            DorlaVex.C_Data.ParBindVarBinary("@DOKUMENT_FILE", content)
                        })
                    ' The path is returned only after the bytes were stored.
                    DruckBM = localPath & strPdFDateiname

                    Return DruckBM
                Else
                    DruckBM = ""
                End If
            End If

        End Using

        Return DruckBM

    End Function


    Public Shared Function CopyBereitstellung(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, ByVal IDs As String) As Integer
        CopyBereitstellung = 0

        Dim loc As Collection = MidetorLocCore.C_Loc.LoadColString(0, "222,2178")

        Dim uTxt As New ObraBex.ucText


        Dim oNrGen As New C_GenNr("LOGBER")

        ' Without a usable generator nothing is copied and 0 is returned.
        If Not oNrGen.isPossibleGen Then
            LanviVo.C_MssgBox.Meldung("FE-G1-33{" & loc.Item("2178") & "}", LanviVo.ucMssgBoxTyp.ucCritical, "", "")
            Exit Function
        End If


        'Anzahl der zu erstellenden Kopien 
        Dim oEditor As New DevExpress.XtraEditors.SpinEdit
        ' Whole numbers up to 99, with the spin buttons removed.
        oEditor.Properties.MaxLength = 2
        oEditor.Properties.MaxValue = 99
        oEditor.Properties.IsFloatValue = False
        oEditor.Properties.Buttons.Clear()


        Dim args As New DevExpress.XtraEditors.XtraInputBoxArgs
        args.Prompt = CStr(loc.Item("222"))
        args.Caption = CStr(loc.Item("2178"))
        args.Editor = oEditor
        args.Editor.Name = "EDITCONTROL"
        args.DefaultButtonIndex = 0
        ' The dialog proposes one copy.
        args.DefaultResponse = 1

        Dim intCopyCnt As Integer

        Dim oRes As Object
        oRes = DevExpress.XtraEditors.XtraInputBox.Show(args)

        ' Cancel or a non-integer result returns 0.
        If oRes Is Nothing OrElse
            Not Int32.TryParse(oRes, intCopyCnt) Then
            CopyBereitstellung = 0
            Exit Function
        End If


        If intCopyCnt = 0 Then
            CopyBereitstellung = 0
            Exit Function
        End If

        Dim lstBereitsmeldungen() As String
        ' Each entry is converted to Integer when passed to CopyBereitsMeldung.
        lstBereitsmeldungen = Split(IDs, ",")

        For k As Integer = 0 To lstBereitsmeldungen.Length - 1
            ' With 2 records and 3 copies this runs 6 times.
            For i As Integer = 0 To intCopyCnt - 1 ' für jeden Eintrag intCopyMount neue Einträge erzeugen
                'Generator wird zugewiesen falls er jeweils neuen Nummernvorschlag erzeugt
                Dim newNumberProvided As Boolean = True
                Dim newNumber As Integer = 0
                ' Passing True runs GenerateName in background mode with no prompt. If no number
                ' comes back the function stops, and the copies counted so far are still returned.
                Dim newNummer As String = GenerateName(newNumberProvided, newNumber)
                If newNummer = "" Then
                    Exit Function
                End If

                'hiermit werden alle Felder der alten Bereitsmeldung in die 
                'neu zu erstellende kopiert(außer der Nummer die hier übergeben wird)
                Dim newIdMeld As Integer
                newIdMeld = CopyBereitsMeldung(lstBereitsmeldungen(k), newNummer)
                ' A refused check (-1) offers to delete the new copy. If that deletion succeeds,
                ' the copy is not counted. If it is declined or fails, the copy stays and is
                ' counted.
                If CustPrufungOnSave(newIdMeld) < 1 Then
                    If deleteBereitsMeldung(newIdMeld, True) Then Continue For
                End If

                CopyBereitstellung += 1
            Next
        Next

    End Function

    ' ------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Ersetzt Einträge einer kommagetrennten ID-Liste, die keine Ganzzahl sind, durch 0
    ''' </summary>
    Private Shared Function SafeIdList(ByVal IDs As String) As String
        ' Nothing is passed back unchanged.
        If IDs Is Nothing Then Return IDs
        Dim parts() As String = IDs.Split(","c)
        For i As Integer = 0 To parts.Length - 1
            Dim value As Integer
            ' " 12, abc,,7" becomes " 12,0,,7". Blank entries and spaces around valid numbers stay
            ' as they are. Callers prepend "0", so a leading blank entry still leaves a valid IN
            ' list.
            If Trim(parts(i)) <> "" AndAlso Not Integer.TryParse(Trim(parts(i)), value) Then
                parts(i) = "0"
            End If
        Next
        Return String.Join(",", parts)
    End Function


End Class
