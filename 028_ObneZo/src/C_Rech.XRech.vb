' Builds an XRechnung XML file for one invoice header and records it on the invoice's document
' row. Create_XRech first checks the invoice and the customer's flag in the database. It then
' either returns an already stored document, or pulls header, position and allowance tables from a
' configurable stored procedure, fills VAT category and exemption columns per tax ID, and hands
' the three tables to RalnoZo.Gen to write the file into the Windows temp folder. The file is then
' validated and the user may accept errors or warnings; only after that are its bytes written to
' RECH_KOPF_DOKUMENTE. A wait form is shown around generation and validation and closed again
' before their results are reported.
Imports System.IO
Imports LanviVo
Imports LanviVo.C_SharedData
Imports LanviVo.C_MssgBox
Imports WfpLocCore.C_Loc
Imports CalbeTra
Imports CalbeTra.C_format
Imports DorlaVex.C_Data

Partial Public Class C_Rech

    Public Enum ReportTyp
        Probedruck = 1
        Ausdruck = 2
        Storno = 3
        Lieferschein = 4

    End Enum

#Region "create Xrech File"
    ''' <summary>
    ''' create xrechnung from Faktura
    ''' </summary>
    ''' <returns>status</returns>
    ''' <remarks></remarks>
    Public Shared Function Create_XRech(ByRef MainForm As Object, ByRef XrechFileName As String, IdRechKopf As Integer, alFile As ArrayList) As Boolean
        ' result stays False on every failure path and is set True only after the document is
        ' stored; the early reuse of a stored document returns True directly.
        Dim result As Boolean = False
        ' An ID of 0 returns False without any message.
        If IdRechKopf = 0 Then
            Return result
        End If
        Dim path As String = WindowsTempPath
        If path = "" Or Not Directory.Exists(path) Then
            Meldung("FE-GL-47{" & path & "}", ucMssgBoxTyp.errMsg, "", "") ' Can not find the TempPath -Path
            Return result
        End If
        ' A trailing backslash lets the file name be appended directly.
        If Right(path, 1) <> "\" Then path += "\"

        Dim autoSend As Boolean = False
        Dim Ust As Decimal = 0
        ' IdRechKopf is an Integer, so only a number is concatenated into the SQL. The header row
        ' supplies everything checked below: the cancellation and release dates, whether a
        ' document exists, whether the invoice is locked, the customer's XRECH_ERHALTEN flag, and
        ' the gross amount.
        Dim dt As DataTable = Table("SELECT RECH_KOPF.NUMMER,RECH_KOPF.DATUM_FREIGABE,RECH_KOPF.DATUM_GESPERRT,RECH_KOPF_DOKUMENTE.DATUM_XRECH_DOKUMENT,RECH_KOPF.DATUM_STORNO,ADR.XRECH_ERHALTEN,RECH_KOPF.BRUTTOPREIS" &
                                    " FROM RECH_KOPF" &
                                    " LEFT JOIN RECH_KOPF_DOKUMENTE on RECH_KOPF_DOKUMENTE.ID_RECH_KOPF = RECH_KOPF.ID" &
                                    " LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU" &
                                    " WHERE RECH_KOPF.ID =  " & IdRechKopf)

        ' Only customers whose flag is neither empty/DBNull nor False get an XRechnung; otherwise
        ' the Else branch returns False with no message.
        If dt.Rows(0)("XRECH_ERHALTEN").ToString <> "" AndAlso
           Not (dt.Rows(0)("XRECH_ERHALTEN") = False) Then
            If Not IsDBNull(dt.Rows(0)("DATUM_STORNO")) Then
                Meldung("FE-RE-02{" & vbCrLf & MeldungText("FE-RE-13") & "}", ucMssgBoxTyp.errMsg, "", "")
                Return False
            End If

            If dt.Rows(0)("DATUM_FREIGABE").ToString = "" Then
                Meldung("FE-RE-05", ucMssgBoxTyp.errMsg, "", "")
                Return False
            End If
            ' autoSend decides whether to regenerate. A file is built when none was stored yet or
            ' when the invoice is not locked. Example: DATUM_XRECH_DOKUMENT and DATUM_GESPERRT
            ' both set gives autoSend False, so the stored document is reused.
            If dt.Rows(0)("DATUM_XRECH_DOKUMENT").ToString = "" Then
                autoSend = True
            ElseIf dt.Rows(0)("DATUM_GESPERRT").ToString = "" Then
                autoSend = True
            Else
                autoSend = False
            End If
            ' The file is named after the invoice number, with characters illegal in file names
            ' replaced by "_". Each run uses the same name, which is why an existing file is
            ' deleted further down.
            path = path & CalbeTra.c_format.replaceIlegallCharFilename(dt.Rows(0)("NUMMER").ToString, "_") & ".xml"

            ' Ust receives the gross amount BRUTTOPREIS and stays 0 when that column is empty; it
            ' is passed to GenXML.
            If Not dt.Rows(0)("BRUTTOPREIS").ToString = "" Then Ust = dt.Rows(0)("BRUTTOPREIS")

            dt = Nothing

            ' The path returned by C_Dok_File_Rech becomes the output, with no generation,
            ' validation or database update.
            If Not autoSend Then
                Dim n = New LanreTo.C_Dok_File_Rech
                path = n.GetXRechDocument(IdRechKopf)
                XrechFileName = path
                Return True
            End If
        Else
            Return result
        End If

        ' Removes the file of an earlier run so the generator writes a fresh one; if deletion
        ' fails, the error is shown and nothing is generated.
        If System.IO.File.Exists(path) Then
            Try
                System.IO.File.Delete(path)
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & path & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.errMsg, "", "")
                Return result
            End Try
        End If

        Dim sp As String
        ' The procedure name comes from the option SQLspRechXRECH, with a fixed default when it is
        ' empty. The same procedure is called three times, and pType selects which result set it
        ' returns.
        sp = C_Optionen.GetText("SQLspRechXRECH")
        If sp = "" Then sp = "wfp_RECH_XRECHNUNG_SEL"

        Dim dtK As DataTable = Nothing
        Try
            ' Header data; dtK is also read later for the BT44 value in the empty-UID message.
            dtK = Table(sp, {ParBindInt32("pID_RECH_KOPF", IdRechKopf), ParBindNVarCh("pType", 20, "Rechnungsdaten")})
        Catch ex As Exception
            Meldung("FE-G1-14{" & vbCrLf & "SQL Cust Stored procedure [" & sp & ", Rechnungsdaten]" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.errMsg, "", "")
            Return result
        End Try

        Dim dtp As DataTable = Nothing
        Try
            dtp = Table(sp, {ParBindInt32("pID_RECH_KOPF", IdRechKopf), ParBindNVarCh("pType", 20, "Rechnungspositionen")})
        Catch ex As Exception
            Meldung("FE-G1-14{" & vbCrLf & "SQL Cust Stored procedure [" & sp & ", Rechnungspositionen]" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.errMsg, "", "")
            Return result
        End Try
        Dim dtA As DataTable = Nothing
        Try
            dtA = Table(sp, {ParBindInt32("pID_RECH_KOPF", IdRechKopf), ParBindNVarCh("pType", 20, "RechnungsAbschlage")})
        Catch ex As Exception
            Meldung("FE-G1-14{" & vbCrLf & "SQL Cust Stored procedure [" & sp & ", RechnungsAbschlage]" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.errMsg, "", "")
            Return result
        End Try

        ' MainForm is the owner of the wait form.
        ValvaLia.WaitFormDialog.ShowForm(MainForm)

        ValvaLia.WaitFormDialog.SetWaitFormCaption("Xrechnung")
        ValvaLia.WaitFormDialog.SetWaitFormDescription("Generating...")
        ' Any exception in this block closes the wait form and rethrows the original exception, so
        ' the form is not left open.
        Try

        'BT-151
        dtp.Columns.Add("BT151", Type.GetType("System.String"))
        'BT120
        dtp.Columns.Add("BT120", Type.GetType("System.String"))
        'BT121
        dtp.Columns.Add("BT121", Type.GetType("System.String"))

        'BT-95
        dtA.Columns.Add("BT95", Type.GetType("System.String"))
        'BT120
        dtA.Columns.Add("BT120", Type.GetType("System.String"))
        'BT121
        dtA.Columns.Add("BT121", Type.GetType("System.String"))

        ' dtMwStAd caches one row per tax ID found in positions or allowances, holding category
        ' code BT118 and exemption columns BT120/BT121. Both loops share it, so each tax ID is
        ' queried at most once.
        Dim dtMwStAd As New DataTable
        dtMwStAd.Columns.Add("ID", Type.GetType("System.Int32"))
        dtMwStAd.Columns.Add("BT118", Type.GetType("System.String"))
        dtMwStAd.Columns.Add("BT120", Type.GetType("System.String"))
        dtMwStAd.Columns.Add("BT121", Type.GetType("System.String"))

        Dim rowAdd As DataRow
        Dim i As Integer
        Dim j As Integer

        Dim dtMwStAd2 As DataTable

        For i = 0 To dtp.Rows.Count - 1
            ' A position without tax ID gets its code from its own rate column: "Z" when BT152 is
            ' 0, otherwise "S". Its BT120/BT121 stay empty.
            If dtp.Rows(i)("ID_T_MWST").ToString = "" Then
                dtp.Rows(i)("BT151") = IIf(dtp.Rows(i)("BT152") = 0, "Z", "S")
            Else
                ' After a For loop that ends without Exit For, j equals the row count, so j >
                ' Count - 1 means not found. Example: two cached rows and no match leaves j = 2 >
                ' 1, so an entry is added; an empty cache leaves j = 0 > -1.
                For j = 0 To dtMwStAd.Rows.Count - 1
                    If dtMwStAd.Rows(j)("ID").ToString = dtp.Rows(i)("ID_T_MWST").ToString Then Exit For
                Next
                If j > dtMwStAd.Rows.Count - 1 Then
                    rowAdd = dtMwStAd.NewRow
                    rowAdd("ID") = dtp.Rows(i)("ID_T_MWST")
                    ' The default code uses the rate of the first row carrying this ID. Later rows
                    ' with the same ID receive the cached value even if their rate differs.
                    rowAdd("BT118") = IIf(dtp.Rows(i)("BT152") = 0, "Z", "S")
                    '******************************************************************************
                    dtMwStAd2 = Table("cust_wfp_RECH_XRECHNUNG_MWST",
                                          {ParBindInt32("pID_RECH_KOPF", IdRechKopf),
                                          ParBindInt32("pID_T_MWST", dtp.Rows(i)("ID_T_MWST"))})
                    ' Only exactly one result row overrides the default. Zero or several rows keep
                    ' the rate-based code and leave BT120/BT121 as DBNull.
                    If dtMwStAd2.Rows.Count = 1 Then
                        rowAdd("BT118") = dtMwStAd2.Rows(0)("BT118").ToString
                        rowAdd("BT120") = dtMwStAd2.Rows(0)("BT120").ToString
                        rowAdd("BT121") = dtMwStAd2.Rows(0)("BT121").ToString
                    End If
                    dtMwStAd2 = Nothing
                    '*******************************************************************************
                    dtMwStAd.Rows.Add(rowAdd)
                End If
            End If
        Next

        ' Same handling for allowances, using BT96 as the rate and BT95 as the code. IDs already
        ' cached from positions are not queried again.
        For i = 0 To dtA.Rows.Count - 1
            If dtA.Rows(i)("ID_T_MWST").ToString = "" Then
                dtA.Rows(i)("BT95") = IIf(dtA.Rows(i)("BT96") = 0, "Z", "S")
            Else

                For j = 0 To dtMwStAd.Rows.Count - 1
                    If dtMwStAd.Rows(j)("ID").ToString = dtA.Rows(i)("ID_T_MWST").ToString Then Exit For
                Next
                If j > dtMwStAd.Rows.Count - 1 Then
                    rowAdd = dtMwStAd.NewRow
                    rowAdd("ID") = dtA.Rows(i)("ID_T_MWST")
                    rowAdd("BT118") = IIf(dtA.Rows(i)("BT96") = 0, "Z", "S")

                    '******************************************************************************
                    dtMwStAd2 = Table("cust_wfp_RECH_XRECHNUNG_MWST",
                                          {ParBindInt32("pID_RECH_KOPF", IdRechKopf),
                                          ParBindInt32("pID_T_MWST", dtA.Rows(i)("ID_T_MWST"))})
                    If dtMwStAd2.Rows.Count = 1 Then
                        rowAdd("BT118") = dtMwStAd2.Rows(0)("BT118").ToString
                        rowAdd("BT120") = dtMwStAd2.Rows(0)("BT120").ToString
                        rowAdd("BT121") = dtMwStAd2.Rows(0)("BT121").ToString
                    End If
                    dtMwStAd2 = Nothing
                    '*******************************************************************************
                    dtMwStAd.Rows.Add(rowAdd)
                End If
            End If

            '*******************************************************************************
        Next

        ' Copies the cached values onto every position and allowance row with a matching ID. Rows
        ' without ID have an empty ID string, never match a cached ID, and keep their rate-based
        ' code.
        For i = 0 To dtMwStAd.Rows.Count - 1
            For j = 0 To dtp.Rows.Count - 1
                If dtp.Rows(j)("ID_T_MWST").ToString = dtMwStAd.Rows(i)("ID").ToString Then
                    dtp.Rows(j)("BT151") = dtMwStAd.Rows(i)("BT118")
                    dtp.Rows(j)("BT120") = dtMwStAd.Rows(i)("BT120")
                    dtp.Rows(j)("BT121") = dtMwStAd.Rows(i)("BT121")
                End If
            Next
            '*******************************************************************************
            For j = 0 To dtA.Rows.Count - 1
                If dtA.Rows(j)("ID_T_MWST").ToString = dtMwStAd.Rows(i)("ID").ToString Then
                    dtA.Rows(j)("BT95") = dtMwStAd.Rows(i)("BT118")
                    dtA.Rows(j)("BT120") = dtMwStAd.Rows(i)("BT120")
                    dtA.Rows(j)("BT121") = dtMwStAd.Rows(i)("BT121")

                End If
            Next
        Next

        ' The tax ID columns are dropped only after matching, so the tables passed to GenXML no
        ' longer contain them; this must stay after the copy loop.
        dtp.Columns.Remove(dtp.Columns("ID_T_MWST"))
        dtA.Columns.Remove(dtA.Columns("ID_T_MWST"))
        Catch
            ValvaLia.WaitFormDialog.CloseForm()
            Throw
        End Try

        Dim Gen As New RalnoZo.Gen("NG", User_Kurz, "")
        ' GenXML writes the file at path from the three tables, Ust and the alFile list, and
        ' returns a status code.
        Dim genCheck As Integer = Gen.GenXML(dtK, dtp, dtA, path, Ust, alFile)
        ValvaLia.WaitFormDialog.CloseForm()
        ' IsNot_Warning continues, showing warSepa only when it is not empty. The listed error
        ' codes return False; any other code also falls through to validation.
        Select Case genCheck
            Case RalnoZo.eGenCheck.IsNot_Warning
                If Gen.warSepa = "" Then
                Else
                    C_MssgBox.ucMssgBox("Exportieren xml-Datei [" & System.IO.Path.GetFileName(path) & "] war nicht erfolgreich. " & vbCrLf &
                                    "The following validation warning occurred:" & vbCrLf &
                                    Gen.warSepa, ucMssgBoxTyp.info, "", "")
                End If

            Case RalnoZo.eGenCheck.uid_isempty
                ' The message shows the BT44 value of the first header row.
                C_MssgBox.ucMssgBox("UID of '" & dtK.Rows(0)("BT44").ToString & "' is leer", ucMssgBoxTyp.errMsg, "", "")
                Return result
            Case RalnoZo.eGenCheck.CalculationError
                C_MssgBox.ucMssgBox("Die Erstellung der XRechnung konnte nicht fehlerfrei abgeschlossen werden. [PayableAmount]" & vbCrLf & "Melden Sie sich bei ihrem Betreuer. ", ucMssgBoxTyp.errMsg, "", "")
                Return result
            Case RalnoZo.eGenCheck.Error_Prod
                Dim path1 As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
                ' path1 is the local application data folder, passed with the current language and
                ' zoom to this message box.
                ObraBex.ucMssgBox.v(Gen.errSepa, "Fehler", ObraBex.ucMssgBox.ucMssgBoxTyp.errMsg, WfpLocCore.C_Loc.Language, path1, LanviVo.C_SharedData.Zoom, Gen.errSepa)
                Return result
            Case RalnoZo.eGenCheck.CriticalError_Prod
                C_MssgBox.ucMssgBox("Exportieren xml-Datei [" & System.IO.Path.GetFileName(path) & "] war nicht erfolgreich. {" & vbCrLf &
                                    "The following critical validation errors occurred:" & vbCrLf &
                                    Gen.errSepa & "}", ucMssgBoxTyp.errMsg, "", "")
                Return result
            Case RalnoZo.eGenCheck.attachment_Error
                C_MssgBox.ucMssgBox("Unter den Anhängen befindet sich eine Datei mit einer Erweiterung, die ich nicht verarbeiten kann.", ucMssgBoxTyp.errMsg, "", "")
                Return result
        End Select

        '**********************************************************************
        ValvaLia.WaitFormDialog.ShowForm(MainForm)
        ValvaLia.WaitFormDialog.SetWaitFormCaption("Xrechnung")
        ValvaLia.WaitFormDialog.SetWaitFormDescription("Validierung...")
        ' The validator reads the file just written at path.
        Dim aVal = New CalneRio.C_XrechValidation()
        Dim valResult As CalneRio.XrechValidationResult = aVal.ValidateXrech(path)
        ValvaLia.WaitFormDialog.CloseForm()
        Dim ok As Boolean = True
        ' An invalid result with a system error asks Yes/No, and Yes continues. Any other invalid
        ' result, or a valid one with warnings, lets F_XRechValidInfo.Run decide. A valid result
        ' without warnings keeps ok True without any dialog.
        If Not valResult.IsValid Then                      'Fehler
            If valResult.IsSystemError Then                'Systemfehler
                ok = C_MssgBox.ucMssgBox("Validation-Internal Error" & vbCrLf & valResult.SystemErrorText & vbCrLf & "Möchten Sie fortfahren?", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes
            Else

                Dim DialogFrm = New F_XRechValidInfo
                ok = DialogFrm.Run(valResult)
                DialogFrm.Dispose()

            End If
        ElseIf valResult.HasWarning Then
            Dim DialogFrm = New F_XRechValidInfo
            ok = DialogFrm.Run(valResult)
            DialogFrm.Dispose()
        End If
        ' Declining leaves the file in the temp folder but stores nothing and returns False.
        If Not ok Then Return result

        'XML in RECH_KOPF_DOKUMENTE
        Dim file As FileStream
        ' The whole file is read into a byte array sized from the stream length; CInt limits that
        ' size to the Integer range.
        file = New FileStream(path, FileMode.Open, FileAccess.Read)
        Dim fi As FileInfo = New FileInfo(path)
        Dim bytes(CInt(file.Length) - 1) As Byte
        file.ReadExactly(bytes, 0, file.Length)

        file.Close()

        ' The UPDATE stamps the server date via GETDATE and the current user. The file name has
        ' single quotes doubled for the SQL literal, and the bytes go in as a binary parameter.
        ExecuteSQL("UPDATE RECH_KOPF_DOKUMENTE SET " &
               " DATUM_XRECH_DOKUMENT = GETDATE() " &
               ", ID_USERS_XRECH_DOKUMENT =" & ID_User &
               ", XRECH_DOKUMENT ='" & IO.Path.GetFileName(path).Replace("'", "''") & "'" &
               ",XRECH_DOKUMENT_FILE = @DOKUMENT_FILE" &
               " WHERE ID_RECH_KOPF = " & IdRechKopf, {ParBindVarBinary("@DOKUMENT_FILE", bytes)})

        ' The output path points at the temp file whose bytes were just stored.
        XrechFileName = path

        result = True

        Return result

    End Function

#End Region

End Class
