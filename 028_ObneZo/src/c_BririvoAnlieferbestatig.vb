' Manages delivery confirmations, which are rows of ANLIEFERBESTAETIGUNG. It records JALVEVIA
' status entries and mails them, runs a bulk change under record locks, and draws new numbers. It
' also deletes records after checking what depends on them, copies records and templates, changes
' the organisation ACL, sets release and cancellation stamps, runs the custom save check and
' prints a PDF. Status changes such as copy ("10") and cancel ("30") go through
' save_JALVEVIA_Data, which mails again only once DATUM_SENDEN is set, and send_JALVEVIA_Email is
' what sets that stamp. Copying builds a column list and hands it to the private Copy, which also
' clones the geo position and the FREE row. The current user and ACL come from C_SharedData, and
' every C_Lock.LockOn taken here is paired with a LockOff before the method returns normally.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports WfpLocCore
Imports SoltaRo
Imports WfpNGgen
Imports CalneRio
Imports db = DorlaVex.C_Data

''' <summary>
''' Every member is Shared. Records are passed either as one Integer ID or as a comma-separated
''' string of IDs.
''' </summary>
Public Class C_BririvoAnlieferbestatig
    ''' <summary>Status a delivery confirmation is saved with (10 new, 20 in progress, 30 cancelled).</summary>
    Public Enum eAnlieferStatus
        ''' <summary>
        ''' The status strings passed to save_JALVEVIA_Data are literals rather than these members;
        ''' the cancel literal "30" matches StorniertAnlieferung.
        ''' </summary>
        InBearbeitungAnlieferung = 20
        StorniertAnlieferung = 30
    End Enum
    ''' <summary>
    ''' Runs once, before the class is first used, and copies the current user and ACL into
    ''' C_LogistikDLL, so the logistics calls made from here act for the same user.
    ''' </summary>
    Shared Sub New()
        C_LogistikDLL.ID_USER = C_SharedData.ID_User
        C_LogistikDLL.ID_ACL = C_SharedData.ID_ACL

    End Sub
    ''' <summary>
    ''' Every JALVEVIA call in this class uses the Anlieferung type.
    ''' </summary>
    Private Shared Function jalveviaTyp() As JalveviaType
        Return JalveviaType.Anlieferung
    End Function
    ''' <summary>
    ''' Decides whether to mail by whether the confirmation was already sent: a non-empty
    ''' DATUM_SENDEN means yes, and a missing row or NULL means no. The "0" prefix keeps the SQL
    ''' valid, so pIdKopf 57 gives "ID=057", which SQL Server reads as 57.
    ''' </summary>
    Public Shared Function save_JALVEVIA_Data(ByRef pFormParentByRef As DevExpress.XtraBars.Ribbon.RibbonForm, pIdKopf As Integer, pStatusId As String) As Integer
        Dim bolSendEmmail As Boolean = False
        Dim dtCheck As DataTable = db.Table("SELECT DATUM_SENDEN FROM ANLIEFERBESTAETIGUNG WHERE ID=0" & pIdKopf)
        If dtCheck.Rows.Count > 0 Then
            bolSendEmmail = dtCheck.Rows(0)("DATUM_SENDEN").ToString <> ""
        End If
        dtCheck = Nothing

        ' The flag goes in ByRef and the mail result is written back into it, but only the new
        ' file ID is returned to the caller.
        Return save_JALVEVIA_Data(pFormParentByRef, pIdKopf, pStatusId, bolSendEmmail)
    End Function

    ''' <summary>
    ''' On return pBolSendEmailByRef holds the mail result, and it is left False when no mail was
    ''' asked for. The return value is the ID of the new JALVEVIA file.
    ''' </summary>
    Public Shared Function save_JALVEVIA_Data(ByRef pFormParentByRef As DevExpress.XtraBars.Ribbon.RibbonForm, pIdKopf As Integer, pStatusId As String, ByRef pBolSendEmailByRef As Boolean) As Integer

        Dim objJalvevia As New C_JALVEVIA_DC()
        ' The status entry is written first, so it exists even when no mail is asked for or the
        ' mail fails.
        objJalvevia.InsertIntoJALVEVIA(pIdKopf, pStatusId)
        If pBolSendEmailByRef Then
            ' Mails with the wait form shown; the error text from the mail is not passed back to
            ' the caller.
            pBolSendEmailByRef = send_JALVEVIA_Email(pFormParentByRef, pIdKopf, False, "")
        End If

        ' Returns whatever ID_JALVEVIA_File holds after InsertIntoJALVEVIA.
        Return objJalvevia.ID_JALVEVIA_File
    End Function

    ''' <summary>
    ''' Returns True when at least one address got through the loop and none failed. The first
    ''' failed send closes the wait form, stores its error text in pMessageByRef and returns False
    ''' at once, so the remaining addresses are not tried. Addresses with an empty MailTo, or whose
    ''' mail data cannot be built, are skipped; if every address is skipped the result stays False.
    ''' With pInBackground True no wait form is used.
    ''' </summary>
    Public Shared Function send_JALVEVIA_Email(ByRef pFormParentByRef As DevExpress.XtraBars.Ribbon.RibbonForm, pIdKopf As Integer, pInBackground As Boolean, ByRef pMessageByRef As String) As Boolean

        ' The function name serves as the result variable and stays False until an address reaches
        ' the end of the loop body.
        send_JALVEVIA_Email = False

        ' The JALVEVIA entry is created before any mail. Zero means the insert failed, and then nothing
        ' is sent.
        Dim idJALVEVIAFileNew As Integer = C_LogistikJALVEVIA_Comm.save_JALVEVIA_Data_BeforeMail(pIdKopf, jalveviaTyp())
        If idJALVEVIAFileNew = 0 Then
            pMessageByRef = "Eintrag in JALVEVIA-Tabellen kann nicht eingefügt werden$"
            send_JALVEVIA_Email = False
            Exit Function
        End If

        Dim lMailAdr As List(Of JalveviaAdrMail) = C_LogistikJALVEVIA_Comm.GetMailAdresses(jalveviaTyp(), pIdKopf)
        ' An empty address list ends the run before any file or wait form exists.
        If lMailAdr.Count = 0 Then
            pMessageByRef = "Keine oder Fehlerhafte E-Mailadresse(n)$"
            Return False
        End If

        ' One temp path is reused for every recipient, which is why the file is deleted before
        ' each attempt: a recipient must not get the previous recipient's XML.
        Dim FileName As String = IO.Path.Combine(C_SharedData.WindowsTempPath, C_LogistikJALVEVIA_Comm.GetFileName(jalveviaTyp(), pIdKopf))

        ' The wait form is shown only after both early exits, so those returns need not close it;
        ' every exit path after this point closes it.
        If Not pInBackground Then
            WaitFormDialog.ShowForm(pFormParentByRef, "Bitte warten ...", "Dateninitialisierung...")
            WaitFormDialog.SetWaitFormDescription(String.Format("E-Mail senden ..."))
        End If
        Dim bolOK As Boolean = True

        Dim strerror As String = ""
        For i As Integer = 0 To lMailAdr.Count - 1
            Try
                ' A failed delete is ignored here; the XML save below then tries to overwrite the
                ' file.
                If IO.File.Exists(FileName) Then
                    IO.File.Delete(FileName)
                End If
            Catch ex As Exception
            End Try

            ' Wenn bereits vor dem Send JALVEVIA-File generiert und updated wurde, dann brauchen wir defore nichts mehr zu unternehmen
            If lMailAdr.Item(i).JalveviaIds.Count = 0 Then
                ' This branch has no prepared JALVEVIA IDs, so the mail data and the XML are built
                ' here for this recipient.
                Dim strMailTo As String = lMailAdr.Item(i).MailTo
                Dim idAdrEmpfangAnhang As Integer = lMailAdr.Item(i).IdAdr
                If strMailTo = "" Then
                    Continue For
                End If
                Dim objJalvevia As New C_JALVEVIA_DC()
                ' Links the data object to the entry created at the start, so the XML and the mail
                ' refer to that file.
                objJalvevia.ID_JALVEVIA_File = idJALVEVIAFileNew
                objJalvevia.ID_KOPF = pIdKopf

                Dim objData As C_LogistikDataJALVEVIA = objJalvevia.CreateEmailData(pIdKopf, idAdrEmpfangAnhang)
                If objData Is Nothing Then
                    ' The error is kept but the loop goes on. If a later address succeeds, the
                    ' function returns True while pMessageByRef still holds this text.
                    pMessageByRef = objJalvevia.StrErrMessage
                    Continue For
                End If

                Dim File As String = objJalvevia.GetFileName(pIdKopf, "xml")

                Try
                    If IO.File.Exists(FileName) Then
                        IO.File.Delete(FileName)
                    End If
                Catch ex As Exception
                End Try
                ' Generate XML file und speichern
                Dim xml = objData.GenerateXML
                xml.Save(FileName)


                ' strerror is shared by all iterations and is only read when a send fails. On
                ' success the header's DATUM_SENDEN is stamped, and that stamp is what makes later
                ' status saves mail again.
                bolOK = C_LogistikJALVEVIA_Comm.Email_JALVEVIA(objJalvevia, idAdrEmpfangAnhang, strMailTo, FileName, strerror)

                If bolOK = False Then
                    If Not pInBackground Then
                        WaitFormDialog.CloseForm()
                    End If
                    pMessageByRef = strerror
                    Return bolOK
                End If
                ' JALVEVIA-Kopf wenn gesendet
                db.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET  DATUM_SENDEN = GETDATE() WHERE ID=" & pIdKopf)
            Else
                ' This address already carries prepared JALVEVIA IDs, so it is mailed from those;
                ' no XML is written and DATUM_SENDEN is not touched in this branch.
                bolOK = C_LogistikJALVEVIA_Comm.Email_JALVEVIA(lMailAdr.Item(i), strerror)
                If bolOK = False Then
                    If Not pInBackground Then
                        WaitFormDialog.CloseForm()
                    End If
                    pMessageByRef = strerror
                    Return bolOK
                End If
            End If
            send_JALVEVIA_Email = True
        Next

        ' The normal end of the loop; the result is True if any address completed, and False if
        ' all were skipped.
        If Not pInBackground Then
            WaitFormDialog.CloseForm()
        End If


    End Function
    ''' <summary>
    ''' Opens the bulk-change dialog for the selected records, and only while every one of them is
    ''' locked. A single record that is open in an editor, or whose lock fails, stops the whole
    ''' change and returns False. The result is True only when the dialog's Run returns True.
    ''' </summary>
    Public Shared Function Anderung(SelID As String) As Boolean
        Anderung = False
        Dim Kann As Boolean = True
        If SelID = "" Then
            SelID = "0"
        End If
        ' Each non-blank part goes through CInt and is joined again, so "12, 7,,3" becomes
        ' "12,7,3". An empty selection becomes "0"; CInt throws on text that is not numeric.
        Dim selParts As New List(Of String)
        For Each part As String In Split(SelID, ",")
            If Trim(part) <> "" Then selParts.Add(CStr(CInt(part)))
        Next
        SelID = If(selParts.Count = 0, "0", String.Join(",", selParts))
        ' #tmp_Ander is a session temp table, so the statements below must run on the same SQL
        ' session that created it. It is dropped only after the dialog has run.
        db.ExecuteSQL("CREATE TABLE #tmp_Ander (ID int PRIMARY KEY)")
        db.ExecuteSQL("INSERT INTO #tmp_Ander (ID) " & " Select ANLIEFERBESTAETIGUNG.ID FROM ANLIEFERBESTAETIGUNG WHERE ANLIEFERBESTAETIGUNG.ID In (" & SelID & ")")
        Dim ary As New ArrayList
        ' Ordered by NUMMER, so the locks are taken in number order.
        Dim dtSelect As DataTable = db.Table("Select ANLIEFERBESTAETIGUNG.ID,ANLIEFERBESTAETIGUNG.NUMMER FROM ANLIEFERBESTAETIGUNG WHERE ANLIEFERBESTAETIGUNG.ID In (Select ID FROM #tmp_Ander) ORDER BY ANLIEFERBESTAETIGUNG.NUMMER ")
        For i As Integer = 0 To dtSelect.Rows.Count - 1
            Dim ID_Novo As Integer = CType(dtSelect.Rows(i).Item("ID"), Integer)
            Dim Offen As Boolean = c_mdiRun.RunF_BRIRIVO_AnlieferBestetig_isOpen(ID_Novo)
            dtSelect.Rows(i).Item("ID") = ID_Novo
            ' ary holds only records whose lock succeeded, so the release loop below frees exactly
            ' those, even when an earlier break left the rest unlocked.
            If Offen OrElse C_Lock.LockOn("ID_ANLIEFERBESTAETIGUNG", dtSelect.Rows(i).Item("ID")) = False Then
                Kann = False
                Exit For
            Else
                ary.Add(dtSelect.Rows(i).Item("ID"))
            End If
        Next
        dtSelect = Nothing
        If Kann = True Then
            Dim f As New F_BRIRIVO_Anliefer_Anderung
            Kann = f.Run
            f.Dispose()
            If Kann = True Then Anderung = True
        End If
        ' The locks are released whether the dialog ran, was cancelled or was never shown.
        For i As Integer = 0 To ary.Count - 1
            C_Lock.LockOff("ID_ANLIEFERBESTAETIGUNG", ary.Item(i))
        Next
        db.ExecuteSQL("DROP TABLE #tmp_Ander")
    End Function
    ''' <summary>
    ''' Returns a new number for ANLIEFERBESTAETIGUNG and sets _intNumber to tgen.LastNr. It returns
    ''' "" when number generation is not possible, the background check fails, or the user cancels
    ''' the input box. In the foreground the user is asked again until tgen.Check() accepts the
    ''' value.
    ''' </summary>
    Public Shared Function GenerateName(InBackground As Boolean, ByRef _intNumber As Integer) As String
        GenerateName = ""
        _intNumber = 0
        Dim col As Collection = C_Loc.LoadColString(0, "2269,2270")
        Dim uc As ucText = New ucText
        Dim tgen As C_GenNr = New C_GenNr("ANLIEFERBESTAETIGUNG")
        If tgen.isPossibleGen = False Then
            C_MssgBox.Meldung("FE-G1-33{" & col("2269") & "}", ucMssgBoxTyp.ErrorOK)
            Return GenerateName
        End If
        uc.ValueCaption = col("2270")
        ' The 20-character limit matches the maximum length passed to the input box below.
        uc.ValueMaxLenght = 20
        tgen.gen(uc, 0)
        ' Background callers such as CopyAnlieferung get no dialog: a failed check just returns ""
        ' with _intNumber left at 0.
        If InBackground Then
            If tgen.Check(True, False, 0) = False Then
                Exit Function
            End If
        ElseIf uc.Value = "" Or uc.ValueLock = False Then
            Dim _str As String = uc.Value
            Dim f As New F_InputBox
            Do
                If f.Run("", uc.ValueCaption, _str, "", 20) = False Then
                    f.Dispose()
                    Exit Function
                End If
                uc.Value = _str
            Loop While tgen.Check() = False
            f.Dispose()
        End If
        ' An empty value that got past the checks above is reported as missing number settings;
        ' the caller then gets "" and _intNumber stays 0.
        Select Case uc.Value
            Case ""
                C_MssgBox.ucMssgBox("Keine Nummerngenerierung in Einstellungen$", ucMssgBoxTyp.ErrorOK)
            Case Else
                _intNumber = tgen.LastNr
                GenerateName = uc.Value
        End Select
    End Function
    ''' <summary>
    ''' Deletes the listed records. With bolQuestion, it first stops if any of them is open in an
    ''' editor and asks for confirmation. Then each record is locked and checked; one refusal or
    ''' declined question stops the loop, and nothing is deleted. Returns True if at least one
    ''' deletion committed.
    ''' </summary>
    Public Shared Function deleteAnlieferung(ByVal IDs As String, ByVal bolQuestion As Boolean) As Boolean
        deleteAnlieferung = False
        Dim Ary = Split(IDs, ",")
        If bolQuestion Then
            For i As Integer = 0 To UBound(Ary)
                If c_mdiRun.RunF_BRIRIVO_AnlieferBestetig_isOpen(Ary(i)) Then
                    Exit Function
                End If
            Next
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then Exit Function
        End If
        Dim col As Collection = C_Loc.LoadColString(0, "2705,2179")
        Dim kann As Boolean = True

        For i As Integer = 0 To UBound(Ary)
            ' A record referenced by ANNAHMESCHEIN or TRANSPORTAUFTRAG cannot be deleted, and the
            ' matching message names which one.
            If C_Lock.LockOn("ID_ANLIEFERBESTAETIGUNG", Ary(i)) = False Then
                kann = False
                Exit For
            Else
                If db.Table("SELECT COUNT(ID) CNT FROM ANNAHMESCHEIN where ID_ANLIEFERBESTAETIGUNG =" & CInt(Ary(i))).Rows(0).Item(0) > 0 Then
                    C_MssgBox.Meldung("FE-LG-16{" & col("2705") & "}", ucMssgBoxTyp.ErrorOK)
                    kann = False
                    Exit For
                Else
                    Dim dt As DataTable = db.Table("SELECT ID FROM TRANSPORTAUFTRAG WHERE ID_ANLIEFERBESTAETIGUNG = " & CInt(Ary(i)))
                    If dt.Rows.Count > 0 Then
                        C_MssgBox.Meldung("FE-LG-16{" & col("2179") & "}", ucMssgBoxTyp.ErrorOK)
                        kann = False
                        Exit For
                    Else
                        ' Only the newest JALVEVIA_FILE of the confirmation is checked. "10" is the
                        ' status written for a new record and "30" the one written on cancel.
                        Dim dt_Check As DataTable = db.Table(String.Concat(" SELECT  JALVEVIA_DELIVERY_CONFIRMATION.ID_T_JALVEVIA_STATUS , ANLIEFERBESTAETIGUNG.DATUM_SENDEN ", " FROM ANLIEFERBESTAETIGUNG ",
                                " INNER JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID  ",
                                " AND JALVEVIA_FILE.ID = (SELECT max(id) ",
                                " FROM JALVEVIA_FILE WHERE JALVEVIA_FILE.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID )  ",
                                " INNER JOIN  JALVEVIA_DELIVERY_CONFIRMATION ON JALVEVIA_DELIVERY_CONFIRMATION.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID ",
                                " WHERE   ANLIEFERBESTAETIGUNG.ID=0" & CInt(Ary(i))))
                        ' No row means no JALVEVIA file exists yet, so no extra question is asked.
                        ' Status "10" with an empty DATUM_SENDEN passes quietly, while status
                        ' "30", or any status once the record was sent, asks SI-LG-08 first.
                        If dt_Check.Rows.Count > 0 Then
                            If dt_Check.Rows(0)("ID_T_JALVEVIA_STATUS").ToString <> "10" _
                                OrElse dt_Check.Rows(0)("DATUM_SENDEN").ToString <> "" Then
                                If C_MssgBox.Meldung("SI-LG-08", ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then
                                    kann = False
                                    Exit For
                                End If
                            End If
                        End If
                        dt_Check = Nothing
                    End If
                End If
            End If
        Next
        If kann Then
            For i As Integer = 0 To UBound(Ary)
                ' Each record has its own transaction, so a failure rolls back only that record;
                ' deletions committed earlier stay, and the loop goes on.
                db.BeginTransaction()
                Try
                    db.ExecuteSQL("wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_DEL", db.ParBindInt32("pID", Ary(i)))
                    deleteAnlieferung = True
                    db.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrorOK)
                    db.Rollback()
                End Try
            Next
        End If
        ' The locks are released for every listed ID, whether the deletion ran or was refused.
        For i As Integer = 0 To UBound(Ary)
            C_Lock.LockOff("ID_ANLIEFERBESTAETIGUNG", Ary(i))
        Next

    End Function
    ''' <summary>
    ''' Asks how many copies to make (0 to 99, default 1) and copies each listed record that many
    ''' times. Each copy gets a number drawn in the background and a JALVEVIA status "10", then
    ''' passes the custom save check; a copy the check rejects is deleted again with a confirmation.
    ''' Returns True once any copy was made, even if it was deleted again later.
    ''' </summary>
    Public Shared Function CopyAnlieferung(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, ByVal IDs As String) As Boolean
        CopyAnlieferung = False
        Dim col As Collection = C_Loc.LoadColString(0, "222,2269,2270,2448")
        Dim tgen As C_GenNr = New C_GenNr("ANLIEFERBESTAETIGUNG")
        If tgen.isPossibleGen = False Then
            C_MssgBox.Meldung("FE-G1-33{" & col("2269") & "}", ucMssgBoxTyp.ErrorOK)
            Exit Function
        End If
        Dim NumberOfCopies As Integer
        Dim sped As New SpinEdit
        ' Two digits, at most 99, whole numbers only, and no spin buttons, so the value is typed.
        sped.Properties.MaxLength = 2
        sped.Properties.MaxValue = 99
        sped.Properties.IsFloatValue = False
        sped.Properties.Buttons.Clear()
        Dim imageArgs As New XtraInputBoxArgs
        imageArgs.Prompt = col("222")
        imageArgs.Caption = col("2448")
        imageArgs.Editor = sped
        imageArgs.Editor.Name = "EDITCONTROL"
        imageArgs.DefaultButtonIndex = 0
        imageArgs.DefaultResponse = 1
        Dim result = XtraInputBox.Show(imageArgs)
        ' Cancelling the input box returns Nothing; text that is not an integer, or 0, also ends
        ' without copying.
        If result Is Nothing Then
            Exit Function
        End If

        If Integer.TryParse(result, NumberOfCopies) = False Then
            Exit Function
        End If

        If NumberOfCopies = 0 Then
            Exit Function
        End If
        Dim lFieldNames As New List(Of String)
        ' Only the columns of this query are used. They list what a copy takes over from its
        ' source.
        Dim dtBririvoTableStructure As DataTable = db.Table(" SELECT TOP 1 * FROM ANLIEFERBESTAETIGUNG ")

        For i As Integer = 0 To dtBririvoTableStructure.Columns.Count - 1

            ' The excluded columns are the key, audit, numbering, GUID, sent, cancel and release
            ' fields, plus ID_GEO_POSITION, which Copy clones separately, and DATUM_VON, which
            ' Copy sets to today. Every other column is copied, including ones added to the table
            ' later.
            Select Case dtBririvoTableStructure.Columns(i).ColumnName
                Case "ID"
                Case "ROW_VERSION"
                Case "ID_ACL"
                Case "ID_TRANSPORTAUFTRAG_OLD"
                Case "ID_USERS"
                Case "DATUM_ANDERUNG"
                Case "DATUM"
                Case "ID_USERS_ANDERUNG"
                Case "ID_GEO_POSITION"
                Case "DATUM_SENDEN"
                Case "NUMMER"
                Case "NUMBER_"
                Case "GUID"
                Case "GUID2"
                Case "DATUM_STORNO"
                Case "ID_USERS_STORNO"
                Case "ID_USERS_FREIGABE"
                Case "DATUM_FREIGABE"
                Case "DATUM_VON"
                Case Else
                    lFieldNames.Add(dtBririvoTableStructure.Columns(i).ColumnName)
            End Select
        Next
        dtBririvoTableStructure = Nothing


        Dim arIDvalues As String() = Split(IDs, ",")
        For i As Integer = 0 To arIDvalues.Length - 1
            Dim dt As System.Data.DataTable = db.Table("SELECT ID_GEO_POSITION FROM ANLIEFERBESTAETIGUNG  WHERE ID = " & CInt(arIDvalues(i)))
            If dt.Rows.Count > 0 Then
                Dim idPosition As Nullable(Of Integer)
                If dt.Rows(0)("ID_GEO_POSITION").ToString() <> "" Then
                    idPosition = dt.Rows(0)("ID_GEO_POSITION").ToString
                End If
            End If
            dt = Nothing

            For j As Integer = 0 To NumberOfCopies - 1
                Dim iNumber As Integer = 0
                ' Background generation shows no dialog. A failure ends the whole copy run at
                ' once, and copies already made stay.
                Dim strNummer As String = GenerateName(True, iNumber)
                If strNummer = "" Then
                    Exit Function
                End If
                Dim idNewTrans As Integer = Copy(arIDvalues(i), strNummer, iNumber, lFieldNames)
                ' DATUM_SENDEN is not copied, so the mail decision for the new record depends only
                ' on what the insert procedure writes there.
                save_JALVEVIA_Data(formParent, idNewTrans, "10")
                ' The check returns -1 on rejection in the code shown, so a result below 1 removes
                ' the new copy.
                If CustPrufungOnSave(idNewTrans) < 1 Then
                    deleteAnlieferung(idNewTrans, True)
                End If
                CopyAnlieferung = True
            Next
        Next


    End Function
    ''' <summary>
    ''' Lists template records as (NUMMER, ID) pairs, sorted by NUMMER, within the selection
    ''' C_Selection builds for the current ACL. WHERE is always written, so MainFromWhere must
    ''' return a non-empty condition.
    ''' </summary>
    Public Shared Function GetVorlagen() As List(Of MyList)
        GetVorlagen = New List(Of MyList)
        Dim StrFrom As String = ""
        Dim StrWhere As String = ""
        C_Selection.MainFromWhere("ANLIEFERBESTAETIGUNG_VORLAGE", StrFrom, StrWhere, C_SharedData.ID_ACL)
        Dim dt As DataTable = db.Table("SELECT ANLIEFERBESTAETIGUNG.ID , ANLIEFERBESTAETIGUNG.NUMMER FROM ANLIEFERBESTAETIGUNG " & StrFrom & " WHERE " & StrWhere & " ORDER BY ANLIEFERBESTAETIGUNG.NUMMER")
        For i As Integer = 0 To dt.Rows.Count - 1
            GetVorlagen.Add(New MyList(dt.Rows(i).Item("NUMMER"), dt.Rows(i).Item("ID")))
        Next
        dt = Nothing
    End Function
    ''' <summary>
    ''' Creates a new header with the given number and copies the listed columns, the geo position
    ''' and the FREE rows from IdSource. Returns the new ID, or 0 when lFields is empty. Callers
    ''' pass different column lists for plain copies and for templates.
    ''' </summary>
    Private Shared Function Copy(IdSource As Integer, strNummer As String, intNummer As Integer, lFields As List(Of String)) As Integer

        Copy = 0
        If lFields.Count = 0 Then Return Copy

        Dim intPosition As Integer = 0
        Dim dt As System.Data.DataTable = db.Table("SELECT ID_GEO_POSITION FROM ANLIEFERBESTAETIGUNG  WHERE ID = " & IdSource)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0)("ID_GEO_POSITION").ToString() <> "" Then
                intPosition = dt.Rows(0)("ID_GEO_POSITION").ToString
            End If
        End If
        dt = Nothing

        Dim strSET As String = ""
        Dim IntNewKopfID

        For i As Integer = 0 To lFields.Count - 1
            ' The list {"A","B"} gives "A = T_SOURCE.A , B = T_SOURCE.B".
            strSET = strSET & IIf(strSET = "", "", " , ") & lFields(i) & " = T_SOURCE." & lFields(i)
        Next

        ' The insert procedure returns the new header ID as the first cell of its first row.
        IntNewKopfID = db.Table("wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_INS",
                                                db.ParBindNVarCh("pNUMMER", 50, strNummer),
        db.ParBindInt32("pNUMBER_", intNummer),
        db.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
        db.ParBindInt32("pID_USERS", C_SharedData.ID_User)).Rows(0).Item(0)


        ' The target is joined to the source by a constant condition, and WHERE limits the update
        ' to the new header. The double CAST drops the time, so a run at 14:35 stores midnight of
        ' that day in DATUM_VON.
        db.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET " & strSET & ", DATUM_VON = CAST(CAST(GETDATE() AS DATE) AS DATETIME) " &
                      " FROM ANLIEFERBESTAETIGUNG INNER JOIN ANLIEFERBESTAETIGUNG AS T_SOURCE " &
                      "  ON T_SOURCE.ID = 0" & IdSource & " WHERE ANLIEFERBESTAETIGUNG.ID =0" & IntNewKopfID)


        ' Copy Geo Position
        If intPosition > 0 Then
            ' The geo row is duplicated instead of shared, so changing the copy's position leaves
            ' the source alone. OUTPUT INSERTED.ID returns the new geo ID as a result row.
            dt = db.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG, GEO )  OUTPUT INSERTED.ID " &
                          " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO " &
                          " FROM GEO_POSITION WHERE ID = 0" & intPosition)
            If dt.Rows.Count > 0 Then
                db.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET ID_GEO_POSITION =" & dt.Rows(0)(0) & " WHERE ID=0" & IntNewKopfID)
            End If
            dt = Nothing
        End If


        strSET = ""
        Dim dtBririvoTableStructureFree As DataTable = db.Table(" SELECT TOP 1 * FROM ANLIEFERBESTAETIGUNG_FREE ")

        For i As Integer = 0 To dtBririvoTableStructureFree.Columns.Count - 1

            ' Columns ID, ID_ANLIEFERBESTAETIGUNG, X and Y give "X,Y"; the same list is used on
            ' both sides of the INSERT.
            Select Case dtBririvoTableStructureFree.Columns(i).ColumnName
                Case "ID"
                Case "ID_ANLIEFERBESTAETIGUNG"
                Case Else
                    strSET = String.Concat(strSET, If(strSET = "", "", ","), dtBririvoTableStructureFree.Columns(i).ColumnName)
            End Select
        Next
        dtBririvoTableStructureFree = Nothing


        ' The LEFT JOIN on 1=1 attaches at most one existing FREE row of the new header. F.ID IS
        ' NULL holds only when there is none, so each source FREE row is copied only when the new
        ' header has no FREE row yet.
        db.ExecuteSQL(String.Format("INSERT INTO ANLIEFERBESTAETIGUNG_FREE (ID_ANLIEFERBESTAETIGUNG, {0}) " & vbCrLf &
                           "                           SELECT  {1}, {2}" & vbCrLf &
                           "                           FROM ANLIEFERBESTAETIGUNG_FREE S " & vbCrLf &
                           "                            LEFT JOIN (SELECT TOP 1 ID FROM  ANLIEFERBESTAETIGUNG_FREE WHERE ID_ANLIEFERBESTAETIGUNG = {3} ) F ON 1=1 " & vbCrLf &
                           "                           WHERE F.ID IS NULL AND S.ID_ANLIEFERBESTAETIGUNG = {4}", strSET, IntNewKopfID, strSET, IntNewKopfID, IdSource))
        Copy = IntNewKopfID

    End Function

    ''' <summary>
    ''' Makes a template from IdSource; the user names it instead of drawing a number.
    ''' </summary>
    Public Shared Function CreateAnlieferungVorlage(IdSource As Integer) As Integer

        CreateAnlieferungVorlage = CreateAnlieferung(IdSource, True)

    End Function

    ''' <summary>
    ''' Makes a normal record from a template, with a number drawn interactively.
    ''' </summary>
    Public Shared Function CreateAnlieferungFromVorlage(IdSource As Integer) As Integer
        CreateAnlieferungFromVorlage = CreateAnlieferung(IdSource, False)
    End Function


    ''' <summary>
    ''' Returns the new header ID, or 0 when the user cancels. Unlike CopyAnlieferung, it writes no
    ''' JALVEVIA status and runs no custom check.
    ''' </summary>
    Private Shared Function CreateAnlieferung(IdSource As Integer, isVorlage As Boolean) As Integer

        CreateAnlieferung = 0
        Dim col As Collection = C_Loc.LoadColString(0, "2864")

        Dim intNummer As Integer = 0
        Dim strNummer As String = ""
        If isVorlage Then
            Dim f As New F_InputBox
            Do
                If f.Run("", col("2864"), strNummer, "") = False Then f.Dispose() : Exit Function
                ' A blank name asks again.
                If Trim(strNummer) = "" Then Continue Do
                ' A name another template already uses also asks again. Quotes are doubled, so
                ' O'Neil is matched literally.
                If db.Table("SELECT COUNT(ANLIEFERBESTAETIGUNG.ID) AS CNT " &
                            " FROM ANLIEFERBESTAETIGUNG " &
                            " WHERE ANLIEFERBESTAETIGUNG.NUMMER ='" & Replace(strNummer, "'", "''") & "' AND IST_VORLAGE=1").Rows(0).Item(0) <> 0 Then Continue Do
                Exit Do
            Loop
            f.Dispose()
        Else
            ' A template keeps intNummer at 0, since its name comes from the user.
            strNummer = GenerateName(False, intNummer)
        End If
        If strNummer = "" Then Exit Function


        Dim lFieldNames As New List(Of String)
        Dim dtBririvoTableStructure As DataTable = db.Table(" SELECT TOP 1 * FROM ANLIEFERBESTAETIGUNG ")

        For i As Integer = 0 To dtBririvoTableStructure.Columns.Count - 1

            Select Case dtBririvoTableStructure.Columns(i).ColumnName
                Case "ID"
                Case "ROW_VERSION"
                Case "ID_ACL"
                Case "ID_TRANSPORTAUFTRAG_OLD"
                Case "ID_USERS"
                Case "DATUM_ANDERUNG"
                Case "DATUM"
                Case "ID_USERS_ANDERUNG"
                Case "ID_GEO_POSITION"
                Case "DATUM_SENDEN"
                Case "NUMMER"
                Case "NUMBER_"
                Case "GUID"
                Case "GUID2"
                Case "DATUM_STORNO"
                Case "ID_USERS_STORNO"
                Case "ID_USERS_FREIGABE"
                Case "DATUM_FREIGABE"
                ' This list adds ID_BEREITSMELDUNG, DATUM_BIS and IST_VORLAGE to the copy
                ' exclusions, so a new record never inherits the template flag; templates get it
                ' set explicitly below.
                Case "ID_BEREITSMELDUNG"
                Case "DATUM_VON"
                Case "DATUM_BIS"
                Case "IST_VORLAGE"
                Case Else
                    lFieldNames.Add(dtBririvoTableStructure.Columns(i).ColumnName)
            End Select
        Next
        dtBririvoTableStructure = Nothing

        Dim intKopf As Integer = Copy(IdSource, strNummer, intNummer, lFieldNames)
        If isVorlage Then
            db.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET IST_VORLAGE =1 WHERE ID=0" & intKopf)
        End If
        CreateAnlieferung = intKopf


    End Function


    ''' <summary>
    ''' Sets ID_ACL_ORG on the listed records to an organisation chosen from a lookup. The choices
    ''' are the allowed ACLs of the current user, or of the substitute when ID_USER_VERTRETER is
    ''' non-zero. The extra first row with ID 0 stands for no organisation and writes NULL. Returns
    ''' True once the update ran.
    ''' </summary>
    Public Shared Function ChangeACLorg(ByVal IDs As String) As Boolean
        ChangeACLorg = False
        Dim col As Collection = C_Loc.LoadColString(0, "2450,996")
        Dim lkue As New LookUpEdit
        Dim dt As DataTable = db.Table("SELECT ACL.ID,ACL.KURZ,ACL.LANG" &
                                       " FROM ACL WHERE ID IN " &
                                       "(SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(C_SharedData.ID_USER_VERTRETER = 0, C_SharedData.ID_User, C_SharedData.ID_USER_VERTRETER) & ")" &
                                       " ORDER BY ACL.KURZ")
        Dim dr As DataRow = dt.NewRow
        dr("ID") = 0
        dr("KURZ") = col("996")
        dt.Rows.InsertAt(dr, 0)
        C_Fill.LookUpEdit(lkue, dt, "KURZ")
        Dim imageArgs As XtraInputBoxArgs = Nothing
        imageArgs = New XtraInputBoxArgs With {
        .Prompt = ""
    }
        imageArgs.Caption = col("2450")
        imageArgs.Editor = lkue
        imageArgs.Editor.Name = "EDITCONTROL"
        imageArgs.DefaultButtonIndex = 0
        Dim result = XtraInputBox.Show(imageArgs)
        If result Is Nothing Then Exit Function
        Dim idacl As Integer = 0
        ' The input box returns the editor's value; only a numeric value is applied.
        If IsNumeric(result) = True Then
            idacl = result
            Dim safeIds As String = ""
            For Each part As String In Split(Trim(IDs), ",")
                ' "5, 9" becomes ",5,9", giving "IN (0,5,9)". The leading 0 keeps the list valid
                ' when IDs is empty, and CInt throws on parts that are not numeric.
                If Trim(part) <> "" Then safeIds = safeIds & "," & CInt(part)
            Next
            db.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ", DATUM_ANDERUNG = GETDATE(),ID_ACL_ORG=" & IIf(idacl = 0, "NULL", idacl) & " " &
                          " OUTPUT INSERTED.ID  " &
                          " WHERE ID IN (0" & safeIds & ")  ")
            ChangeACLorg = True
            C_MssgBox.Meldung("IN-G1-04", ucMssgBoxTyp.OKOnly)
        End If

    End Function

    ''' <summary>
    ''' Releases the listed records that pass the custom check for the FREIGABE action (result 0 or
    ''' more). For "4,,7" with 7 rejected, only 4 is updated. Returns True when any ID passed, even
    ''' if all were already released.
    ''' </summary>
    Public Shared Function SetFreigabe(ByVal IDs As String) As Boolean
        SetFreigabe = False
        Dim ids_Arr As String() = IDs.Split({","}, StringSplitOptions.None)
        IDs = ""
        For i As Integer = 0 To ids_Arr.Count - 1
            If ids_Arr(i) <> "" AndAlso C_LogistikJALVEVIA_Comm.CustPrufungOnBitAction(ids_Arr(i), "ANLIEFERBESTAETIGUNG", "FREIGABE") >= 0 Then
                IDs = IDs & CStr(If(IDs = "", "", ",")) & CStr(CInt(ids_Arr(i)))
            End If
        Next
        If IDs <> "" Then
            ' DATUM_FREIGABE IS NULL keeps the first release stamp and user on records released
            ' earlier.
            db.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET ID_USERS_FREIGABE = " & C_SharedData.ID_User & ", DATUM_FREIGABE = GETDATE() WHERE DATUM_FREIGABE IS NULL AND ID IN (" & IDs & ")")
            C_MssgBox.Meldung("IN-G1-04", ucMssgBoxTyp.OKOnly)
            SetFreigabe = True
        End If
    End Function


    ''' <summary>
    ''' With more than one ID it asks once and then cancels each record without per-record messages.
    ''' With exactly one ID it skips this question and uses that record's own checks and
    ''' confirmation instead. Returns True if any record was cancelled, and False for an empty list.
    ''' </summary>
    Public Shared Function StornoAnlieferungMultiply(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, alID As ArrayList) As Boolean

        Dim bolSigRep As Boolean = False
        If alID.Count > 1 Then
            Dim col As Collection = C_Loc.LoadColString("1", "2269")
            If C_MssgBox.Meldung("SI-LG-01{" & col("2269") & "}", ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then Return False
        End If

        For li_scan = 0 To alID.Count - 1
            If StornoAnlieferung(formParent, alID(li_scan), alID.Count = 1) Then
                bolSigRep = True
            End If
        Next

        StornoAnlieferungMultiply = bolSigRep

    End Function
    Public Shared Function StornoAnlieferung(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, IdKopf As Integer) As Boolean
        Return StornoAnlieferung(formParent, IdKopf, True)
    End Function
    ''' <summary>
    ''' Cancels one record unless it is already cancelled. The steps run in order: stamp the cancel
    ''' user and date, record JALVEVIA status "30", then cancel every linked transport without
    ''' messages. The status save mails again only when DATUM_SENDEN is set.
    ''' </summary>
    Public Shared Function StornoAnlieferung(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, IdKopf As Integer, bolShowMsg As Boolean) As Boolean
        Dim col As Collection = C_Loc.LoadColString("1", "2269")
        ' Plausibility Check
        If IsStorniertAnlieferung(IdKopf) Then
            If bolShowMsg Then
                C_MssgBox.Meldung("FE-LG-02{" & col("2269") & "}", ucMssgBoxTyp.ErrorOK)
            End If
            Return False
        End If
        If bolShowMsg Then
            If C_MssgBox.Meldung("SI-LG-01{" & col("2269") & "}", ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then
                Return False
            End If
        End If
        ' Storno auf Beleg
        db.ExecuteSQL("UPDATE ANLIEFERBESTAETIGUNG SET ID_USERS_STORNO = " & C_SharedData.ID_User & ",DATUM_STORNO = GETDATE() WHERE ANLIEFERBESTAETIGUNG.ID = 0" & IdKopf)
        save_JALVEVIA_Data(formParent, IdKopf, "30")
        Dim dt As DataTable = db.Table("SELECT ID FROM TRANSPORTAUFTRAG WHERE ID_ANLIEFERBESTAETIGUNG = " & IdKopf)
        For i As Integer = 0 To dt.Rows.Count - 1
            C_BririvoTransport.StornoTransport(formParent, dt.Rows(i).Item("ID").ToString, False, "")
        Next
        dt = Nothing
        Return True

    End Function

    ''' <summary>
    ''' True when DATUM_STORNO is set; a missing row counts as not cancelled.
    ''' </summary>
    Public Shared Function IsStorniertAnlieferung(IdKopf As Integer) As Boolean
        IsStorniertAnlieferung = False
        Dim dt As DataTable = db.Table("SELECT DATUM_STORNO FROM ANLIEFERBESTAETIGUNG WHERE ID=0" & IdKopf)
        If dt.Rows.Count > 0 Then
            IsStorniertAnlieferung = (dt.Rows(0)("DATUM_STORNO").ToString <> "")
        Else
            dt = Nothing
        End If
    End Function
    ''' <summary>
    ''' Return Value if < 0 || Exit Save
    '''                 = 0 || Exit Prüfung
    '''                 > 0 || Save
    ''' </summary>
    ''' <param name="ID_Kopf"></param>
    ''' <returns></returns>
    Public Shared Function CustPrufungOnSave(ID_Kopf As Integer) As Integer
        ' Starts at 1, so no result row, or fewer than two columns, means save. The first column
        ' is the mode and the second the text. INFO only shows the text; FEHLER returns -1; SICHER
        ' returns 1 on Yes and -1 otherwise; any other mode returns 1. In the code shown it never
        ' returns 0.
        CustPrufungOnSave = 1
        Dim dtPruf As Data.DataTable = db.Table("cust_wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_PRUF",
                db.ParBindInt32("pID_ANLIEFERBESTAETIGUNG", ID_Kopf), db.ParBindInt32("pID_USERS", C_SharedData.ID_User), db.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
        If dtPruf.Rows.Count = 0 Then Exit Function
        If dtPruf.Columns.Count < 2 Then Exit Function

        Dim strMode As String = dtPruf.Rows(0).Item(0).ToString
        ' Empty text is replaced by a note naming the procedure, so the message box is never
        ' blank.
        Dim strText As String = If(Trim(dtPruf.Rows(0).Item(1).ToString) = "", "leer sp ( cust_wfp_BRIRIVO_ANLIEFERBESTAETIGUNG_PRUF  )", dtPruf.Rows(0).Item(1).ToString)

        Select Case strMode
            Case "INFO"
                C_MssgBox.ucMssgBox(strText, ucMssgBoxTyp.OKOnly)
            Case "FEHLER"
                C_MssgBox.ucMssgBox(strText, ucMssgBoxTyp.ErrorOK)
                CustPrufungOnSave = -1
                Exit Function
            Case "SICHER"
                If C_MssgBox.ucMssgBox(strText, ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
                    Exit Function
                End If
                CustPrufungOnSave = -1
                Exit Function
            Case Else
        End Select


    End Function
    ''' <summary>
    ''' Asks C_JALVEVIA_DC for the record's report template, searched under the print template
    ''' folder.
    ''' </summary>
    Public Shared Function ReportTemplateAnlieferung(ByVal ID_Kopf As Integer) As String
        Dim objJalvevia As New C_JALVEVIA_DC
        Return objJalvevia.GetReportTemplate(ID_Kopf, C_SharedData.PathPrintTempLates)
    End Function

    Public Shared Function DruckAnlieferung(ByVal ID_Kopf As Integer) As String
        DruckAnlieferung = DruckAnlieferung(ID_Kopf, ReportTemplateAnlieferung(ID_Kopf))
    End Function
    ''' <summary>
    ''' Exports the report to a PDF in the Windows temp folder and stores its bytes in
    ''' ANLIEFERBESTAETIGUNG_DOKUMENTE. Returns the full file path, or "" when the folder is
    ''' missing, an old file cannot be deleted, or the export writes no file.
    ''' </summary>
    Public Shared Function DruckAnlieferung(ByVal ID_Kopf As Integer, strTemplate As String) As String
        DruckAnlieferung = ""

        Dim strPath As String = C_SharedData.WindowsTempPath
        Dim strDokument As String = ""
        If strPath = "" Or Not IO.Directory.Exists(strPath) Then
            C_MssgBox.Meldung("FE-GL-47{" & strPath & "}", ucMssgBoxTyp.ErrorOK)
            Exit Function
        End If
        ' Makes sure the path ends in a backslash, because the file name is joined by plain
        ' concatenation.
        If Right(strPath, 1) <> "\" Then
            strPath = strPath & "\"
        End If
        Dim strSQLNUMMER As String = " SELECT NUMMER FROM ANLIEFERBESTAETIGUNG WHERE ID =0" & ID_Kopf
        Dim strKopfNUMMER As String = "AN"


        Dim dt As DataTable = db.Table(strSQLNUMMER)
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)("NUMMER").ToString <> "" Then
            strKopfNUMMER = dt.Rows(0)("NUMMER").ToString
        End If
        ' NUMMER A17 gives "A17_" followed by the yyyyMMdd_HHmmss stamp and ".pdf"; "AN" stands in
        ' when the number is empty. Characters not allowed in file names are then replaced with
        ' "_".
        strDokument = strKopfNUMMER & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".pdf"
        dt = Nothing
        strDokument = c_format.replaceIlegallCharFilename(strDokument, "_")
        ' Dokument löschen
        If IO.File.Exists(strPath & strDokument) Then
            Try
                IO.File.Delete(strPath & strDokument)
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & strPath.ToString & "\" & strDokument.ToString() & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.ErrorOK)
                Exit Function

            End Try
        End If
        Using report As XtraReport = New C_JALVEVIA_DC().GenerateReport(ID_Kopf, strTemplate)


            report.ExportToPdf(strPath & strDokument, C_PrintXtra.AddPdfDocumentDescription(strKopfNUMMER, jalveviaTyp().JALVEVIA_Table, C_SharedData.User_Lang, C_Optionen.GetNumber("PDFQUALITY")))

            If IO.File.Exists(strPath & strDokument) Then
                Dim fsDocumentPdf As New IO.FileStream(strPath & strDokument, IO.FileMode.Open, IO.FileAccess.Read)
                Dim file = New IO.FileInfo(strPath & strDokument)
                ' The array is sized to the file length, and ReadExactly throws unless it fills
                ' the array completely.
                Dim bilder(CInt(fsDocumentPdf.Length) - 1) As Byte
                fsDocumentPdf.ReadExactly(bilder, 0, CInt(fsDocumentPdf.Length))
                fsDocumentPdf.Close()

                strSQLNUMMER = "UPDATE ANLIEFERBESTAETIGUNG_DOKUMENTE SET " &
                    " DATUM = GETDATE() , ID_USERS =" & C_SharedData.ID_User &
                    ", LAST_TEMPLATE_PATH = " & If(strTemplate = "", "NULL", "'" & Replace(strTemplate, "'", "''") & "'") &
                    ", DOKUMENT ='" & Replace(strDokument, "'", "''") & "', DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID_ANLIEFERBESTAETIGUNG =0" & ID_Kopf

                If strSQLNUMMER <> "" Then
                    Dim dtKopf As DataTable = db.Table("SELECT COUNT(ID) as CNT FROM ANLIEFERBESTAETIGUNG_DOKUMENTE WHERE  ID_ANLIEFERBESTAETIGUNG =0" & ID_Kopf)
                    ' Creates the document row when it is missing, so the UPDATE always has a
                    ' target; one row per record holds the latest PDF.
                    If dtKopf.Rows(0)(0) = 0 Then
                        db.ExecuteSQL("INSERT INTO ANLIEFERBESTAETIGUNG_DOKUMENTE( ID_ANLIEFERBESTAETIGUNG )  VALUES (" & ID_Kopf & ") ")
                    End If
                    ' The PDF bytes go in as a VarBinary parameter, not as SQL text.
                    db.ExecuteSQL(strSQLNUMMER, db.ParBindVarBinary("@DOKUMENT_FILE", bilder))
                    DruckAnlieferung = strPath & strDokument
                Else
                    DruckAnlieferung = ""
                End If
            End If
        End Using

    End Function


End Class
