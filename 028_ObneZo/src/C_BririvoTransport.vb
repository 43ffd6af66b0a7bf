' Shared helpers for transport orders (TRANSPORTAUFTRAG rows) that number, copy, cancel, delete,
' group and print them, and that record and mail JALVEVIA status entries. Copy is the common core:
' CreateTransport, CopyTransport and CreateSubTransport each build a list of columns to carry
' over, pass it to Copy, and then record JALVEVIA status 10 through save_JALVEVIA_Data. Cancelling
' goes through StornoTransport, which reprints the order PDF with DruckTransport and records
' status 30. save_JALVEVIA_Data mails through send_JALVEVIA_Email only once DATUM_SENDEN is set,
' and send_JALVEVIA_Email is what sets DATUM_SENDEN. Several methods first reduce comma-separated
' id lists with IdList. The bulk delete and change flows hold C_Lock locks on the orders while
' they work.
Imports System.IO
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.Utils.Properties
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports Markdig.Extensions.Tables
Imports Microsoft.Data.SqlClient
Imports Microsoft.VisualBasic.Logging
Imports Microsoft.Win32
Imports Newtonsoft.Json
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports MidetorLocCore
Imports SoltaRo
Imports LanreTo
Imports CalneRio
Imports MidetorNGgen
Imports MidetorNGrep
Imports WfpNGgen

