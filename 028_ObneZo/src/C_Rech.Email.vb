' Handles e-mailing an invoice and checks whether an invoice header row may be printed or deleted.
' Email reads the recipient and document state for the header id and collects the stored invoice,
' delivery and cancellation documents. It also writes flagged extra attachments to temp files,
' adds an optional ELDAT file and the Create_XRech output, and opens a mail dialog. A handler on
' that dialog updates the header row after a successful send. EnableDruck checks for a customer
' address and at least one goods or wood line, and EnableProbedruckDruck adds a check on top of
' it. CheckDokument repeats similar checks and offers deletion instead.
Imports DorlaVex

Partial Public Class C_Rech


    ''' <summary>
    ''' Problems with the address or documents only show info messages and never stop the method.
    ''' The dialog opens only when at least one stored invoice, delivery or cancellation document
    ''' string is found. The header is updated later, from the send handler, not here.
    ''' </summary>
    Public Shared Sub Email(ByRef MeForm As Form, pBolEldatAttachment As Boolean, pIdRechKopf As Integer)
        '--------------------------------------
        Dim loString As String = ""
        Dim loDataTbl As Data.DataTable
        Dim pStrEmailSend As String = ""
        Dim pBolDocExists As Boolean = False
        Dim pStrIdAdrKu As String = ""
        Dim pStrFillRecid As String = ""
        Dim pStrInvNum As String = ""
        ' Document state written to STORNIERT after sending: 1 means only an invoice document, 2
        ' only a delivery document, 3 both, and 0 means none or any cancellation document.
        Dim lBytDocumentState As Byte = 0
        '--------------------------------------
        '----------------
        Dim lStrEldatFilename As String
        Dim lArrAttachmentFiles As ArrayList
        '-------------------
        Dim loFrmEmailAddr As CalneRio.c_eMail
        '-------------------

        'load dok file and email address
        loDataTbl = DorlaVex.C_Data.Table("SELECT ADR.EMAIL,ADR.RECHNUNG_EMAIL,RECH_KOPF.ID_ADR_KU, " &
                          "T_KAT_ADRESS.TYP, " &
                          "(CASE WHEN DOC.RECH_DOKUMENT IS NULL " &
                          "AND  DOC.LIEFER_DOKUMENT IS NULL  " &
                          "THEN 0 ELSE 1 END ) AS HAS_DOCUMENENT," &
                          "RECH_KOPF.NUMMER " &
                          "FROM RECH_KOPF " &
                          "LEFT JOIN RECH_KOPF_DOKUMENTE AS DOC on DOC.ID_RECH_KOPF = RECH_KOPF.ID " &
                          " LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU " &
                          "LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID =  RECH_KOPF.ID_T_KAT_ADRESS " &
                          " WHERE RECH_KOPF.ID = " & pIdRechKopf)

        If loDataTbl.Rows.Count > 0 Then
            ' HAS_DOCUMENENT is 1 when either stored document column is non-null. Only the first
            ' row is read; with no row every value keeps its default, so the address stays empty
            ' and the messages below fire.
            pBolDocExists = loDataTbl.Rows(0)("HAS_DOCUMENENT")
            ' loString receives the check's message text, and the message test after this block
            ' reads it.
            pStrEmailSend = CalbeTra.C_MailChecking.ValidEmailAddress(loDataTbl.Rows(0)("EMAIL").ToString, loString)

            ' A non-empty RECHNUNG_EMAIL takes precedence, and its check result replaces the one
            ' from EMAIL.
            If loDataTbl.Rows(0)("RECHNUNG_EMAIL").ToString <> "" Then
                loString = "" 'to check InValid Email or not set, so clear the value for new check
                pStrEmailSend = CalbeTra.C_MailChecking.ValidEmailAddress(loDataTbl.Rows(0)("RECHNUNG_EMAIL").ToString, loString)
            End If

            pStrIdAdrKu = loDataTbl.Rows(0)("ID_ADR_KU").ToString
            ' Builds the fill record id from the address category type, e.g. TYP "2" gives
            ' "RECHFA_2", and "_EMAIL" is appended when the dialog is created.
            pStrFillRecid = "RECHFA_" & loDataTbl.Rows(0)("TYP").ToString
            pStrInvNum = loDataTbl.Rows(0)("NUMMER").ToString

        End If
        loDataTbl = Nothing
        '-------------------
        If loString <> "" Then
            ' Informational only; execution continues, so the dialog can still open with an
            ' invalid or empty address.
            LanviVo.C_MssgBox.Meldung("FE-AD-04{" & loString & "}", LanviVo.ucMssgBoxTyp.e_Infotype, "", "")
        ElseIf pStrEmailSend = "" Then
            LanviVo.C_MssgBox.Meldung("FE-AD-05", LanviVo.ucMssgBoxTyp.e_Infotype, "", "")
        End If
        '-------------------

        '-------------------
        If pBolDocExists = False Then
            ' Only a notice; whether anything is attached is decided by the document lookups
            ' below.
            LanviVo.C_MssgBox.Meldung("FE-RE-08", LanviVo.ucMssgBoxTyp.e_Infotype, "", "")
        End If
        lStrEldatFilename = ""
        If pBolEldatAttachment Then
            ' An empty file name means no ELDAT attachment is added later.
            lStrEldatFilename = CreateEldatFile(pIdRechKopf)
        End If
        '------

        lArrAttachmentFiles = New ArrayList()
        Dim lCDokFileR As New LanreTo.C_Dok_File_Rech

        ' Each non-empty document string is added to the attachment list and joined into
        ' lStrRechString with ";" separators.
        Dim lStrRechString As String = lCDokFileR.GetRechDocument(pIdRechKopf)
        If lStrRechString <> "" Then
            lBytDocumentState = 1
            '-----------------
            lArrAttachmentFiles.Add(lStrRechString)
            '-----------------
        End If
        '------------------
        Dim lStrLieferString As String = lCDokFileR.GetLieferDocument(pIdRechKopf)
        ' Combines with the invoice state: invoice plus delivery gives 3, delivery alone gives 2.
        If lStrLieferString <> "" Then
            '-----------------
            lArrAttachmentFiles.Add(lStrLieferString)
            '-----------------
            lStrRechString = lStrRechString & IIf(lStrRechString = "", "", ";") & lStrLieferString
            '----------------
            If lBytDocumentState = 1 Then
                lBytDocumentState = 3
            Else
                lBytDocumentState = 2
            End If
        End If
        '--------------
        Dim lStrStornoString = lCDokFileR.GetStornoDocument(pIdRechKopf)
        ' A cancellation document overrides the earlier state and forces 0, e.g. invoice plus
        ' cancellation is stored as 0.
        If lStrStornoString <> "" Then
            '-----------------
            lArrAttachmentFiles.Add(lStrStornoString)
            '-----------------
            lStrRechString = lStrRechString & IIf(lStrRechString = "", "", ";") & lStrStornoString
            '----------------

            lBytDocumentState = 0
        End If
        ' Removes one trailing ";" in case the last document string ends with one; the joins
        ' themselves never add a trailing separator.
        If Right(lStrRechString, 1) = ";" Then
            lStrRechString = lStrRechString.Substring(0, lStrRechString.Length - 1)
        End If
        '----------------------------
        If lStrRechString <> "" Then
            '-------------

            loFrmEmailAddr = New CalneRio.c_eMail(pStrIdAdrKu, pStrFillRecid & "_EMAIL")
            ' The handler captures pStrEmailSend, lBytDocumentState, pIdRechKopf and the dialog
            ' itself, and runs when the dialog raises EmailSendet.
            AddHandler loFrmEmailAddr.EmailSendet,
                Sub(loMailPro As CalbeTra.C_MailData, sended As Boolean, ReturnErrorMsg As String)
                    ''update email send
                    Dim pStrINSSqlText As String = ""
                    Dim lStrEmailSend As String = ""
                    Dim lByt_Storno As Byte
                    Dim lStrMailErr As String = ""
                    Dim lStrSubj As String = ""
                    '----------------
                    Dim lStrActualTime As String
                    Dim lStrLoginInit As String
                    '-----------------
                    lStrActualTime = MidetorLocCore.C_Loc.DatabaseActualTime()
                    lStrLoginInit = LanviVo.C_SharedData.User_Kurz
                    '-----------------
                    lStrSubj = loFrmEmailAddr.FillRecId

                    ' The subject becomes the dialog's FillRecId and replaces the invoice number
                    ' set before the dialog was shown.
                    loMailPro.MailSubject = lStrSubj

                    '---------------
                    ''update email send
                    lStrEmailSend = CalbeTra.C_MailChecking.ValidEmailAddress(pStrEmailSend, lStrMailErr)

                    ' The state computed before the dialog opened is what lands in STORNIERT.
                    lByt_Storno = lBytDocumentState

                    ' On a failed send an error dialog appears and the handler exits before the
                    ' UPDATE, so DATUM_EMAIL and STORNIERT stay unchanged.
                    If (loMailPro.MailSenden(lStrEmailSend)) Then
                        Dim loString1 As String = MidetorLocCore.C_Loc.MeldungText("ML-RC-01")
                        LanviVo.C_MssgBox.Meldung("SI-RE-03{" & loString1 & "}", LanviVo.ucMssgBoxTyp.e_InfoType)
                    Else
                        LanviVo.C_MssgBox.Meldung("FE-RE-10", LanviVo.ucMssgBoxTyp.e_AngeforderterDialog)
                        Exit Sub
                    End If
                    ''------------------------------------
                    pStrINSSqlText = " UPDATE RECH_KOPF SET" &
                                 " LETZT_USER='" & Replace(lStrLoginInit, "'", "''") & "'" &
                                 " ,LETZT_AMDT='" & lStrActualTime & "'" &
                                 " ,STORNIERT=" & lByt_Storno &
                                    " ,DATUM_EMAIL=" & "'" & lStrActualTime & "'" &
                                 " WHERE RECH_KOPF.ID=" & pIdRechKopf


                    ' Writes the user short name (single quotes doubled), the database time as
                    ' both last-change and e-mail date, and the document state for this header.
                    Call DorlaVex.C_Data.SQLTextExecute(pStrINSSqlText)
                    '-----------------------------------
                End Sub
            '------------
            Dim loMailData As New CalbeTra.C_MailData(pStrEmailSend)
            '-------------
            loMailData.MailSubject = pStrInvNum
            '-------------------
            '----------------
            Dim lListAttachmentFiles As New ArrayList
            ' The joined, semicolon-separated document string is passed in a single call.
            loMailData.AddAttachemnt(lStrRechString)
            '------------------------
            ' ----------------
            Dim ltlDataTbl As Data.DataTable = DorlaVex.C_Data.Table("SELECT DOKUMENT,ID FROM RECH_KOPF_ANHANGE WHERE EMAIL_VERSAND = 1 AND ID_RECH_KOPF = " & pIdRechKopf)
            ' Only attachments flagged EMAIL_VERSAND = 1 are fetched, and each is written into the
            ' Windows temp folder under its stored document name.
            Dim lFilePath As String = LanviVo.C_SharedData.WindowsTempPath

            For il_i = 0 To ltlDataTbl.Rows.Count - 1
                ' The binary content is loaded per row by its ID, and a Nothing result skips that
                ' row.
                Dim lImageData As Byte() = DorlaVex.C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM RECH_KOPF_ANHANGE WHERE ID = " & ltlDataTbl.Rows(il_i)("ID"))
                If lImageData IsNot Nothing Then
                    Dim lFilename As String = IO.Path.Combine(lFilePath, ltlDataTbl.Rows(il_i)("DOKUMENT").ToString())
                    Try
                        ' An existing file with the same name is deleted first, so the content
                        ' written is always the current attachment.
                        If IO.File.Exists(lFilename) Then
                            IO.File.Delete(lFilename)
                        End If
                        Using lFs As New IO.FileStream(lFilename, IO.FileMode.Create, IO.FileAccess.Write)
                            lFs.Write(lImageData, 0, lImageData.Length)
                        End Using

                        ' lListAttachmentFiles holds the temp files deleted after the dialog;
                        ' lArrAttachmentFiles is the full list passed to Create_XRech.
                        lListAttachmentFiles.Add(lFilename)
                        lArrAttachmentFiles.Add(lFilename)

                        loMailData.AddAttachemnt(lFilename)
                    Catch ex As Exception
                        ' A write failure shows the path and exception text, and the loop
                        ' continues with the next attachment.
                        LanviVo.C_MssgBox.Meldung("FE-GL-66{" & lFilename & "}{" & vbCrLf & ex.ToString & "}", LanviVo.ucMssgBoxTyp.e_Infotype, "", "")
                    End Try
                End If
            Next
            ltlDataTbl = Nothing
            '-------------------
            '-----------------
            Dim lStrRechOut As String = ""
            ' lStrRechOut is checked after the call; a non-empty value is attached and also queued
            ' for deletion.
            Create_XRech(MeForm, lStrRechOut, pIdRechKopf, lArrAttachmentFiles)
            '--------
            If lStrEldatFilename <> "" Then
                loMailData.AddAttachemnt(lStrEldatFilename)
            End If
            '-----------------
            'EMail 

            If lStrRechOut <> "" Then
                lListAttachmentFiles.Add(lStrRechOut)
                loMailData.AddAttachemnt(lStrRechOut)
            End If
            '---------------
            loFrmEmailAddr.ShowEmail(loMailData)
            '----------------
            For il_i = 0 To lListAttachmentFiles.Count - 1
                ' Runs right after ShowEmail returns; only the extracted attachments and the
                ' Create_XRech output are deleted, not the stored documents or the ELDAT file.
                IO.File.Delete(lListAttachmentFiles.Item(il_i))
            Next
            '----------------
        End If

    End Sub

    ''' <summary>
    ''' Returns True when DATUM_STORNO is set. The header id must exist, because Rows(0) is read
    ''' without a row count check.
    ''' </summary>
    Public Shared Function IsStornoRechnung(pIdRechKopf As Integer) As Boolean

        Dim loRetVal As Boolean = False
        '------------------------------
        Dim loDataTbl As Data.DataTable
        Dim lStrStorno As String
        'check if storno date exist
        loDataTbl = DorlaVex.C_Data.Table(" Select " &
                               "RECH_KOPF.DATUM_STORNO " &
                               "  FROM RECH_KOPF " &
                               " WHERE RECH_KOPF.ID = " & pIdRechKopf)

        lStrStorno = loDataTbl.Rows(0)("DATUM_STORNO").ToString()
        If lStrStorno <> "" Then
            loRetVal = True
        End If
        '-----------------------------
        Return loRetVal
        '-----------------------------
    End Function

    Public Shared Function EnableProbedruckDruck(ByVal pIdRechKopf As Integer) As Boolean
        ' Overload that always shows the blocking message.
        Return EnableProbedruckDruck(pIdRechKopf, True)
    End Function
    ''' <summary>
    ''' Requires EnableDruck to pass first, and its own message is shown then. It is then blocked
    ''' when DATUM_FREIGABE is already set.
    ''' </summary>
    Public Shared Function EnableProbedruckDruck(ByVal pIdRechKopf As Integer, pShowMsg As Boolean) As Boolean

        Dim loRetVal As Boolean = False

        'results are same as with other printing, therefore use same check

        If EnableDruck(pIdRechKopf, pShowMsg) Then
            Dim loDataTbl As Data.DataTable
            Dim pStrErrMssg As String = ""
            Dim lStrDateFreigabe As String

            'check if date freigabe is not set
            loDataTbl = DorlaVex.C_Data.Table(" Select " &
                                   "RECH_KOPF.ID_ADR_KU, " &
                                   "RECH_KOPF.DATUM_FREIGABE " &
                                   " FROM RECH_KOPF " &
                                   " WHERE RECH_KOPF.ID = " & pIdRechKopf)


            '----
            lStrDateFreigabe = loDataTbl.Rows(0)("DATUM_FREIGABE").ToString()
            If lStrDateFreigabe <> "" Then
                pStrErrMssg = MidetorLocCore.C_Loc.MeldungText("FE-RE-12")
            End If

            If pStrErrMssg <> "" Then

                If pShowMsg Then
                    LanviVo.C_MssgBox.Meldung("FE-RE-02{" & vbCrLf &
                                             pStrErrMssg & "}", LanviVo.ucMssgBoxTyp.e_InfoType)
                End If
            Else

                loRetVal = True
            End If
        End If

        Return loRetVal
    End Function


    ''' <summary>
    ''' The two count subqueries are joined ON 1=1 so their totals sit on the single header row.
    ''' Printing is blocked when the customer address is empty, otherwise when both counts are zero,
    ''' e.g. W_CNT 0 and H_CNT 2 still allows it.
    ''' </summary>
    Public Shared Function EnableDruck(ByVal pIdRechKopf As Integer, pShowMsg As Boolean) As Boolean

        Dim loRetVal As Boolean = False
        Dim loDataTbl As Data.DataTable
        Dim pStrErrMssg As String = ""

        'check service blocked
        loDataTbl = DorlaVex.C_Data.Table(" Select " &
                                            "RECH_KOPF.ID_ADR_KU, " &
                                            "RECH_KOPF.DATUM_STORNO " &
                                             ",WAREN.W_CNT" &
                                             ",HOLZ.H_CNT" &
                                            "  FROM RECH_KOPF " &
                                            " LEFT JOIN ( Select COUNT(ID) As W_CNT FROM RECH_WAREN WHERE ID_RECH_KOPF =" & pIdRechKopf & ") As WAREN On 1=1 " &
                                            "  LEFT JOIN ( Select COUNT(ID) As H_CNT FROM RECH_HOLZ WHERE ID_RECH_KOPF =" & pIdRechKopf & ") As HOLZ On 1=1 " &
                                            " WHERE RECH_KOPF.ID = " & pIdRechKopf)

        If loDataTbl.Rows(0)("ID_ADR_KU").ToString() = "" Then
            ' Because of ElseIf at most one message is added, so the separator logic only matters
            ' if more checks are appended.
            pStrErrMssg = pStrErrMssg & IIf(pStrErrMssg = "", "", vbCrLf) &
                  MidetorLocCore.C_Loc.MeldungText("FE-HV-06")
        ElseIf loDataTbl.Rows(0)("W_CNT") = 0 And loDataTbl.Rows(0)("H_CNT") = 0 Then
            pStrErrMssg = pStrErrMssg & IIf(pStrErrMssg = "", "", vbCrLf) &
                      MidetorLocCore.C_Loc.MeldungText("FE-HV-07")
        End If

        loDataTbl = Nothing

        If pStrErrMssg <> "" Then
            If pShowMsg Then
                LanviVo.C_MssgBox.Meldung("FE-RE-02{" & vbCrLf &
                                             pStrErrMssg & "}", LanviVo.ucMssgBoxTyp.e_InfoType)
            End If
        Else

            loRetVal = True
        End If

        Return loRetVal
    End Function

    Public Shared Function EnableDruck(ByVal p_IdRechKopf As Integer) As Boolean
        ' Overload that always shows the message.
        Return EnableDruck(p_IdRechKopf, True)

    End Function
    ''' <summary>
    ''' use for delete rech, when not zugeorndetenr value are set
    ''' </summary>
    ''' <param name="parentFrm"></param>
    ''' <param name="p_IdRechKopf"></param>
    ''' <returns></returns>
    Public Shared Function CheckDokument(ByRef parentFrm As Form, ByVal p_IdRechKopf As Integer) As Boolean

        Dim lInRetVal As Boolean

        Dim l_i_ID_ADR_KU As String    'Header, Adresse ist leer

        Dim l_str_Mssg As String

        l_str_Mssg = ""
        ' Integer 1 converts to True; the result stays True when no issue is found or the user
        ' confirms the deletion.
        lInRetVal = 1

        ' -------------------
        ' Header Adresse
        ' -------------------
        l_i_ID_ADR_KU = DorlaVex.C_Data.Table("Select ID_ADR_KU FROM RECH_KOPF WHERE ID=" & p_IdRechKopf).Rows(0).Item("ID_ADR_KU").ToString

        'check Rechnung kopf can be deleted
        If l_i_ID_ADR_KU = "" Then
            ' Choose picks the separator: an empty message has Len 0, Sign 0, index 1 and gives
            ' ""; any text gives index 2 and vbCrLf.
            l_str_Mssg = l_str_Mssg & Choose(Math.Sign(Len(l_str_Mssg)) + 1, "", vbCrLf) & MidetorLocCore.C_Loc.MeldungText("FE-HV-06")
        End If

        '------
        'check rech kopf Rech kopf can be deleted
        'check if waren at least one not zugeordnet exist

        If (DorlaVex.C_Data.Table("Select ISNULL(A.CNT,0)+ISNULL(B.CNT,0) As CNT FROM (Select COUNT(ID) As CNT FROM RECH_WAREN WHERE ID_RECH_KOPF =0" & p_IdRechKopf & ") A LEFT JOIN (Select COUNT(ID) As CNT FROM RECH_HOLZ WHERE ID_RECH_KOPF =0" & p_IdRechKopf & ") B On 1=1").Rows(0).Item("CNT")) = 0 Then
            ' The query sums goods and wood lines for the header; the "0" before the id gives e.g.
            ' "=012", which compares numerically as 12. A total of zero adds this message.
            l_str_Mssg = l_str_Mssg & Choose(Math.Sign(Len(l_str_Mssg)) + 1, "", vbCrLf) & MidetorLocCore.C_Loc.MeldungText("FE-HV-07")
        End If

        '--------------------------------

        If l_str_Mssg <> "" Then
            ' With issues, a Yes/No question follows. Yes deletes the header with delete(…, False)
            ' and still returns True, while No returns False.
            If LanviVo.C_MssgBox.Meldung("SI-RE-02{" & l_str_Mssg & vbCrLf & "}",
                                         LanviVo.ucMssgBoxTyp.e_YesNoTyp) = MsgBoxResult.Yes Then

                delete(parentFrm, CStr(p_IdRechKopf), False)


            Else
                lInRetVal = False
            End If
        End If


        Return lInRetVal

    End Function

End Class
