' Builds offer numbers from a per-address template and counter, and prepares an offer for mailing
' or printing. GetAngebotName reads the address's default number format, fills in date and ACL
' tokens, finds the next counter value not yet used as an offer number, and returns the number. It
' does not write the counter; it passes the needed INSERT or UPDATE back through sqlUpd for the
' caller to run. Email checks the recipient and document, writes the stored document to the temp
' folder through RestoreDocumentFromDB, and opens a mail window with it attached. EnableDruck and
' CheckDokument both require a customer address and at least one goods or wood line.
Partial Public Class C_Angebot

    ''' <summary>
    ''' The returned number is only reserved once the caller runs sqlUpd; until then the stored
    ''' LAST_NUMMER is unchanged.
    ''' </summary>
    Public Shared Function GetAngebotName(ID_ANGEBOT_Kopf As Integer, ByRef sqlUpd As String) As String
        sqlUpd = ""
        Dim VorlNummerTMP As String
        Dim DateRech As Date
        Dim IdEinstNS As Integer
        Dim idTadr As Integer

        Dim sqlMax As String
        Dim iRET As Integer
        Dim strACL As String
        Dim tblTMP As DataTable

        ' The inner join needs a format row with STANDART = 1 for the offer's address, otherwise
        ' no row comes back and Rows(0) throws.
        tblTMP = DorlaVex.C_Data.Table("SELECT ANGEBOT_KOPF.DATUM_RECH,ACL.VERM_BEZEICH,EINST_ANGEBOTNR.FORMATNR,ANGEBOT_KOPF.ID_T_KAT_ADRESS,EINST_ANGEBOTNR.ID AS ID_EINST_ANGEBOTNR FROM ANGEBOT_KOPF INNER JOIN EINST_ANGEBOTNR ON EINST_ANGEBOTNR.ID_T_KAT_ADRESS = ANGEBOT_KOPF.ID_T_KAT_ADRESS AND EINST_ANGEBOTNR.STANDART = 1 LEFT JOIN ACL ON ACL.ID = ANGEBOT_KOPF.ID_ACL WHERE ANGEBOT_KOPF.ID = " & ID_ANGEBOT_Kopf)
        DateRech = tblTMP.Rows(0).Item("DATUM_RECH")
        idTadr = tblTMP.Rows(0).Item("ID_T_KAT_ADRESS")
        VorlNummerTMP = tblTMP.Rows(0).Item("FORMATNR").ToString
        strACL = tblTMP.Rows(0).Item("VERM_BEZEICH").ToString
        ' The "0" prefix lets an empty ID convert to 0, while a real ID like "12" becomes "012",
        ' which is 12.
        IdEinstNS = "0" & tblTMP.Rows(0).Item("ID_EINST_ANGEBOTNR").ToString 'falls keine Nummern hinterlgt sind

        tblTMP = Nothing

        ' Uppercase tokens take DATUM_RECH and lowercase tokens take today's date; YY is only
        ' searched when YYYY is absent, so the two-digit search does not hit inside a four-digit
        ' token.
        Dim bYY, bYYYY, sYY, sYYYY, bMM, sMM, bDD, sDD, ACL As Integer
        bYYYY = InStr(VorlNummerTMP, "YYYY")
        bYY = IIf(bYYYY = 0, InStr(VorlNummerTMP, "YY"), 0)
        sYYYY = InStr(VorlNummerTMP, "yyyy")
        sYY = IIf(sYYYY = 0, InStr(VorlNummerTMP, "yy"), 0)
        bMM = InStr(VorlNummerTMP, "MM")
        sMM = InStr(VorlNummerTMP, "mm")
        bDD = InStr(VorlNummerTMP, "DD")
        sDD = InStr(VorlNummerTMP, "dd")
        'gemäss Format ersetzeb
        If bYYYY <> 0 Then VorlNummerTMP = Left(VorlNummerTMP, bYYYY - 1) & DateRech.Year & Mid(VorlNummerTMP, bYYYY + 4)
        If bYY <> 0 Then VorlNummerTMP = Left(VorlNummerTMP, bYY - 1) & Right(DateRech.Year.ToString, 2) & Mid(VorlNummerTMP, bYY + 2)

        If sYYYY <> 0 Then VorlNummerTMP = Left(VorlNummerTMP, sYYYY - 1) & Today.Year & Mid(VorlNummerTMP, sYYYY + 4)
        If sYY <> 0 Then VorlNummerTMP = Left(VorlNummerTMP, sYY - 1) & Right(Today.Year.ToString, 2) & Mid(VorlNummerTMP, sYY + 2)

        If bMM <> 0 Then VorlNummerTMP = Left(VorlNummerTMP, bMM - 1) & Right("00" & DateRech.Month.ToString, 2) & Mid(VorlNummerTMP, bMM + 2)
        If sMM <> 0 Then VorlNummerTMP = Left(VorlNummerTMP, sMM - 1) & Right("00" & Today.Month.ToString, 2) & Mid(VorlNummerTMP, sMM + 2)

        If bDD <> 0 Then VorlNummerTMP = Left(VorlNummerTMP, bDD - 1) & Right("00" & DateRech.Day.ToString, 2) & Mid(VorlNummerTMP, bDD + 2)
        If sDD <> 0 Then VorlNummerTMP = Left(VorlNummerTMP, sDD - 1) & Right("00" & Today.Day.ToString, 2) & Mid(VorlNummerTMP, sDD + 2)

        ' ACL is searched after the date replacements because the ACL text can differ in length
        ' from the three-letter token.
        ACL = InStr(VorlNummerTMP, "ACL")
        If ACL <> 0 Then VorlNummerTMP = Left(VorlNummerTMP, ACL - 1) & strACL & Mid(VorlNummerTMP, ACL + 3)

        Dim NumXPOS, iFound, iPosX As Integer
        ' The counter goes either into a run of X's or in place of NUM; iFound marks the first X
        ' and iPosX the last X of that consecutive run, e.g. "A-XXXX" gives 3 and 6, a width of 4.
        NumXPOS = InStr(VorlNummerTMP, "NUM")
        iFound = InStr(VorlNummerTMP, "X")
        iPosX = -1
        If iFound <> 0 Then
            For i As Integer = iFound To Len(VorlNummerTMP)
                If Mid(VorlNummerTMP, i, 1) <> "X" Then
                    Exit For
                Else
                    iPosX = i
                End If
            Next
        End If

        'Array mit hinterlgter Max-Nummer
        sqlMax = "SELECT ID,LAST_NUMMER FROM EINST_ANGEBOTNR_NUM WHERE ID_EINST_ANGEBOTNR = " & IdEinstNS & IIf(bYYYY = 0, "", " AND B_YYYY = " & DateRech.Year) & IIf(bYY = 0, "", " AND B_YY = " & Right(DateRech.Year.ToString, 2)) & IIf(sYYYY = 0, "", " AND S_YYYY = " & Today.Year) & IIf(sYY = 0, "", " AND S_YY = " & Right(Today.Year.ToString, 2)) & IIf(bMM = 0, "", " AND B_MM = " & DateRech.Month.ToString) & IIf(sMM = 0, "", " AND S_MM = " & Today.Month.ToString) & IIf(bDD = 0, "", " AND B_DD = " & DateRech.Day.ToString) & IIf(sDD = 0, "", " AND S_DD = " & Today.Day.ToString) & IIf(ACL = 0, "", " AND ACL = '" & Replace(strACL, "'", "''") & "'")

        iRET = 0
        Dim IdNummerHinter As Integer = 0
        tblTMP = DorlaVex.C_Data.Table(sqlMax)
        ' A matching row whose LAST_NUMMER is NULL counts as missing: the counter starts from 0
        ' and an INSERT is built.
        If tblTMP.Rows.Count > 0 Then
            If Not IsDBNull(tblTMP.Rows(0).Item("LAST_NUMMER")) Then
                IdNummerHinter = tblTMP.Rows(0).Item("ID")
                iRET = tblTMP.Rows(0).Item("LAST_NUMMER")
            End If
        End If
        tblTMP = Nothing

        Dim strArrINSERT As String = "" 'wenn kein Array NUMER vorliegt
        ' The counter is raised and the number rebuilt until no offer of the same address has that
        ' NUMMER. For the X run the value is zero-padded to the run width, e.g. 7 in four X's
        ' gives "0007". With NUM the value is inserted unpadded, e.g. "R-NUM" gives "R-42". The X
        ' run wins when both are present.
        Do
            iRET = iRET + 1
            If iPosX <> -1 Then
                strArrINSERT = Left(VorlNummerTMP, iFound - 1) & Right(StrDup(iPosX - iFound + 1, "0") & iRET, iPosX - iFound + 1) & Mid(VorlNummerTMP, iPosX + 1)    'Nummer bilden
            ElseIf NumXPOS <> 0 Then
                strArrINSERT = Left(VorlNummerTMP, NumXPOS - 1) & iRET & Mid(VorlNummerTMP, NumXPOS + 3)    'Nummer bilden
            End If
        Loop While DorlaVex.C_Data.Table("SELECT ID FROM ANGEBOT_KOPF WHERE ID_T_KAT_ADRESS = " & idTadr & " AND NUMMER = '" & Replace(strArrINSERT, "'", "''") & "'").Rows.Count <> 0

        ' The new row stores the same date parts and ACL used in the lookup, NULL for unused
        ' tokens, so the next call with this template finds it.
        If IdNummerHinter = 0 Then
            sqlUpd = "INSERT INTO EINST_ANGEBOTNR_NUM (ID_EINST_ANGEBOTNR,LAST_NUMMER,B_YYYY,B_YY,S_YYYY,S_YY,B_MM,S_MM,B_DD,S_DD,ACL) VALUES (" &
                     IdEinstNS & "," &
                     iRET & "," &
                     IIf(bYYYY = 0, "NULL", DateRech.Year) & "," &
                     IIf(bYY = 0, "NULL", Right(DateRech.Year.ToString, 2)) & "," &
                     IIf(sYYYY = 0, "NULL", Today.Year) & "," &
                     IIf(sYY = 0, "NULL", Right(Today.Year.ToString, 2)) & "," &
                     IIf(bMM = 0, "NULL", DateRech.Month.ToString) & "," &
                     IIf(sMM = 0, "NULL", Today.Month.ToString) & "," &
                     IIf(bDD = 0, "NULL", DateRech.Day.ToString) & "," &
                     IIf(sDD = 0, "NULL", Today.Day.ToString) & "," &
                     IIf(ACL = 0, "NULL", "'" & Replace(strACL, "'", "''") & "'") &
                     ")"
        Else
            ' The stored value is the last counter tried, so values skipped because numbers were
            ' already taken are not reused.
            sqlUpd = "UPDATE EINST_ANGEBOTNR_NUM SET LAST_NUMMER = " & iRET & " WHERE ID = " & IdNummerHinter
        End If

        Return strArrINSERT

    End Function

    ''' <summary>
    ''' p_IdRechKopf is an ANGEBOT_KOPF ID. A non-empty RECHNUNG_EMAIL replaces EMAIL as the checked
    ''' address, with its error text reset first.
    ''' </summary>
    Public Shared Sub Email(ByVal p_IdRechKopf As Integer)
        Dim isADRValid As String = ""
        Dim strErrorADR As String = ""
        Dim hasDokument As Boolean = False

        Dim mailSubj As String = ""

        Dim IdAdrKu As String = ""
        Dim typAngebot As String = ""


        'gemäss ID_T_KAT_ADRESS entsprechende Einstellungsdaten auslesen
        Dim tblTMP As DataTable = DorlaVex.C_Data.Table("SELECT ADR.EMAIL, ADR.RECHNUNG_EMAIL ,ANGEBOT_KOPF.ID_ADR_KU, T_KAT_ADRESS.TYP, (CASE WHEN DOC.ANGEBOT_DOKUMENT_FILE IS NULL THEN 0 ELSE 1 END ) AS HAS_DOCUMENENT , ANGEBOT_KOPF.NUMMER  " &
                                                          "FROM ANGEBOT_KOPF LEFT JOIN ANGEBOT_KOPF_DOKUMENTE AS DOC on DOC.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID " &
                                                          " LEFT JOIN ADR ON ADR.ID = ANGEBOT_KOPF.ID_ADR_KU LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID =  ANGEBOT_KOPF.ID_T_KAT_ADRESS " &
                                                          " WHERE ANGEBOT_KOPF.ID = " & p_IdRechKopf)


        ' Without a row every value stays empty, so the empty recipient leads to the FE-AD-05
        ' message and no document is found.
        If tblTMP.Rows.Count > 0 Then
            hasDokument = tblTMP.Rows(0).Item("HAS_DOCUMENENT")
            isADRValid = CalbeTra.C_MailChecking.ValidEmailAddress(tblTMP.Rows(0).Item("EMAIL").ToString, strErrorADR)
            If tblTMP.Rows(0).Item("RECHNUNG_EMAIL").ToString <> "" Then
                strErrorADR = ""
                isADRValid = CalbeTra.C_MailChecking.ValidEmailAddress(tblTMP.Rows(0).Item("RECHNUNG_EMAIL").ToString, strErrorADR)
            End If
            IdAdrKu = tblTMP.Rows(0).Item("ID_ADR_KU").ToString
            ' Together with the "_EMAIL" suffix this gives a key such as "ANGEBOTFA_" plus TYP
            ' plus "_EMAIL" for the mail window.
            typAngebot = "ANGEBOTFA_" + tblTMP.Rows(0).Item("TYP").ToString
            mailSubj = tblTMP.Rows(0).Item("NUMMER").ToString
        End If

        tblTMP = Nothing
        ' These messages only inform; the method goes on to build and show the mail either way.
        If strErrorADR <> "" Then
            LanviVo.C_MssgBox.Meldung("FE-AD-04{" & strErrorADR & "}", LanviVo.ucMssgBoxTyp.Error, "", "")
        Else
            If isADRValid = "" Then LanviVo.C_MssgBox.Meldung("FE-AD-05", LanviVo.ucMssgBoxTyp.Error, "", "")
        End If

        If Not hasDokument Then
            LanviVo.C_MssgBox.Meldung("FE-AN-08", LanviVo.ucMssgBoxTyp.Error, "", "")
        End If

        Dim p_mail As New CalbeTra.C_MailData(isADRValid) With {
            .MailSubject = mailSubj
        }

        ' RestoreDocumentFromDB returns an empty string when there is no document or writing it
        ' failed, and that value is still passed to AddAttachemnt.
        Dim AttFiles As String = RestoreDocumentFromDB(p_IdRechKopf, "ANGEBOT")
        p_mail.AddAttachemnt(AttFiles)

        Dim winEmail As New CalneRio.c_eMail(IdAdrKu, typAngebot & "_EMAIL")
        winEmail.ShowEmail(p_mail)

    End Sub
    ''' <summary>
    ''' strDocumentTyp is part of the column names, so "ANGEBOT" reads the file name from
    ''' ANGEBOT_DOKUMENT and the bytes from ANGEBOT_DOKUMENT_FILE. Returns the full path of the
    ''' written file or an empty string.
    ''' </summary>
    Private Shared Function RestoreDocumentFromDB(ByVal IdRechKopf As Integer, strDocumentTyp As String) As String
        Dim RET As String = ""
        Dim strSourcePath As String = ""
        Dim strPathAttachments As String = ""
        Dim tblTMP As DataTable
        Dim iBytes() As Byte 'Bytearray zum Rücklesen der DB in Dateinamen

        Dim StrErr As String 'Fehlermledung


        ' The "0" before the ID keeps the SQL valid even when the number is concatenated directly,
        ' e.g. 15 becomes 015.
        tblTMP = DorlaVex.C_Data.Table("SELECT " & strDocumentTyp & "_DOKUMENT AS DOKUMENT , " & strDocumentTyp & "_DOKUMENT_FILE as  DOKUMENT_FILE FROM ANGEBOT_KOPF_DOKUMENTE WHERE ID_ANGEBOT_KOPF = 0" & IdRechKopf)
        If tblTMP.Rows.Count <> 0 Then
            If Not IsDBNull(tblTMP.Rows(0).Item("DOKUMENT_FILE")) Then
                iBytes = TryCast(tblTMP.Rows(0).Item("DOKUMENT_FILE"), Byte())
                If Not iBytes Is Nothing Then

                    strSourcePath = LanviVo.C_SharedData.WindowsTempPath
                    StrErr = strSourcePath
                    ' A temp path that is empty or does not exist ends the method with an empty
                    ' result after the FE-GL-47 message.
                    If strSourcePath = "" Or Not System.IO.Directory.Exists(strSourcePath) Then
                        LanviVo.C_MssgBox.Meldung("FE-GL-47{" & StrErr & "}", LanviVo.ucMssgBoxTyp.Error, "", "")
                        Return RET
                    End If

                    ' The trailing backslash is removed so that joining with "\" below gives
                    ' exactly one separator.
                    If Right(strSourcePath, 1) = "\" Then
                        strSourcePath = strSourcePath.Substring(0, (strSourcePath.Length - 1))
                    End If

                    ' The file keeps the stored file name, so an earlier export of the same name
                    ' is deleted and overwritten.
                    strPathAttachments = strSourcePath & "\" & tblTMP.Rows(0).Item("DOKUMENT").ToString

                    Try
                        ' löschen des doks
                        If System.IO.File.Exists(strPathAttachments) Then
                            System.IO.File.Delete(strPathAttachments)
                        End If


                        Dim iStream As New System.IO.FileStream(strPathAttachments, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                        iStream.Write(iBytes, 0, iBytes.Length)
                        iStream.Close()
                        RET = strPathAttachments

                    Catch ex As Exception
                        ' On any file error RET stays empty, so the caller gets no attachment
                        ' path.
                        LanviVo.C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & "Path: " & strPathAttachments.ToString & vbNewLine & vbNewLine & ex.Message, LanviVo.ucMssgBoxTyp.Error, "", "")
                    End Try
                End If
            End If
        End If
        Return RET

    End Function

    ''' <summary>
    ''' The two count subqueries are joined ON 1=1 so their single rows attach to the header row.
    ''' The line counts are only checked when a customer address exists, so at most one reason is
    ''' reported. Returns True only without errors.
    ''' </summary>
    Public Shared Function EnableDruck(p_Id_Angebot_Kopf As Integer) As Boolean
        Dim RET As Boolean = False
        Dim strErr As String = ""
        Dim tblTMP As DataTable

        tblTMP = DorlaVex.C_Data.Table(" SELECT ANGEBOT_KOPF.ID_ADR_KU ,WAREN.W_CNT,HOLZ.H_CNT  FROM ANGEBOT_KOPF  LEFT JOIN ( SELECT COUNT(ID) AS W_CNT FROM ANGEBOT_WAREN WHERE ID_ANGEBOT_KOPF =" & p_Id_Angebot_Kopf & ") AS WAREN ON 1=1   LEFT JOIN ( SELECT COUNT(ID) AS H_CNT FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_KOPF =" & p_Id_Angebot_Kopf & ") AS HOLZ ON 1=1  WHERE ANGEBOT_KOPF.ID = " & p_Id_Angebot_Kopf)
        If tblTMP.Rows(0).Item("ID_ADR_KU").ToString = "" Then
            strErr = strErr & IIf(strErr = "", "", vbNewLine) & MidetorLocCore.C_Loc.MeldungText("FE-HV-06")
        ElseIf tblTMP.Rows(0).Item("W_CNT") = 0 And tblTMP.Rows(0).Item("H_CNT") = 0 Then
            strErr = strErr & IIf(strErr = "", "", vbNewLine) & MidetorLocCore.C_Loc.MeldungText("FE-HV-07")
        End If

        tblTMP = Nothing

        If strErr <> "" Then
            LanviVo.C_MssgBox.Meldung("FE-AN-03{" & vbNewLine & strErr & "}", LanviVo.ucMssgBoxTyp.Error, "", "")
        Else
            RET = True
        End If

        Return RET
    End Function

    ''' <summary>
    ''' Unlike EnableDruck, both checks run and their messages are collected. On errors the user is
    ''' asked; Yes calls delete with the ID and False and still returns True, No returns False.
    ''' </summary>
    Public Shared Function CheckDokument(p_IdAngebotKopf As Integer) As Boolean
        Dim RET As Boolean = True
        Dim strErr As String = ""

        If DorlaVex.C_Data.Table("SELECT ID_ADR_KU FROM ANGEBOT_KOPF WHERE ID=" & p_IdAngebotKopf).Rows(0).Item("ID_ADR_KU").ToString() = "" Then strErr = strErr & IIf(strErr = "", "", vbNewLine) & MidetorLocCore.C_Loc.MeldungText("FE-HV-06")
        ' ISNULL guards the sum, so the result is 0 only when neither goods nor wood lines exist.
        If DorlaVex.C_Data.Table("SELECT ISNULL(A.CNT,0)+ISNULL(B.CNT,0) AS CNT FROM (SELECT COUNT(ID) AS CNT FROM ANGEBOT_WAREN WHERE ID_ANGEBOT_KOPF =0" & p_IdAngebotKopf & ") A LEFT JOIN (SELECT COUNT(ID) AS CNT FROM ANGEBOT_HOLZ WHERE ID_ANGEBOT_KOPF =0" & p_IdAngebotKopf & ") B ON 1=1").Rows(0).Item("CNT") = 0 Then strErr = strErr & IIf(strErr = "", "", vbNewLine) & MidetorLocCore.C_Loc.MeldungText("FE-HV-07")
        If strErr <> "" Then
            If LanviVo.C_MssgBox.Meldung("SI-AN-02{" & strErr & vbNewLine & "}", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                delete(CStr(p_IdAngebotKopf), False)
            Else
                RET = False
            End If
        End If
        Return RET
    End Function
End Class