Public Class C_BririvoTransport
    ''' <summary>
    ''' Runs once, before the first shared member of the class is used, so later calls into
    ''' C_LogistikDLL see the user and ACL ids C_SharedData held at that moment. Later changes to
    ''' C_SharedData are not copied again.
    ''' </summary>
    Shared Sub New()
        C_LogistikDLL.ID_USER = C_SharedData.ID_User
        C_LogistikDLL.ID_ACL = C_SharedData.ID_ACL
    End Sub

    ''' <summary>
    ''' Fixed JALVEVIA type passed to every C_LogistikJALVEVIA_Comm call and to the PDF description,
    ''' so file names and address lookups in this class all use the Transport variant.
    ''' </summary>
    Private Shared Function jalveviaTyp() As JalveviaType
        Return JalveviaType.Transport
    End Function

    ''' <summary>
    ''' Reduces a comma-separated id text to integers only, so the result can be placed inside SQL
    ''' IN (...) lists. Each part is trimmed and kept only if Integer.TryParse accepts it, then
    ''' rewritten with the invariant culture. Example: " 3, x ,12," gives "3,12", and Nothing or
    ''' text with no numbers gives "".
    ''' </summary>
    Private Shared Function IdList(ids As String) As String
        Dim values As New List(Of String)
        For Each part As String In Split(If(ids, ""), ",")
            Dim value As Integer
            If Integer.TryParse(Trim(part), value) Then values.Add(value.ToString(Globalization.CultureInfo.InvariantCulture))
        Next
        Return String.Join(",", values)
    End Function


    ''' <summary>
    ''' Sends a cancellation notice to a carrier that is being replaced. It reuses the newest JALVEVIA
    ''' file of the order, or creates one with status 30 if none exists, then builds and mails the
    ''' XML for the old carrier and reprints the order PDF.
    ''' </summary>
    Public Shared Sub save_JALVEVIA_Data_StornoTransporter(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, ID_Kopf As Integer, ID_OldTransporter As Integer)
        ' This is the same temp path that send_JALVEVIA_Email uses for the order, so an earlier
        ' XML for this order at that path is replaced below.
        Dim output =
        System.IO.Path.Combine(C_SharedData.WindowsTempPath,
                               C_LogistikJALVEVIA_Comm.GetFileName(jalveviaTyp,
                                                              ID_Kopf))


        Dim intJALVEVIA_Kopf As Integer = 0
        ' MAX over no rows still yields one row holding NULL, so the count check passes and the
        ' "0" prefix below handles the NULL.
        Dim dtJALVEVIA As DataTable = C_Data.Table("SELECT  MAX(ID) ID_JALVEVIA_FILE from JALVEVIA_FILE where ID_TRANSPORTAUFTRAG =" & ID_Kopf)
        If dtJALVEVIA.Rows.Count > 0 Then
            ' Prefixing "0" turns the empty text of a NULL into "0", which gives 0. A value of
            ' "57" becomes "057" and parses as 57.
            intJALVEVIA_Kopf = CInt("0" & dtJALVEVIA.Rows(0)("ID_JALVEVIA_FILE").ToString)
        End If
        dtJALVEVIA = Nothing
        ' A JALVEVIA file is created, already with status 30, only when the order has none yet.
        ' That call may itself mail under the usual DATUM_SENDEN rule.
        If intJALVEVIA_Kopf = 0 Then
            intJALVEVIA_Kopf = save_JALVEVIA_Data(formParent, ID_Kopf, "30")
        End If


        ' Only the newest JALVEVIA_TRANSPORT_ORDER row of the file is set to status 30. The "yyy"
        ' format gives the full four-digit year, so the date is an eight-digit yyyyMMdd stamp.
        C_Data.ExecuteSQL(
            $" UPDATE JALVEVIA_TRANSPORT_ORDER SET StatusID =30, ID_T_JALVEVIA_STATUS = 30, Status_CreationDate ='{Now:yyyMMdd}' , Status_CreationTime ='{Now:HHmmss}'" &
            " WHERE ID IN ( select MAX(ID) from JALVEVIA_TRANSPORT_ORDER where ID_JALVEVIA_FILE = " & intJALVEVIA_Kopf & " )")
        ' Captures the storno fields before they are stamped below, so they can be written back at
        ' the end.
        Dim dt As DataTable =
            C_Data.Table("SELECT DATUM_STORNO,ID_USERS_STORNO " &
                        "FROM  TRANSPORTAUFTRAG WHERE ID = 0" & ID_Kopf)
        ' The order carries a storno stamp by the current user only while the cancellation XML is
        ' built and mailed. The values read above are restored after the mail.
        C_Data.ExecuteSQL($"UPDATE TRANSPORTAUFTRAG SET DATUM_STORNO = GETDATE(), ID_USERS_STORNO = {C_SharedData.ID_User} WHERE ID=" & ID_Kopf)
        ' Removing the stored PDF lets DruckTransport at the end write a fresh document into this
        ' row.
        C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG_DOKUMENTE SET DOKUMENT_FILE = NULL , DOKUMENT = NULL  WHERE ID_TRANSPORTAUFTRAG=" & ID_Kopf)

        ' The XML is built for the old transporter's address id, not the current one, so the mail
        ' goes to the carrier being replaced.
        Dim clsJALVEVIA As New C_JALVEVIA_TO With {.ID_JALVEVIA_File = intJALVEVIA_Kopf, .ID_KOPF = ID_Kopf}
        Dim LogistikData = clsJALVEVIA.CreateEmailData(ID_Kopf, ID_OldTransporter)

        ' When CreateEmailData returns Nothing, no XML is written and no mail is sent. The storno
        ' fields are still restored and the PDF is still reprinted.
        If LogistikData IsNot Nothing Then
            clsJALVEVIA.GetFileName(ID_Kopf, "xml")
            Try
                ' A leftover file at the path is removed first. A failed delete is ignored, and
                ' Save below then writes over the path.
                If File.Exists(output) Then File.Delete(output)
            Catch Exp As Exception
            End Try

            LogistikData.GenerateXML().Save(output)


            ' An ADR row for the old transporter must exist. Its TECH_EMAIL is used as the
            ' recipient exactly as stored.
            Dim adrTechEmail As String = C_Data.Table($"SELECT TECH_EMAIL FROM ADR WHERE ID  ={ID_OldTransporter}").Rows(0).Item("TECH_EMAIL")

            C_LogistikJALVEVIA_Comm.Email_JALVEVIA(clsJALVEVIA, ID_OldTransporter, adrTechEmail, output, "")
        End If

        ' Writes back the captured values: NULL where they were NULL, otherwise the old date
        ' through TransDateTime_toSQL and the old user id. The order's storno state therefore ends
        ' as it started. The order row read above must exist.
        C_Data.ExecuteSQL($"UPDATE TRANSPORTAUFTRAG SET
         DATUM_STORNO = {If(IsDBNull(dt.Rows(0).Item("DATUM_STORNO")), "NULL", CalbeTra.c_format.TransDateTime_toSQL(CDate(dt.Rows(0).Item("DATUM_STORNO"))))}
        , ID_USERS_STORNO = {If(IsDBNull(dt.Rows(0).Item("ID_USERS_STORNO")), "NULL", dt.Rows(0).Item("ID_USERS_STORNO"))}
        WHERE ID=" & ID_Kopf)

        ' Regenerates the order PDF with the default template and stores it again.
        DruckTransport(ID_Kopf)

    End Sub

    ''' <summary>
    ''' Mails the new JALVEVIA record only if the order has been sent before, meaning DATUM_SENDEN is
    ''' set. If the order row is missing, nothing is mailed. Returns the new JALVEVIA_FILE id.
    ''' </summary>
    Public Shared Function save_JALVEVIA_Data(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, ID_Kopf As Integer, _StatusID As String) As Integer

        ' Defaults to no mail, which also holds when the order row is missing.
        Dim bolSendEmail As Boolean = False

        Dim dt As DataTable = C_Data.Table("SELECT DATUM_SENDEN FROM TRANSPORTAUFTRAG WHERE ID=0" & ID_Kopf)

        If dt.Rows.Count > 0 Then
            ' Any value in DATUM_SENDEN means the order was mailed before. DBNull converts to ""
            ' and keeps the flag False.
            bolSendEmail = dt.Rows(0).Item("DATUM_SENDEN").ToString <> ""
        End If
        dt = Nothing
        ' The flag is passed by reference, but the send result written into it is not read here.
        Dim response = save_JALVEVIA_Data(formParent, ID_Kopf, _StatusID, bolSendEmail)


        Return response

    End Function


    ''' <summary>
    ''' Records a JALVEVIA entry with the given status and, when bolSendEmail is True, mails the
    ''' order right after.
    ''' </summary>
    Public Shared Function save_JALVEVIA_Data(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, ID_Kopf As Integer, _StatusID As String, ByRef bolSendEmail As Boolean) As Integer

        ' InsertIntoJALVEVIA writes the status record first, so the send below finds it. The id
        ' returned at the end is the file id the object holds after this insert.
        Dim clsJALVEVIA_TO As New C_JALVEVIA_TO
        clsJALVEVIA_TO.InsertIntoJALVEVIA(ID_Kopf, _StatusID)

        ' Mails only when asked. The flag is then overwritten with the send outcome, so a caller
        ' passing its own variable learns whether mailing worked. The error text is discarded.
        If bolSendEmail = True Then
            Dim strErrMessage As String = ""
            bolSendEmail = send_JALVEVIA_Email(formParent, ID_Kopf, False, strErrMessage)
        End If
        Return clsJALVEVIA_TO.ID_JALVEVIA_File


    End Function

    ''' <summary>
    ''' Gets or creates the JALVEVIA record through save_JALVEVIA_Data_BeforeMail, then mails each
    ''' address returned by GetMailAdresses. Returns True when some recipient was handled to the end
    ''' and no Email_JALVEVIA call failed. returnMessage holds the last error text.
    ''' </summary>
    Public Shared Function send_JALVEVIA_Email(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, ID_Kopf As Integer, ByVal inBackground As Boolean, ByRef returnMessage As String) As Boolean


        ' Stays False unless at least one recipient reaches the end of the loop body. A list in
        ' which every address is skipped therefore returns False.
        Dim Result As Boolean = False

        ' An JALVEVIA entry must exist before mailing. A result of 0 ends the run before the wait form
        ' is shown, so there is nothing to close.
        Dim ID_JALVEVIA_File = C_LogistikJALVEVIA_Comm.save_JALVEVIA_Data_BeforeMail(ID_Kopf, jalveviaTyp())

        If ID_JALVEVIA_File = 0 Then
            returnMessage = "Eintrag in JALVEVIA-Tabellen kann nicht eingefügt werden$"
            Result = False
            GoTo err1
        End If

        ' An empty address list ends the run before any file is written.
        Dim mailAdresses As List(Of JalveviaAdrMail) = C_LogistikJALVEVIA_Comm.GetMailAdresses(jalveviaTyp, ID_Kopf)
        If mailAdresses.Count = 0 Then
            returnMessage = "Keine oder Fehlerhafte E-Mailadresse(n)$"
            Result = False
            GoTo err1
        End If

        ' All recipients share one temp path. Each pass deletes and rewrites the file before
        ' mailing, so no recipient gets an earlier recipient's XML from disk.
        Dim output =
        System.IO.Path.Combine(C_SharedData.WindowsTempPath,
                               C_LogistikJALVEVIA_Comm.GetFileName(jalveviaTyp,
                                                              ID_Kopf))


        ' The wait form is shown only for interactive calls. Each GoTo after this point closes it
        ' first, and the normal path closes it after the loop.
        If inBackground = False Then
            WaitFormDialog.ShowForm(formParent, "Bitte warten ...", "Dateninitialisierung...")
            WaitFormDialog.SetWaitFormDescription("E-Mail senden ...")
        End If

        ' Recipients are handled in list order. The first failed mail stops the run, so later
        ' recipients are not mailed.
        For i As Integer = 0 To mailAdresses.Count - 1

            Try
                If File.Exists(output) Then File.Delete(output)
            Catch Exp As Exception
            End Try

            Dim bolEmailErfolgreich As Boolean = True
            Dim strErrMessage As String = ""

            ' Addresses without JalveviaIds get an XML built per recipient and stamp DATUM_SENDEN.
            ' Addresses with JalveviaIds go through the other Email_JALVEVIA overload and do not touch
            ' DATUM_SENDEN.
            If mailAdresses(i).JalveviaIds.Count = 0 Then

                Dim strMailTo As String = mailAdresses(i).MailTo
                ' An empty address is skipped without changing Result or returnMessage.
                If strMailTo = "" Then Continue For

                Dim clsJALVEVIA As New C_JALVEVIA_TO With {.ID_JALVEVIA_File = ID_JALVEVIA_File, .ID_KOPF = ID_Kopf}
                ' The XML content is built for each recipient's address id, so different
                ' recipients can get different XML.
                Dim LogistikData = clsJALVEVIA.CreateEmailData(ID_Kopf, mailAdresses(i).IdAdr)

                ' A missing XML only records the error text and moves on to the next recipient. It
                ' does not end the run.
                If LogistikData Is Nothing Then
                    returnMessage = clsJALVEVIA.StrErrMessage
                    Continue For
                End If

                clsJALVEVIA.GetFileName(ID_Kopf, "xml")

                Try
                    If File.Exists(output) Then File.Delete(output)
                Catch Exp As Exception
                End Try


                LogistikData.GenerateXML().Save(output)

                bolEmailErfolgreich = C_LogistikJALVEVIA_Comm.Email_JALVEVIA(clsJALVEVIA, mailAdresses(i).IdAdr, strMailTo, output, strErrMessage)
                If bolEmailErfolgreich = False Then
                    ' The close is needed here because err1 lies after the normal close below.
                    If inBackground = False Then WaitFormDialog.CloseForm()
                    returnMessage = strErrMessage
                    Result = bolEmailErfolgreich
                    GoTo err1
                End If
                ' A set DATUM_SENDEN is what makes the three-argument save_JALVEVIA_Data mail later
                ' status changes too.
                C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET  DATUM_SENDEN = GETDATE() WHERE ID=" & ID_Kopf)

            Else

                ' This overload takes the whole address entry. No XML is written to the temp path
                ' in this branch.
                bolEmailErfolgreich = C_LogistikJALVEVIA_Comm.Email_JALVEVIA(mailAdresses(i), strErrMessage)

                If bolEmailErfolgreich = False Then
                    If inBackground = False Then WaitFormDialog.CloseForm()
                    returnMessage = strErrMessage
                    Result = bolEmailErfolgreich
                    GoTo err1
                End If

            End If
            ' Set after each handled recipient. If a later recipient is skipped, an earlier True
            ' remains.
            Result = True
        Next


        If inBackground = False Then WaitFormDialog.CloseForm()
' Jump target for early exits, placed after the normal wait form close.
err1:

        Return Result
    End Function


    ''' <summary>
    ''' Asks C_GenNr for the next TRANSPORT number. Returns the number text and sets _intNumber to
    ''' genInstance.LastNr. Returns "" with _intNumber 0 when generation is not possible, the check
    ''' fails, or the user cancels.
    ''' </summary>
    Public Shared Function GenerateName(InBackground As Boolean, ByRef _intNumber As Integer) As String

        Dim strResult As String = ""
        ' Reset first so every early Return leaves 0.
        _intNumber = 0

        Dim colLoc = C_Loc.LoadColString(0,
                                         "1851," &
                                         "2179," &
                                         "2192", "")
        Dim ucNumber As New ucText
        Dim genInstance As New C_GenNr("TRANSPORT")

        ' Without a usable generator an error is shown, even in background mode, and "" is
        ' returned.
        If Not genInstance.isPossibleGen Then
            C_MssgBox.Meldung("FE-G1-33{" & colLoc("2179") & "}",
                              ucMssgBoxTyp.Fehler, "", "")
            Return strResult
        End If

        ucNumber.ValueCaption = colLoc("2192")
        ucNumber.ValueMaxLenght = 50
        ' gen fills ucNumber with a proposal. Its Value and ValueLock decide below whether the
        ' user is asked.
        genInstance.gen(ucNumber, 0)

        If InBackground Then
            ' Background mode never prompts. The proposal is kept only if Check passes; otherwise
            ' "" is returned.
            If Not genInstance.Check(True, False, 0) Then Return strResult
        Else
            ' The user is asked only when the proposal is empty or not locked. A locked, non-empty
            ' proposal is taken as it is.
            If ucNumber.Value = "" Or Not ucNumber.ValueLock Then
                Dim strValue As String = ucNumber.Value
                Dim DlgName As New F_InputBox
                ' Prompts until Check accepts the entered value, and cancelling the dialog returns
                ' "" at once. The last entry is shown again as the default on each retry.
                Do
                    If Not DlgName.Run("", ucNumber.ValueCaption, strValue, "", 50) Then
                        DlgName.Dispose()
                        Return strResult
                    End If
                    ucNumber.Value = strValue
                Loop While Not genInstance.Check(False, True, 0)
                DlgName.Dispose()
            End If
        End If

        Dim strNumber As String = ucNumber.Value
        ' An empty value here means generation produced nothing, so the user gets an error and ""
        ' is returned.
        If strNumber = "" Then
            C_MssgBox.ucMssgBox("Keine Nummerngenerierung in Einstellungen$", ucMssgBoxTyp.Fehler, "", "")
        Else
            _intNumber = genInstance.LastNr
            strResult = strNumber
        End If

        Return strResult
    End Function


    Public Shared Function ReportTemplateTransport(ID_Kopf As Integer) As String
        ' The template choice is left to C_JALVEVIA_TO, which is given the configured print
        ' template folder.
        Return New C_JALVEVIA_TO().GetReportTemplate(ID_Kopf, C_SharedData.PathPrintTempLates)
    End Function


    Public Shared Function DruckTransport(ID_Kopf As Integer) As String
        ' Prints with the template chosen for the order; see the two-argument overload.
        Return DruckTransport(ID_Kopf, ReportTemplateTransport(ID_Kopf))
    End Function

    ''' <summary>
    ''' Renders the order report to a PDF in the Windows temp folder and stores its bytes in
    ''' TRANSPORTAUFTRAG_DOKUMENTE with the template path and file name. Returns the full PDF path,
    ''' or "" when the folder is missing or an old file cannot be deleted.
    ''' </summary>
    Public Shared Function DruckTransport(ID_Kopf As Integer, strTemplate As String) As String

        Dim output As String = ""
        Dim tmpFolder = C_SharedData.WindowsTempPath
        Dim tmpFileName = ""

        ' An empty or missing temp folder ends the call with "" after an error message.
        If tmpFolder = "" Or Not IO.Directory.Exists(tmpFolder) Then
            C_MssgBox.Meldung("FE-GL-47{" & tmpFolder & "}",
                              ucMssgBoxTyp.Fehler, "", "")
            GoTo error1
        End If

        ' Adds a trailing backslash, because the paths below are joined by plain concatenation.
        If Not Right(tmpFolder, 1) = "\" Then
            tmpFolder += "\"
        End If

        Dim strSelect As String = " SELECT NUMMER FROM TRANSPORTAUFTRAG WHERE ID =0" & ID_Kopf
        ' Fallback name part used when the order has no NUMMER or no row.
        Dim strNummer As String = "TA"
        Dim dt As DataTable = C_Data.Table(strSelect)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("NUMMER").ToString <> "" Then
                strNummer = dt.Rows(0).Item("NUMMER").ToString
            End If
        End If
        ' Example: NUMMER "T-100" gives "T-100_", then the yyyyMMdd_HHmmss stamp, then ".pdf".
        ' Prints in different seconds therefore get different names.
        tmpFileName = strNummer & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".pdf"

        dt = Nothing
        ' Characters not allowed in file names are replaced by "_", so characters in NUMMER cannot
        ' create subfolders.
        tmpFileName = c_format.replaceIlegallCharFilename(tmpFileName, "_")

        ' Two prints in the same second produce the same name. If that file cannot be deleted, the
        ' call stops with "" and nothing is stored.
        If File.Exists(tmpFolder & tmpFileName) Then
            Try
                File.Delete(tmpFolder & tmpFileName)
            Catch ex As Exception
                LanviVo.C_MssgBox.ucMssgBox($"Fehler: {vbCrLf}{vbCrLf}Path: {tmpFolder.ToString}\{tmpFileName.ToString}{vbCrLf}{vbCrLf}{ex.Message}",
                                               ucMssgBoxTyp.Fehler, "", "")
                GoTo error1
            End Try
        End If

        ' Using disposes the report after export and storage, also when an exception leaves the
        ' block.
        Using report As XtraReport = New C_JALVEVIA_TO().GenerateReport(ID_Kopf, strTemplate)


            ' The PDF gets a document description built from the number, the JALVEVIA table, the
            ' user language and the PDFQUALITY option cast to PdfJpegImageQuality.
            report.ExportToPdf(tmpFolder & tmpFileName,
                               C_PrintXtra.AddPdfDocumentDescription(strNummer,
                                                                     jalveviaTyp.JALVEVIA_Table,
                                                                     C_SharedData.User_Lang,
                                                                     CType(C_Optionen.GetNumber("PDFQUALITY"), PdfJpegImageQuality)))
            ' A file is stored only if it exists after the export; otherwise output stays "".
            If File.Exists(tmpFolder & tmpFileName) Then
                Dim fs As New FileStream(tmpFolder & tmpFileName, FileMode.Open, FileAccess.Read)
                Dim fi As New FileInfo(tmpFolder & tmpFileName)
                ' The whole file is read into one array sized from its length, so CInt limits it
                ' to files under 2 GB.
                Dim buffer As Byte() = New Byte(CInt(fs.Length) - 1) {}
                fs.ReadExactly(buffer, 0, CInt(fs.Length))
                fs.Close()

                ' Single quotes in the template path and file name are doubled, and an empty
                ' template is stored as NULL. The bytes go in through the @DOKUMENT_FILE
                ' parameter.
                strSelect = "UPDATE TRANSPORTAUFTRAG_DOKUMENTE SET " &
                            " DATUM = GETDATE() , ID_USERS =" & C_SharedData.ID_User &
                            ", LAST_TEMPLATE_PATH = " & If(strTemplate = "",
                                                           "NULL",
                                                           "'" & Replace(strTemplate, "'", "''") & "'") &
                            ", DOKUMENT ='" &
                            tmpFileName.Replace("'", "''") & "', " &
                            "DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID_TRANSPORTAUFTRAG =0" & ID_Kopf

                If strSelect <> "" Then
                    ' An UPDATE changes nothing when no document row exists, so one is inserted
                    ' first for the order.
                    If C_Data.Table("SELECT COUNT(ID) as CNT FROM TRANSPORTAUFTRAG_DOKUMENTE WHERE  ID_TRANSPORTAUFTRAG =0" & ID_Kopf).Rows(0).Item(0) = 0 Then
                        C_Data.ExecuteSQL("INSERT INTO TRANSPORTAUFTRAG_DOKUMENTE( ID_TRANSPORTAUFTRAG ) " &
                                          " VALUES (" & ID_Kopf & ") ")
                    End If

                    C_Data.ExecuteSQL(strSelect,
                                      C_Data.ParBindVarBinary("@DOKUMENT_FILE", buffer))
                    ' The path is returned only after the bytes are saved.
                    output = tmpFolder & tmpFileName
                Else
                    output = ""
                End If
            End If
        End Using


error1:

        Return output

    End Function

    ''' <summary>
    ''' Builds an order DataRow prefilled from a delivery confirmation. The order is loaded through
    ''' midetor_BRIRIVO_TRANSPORTAUFTRAG_SEL. When that returns no row, NewRow gives a detached row
    ''' with the same columns, and the caller receives it without it being added to the table.
    ''' </summary>
    Public Shared Function PrefillTransportFromAnlieferung(Id_Ta As Integer, ID_Anlieferung As Integer) As DataRow

        Dim sp As String = "midetor_BRIRIVO_TRANSPORTAUFTRAG_SEL"
        Dim dtBririvoTa As DataTable = C_Data.Table(sp, {C_Data.ParBindInt32("pID_TRANSPORTAUFTRAG", Id_Ta)})
        Dim dRBririvoTa As DataRow
        If dtBririvoTa.Rows.Count = 0 Then
            dRBririvoTa = dtBririvoTa.NewRow
        Else
            dRBririvoTa = dtBririvoTa.Rows(0)
        End If
        ' Only the local variable is cleared. The row keeps its Table reference, which the loop
        ' below uses for Columns.Contains.
        dtBririvoTa = Nothing

        sp = "midetor_BRIRIVO_ANLIEFERBESTAETIGUNG_SEL"

        Dim dtAnlieferung As DataTable = C_Data.Table(sp, {C_Data.ParBindInt32("pID_ANLIEFERBESTAETIGUNG", ID_Anlieferung)})
        ' The confirmation id must exist; an empty result throws here.
        Dim drAnlieferung As DataRow = dtAnlieferung.Rows(0)

        ' Copies by column name: a column found in both rows takes the confirmation's value, and a
        ' column only the confirmation has is ignored.
        For index As Integer = 0 To drAnlieferung.Table.Columns.Count - 1
            Dim strCol As String = drAnlieferung.Table.Columns(index).ColumnName

            Select Case strCol
                ' The confirmation's own id becomes the order's link to it; the order id is not
                ' touched.
                Case "ID"
                    dRBririvoTa("ID_ANLIEFERBESTAETIGUNG") = ID_Anlieferung
                ' The confirmation number goes to ANLIEFER_NR, not to the order's NUMMER.
                Case "NUMMER"
                    dRBririvoTa("ANLIEFER_NR") = drAnlieferung("NUMMER")
                ' These columns keep the order's values. ANLIEFER_NR is listed so a same-named
                ' confirmation column cannot overwrite the value taken from NUMMER.
                Case "NUMMER_EXTERN", "ID_TRANSPORTAUFTRAG_OLD", "BEMERKUNG", "DATUM_STORNO", "ID_GEO_POSITION", "ANLIEFER_NR",
                    "GUID", "GUID2"
                Case Else
                    If dRBririvoTa.Table.Columns.Contains(strCol) Then
                        dRBririvoTa(strCol) = drAnlieferung(strCol)
                    End If

            End Select

        Next

        Return dRBririvoTa

    End Function

    ''' <summary>
    ''' Lists the order templates visible to the current ACL as MyList entries of number and id,
    ''' sorted by NUMMER.
    ''' </summary>
    Public Shared Function GetVorlagen() As List(Of MyList)

        Dim colVorlagen As New List(Of MyList)

        Dim strJoin As String = ""
        Dim strWhere As String = ""
        ' strJoin and strWhere are filled by reference for the "TRANS_AUF_VORLAGE" selection and
        ' the ACL, then placed directly into the query below.
        C_Selection.MainFromWhere("TRANS_AUF_VORLAGE", strJoin, strWhere, C_SharedData.ID_ACL)
        Dim dt As DataTable = C_Data.Table(
                                    "SELECT TRANSPORTAUFTRAG.ID , TRANSPORTAUFTRAG.NUMMER FROM TRANSPORTAUFTRAG " & strJoin & " WHERE " & strWhere & " ORDER BY TRANSPORTAUFTRAG.NUMMER")

        For index As Integer = 0 To dt.Rows.Count - 1
            colVorlagen.Add(New MyList(dt.Rows(index).Item("NUMMER"), dt.Rows(index).Item("ID")))
        Next
        dt = Nothing


        Return colVorlagen


    End Function

    ''' <summary>
    ''' Creates a new order through midetor_BRIRIVO_TRANSPORTAUFTRAG_INS with the given number. It then
    ''' copies lFields from the source in one self-join UPDATE and returns the new id. An empty
    ''' lFields returns 0 without creating anything.
    ''' </summary>
    Private Shared Function Copy(IdSource As Integer, strNummer As String, intNummer As Integer, lFields As List(Of String)) As Integer

        ' 0 is the result for every exit before the final assignment.
        Copy = 0
        If lFields.Count = 0 Then
            Exit Function
        End If

        Dim intId_Geo_position As Integer = 0

        ' The source's geo position id is read first so the copy can get its own GEO_POSITION row
        ' instead of sharing the source's.
        Dim dt As DataTable = C_Data.Table(
            "SELECT ID_GEO_POSITION FROM TRANSPORTAUFTRAG " &
            " WHERE ID = " & IdSource)
        If dt.Rows.Count > 0 Then
            If dt.Rows(0).Item("ID_GEO_POSITION").ToString <> "" Then
                intId_Geo_position = dt.Rows(0).Item("ID_GEO_POSITION").ToString
            End If
        End If
        dt = Nothing

        Dim strVal As String = ""
        ' Trim lets " DATUM_VON" match as well. When DATUM_VON is not among the copied fields, the
        ' new order gets today's date at midnight instead.
        Dim bolDatum As Boolean = (From item In lFields
                                   Select item
                                   Where Trim(item) = "DATUM_VON").Any


        ' Example: lFields {"A","B"} gives "A = T_SOURCE.A , B = T_SOURCE.B". Names are used as
        ' given, so each must be a TRANSPORTAUFTRAG column.
        For i As Integer = 0 To lFields.Count - 1
            strVal &= If(strVal = "", "", " , ") & lFields(i) & " = T_SOURCE." & lFields(i)
        Next

        ' The insert procedure creates the order with number, NUMBER_, ACL and user, and its first
        ' result cell is used as the new id. All copied columns are filled afterwards by the
        ' UPDATE.
        Dim id As Object =
            C_Data.Table("midetor_BRIRIVO_TRANSPORTAUFTRAG_INS",
                         {C_Data.ParBindNVarCh("pNUMMER", 50, strNummer),
                          C_Data.ParBindInt32("pNUMBER_", intNummer),
                          C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                          C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)}).Rows(0)(0)



        ' Self-join UPDATE: the new row is the target and the source row, aliased T_SOURCE,
        ' supplies the values. When DATUM_VON is not in lFields, ", DATUM_VON =
        ' CAST(CAST(GETDATE() AS DATE) AS DATETIME)" is appended, which drops the time of day.
        C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET " & strVal &
                          If(bolDatum = True, "", ", DATUM_VON = CAST(CAST(GETDATE() AS DATE) AS DATETIME) ") &
                          " FROM TRANSPORTAUFTRAG INNER JOIN TRANSPORTAUFTRAG AS T_SOURCE " &
                          "  ON T_SOURCE.ID = 0" & IdSource & " WHERE TRANSPORTAUFTRAG.ID =0" & id)

        If intId_Geo_position > 0 Then

            ' INSERT with OUTPUT INSERTED.ID over a SELECT copies the source geometry under the
            ' current user and returns the new row id in one statement.
            Dim dtGeoPos As DataTable = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG, GEO ) " &
                                                     " OUTPUT INSERTED.ID " &
                                                     " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO " &
                                                     " FROM GEO_POSITION WHERE ID = 0" & intId_Geo_position)
            ' When the source geo row no longer exists, no row comes back and the copy's
            ' ID_GEO_POSITION is left as the insert produced it.
            If dtGeoPos.Rows.Count > 0 Then
                C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_GEO_POSITION =" & dtGeoPos.Rows(0).Item(0) & " WHERE ID=0" & id)
            End If
            dtGeoPos = Nothing

        End If

        strVal = ""
        'Kopieren von Freifelder
        dt = C_Data.Table(" SELECT TOP 1 * FROM TRANSPORTAUFTRAG_FREE ")
        For index As Integer = 0 To dt.Columns.Count - 1
            Select Case dt.Columns(index).ColumnName
                ' The key and the order link must stay the target's own.
                Case "ID", "ID_TRANSPORTAUFTRAG"
                Case Else
                    strVal &= If(strVal = "", "", ",") & "T." & dt.Columns(index).ColumnName & " = S." & dt.Columns(index).ColumnName
            End Select

        Next
        dt = Nothing

        ' Changes only the target's existing free-field row. Because of the LEFT JOIN, a source
        ' without a free-field row sets all copied free fields of the target to NULL.
        C_Data.ExecuteSQL($"UPDATE T SET 
                            {strVal}
                           FROM TRANSPORTAUFTRAG_FREE T 
                           LEFT JOIN TRANSPORTAUFTRAG_FREE S on S.ID_TRANSPORTAUFTRAG = {IdSource} 
                           WHERE T.ID_TRANSPORTAUFTRAG = {id}") 'LEFT JOIN immer (außer Copy von einer Vorschau
        ' id is the Object from the insert result and is converted to Integer for the return.
        Copy = id
    End Function

    ''' <summary>
    ''' For each selected order, creates a copy numbered "&lt;NUMMER&gt;-S" with NUMBER_ 1 and the
    ''' chosen transporter and driver. It then records JALVEVIA status 10 for each copy. Returns the new
    ''' ids joined by commas, or "".
    ''' </summary>
    Public Shared Function CreateSubTransport(ByVal formParent As Form, strIds As String) As String

        'strIds ist Transportauftrag-Liste (zb.: 2,3,55,66)
        'Transportauftrag kann nicht mehrere Subtransporte enthalten
        strIds = IdList(strIds)

        ' The "0" prefix keeps the SQL valid: "12,15" becomes IN(012,15) and "" becomes IN(0). If
        ' any selected order is itself a sub-transport, the whole run is cancelled.
        Dim dt As DataTable = C_Data.Table("SELECT COUNT(ID) CNT FROM TRANSPORTAUFTRAG WHERE ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT IS NOT NULL AND ID IN(0" & Trim(strIds) & ")")
        If dt.Rows.Count > 0 AndAlso CInt("0" & dt.Rows(0)("CNT").ToString) > 0 Then
            C_MssgBox.Meldung("FE-LG-19", ucMssgBoxTyp.Fehler, "", "")
            Return ""
        End If
        dt = Nothing

        'Subtransport-Transporter und -Fahrer erfassen
        Dim strAdrTransporter = ""
        Dim strAdrFahrer = ""
        ' The dialog returns the chosen transporter and driver address ids as text. Cancelling
        ' returns "" before anything is copied.
        Dim DlgAdrTransporter = New F_BRIRIVO_SubTransport
        Dim bolOk As Boolean = DlgAdrTransporter.Run(strIds, strAdrTransporter, strAdrFahrer)
        DlgAdrTransporter.Dispose()
        If bolOk = False Then
            Return ""
        End If


        Dim lReturnIDs As New List(Of String)
        'Transportauftrag kopieren, Übergabeparameter von TA nicht kopieren
        Dim lFields As New List(Of String)
        ' The column list comes from the table, so the names below are the only columns not
        ' copied. Addresses, numbers, audit, storno, release, closing, geo and map fields stay
        ' out.
        Dim dtField As DataTable = C_Data.Table(" SELECT TOP 1 * FROM TRANSPORTAUFTRAG ")
        For i As Integer = 0 To dtField.Columns.Count - 1

            Select Case dtField.Columns(i).ColumnName
                Case "ID", "ROW_VERSION", "ID_ACL", "ID_TRANSPORTAUFTRAG",
            "ID_USERS", "DATUM_ANDERUNG", "DATUM", "ID_USERS_ANDERUNG", "ID_GEO_POSITION", "DATUM_SENDEN",
            "NUMMER", "NUMBER_", "GUID", "GUID2", "DATUM_STORNO", "ID_USERS_STORNO", "ID_USERS_FREIGABE", "DATUM_FREIGABE", "ID_USERS_ABGESCHLOSSEN", "DATUM_ABGESCHLOSSEN",
            "IST_VORLAGE", "ID_GEO_POSITION_ROUTE", "DISTANCE_KM",
            "ID_TRANSPORTAUFTRAG_PRETRANSP", "MAP", "MAP_FILE", "ID_ADR_LOGISTIKKOORDINATOR", "ID_ADR_ERSTELLER", "ID_ADR_TRANSPORTER", "ID_ADR_FAHRER",
            "ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT"
                Case Else
                    lFields.Add(dtField.Columns(i).ColumnName)
            End Select
        Next
        dtField = Nothing

        Dim lSourceId As Integer
        Dim Ids = Split(strIds, ",")
        For i As Integer = 0 To Ids.Length - 1
            If Trim(Ids(i)) <> "" Then
                ' The source's NUMMER is read to build the new number, so the source row must
                ' exist. Example: "T-100" gives a copy numbered "T-100-S".
                Dim strNummer As String = C_Data.Table("SELECT NUMMER,ID_ANLIEFERBESTAETIGUNG FROM TRANSPORTAUFTRAG WHERE ID = 0" & Ids(i)).Rows(0).Item("NUMMER").ToString
                ' NUMBER_ is fixed to 1 for every sub-transport, and no number generator is used.
                lSourceId = Copy(Ids(i), strNummer & "-S", 1, lFields)
                lReturnIDs.Add(lSourceId)
                ' Empty dialog values become NULL, clearing any value the insert procedure set.
                C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET " &
                                  " ID_ADR_TRANSPORTER=" & If(strAdrTransporter = "", "NULL", strAdrTransporter) &
                                  ",ID_ADR_FAHRER =" & If(strAdrFahrer = "", "NULL", strAdrFahrer) &
                                  " WHERE ID = 0" & lSourceId)

                ' Coordinator, creator and the link to the source are set only when the current
                ' ACL has an address. Without one, the copy has no
                ' ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT, and the sub-transport check at the
                ' start will not see it later.
                Dim dtLogisti As DataTable = C_Data.Table("SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG FROM ACL " &
                                                          " INNER JOIN ADR ON ACL.ID_ADR = ADR.ID WHERE ACL.ID_ADR IS NOT NULL AND ACL.ID = " & C_SharedData.ID_ACL)
                If dtLogisti.Rows.Count > 0 Then
                    C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET " &
                                  " ID_ADR_LOGISTIKKOORDINATOR=" & If(dtLogisti.Rows(0).Item("ID").ToString = "", "NULL", dtLogisti.Rows(0).Item("ID").ToString) &
                                  ",ID_ADR_ERSTELLER =" & If(dtLogisti.Rows(0).Item("ID").ToString = "", "NULL", dtLogisti.Rows(0).Item("ID").ToString) &
                                  ",ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT =" & Ids(i) &
                                  " WHERE ID = 0" & lSourceId)

                End If
                dtLogisti = Nothing


            End If
        Next
        ' Status 10 is recorded after all copies exist. DATUM_SENDEN is not copied from the
        ' source, so mailing depends only on the value the new row holds.
        For i As Integer = 0 To lReturnIDs.Count - 1
            save_JALVEVIA_Data(formParent, lReturnIDs(i), "10")
        Next

        ' Example: two copies with ids 301 and 302 return "301,302".
        If lReturnIDs.Count > 0 Then Return Join(lReturnIDs.ToArray, ",")
        Return ""
    End Function


    ''' <summary>
    ''' Makes sure an order has a NUMMER no other order uses, generating one first if strNumber is
    ''' empty. For ID_TransAuft 0, any non-empty number is accepted without a check. Otherwise it
    ''' retries for up to ten seconds, writing each new number to the order, and returns True only
    ''' when the last number is unique.
    ''' </summary>
    Private Shared Function generateNumber(ID_TransAuft As Integer, ByRef strNumber As String, ByRef intNumber As Integer) As Boolean

        Dim bolNumbError As Boolean = True
        ' intNumber is reset even when a number is passed in, so it stays 0 unless a number is
        ' generated here.
        intNumber = 0

        If strNumber = "" Then
            intNumber = 0
            strNumber = GenerateName(True, intNumber)
        End If

        Dim dateStart As Date = Now
        Dim timeSpan As TimeSpan

        timeSpan = TimeSpan.FromSeconds(10)

        If ID_TransAuft = 0 And strNumber <> "" Then Return True

        ' bolNumbError starts True, so the body runs at least once while within the ten seconds.
        While ((strNumber = "" Or bolNumbError = True) AndAlso Now - dateStart < timeSpan)
            If strNumber = "" Then
                bolNumbError = True
            Else
                ' The order itself is excluded by its id, so its own stored number does not count
                ' as a duplicate.
                bolNumbError = C_Data.Table("SELECT COUNT(T.NUMMER) from TRANSPORTAUFTRAG T where T.ID <> 0" & ID_TransAuft & " AND T.NUMMER ='" & Replace(strNumber, "'", "''") & "'").Rows(0).Item(0) > 0
            End If

            If bolNumbError = True Then
                ' Waits before retrying, for a time taken from the user id: user 7 waits 7 ms and
                ' any user id above 1000 waits 250 ms. Users with different ids therefore retry at
                ' different moments.
                Threading.Thread.Sleep(If(C_SharedData.ID_User > 1000, 250, C_SharedData.ID_User))
                strNumber = GenerateName(True, intNumber)
                If strNumber <> "" Then

                    If ID_TransAuft > 0 Then
                        ' Each new number is written to the order at once, so the next pass checks
                        ' against the stored value.
                        Call LanviVo.C_Layout.ExecuteFormatSQL("TRANSPORTAUFTRAG", "ID", ID_TransAuft, {{"NUMMER", strNumber}, {"NUMBER_", intNumber}})
                    End If

                End If
            End If

        End While

        Return Not bolNumbError

    End Function


    ''' <summary>
    ''' Asks for a copy count, then makes that many copies of each id in IDs, each with a freshly
    ''' generated number. Returns how many copies were made, stopping early when numbering fails.
    ''' </summary>
    Public Shared Function CopyTransport(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, IDs As String) As Integer
        Dim intCount As Integer = 0

        Dim colLoc = C_Loc.LoadColString(0,
                                         "222," &
                                         "2179", "")
        Dim ucNumberOfCopy = New ucText

        Dim genInstance = New C_GenNr("TRANSPORT")
        If Not genInstance.isPossibleGen Then
            C_MssgBox.Meldung("FE-G1-33{" & colLoc("2179") & "}",
                              ucMssgBoxTyp.Fehler, "", ""
                              )
            Return 0
        End If


        ' The spin editor takes whole numbers up to 99 with at most two characters; the default
        ' answer is 1.
        Dim spinEditNumberOfCopy As New SpinEdit

        Dim spinEditProperty As RepositoryItemSpinEdit = spinEditNumberOfCopy.Properties

        With spinEditProperty
            .MaxLength = 2
            .MaxValue = 99
            .IsFloatValue = False
            .Buttons.Clear()
        End With

        Dim inputBoxArgs As New XtraInputBoxArgs
        inputBoxArgs.Prompt = colLoc("222")
        inputBoxArgs.Caption = colLoc("2179")
        inputBoxArgs.Editor = spinEditNumberOfCopy
        inputBoxArgs.Editor.Name = "EDITCONTROL"
        inputBoxArgs.DefaultButtonIndex = 0
        inputBoxArgs.DefaultResponse = 1
        Dim result As Object = XtraInputBox.Show(inputBoxArgs) ' show input box

        ' Cancel gives Nothing. An answer of 0, or text that is not a whole number, also ends the
        ' call with 0.
        If result Is Nothing Then
            Return 0
        End If

        Dim intNumberOfCopy As Integer

        If Not Integer.TryParse(result, intNumberOfCopy) OrElse intNumberOfCopy = 0 Then
            Return 0
        End If


        'Transportverfahrensnummer kopieren
        Dim lFields As New List(Of String)
        ' Unlike the template and sub-transport lists, transporter, driver, coordinator and
        ' creator are copied here. The confirmation link, the grouping GUID and DEVICE_ID are not.
        Dim dtField As DataTable = C_Data.Table(" SELECT TOP 1 * FROM TRANSPORTAUFTRAG ")
        For i As Integer = 0 To dtField.Columns.Count - 1

            Select Case dtField.Columns(i).ColumnName
                'ID_TRANSPORTAUFTRAG_PRETRANSP da nette pretransport auftrag kloniert werden% ACHTUNG - im Datenbank selber muss bearbeitet werden
                Case "ID", "ROW_VERSION", "ID_ACL", "ID_TRANSPORTAUFTRAG",
                    "ID_USERS", "DATUM_ANDERUNG", "DATUM", "ID_USERS_ANDERUNG", "ID_GEO_POSITION", "DATUM_SENDEN",
                    "NUMMER", "NUMBER_", "GUID", "GUID2", "DATUM_STORNO", "ID_USERS_STORNO", "ID_USERS_FREIGABE", "DATUM_FREIGABE", "ID_USERS_ABGESCHLOSSEN", "DATUM_ABGESCHLOSSEN",
                    "IST_VORLAGE", "ID_GEO_POSITION_ROUTE", "DISTANCE_KM", "MAP", "MAP_FILE",
                    "ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT", "ID_TRANSPORTAUFTRAG_PRETRANSP",
                    "ID_ANLIEFERBESTAETIGUNG", "GUID_GROUPING", "DEVICE_ID"
                Case Else
                    lFields.Add(dtField.Columns(i).ColumnName)

            End Select

        Next
        dtField = Nothing

        Dim lSourceId As Integer
        ' IDs is split as given, so each part must be a valid order id for Copy.
        Dim arrIds = Split(IDs, ",")
        For i As Integer = 0 To arrIds.Length - 1

            For j As Integer = 0 To intNumberOfCopy - 1

                Dim intNumber As Integer = 0
                ' Background numbering never prompts. An empty number ends the run and returns the
                ' copies made so far.
                Dim strNumber As String = GenerateName(True, intNumber)

                If strNumber = "" Then
                    Return intCount
                End If

                lSourceId = Copy(arrIds(i), strNumber, intNumber, lFields)
                ' Every copy gets JALVEVIA status 10 before the custom check runs.
                Call save_JALVEVIA_Data(formParent, lSourceId, "10")

                ' A result below 1 from the custom check removes the copy again. deleteTransAuft
                ' runs with questions on, so the user is asked to confirm.
                If CustPrufungOnSave(lSourceId) < 1 Then
                    deleteTransAuft(lSourceId, True)
                End If

                ' Counted after the check, whether or not the copy was removed.
                intCount += 1
            Next

        Next

        Return intCount
    End Function

    ''' <summary>
    ''' Creates a template (IST_VORLAGE = 1) from an order; see CreateTransport.
    ''' </summary>
    Public Shared Function CreateTransportVorlage(IdSource As Integer) As Integer
        Return CreateTransport(IdSource, True)
    End Function

    ''' <summary>
    ''' Creates a normal order from a template; see CreateTransport.
    ''' </summary>
    Public Shared Function CreateTransportFromVorlage(IdSource As Integer) As Integer
        Return CreateTransport(IdSource, False)
    End Function

    ''' <summary>
    ''' Copies IdSource into a new order or template. A template gets a user-entered name that no
    ''' other template uses, and NUMBER_ 0. A normal order gets a number from GenerateName with
    ''' prompting. Returns the new id, or 0 when no name or number is obtained.
    ''' </summary>
    Private Shared Function CreateTransport(IdSource As Integer, isVorlage As Boolean) As Integer

        Dim colLoc = C_Loc.LoadColString(0,
                                         "1851," &
                                         "2864," &
                                         "2192", "")

        Dim intNumber As Integer = 0
        Dim strNumber As String = ""

        If isVorlage Then
            Dim DlgName As New F_InputBox
            Do
                ' Inside this branch isVorlage is always True, so the caption is always text 2864.
                If Not DlgName.Run("", If(isVorlage, colLoc("2864"), colLoc("2192")), strNumber, "") Then
                    DlgName.Dispose()
                    Return 0
                End If

                ' An empty name, or one already used by a template, reopens the dialog; only
                ' cancelling leaves with 0. A quote in the name is doubled for the query, so "A'B"
                ' is sent as 'A''B'.
                If Trim(strNumber) = "" Then Continue Do
                If C_Data.Table(
                                "SELECT COUNT(TRANSPORTAUFTRAG.ID) AS CNT " &
                                " FROM TRANSPORTAUFTRAG " &
                                " WHERE TRANSPORTAUFTRAG.NUMMER ='" & Replace(strNumber, "'", "''") & "' AND IST_VORLAGE=1").Rows(0).Item(0) <> 0 Then Continue Do
                Exit Do
            Loop
            DlgName.Dispose()
        Else
            ' May prompt when the generator's proposal needs it. An empty result skips the copy
            ' and returns 0.
            strNumber = GenerateName(False, intNumber)
        End If

        If strNumber <> "" Then
            Dim lFields As New List(Of String)
            Dim dtField As DataTable = C_Data.Table(" SELECT TOP 1 * FROM TRANSPORTAUFTRAG ")
            'Trasportverfahrenn
            For i As Integer = 0 To dtField.Columns.Count - 1

                ' DATUM_VON and DATUM_BIS are excluded, so Copy sets DATUM_VON to today and
                ' DATUM_BIS keeps the insert's value. Confirmation, grouping, readiness and
                ' sub-transport links are not carried over either.
                Select Case dtField.Columns(i).ColumnName
                    Case "ID", "ROW_VERSION", "ID_ACL", "ID_TRANSPORTAUFTRAG",
                "ID_USERS", "DATUM_ANDERUNG", "DATUM", "ID_USERS_ANDERUNG", "ID_GEO_POSITION", "DATUM_SENDEN",
                "NUMMER", "NUMBER_", "GUID", "GUID2", "DATUM_STORNO", "ID_USERS_STORNO", "ID_USERS_FREIGABE", "DATUM_FREIGABE", "ID_USERS_ABGESCHLOSSEN", "DATUM_ABGESCHLOSSEN",
                "IST_VORLAGE", "ID_GEO_POSITION_ROUTE", "DISTANCE_KM",
                "ID_TRANSPORTAUFTRAG_PRETRANSP", "MAP", "MAP_FILE",
                "DATUM_VON", "DATUM_BIS",
                "ID_BEREITSMELDUNG",
                "ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT",
                "ID_ANLIEFERBESTAETIGUNG",
                "GUID_GROUPING"
                    Case Else
                        lFields.Add(dtField.Columns(i).ColumnName)

                End Select

            Next
            dtField = Nothing

            Dim id = Copy(IdSource, strNumber, intNumber, lFields)
            ' IST_VORLAGE is excluded from copying, so the flag is set here for templates. A copy
            ' made from a template is a normal order.
            If isVorlage Then
                C_Data.ExecuteSQL(
                                "UPDATE TRANSPORTAUFTRAG SET IST_VORLAGE =1 WHERE ID=0" & id
                                )
            End If

            CreateTransport = id

        End If
    End Function


    ''' <summary>
    ''' Deletes the listed orders through midetor_BRIRIVO_TRANSPORTAUFTRAG_DEL. With bolQuestion, it
    ''' refuses when an order is open in a form and asks for confirmation. All orders must pass the
    ''' checks before any is deleted, and each delete runs in its own transaction. Returns True when
    ''' the delete procedure ran for at least one order.
    ''' </summary>
    Public Shared Function deleteTransAuft(IDs As String, bolQuestion As Boolean) As Boolean
        deleteTransAuft = False

        IDs = IdList(IDs)
        Dim arrIds As String() = Split(IDs, ",")

        'geöffnete Formular abfragen
        If bolQuestion = True Then
            ' Any order open in a form ends the call with False, before any lock is taken or
            ' question asked.
            For i As Integer = 0 To UBound(arrIds)
                If c_mdiRun.RunF_BRIRIVO_TA_isOpen(arrIds(i)) = True Then Exit Function
            Next

            If C_MssgBox.Meldung("SI-GL-01",
                                 ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then Exit Function

        End If

        Dim Locs = C_Loc.LoadColString(0, "2705,2180,2269,3001", "")

        'Lock-Set
        Dim bolResult As Boolean = True
        ' Checks run in list order, and the first failure stops every delete. Locks taken so far
        ' are released at the end.
        For i As Integer = 0 To UBound(arrIds)
            If C_Lock.LockOn("ID_TRANSPORTAUFTRAG", arrIds(i)) = False Then
                bolResult = False
                Exit For
            End If

            'nicht löschbar wenn Lieferschein oder Annahmeschein vorhanden
            If C_Data.Table("SELECT COUNT(ID) CNT FROM LIEFERSCHEIN where ID_TRANSPORTAUFTRAG =" & arrIds(i)).Rows(0).Item(0) > 0 Then
                C_MssgBox.Meldung("FE-LG-16{" & Locs("2180") & "}",
                                  ucMssgBoxTyp.Fehler, "", "")
                bolResult = False
                Exit For
            End If

            If C_Data.Table("SELECT COUNT(ID) CNT FROM ANNAHMESCHEIN where ID_TRANSPORTAUFTRAG =" & arrIds(i)).Rows(0).Item(0) > 0 Then
                C_MssgBox.Meldung("FE-LG-16{" & Locs("2705") & "}",
                                  ucMssgBoxTyp.Fehler, "", "")
                bolResult = False
                Exit For
            End If

            If C_Data.Table("SELECT COUNT(ID) CNT FROM TRANSPORTAUFTRAG where ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT =" & arrIds(i)).Rows(0).Item(0) > 0 Then
                C_MssgBox.Meldung("FE-LG-16{" & Locs("3001") & "}",
                                  ucMssgBoxTyp.Fehler, "", "")
                bolResult = False
                Exit For
            End If

            Dim intAnlieferbestaetigung As Integer = 0
            ' Returns one row per order that shares this order's confirmation. The confirmation is
            ' handled only when exactly one order holds it, namely this one; a shared confirmation
            ' is left alone.
            Dim dt As DataTable = C_Data.Table("SELECT ID_ANLIEFERBESTAETIGUNG " &
                                    "FROM TRANSPORTAUFTRAG " &
                                    "WHERE ID_ANLIEFERBESTAETIGUNG IN (SELECT ID_ANLIEFERBESTAETIGUNG FROM TRANSPORTAUFTRAG WHERE ID = " & arrIds(i) & ")")

            If dt.Rows.Count = 1 AndAlso dt.Rows(0).Item(0).ToString <> "" Then
                intAnlieferbestaetigung = dt.Rows(0).Item(0)
            End If
            dt = Nothing


            ' These confirmation changes happen during the check loop and stay in place even if a
            ' later order fails its checks and nothing is deleted.
            If intAnlieferbestaetigung <> 0 Then
                If bolQuestion = True Then
                    Select Case C_MssgBox.Meldung("SI-LG-09",
                                                  ucMssgBoxTyp.JaNeinAbbruch, "", "")
                        ' Yes deletes the confirmation itself, unless an acceptance note refers to
                        ' it. No only detaches it. Cancel stops the whole run.
                        Case MsgBoxResult.Yes

                            'nicht löschbar wenn Annahmeschein vorhanden

                            If C_Data.Table("SELECT COUNT(ID) CNT FROM ANNAHMESCHEIN where ID_ANLIEFERBESTAETIGUNG =" & intAnlieferbestaetigung).Rows(0).Item(0) > 0 Then
                                C_MssgBox.Meldung("FE-LG-16{" & Locs("2705") & "}",
                                                  ucMssgBoxTyp.Fehler, "", "")
                                bolResult = False
                                Exit For
                            End If

                            ' The confirmation is deleted in its own transaction. A failure rolls
                            ' back, shows the error and stops the run.
                            C_Data.BeginTransaction()
                            Try
                                C_Data.ExecuteSQL("midetor_BRIRIVO_ANLIEFERBESTAETIGUNG_DEL",
            C_Data.ParBindInt32("pID", intAnlieferbestaetigung))
                                C_Data.Commit()
                            Catch ex As Exception
                                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf &
                                                  ex.Message &
                                                  "}", ucMssgBoxTyp.Fehler, "", "")
                                C_Data.Rollback()
                                bolResult = False
                                Exit For
                            End Try

                        Case MsgBoxResult.No
                            C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_ANLIEFERBESTAETIGUNG = NULL WHERE ID_ANLIEFERBESTAETIGUNG =" & intAnlieferbestaetigung)
                        Case Else
                            bolResult = False
                            Exit For
                    End Select
                Else
                    ' Without questions, the confirmation is always kept and only detached.
                    C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_ANLIEFERBESTAETIGUNG = NULL WHERE ID_ANLIEFERBESTAETIGUNG =" & intAnlieferbestaetigung)
                End If
            End If


            If bolQuestion = True Then

                ' Reads the JALVEVIA status from the newest JALVEVIA file of the order. An order
                ' without one returns no row and is not asked about.
                Dim dt1 As DataTable = C_Data.Table(" SELECT  JALVEVIA_TRANSPORT_ORDER.ID_T_JALVEVIA_STATUS , TRANSPORTAUFTRAG.DATUM_SENDEN " &
                             " FROM TRANSPORTAUFTRAG " &
                             " INNER JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID  " &
                             " AND JALVEVIA_FILE.ID = (SELECT max(id)  FROM JALVEVIA_FILE WHERE JALVEVIA_FILE.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID ) " &
                             " INNER JOIN  JALVEVIA_TRANSPORT_ORDER ON JALVEVIA_TRANSPORT_ORDER.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " &
                             " WHERE   TRANSPORTAUFTRAG.ID=0" & arrIds(i))
                If dt1.Rows.Count > 0 Then
                    ' A status other than 10, or a set DATUM_SENDEN, means the carrier may already
                    ' know the order. A No answer ends the check loop; Yes goes on with the
                    ' checks for the next order.
                    If dt1.Rows(0).Item("ID_T_JALVEVIA_STATUS").ToString <> "10" OrElse dt1.Rows(0).Item("DATUM_SENDEN").ToString <> "" Then
                        If C_MssgBox.Meldung("SI-LG-08", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then
                            bolResult = False
                            Exit For
                        End If
                    End If
                End If
                dt1 = Nothing

            End If


        Next

        ' Deletes start only after every order has passed. Each runs in its own transaction, so a
        ' failure is shown and rolled back while the other deletes still commit.
        If bolResult = True Then

            For i As Integer = 0 To UBound(arrIds)

                C_Data.BeginTransaction()
                Try
                    C_Data.ExecuteSQL("midetor_BRIRIVO_TRANSPORTAUFTRAG_DEL",
C_Data.ParBindInt32("pID", arrIds(i)))
                    deleteTransAuft = True
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf &
                                      ex.Message &
                                      "}", ucMssgBoxTyp.Fehler, "", "")
                    C_Data.Rollback()
                End Try
            Next
        End If

        ' UnLock-Set
        For i As Integer = 0 To UBound(arrIds)
            ' Unlocks every listed id, including ids after a failed check that were never locked.
            C_Lock.LockOff("ID_TRANSPORTAUFTRAG", arrIds(i))
        Next
    End Function

    ''' <summary>
    ''' Cancels each order in alID. With more than one order, the user confirms once and per-order
    ''' messages are collected into one error list. With one order, StornoTransport asks and shows
    ''' its own messages. Returns True when at least one order was cancelled.
    ''' </summary>
    Public Shared Function StornoTransportMultiply(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, alID As ArrayList) As Boolean
        StornoTransportMultiply = False

        Dim bolResult As Boolean = False

        If alID.Count > 1 Then
            Dim colLoc = C_Loc.LoadColString(1, "2179", "")
            If C_MssgBox.Meldung("SI-LG-01{" & colLoc("2179") & "}",
                               ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.Yes Then Exit Function
        End If

        Dim lMessage As New List(Of String)
        Dim strMessage As String = ""
        For i As Integer = 0 To alID.Count - 1
            strMessage = ""
            ' bolShowMsg is True only for a single order, so bulk runs neither ask per order nor
            ' show per-order errors.
            If StornoTransport(formParent, alID(i), alID.Count = 1, strMessage) = True Then
                bolResult = True
            Else

                ' Failures that set no message are not listed.
                If strMessage <> "" Then
                    Dim dt As DataTable = C_Data.Table("SELECT NUMMER from TRANSPORTAUFTRAG WHERE ID=0" & alID(i))
                    ' Each entry is the order number, a colon and a space, then the
                    ' StornoTransport message, such as "T-100: " followed by the text.
                    If dt.Rows.Count > 0 Then lMessage.Add(dt.Rows(0).Item("NUMMER").ToString & ": " & strMessage)
                    dt = Nothing
                End If

            End If
        Next
        If alID.Count > 1 Then
            If lMessage.Count > 0 Then C_MssgBox.ucMssgBox(Join(lMessage.ToArray, vbCrLf), ucMssgBoxTyp.Fehler, "", "")
        End If

        StornoTransportMultiply = bolResult
    End Function

    Public Shared Function StornoTransport(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, IdKopf As Integer) As Boolean
        ' The message is passed in a temporary and is not returned to the caller.
        Return StornoTransport(formParent, IdKopf, True, "")
    End Function

    ''' <summary>
    ''' Refuses orders that are already cancelled, that have a delivery note, or whose newest JALVEVIA
    ''' status is 50 or higher. Otherwise it sets the storno fields, clears the confirmation link,
    ''' runs the custom after-procedure, reprints, and records JALVEVIA status 30. That last step mails
    ''' only if the order was sent before. Returns True only on that path.
    ''' </summary>
    Public Shared Function StornoTransport(ByRef formParent As DevExpress.XtraBars.Ribbon.RibbonForm, IdKopf As Integer, bolShowMsg As Boolean, ByRef strErrrMsg As String) As Boolean
        StornoTransport = False

        Dim colLoc = C_Loc.LoadColString(1, "2179", "")

        ' An already cancelled order gets only the message, and the function ends with its default
        ' False.
        If IsStorniertTransport(IdKopf) Then
            '2179-storniert  
            strErrrMsg = C_Loc.MeldungText("FE-LG-02{" & colLoc("2179") & "}")
            If bolShowMsg Then C_MssgBox.ucMssgBox(strErrrMsg, ucMssgBoxTyp.Fehler, "", "")

        ElseIf C_Data.Table("SELECT COUNT(ID) CNT FROM LIEFERSCHEIN where ID_TRANSPORTAUFTRAG =" & IdKopf).Rows(0).Item(0) > 0 Then
            '0011  -  Der Transportauftrag kann nicht storniert werden. Es existiert ein Lieferschein für den Transportauftrag.
            strErrrMsg = C_Loc.MeldungText("FE-GL-32{" & C_Loc.MeldungText("IN-LG-11") & "}")
            If bolShowMsg Then C_MssgBox.ucMssgBox(strErrrMsg, ucMssgBoxTyp.Fehler, "", "")
            Return False
        Else


            Dim dt As DataTable = C_Data.Table(" SELECT  JALVEVIA_TRANSPORT_ORDER.ID_T_JALVEVIA_STATUS , TRANSPORTAUFTRAG.DATUM_SENDEN " &
                             " FROM TRANSPORTAUFTRAG " &
                             " INNER JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID  " &
                             " AND JALVEVIA_FILE.ID = (SELECT max(id)  FROM JALVEVIA_FILE WHERE JALVEVIA_FILE.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID ) " &
                             " INNER JOIN  JALVEVIA_TRANSPORT_ORDER ON JALVEVIA_TRANSPORT_ORDER.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " &
                             " WHERE   TRANSPORTAUFTRAG.ID=0" & IdKopf)
            If dt.Rows.Count > 0 Then
                ' The "0" prefix turns an empty status into 0. A status of 50 or above blocks the
                ' cancellation; status 55, for example, gives "Status ist 55" in the message.
                If CInt("0" & dt.Rows(0).Item("ID_T_JALVEVIA_STATUS").ToString) >= 50 Then
                    strErrrMsg = C_Loc.MeldungText("FE-GL-32{Status ist " & CInt("0" & dt.Rows(0).Item("ID_T_JALVEVIA_STATUS").ToString) & " }")
                    If bolShowMsg Then C_MssgBox.ucMssgBox(strErrrMsg, ucMssgBoxTyp.Fehler, "", "")
                    Return False
                End If
            End If
            dt = Nothing


            ' Without messages, no confirmation is asked. With messages, a No answer ends with
            ' False.
            If bolShowMsg = False OrElse C_MssgBox.Meldung("SI-LG-01{" & colLoc("2179") & "}",
                                 ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then

                ' The cancellation stamps user and date and also removes the confirmation link,
                ' which frees the confirmation for another order.
                C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET ID_USERS_STORNO = " & C_SharedData.ID_User & " , DATUM_STORNO = GETDATE() " &
                                  " , ID_ANLIEFERBESTAETIGUNG = NULL " &
                                  " WHERE TRANSPORTAUFTRAG.ID = " & IdKopf)

                Dim strSP = "cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_STORNO_AFTER"
                ' The custom procedure runs after the stamp, and its result is not read.
                C_Data.Table(strSP,
                             {C_Data.ParBindInt32("pID_TRANSPORTAUFTRAG", IdKopf),
                              C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                              C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
                             )

                ' Reprinted after the stamp and the custom procedure have run.
                DruckTransport(IdKopf)

                ' The status 30 record comes last, and mailing follows the DATUM_SENDEN rule of
                ' save_JALVEVIA_Data.
                Call save_JALVEVIA_Data(formParent, IdKopf, "30")

                Return True

            End If


        End If


    End Function

    ''' <summary>
    ''' True when DATUM_STORNO holds any value. A NULL, or a missing order row, gives False.
    ''' </summary>
    Public Shared Function IsStorniertTransport(IdKopf As Integer) As Boolean
        IsStorniertTransport = False
        Dim dt As DataTable =
                   C_Data.Table("SELECT DATUM_STORNO  " &
                                "FROM TRANSPORTAUFTRAG WHERE ID=0" & IdKopf)
        If dt.Rows.Count > 0 Then
            IsStorniertTransport = dt.Rows(0).Item("DATUM_STORNO").ToString <> ""
            Exit Function
        End If
        dt = Nothing
    End Function

    ''' <summary>
    ''' Deletes one TRANSPORTAUFTRAG_BILDER row by its id after a Yes answer. Returns True only when
    ''' the delete ran without error; a database error is shown, not thrown.
    ''' </summary>
    Public Shared Function deleteBilder(ID As Integer) As Boolean
        deleteBilder = False

        If C_MssgBox.Meldung("SI-GL-01",
                           ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
            Try
                C_Data.ExecuteSQL("DELETE FROM TRANSPORTAUFTRAG_BILDER WHERE ID = " & ID)
                deleteBilder = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf &
                                  ex.Message &
                                  "}", ucMssgBoxTyp.Fehler, "", "")

            End Try
        End If

    End Function


    ''' <summary>
    ''' Opens the bulk change dialog for the selected orders. The ids are put into the temp table
    ''' #tmp_Ander and each order is locked. The dialog runs only when no order is open in a form
    ''' and all locks succeed. Returns True only when the dialog reports success.
    ''' </summary>
    Public Shared Function Anderung(SelID As String) As Boolean
        Anderung = False
        Dim bolResult As Boolean = True
        SelID = IdList(SelID)
        ' An empty selection becomes "0", so the IN lists below stay valid and match no order.
        If SelID = "" Then SelID = "0"

        Dim dt As DataTable =
          C_Data.Table(
               " SELECT COUNT( TRANSPORTAUFTRAG.ID ) CNT " &
               " FROM TRANSPORTAUFTRAG " &
               "WHERE TRANSPORTAUFTRAG.ID_TRANSPORTAUFTRAG_ORIG_FUER_SUBFRACHT IS NOT NULL AND " &
               "TRANSPORTAUFTRAG.ID In (" & SelID & ")")
        If dt.Rows.Count > 0 Then

            ' Sub-transports in the selection only trigger an information message; they are not
            ' removed from it.
            If dt.Rows(0).Item(0) > 0 Then
                C_MssgBox.Meldung("IN-LG-06",
                  ucMssgBoxTyp.Information, "", "")
            End If
        End If
        dt = Nothing


        ' The temp table exists from here until the DROP at the end. Every path reaches that DROP,
        ' since no branch returns early.
        C_Data.ExecuteSQL("CREATE TABLE #tmp_Ander (ID int PRIMARY KEY)")
        C_Data.ExecuteSQL("INSERT INTO #tmp_Ander (ID) " &
                          " Select TRANSPORTAUFTRAG.ID" &
                          " FROM TRANSPORTAUFTRAG" &
                          " WHERE TRANSPORTAUFTRAG.ID In (" & SelID & ")")


        'OpenForms prüfen, kein Lock wenn Transportauftrag von User geöffnet - zb.: Transporter_Add
        Dim lOpenForms As New ArrayList
        ' Locks are taken in NUMMER order. Ids not found in TRANSPORTAUFTRAG never reach the temp
        ' table and are never locked.
        dt = C_Data.Table("Select TRANSPORTAUFTRAG.ID,TRANSPORTAUFTRAG.NUMMER" &
                          " FROM TRANSPORTAUFTRAG" &
                          " WHERE TRANSPORTAUFTRAG.ID In (Select ID FROM #tmp_Ander)" &
                          " ORDER BY TRANSPORTAUFTRAG.NUMMER ")
        For i As Integer = 0 To dt.Rows.Count - 1
            If c_mdiRun.RunF_BRIRIVO_TA_isOpen(dt.Rows(i).Item("ID")) = True OrElse
               C_Lock.LockOn("ID_TRANSPORTAUFTRAG", dt.Rows(i).Item("ID")) = False Then
                bolResult = False
                Exit For
            End If
            ' Only orders that were locked are recorded, so the unlock loop releases exactly
            ' those.
            lOpenForms.Add(dt.Rows(i).Item("ID"))
        Next
        dt = Nothing


        If bolResult = True Then
            Dim DlgName As New F_BRIRIVO_TA_Anderung
            bolResult = DlgName.Run()
            DlgName.Dispose()
            If bolResult Then
                Anderung = True
            Else
                ' A dialog returning False is not treated as an error: the result stays False and
                ' the cleanup below still runs.
                bolResult = True
            End If
        End If

        ' UnLock-Set
        For i As Integer = 0 To lOpenForms.Count - 1
            C_Lock.LockOff("ID_TRANSPORTAUFTRAG", lOpenForms(i))
        Next

        C_Data.ExecuteSQL("DROP TABLE #tmp_Ander")

    End Function

    ''' <summary>
    ''' Groups two or more orders that share one delivery address, giving them a common new
    ''' GUID_GROUPING and one confirmation link. An existing link among them is reused; otherwise
    ''' the user picks an unused released confirmation, or none.
    ''' </summary>
    Public Shared Function GroupTransport_Add(ByRef MyForm As Form, strSelIDs As String) As Boolean
        GroupTransport_Add = False

        strSelIDs = IdList(strSelIDs)
        Dim Ids = Split(strSelIDs, ",")
        ' After IdList, one id or none cannot form a group.
        If Ids.Length <= 1 Then
            C_MssgBox.ucMssgBox("Bitte mehrere Transportauftrag auswählen!$", ucMssgBoxTyp.Fehler, "", "")
            Exit Function
        End If

        Dim intLieferung As Integer
        Dim intAnlieferbestaetigung As Integer = 0

        ' GROUP BY gives one row per distinct delivery address. Orders with addresses 5, 5 and
        ' NULL give two rows and are refused. MAX picks the highest confirmation id among the
        ' orders and ignores NULLs.
        Dim dt As DataTable = C_Data.Table("SELECT ID_ADR_LIEFERUNG,MAX(ID_ANLIEFERBESTAETIGUNG) ID_ANLIEFERBESTAETIGUNG " &
                                           "FROM TRANSPORTAUFTRAG " &
                                           "WHERE ID IN (" & strSelIDs & ") GROUP BY ID_ADR_LIEFERUNG")

        ' Exactly one non-NULL delivery address is required.
        If dt.Rows.Count <> 1 OrElse
          dt.Rows(0).Item("ID_ADR_LIEFERUNG").ToString = "" Then
            C_MssgBox.Meldung("FE-LG-30", ucMssgBoxTyp.Fehler, "", "")
            dt = Nothing
            Exit Function
        End If

        intLieferung = dt.Rows(0).Item("ID_ADR_LIEFERUNG")
        intAnlieferbestaetigung = CInt("0" & dt.Rows(0).Item("ID_ANLIEFERBESTAETIGUNG").ToString)
        dt = Nothing

        If intAnlieferbestaetigung = 0 Then
            ' Offers released, non-template confirmations that no order links to yet, with this
            ' delivery address or none. 'Ja' sorts before 'Nein', so confirmations for this
            ' address come first, newest release first within each group.
            Dim strColAnlieferbest As String =
                "SELECT " &
                "ANLIEFERBESTAETIGUNG.ID, " &
                "ANLIEFERBESTAETIGUNG.NUMMER, " &
                " CASE WHEN ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG =  0" & intLieferung & " THEN 'Ja' else 'Nein' end IST_ZUGEORGNET, " &
                " ANLIEFERBESTAETIGUNG.DATUM_FREIGABE , " &
                " VERTRAG_KOPF.NUMMER AS VERTRAG_KOPF_NUMMER, " &
                " BEREITSMELDUNG.NUMMER AS BER_NR, " &
                " ANLIEFERBESTAETIGUNG.DATUM_VON, ANLIEFERBESTAETIGUNG.DATUM_BIS , " &
                " ADR_KUNDE.KURZBEZEICHNUNG  ADR_KUNDE_KURZBEZEICHNUNG , " &
                " ADR_EINKAUFER.KURZBEZEICHNUNG ADR_EINKAUFER_KURZBEZEICHNUNG , " &
                "   ADR_LIEFERANT.KURZBEZEICHNUNG ADR_LIEFERANT_KURZBEZEICHNUNG , " &
                "ADR_SUBLIEFERANT.KURZBEZEICHNUNG ADR_SUBLIEFERANT_KURZBEZEICHNUNG  , " &
                " ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG , " &
                " ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG  " &
                "FROM ANLIEFERBESTAETIGUNG  " &
                " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = ANLIEFERBESTAETIGUNG.ID_VERTRAG_KOPF " &
                " LEFT JOIN BEREITSMELDUNG ON BEREITSMELDUNG.ID = ANLIEFERBESTAETIGUNG.ID_BEREITSMELDUNG " &
                " LEFT JOIN ADR ADR_LIEFERANT ON ADR_LIEFERANT.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERANT " &
                " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = ANLIEFERBESTAETIGUNG.ID_ADR_KUNDE " &
                " LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = ANLIEFERBESTAETIGUNG.ID_ADR_EINKAUFER " &
                " LEFT JOIN ADR ADR_SUBLIEFERANT ON ADR_SUBLIEFERANT.ID = ANLIEFERBESTAETIGUNG.ID_ADR_SUBLIEFERANT " &
                " LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR ON ADR_LOGISTIKKOORDINATOR.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LOGISTIKKOORDINATOR " &
                " LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER ON ADR_LOGISTIKANSPRECHPARTNER.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LOGISTIKANSPRECHPARTNER " &
                " LEFT JOIN TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID " &
                " WHERE ANLIEFERBESTAETIGUNG.IST_VORLAGE = 0 " &
                " AND  ANLIEFERBESTAETIGUNG.DATUM_FREIGABE IS NOT NULL " &
                " AND TRANSPORTAUFTRAG.ID IS NULL " &
                " AND ( ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG IS NULL OR ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG = 0" & intLieferung & " )  " &
                " " & C_Selection.ACL("ANLIEFERBESTAETIGUNG", C_SharedData.ID_ACL) &
                " ORDER BY IST_ZUGEORGNET, ANLIEFERBESTAETIGUNG.DATUM_FREIGABE DESC " 'nur eine Anlieferbestätigung pro Lieferung

            Dim colLoc = C_Loc.LoadColString(0,
                         "996," &
                         "2270," &
                         "2287," &
                         "2243," &
                         "2194," &
                         "2191," &
                         "2229," &
                         "2230," &
                         "2198," &
                         "2200," &
                         "2201," &
                         "2202," &
                         "2203," &
                         "2204", ""
                         )
            Dim dtGrid As DataTable =
                C_Data.Table(strColAnlieferbest)

            ' A first row with id 0 lets the user choose no confirmation; its NUMMER shows text
            ' 996.
            Dim dr As DataRow = dtGrid.NewRow
            dr("ID") = 0
            dr("NUMMER") = colLoc("996")
            dtGrid.Rows.InsertAt(dr, 0)

            ' Only the listed columns get localized captions; ID keeps its name.
            For i As Integer = 0 To dtGrid.Columns.Count - 1
                Dim str = dtGrid.Columns.Item(i).ColumnName
                Select Case str
                    Case "NUMMER"
                        dtGrid.Columns(i).Caption = colLoc("2270")
                    Case "IST_ZUGEORGNET"
                        dtGrid.Columns(i).Caption = colLoc("2287")

                    Case "DATUM_FREIGABE"
                        dtGrid.Columns(i).Caption = colLoc("2243")

                    Case "VERTRAG_KOPF_NUMMER"
                        dtGrid.Columns(i).Caption = colLoc("2194")

                    Case "BER_NR"
                        dtGrid.Columns(i).Caption = colLoc("2191")

                    Case "DATUM_VON"
                        dtGrid.Columns(i).Caption = colLoc("2229")

                    Case "DATUM_BIS"
                        dtGrid.Columns(i).Caption = colLoc("2230")

                    Case "ADR_KUNDE_KURZBEZEICHNUNG"
                        dtGrid.Columns(i).Caption = colLoc("2198")

                    Case "ADR_EINKAUFER_KURZBEZEICHNUNG"
                        dtGrid.Columns(i).Caption = colLoc("2200")

                    Case "ADR_LIEFERANT_KURZBEZEICHNUNG"
                        dtGrid.Columns(i).Caption = colLoc("2201")

                    Case "ADR_SUBLIEFERANT_KURZBEZEICHNUNG"
                        dtGrid.Columns(i).Caption = colLoc("2202")

                    Case "ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG"
                        dtGrid.Columns(i).Caption = colLoc("2203")

                    Case "ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG"
                        dtGrid.Columns(i).Caption = colLoc("2204")

                End Select

            Next

            Dim strSelVal As String = ""
            Dim DlgName As New F_GridHelp
            ' Cancelling leaves all orders unchanged.
            If DlgName.Run(dtGrid, "TA_GROUP", strSelIDs) = False Then
                DlgName.Dispose()
                GroupTransport_Add = False
                Exit Function
            End If

            DlgName.Dispose()
            ' The selected id is normalized. Choosing the row with id 0 gives "0", which stores
            ' NULL.
            strSelVal = IdList(DlgName.SelectedIds)

            ' NEWID() is evaluated once into @GR_GUID, so all orders in the list get the same
            ' grouping GUID.
            C_Data.ExecuteSQL("DECLARE @GR_GUID AS uniqueidentifier = NEWID()" & vbCrLf &
                          "UPDATE TRANSPORTAUFTRAG SET GUID_GROUPING = @GR_GUID, " &
                          " ID_ANLIEFERBESTAETIGUNG = " & If(strSelVal = "0", "NULL", strSelVal) &
                          " WHERE ID IN (" & strSelIDs & ")")

        Else
            ' The existing confirmation is given to every order in the group, including those that
            ' had none.
            C_Data.ExecuteSQL("DECLARE @GR_GUID AS uniqueidentifier = NEWID()" & vbCrLf &
                          "UPDATE TRANSPORTAUFTRAG SET GUID_GROUPING = @GR_GUID, " &
                          " ID_ANLIEFERBESTAETIGUNG = " & intAnlieferbestaetigung &
                          " WHERE ID IN (" & strSelIDs & ")")
        End If


        GroupTransport_Add = True

    End Function

    ''' <summary>
    ''' Ungroups orders: after a Yes answer, clears GUID_GROUPING and the confirmation link on all
    ''' of them. When their delivery address has IST_ANLIEFERBESTAETIGUNG set, each order then gets
    ''' its own free released confirmation while one is available. Returns True once the clearing
    ''' has run.
    ''' </summary>
    Public Shared Function GroupTransport_Remove(strSelIDs As String) As Boolean
        GroupTransport_Remove = False

        strSelIDs = IdList(strSelIDs)
        Dim intLieferung As Integer
        Dim bolAnlieferBest As Boolean = False

        ' Grouping by address, confirmation and flag means the orders must share all three to
        ' pass. The same address with confirmations 40 and 41, for example, gives two rows and is
        ' refused.
        Dim dt As DataTable = C_Data.Table(
                            "SELECT TRANSPORTAUFTRAG.ID_ADR_LIEFERUNG,TRANSPORTAUFTRAG.ID_ANLIEFERBESTAETIGUNG,isnull(ADR.IST_ANLIEFERBESTAETIGUNG,0) IST_ANLIEFERBESTAETIGUNG " &
                            "FROM TRANSPORTAUFTRAG " &
                            "LEFT JOIN ADR ON ADR.ID = TRANSPORTAUFTRAG.ID_ADR_LIEFERUNG " &
                            "WHERE TRANSPORTAUFTRAG.ID IN (" & strSelIDs & ") GROUP BY TRANSPORTAUFTRAG.ID_ADR_LIEFERUNG,TRANSPORTAUFTRAG.ID_ANLIEFERBESTAETIGUNG,isnull(ADR.IST_ANLIEFERBESTAETIGUNG,0)")
        If dt.Rows.Count <> 1 OrElse
          dt.Rows(0).Item("ID_ADR_LIEFERUNG").ToString = "" Then
            C_MssgBox.Meldung("FE-LG-30", ucMssgBoxTyp.Fehler, "", "")
        Else
            intLieferung = dt.Rows(0).Item("ID_ADR_LIEFERUNG")
            ' isnull(...,0) makes the flag 0 when the address row is missing, and 0 converts to
            ' False.
            bolAnlieferBest = dt.Rows(0).Item("IST_ANLIEFERBESTAETIGUNG")
            dt = Nothing
            If C_MssgBox.Meldung("SI-LG-18", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
                ' The ids are read before the links are cleared, so they can be walked afterwards.
                Dim dt1 As DataTable = C_Data.Table("SELECT ID FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.ID IN (0" & Trim(strSelIDs) & ") ")
                C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET GUID_GROUPING = NULL," &
                                  " ID_ANLIEFERBESTAETIGUNG = NULL " &
                                  "WHERE TRANSPORTAUFTRAG.ID IN (0" & Trim(strSelIDs) & ")  ")
                GroupTransport_Remove = True


                Dim bolAnlieferNummerInfo As Boolean = False

                If bolAnlieferBest = True Then
                    For i = 0 To dt1.Rows.Count - 1
                        ' The query is repeated for each order. Once an order is linked, that
                        ' confirmation has a TRANSPORTAUFTRAG row and drops out of the next query,
                        ' so each order gets a different confirmation. Results are sorted newest
                        ' release first, then by IST_ZUGEORGNET in column 2.
                        dt = C_Data.Table("SELECT ANLIEFERBESTAETIGUNG.ID " &
                        ", CASE WHEN ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG = " & intLieferung & " THEN 'Ja' else 'Nein' end IST_ZUGEORGNET " &
                        " FROM ANLIEFERBESTAETIGUNG  " &
                         " LEFT JOIN TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID " &
                         " WHERE " &
                         "ANLIEFERBESTAETIGUNG.DATUM_FREIGABE IS NOT NULL " &
                         "AND TRANSPORTAUFTRAG.ID IS NULL " &
                         "AND ( ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG IS NULL OR ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG = " & intLieferung & " )   " &
                        C_Selection.ACL("ANLIEFERBESTAETIGUNG", C_SharedData.ID_ACL) &
                        " ORDER BY  ANLIEFERBESTAETIGUNG.DATUM_FREIGABE DESC , 2 ")
                        ' When no free confirmation is left, the order stays without a link.
                        If dt.Rows.Count > 0 Then
                            C_Data.ExecuteSQL("UPDATE TRANSPORTAUFTRAG SET " &
                                               " GUID_GROUPING = NULL, " &
                                              " ID_ANLIEFERBESTAETIGUNG = " & dt.Rows(0).Item("ID") &
                                               " WHERE ID = " & dt1.Rows(i).Item("ID"))
                            bolAnlieferNummerInfo = True
                        End If
                        dt = Nothing
                    Next
                End If


                If bolAnlieferNummerInfo = True Then
                    C_MssgBox.Meldung("IN-LG-08", ucMssgBoxTyp.Information, "", "")
                End If


                dt1 = Nothing
            End If

        End If
    End Function

    ''' <summary>
    ''' Runs the custom check procedure for an order. Returns 1 to accept and -1 to refuse, based on
    ''' a first result column holding INFO, FEHLER or SICHER and a second column holding the
    ''' message.
    ''' </summary>
    Public Shared Function CustPrufungOnSave(ID_Kopf As Integer) As Integer
        Dim strSP = "cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_PRUF"
        Dim dt As DataTable = C_Data.Table(strSP,
                                           {C_Data.ParBindInt32("pID_ID_TRANSPORTAUFTRAG", ID_Kopf),
                                            C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                            C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
                                           )


        ' No row, or fewer than two columns, means the procedure has nothing to report, and the
        ' order is accepted.
        If dt.Rows.Count = 0 Then
            Return 1
        End If
        If dt.Columns.Count < 2 Then
            Return 1
        End If

        Dim strType As String = dt.Rows(0).Item(0).ToString
        ' A blank message is replaced by a text naming the procedure, so the user still sees where
        ' the message came from.
        Dim strMsg As String = If(Trim(dt.Rows(0).Item(1).ToString) = "", "leer sp ( cust_midetor_BRIRIVO_TRANSPORTAUFTRAG_PRUF  )", dt.Rows(0).Item(1).ToString)

        Select Case strType
            Case "INFO"
                C_MssgBox.ucMssgBox(strMsg,
                                               ucMssgBoxTyp.Information, "", "")
                Return 1

            Case "FEHLER"
                C_MssgBox.ucMssgBox(strMsg,
                                                ucMssgBoxTyp.Fehler, "", "")
                Return -1

            ' SICHER asks the user, and only a Yes answer accepts.
            Case "SICHER"
                If C_MssgBox.ucMssgBox(strMsg,
                                               ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then

                    Return 1
                Else
                    Return -1
                End If

            ' Any other type, including an empty one, accepts without a message.
            Case Else

                Return 1

        End Select

    End Function


End Class
