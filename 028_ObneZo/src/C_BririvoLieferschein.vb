' Handles delivery notes stored in LIEFERSCHEIN and its child tables through shared functions.
' These cover field lists for forms, creating notes by copying an existing note, a template or a
' transport order, grouping, removing HAB reconciliation links, cancelling, deleting, printing to
' PDF, and writing and mailing JALVEVIA entries. New head rows come from the stored procedure
' wfp_BRIRIVO_LIEFERSCHEIN_INS and are then filled by UPDATE statements joined to their source;
' Copy handles the head, free fields, goods and details in that order. The note number is obtained
' before any LIEFERSCHEIN row is inserted, so a cancelled number dialog inserts no head row.
' Several methods create a # temporary table in one statement and use it in later ones, so those
' statements must run on one database session.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraBars.Ribbon
Imports SoltaRo
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports WfpNGgen
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex

''' <summary>
''' Every member is Shared, so callers use the class without an instance; the only other type
''' declared here is the nested ArrayComparer.
''' </summary>
Public Class C_BririvoLieferschein
    ''' <summary>
    ''' JALVEVIA type of this class. It supplies the JALVEVIA table name for the PDF description.
    ''' </summary>
    Private Shared Function jalveviaTyp() As JalveviaType
        Return JalveviaType.Lieferschein
    End Function

    ''' <summary>
    ''' Runs once, before the first shared member of this class is used, and copies the current user
    ''' and ACL IDs into C_LogistikDLL; later changes to C_SharedData are not copied again by this
    ''' class.
    ''' </summary>
    Shared Sub New()
        C_LogistikDLL.ID_USER = C_SharedData.ID_User
        C_LogistikDLL.ID_ACL = C_SharedData.ID_ACL
    End Sub
#Region "Fields"
    ''' <summary>
    ''' Any argument other than "CURSOR" gives the full list, so "ALL" yields the head entries
    ''' followed by the detail entries, unsorted.
    ''' </summary>
    Public Shared Function Eingabe_Feld() As ArrayList
        Return Eingabe_Feld("ALL")

    End Function
    ''' <summary>
    ''' Each entry is an Object array {caption, control name, section}, where section is "KOPF" or
    ''' "DETAIL". Only the value "CURSOR" changes the result: it adds ucnMenge, drops ucrBemerkung,
    ''' stops after the head entries and sorts them by caption. Any other value returns head then
    ''' detail entries in the order they are added here.
    ''' </summary>
    Public Shared Function Eingabe_Feld(ByVal strTyp As String) As ArrayList

        ' All caption keys are loaded in one call and then looked up by their text. A key used
        ' below that is missing from this list makes the Collection lookup throw, so a new entry
        ' needs its key added here too.
        Dim colString As Collection = C_Loc.LoadColString("0", "2191,2192,2194,2196,2197,2198,2199,2200,2201,2202,2203,2204,2142,2149,2150,2205,2212,2213,511,2214,2215,2216,2217,2218,2219,2220,2221,2222,2223,2224,2225,2226,2642,2643,2644,2703,91,3002,3003,2708,3313,3314,2209,2210,2211,487,2542,2093,2543,2544,2545,2546,2547,2548,543,544,545,546,547,548,549,550,551,552,553,554,555,556,557,558,559,560,561,562,340,949,950,328,3246,3247,3248,2710", "")

        Dim tbl As New ArrayList

        tbl.Add(New Object() {colString("2191"), "uchBereitsmeldungNr", "KOPF"})
        tbl.Add(New Object() {colString("2192"), "uchTA", "KOPF"})
        tbl.Add(New Object() {colString("2198"), "uchKunde", "KOPF"})
        tbl.Add(New Object() {colString("2199"), "uchTransporteur", "KOPF"})
        tbl.Add(New Object() {colString("2200"), "uchEinkaufer", "KOPF"})
        tbl.Add(New Object() {colString("2201"), "uchLieferant", "KOPF"})
        tbl.Add(New Object() {colString("2202"), "uchSublieferant", "KOPF"})
        tbl.Add(New Object() {colString("2203"), "uchLogistikoordinator", "KOPF"})
        tbl.Add(New Object() {colString("2204"), "uchLogistikansprechpartner", "KOPF"})
        tbl.Add(New Object() {colString("2142"), "uchAbfOrt", "KOPF"})
        tbl.Add(New Object() {colString("2149"), "uctGeoPositionLat", "KOPF"})
        tbl.Add(New Object() {colString("2150"), "uctGeoPositionLong", "KOPF"})
        tbl.Add(New Object() {colString("2205"), "uchLieferadresse", "KOPF"})
        tbl.Add(New Object() {colString("2212"), "uccVorfracht", "KOPF"})
        ' The quantity field appears only in the cursor variant.
        If strTyp = "CURSOR" Then
            tbl.Add(New Object() {colString("2213"), "ucnMenge", "KOPF"})
        End If
        tbl.Add(New Object() {colString("511"), "uchME", "KOPF"})
        ' The remark field is left out of the cursor variant: a call with "ALL" includes
        ' ucrBemerkung, while "CURSOR" does not.
        If strTyp <> "CURSOR" Then
            tbl.Add(New Object() {colString("2214"), "ucrBemerkung", "KOPF"})
        End If
        tbl.Add(New Object() {colString("2216"), "uctAN", "KOPF"})
        tbl.Add(New Object() {colString("2217"), "uctTLFSNrExt", "KOPF"})
        tbl.Add(New Object() {colString("2219"), "uctDCN", "KOPF"})
        tbl.Add(New Object() {colString("2220"), "uctRevier", "KOPF"})
        tbl.Add(New Object() {colString("2221"), "uctHerkunft", "KOPF"})
        tbl.Add(New Object() {colString("2222"), "uctBeladepunkte", "KOPF"})
        tbl.Add(New Object() {colString("2223"), "uccSchneeketten", "KOPF"})
        tbl.Add(New Object() {colString("2224"), "ucnRestmenge", "KOPF"})
        tbl.Add(New Object() {colString("2225"), "uchRestMengeEinheit", "KOPF"})
        tbl.Add(New Object() {colString("2226"), "uchVerrechnungsmenge", "KOPF"})
        tbl.Add(New Object() {colString("2642"), "uchAdrErsteller", "KOPF"})
        tbl.Add(New Object() {colString("2643"), "uchFrachtZahler", "KOPF"})
        tbl.Add(New Object() {colString("2644"), "uchFahrer", "KOPF"})
        tbl.Add(New Object() {colString("2703"), "uchAbholadresse", "KOPF"})
        tbl.Add(New Object() {colString("2710"), "uctKundeVNr", "KOPF"})
        tbl.Add(New Object() {colString("2708"), "uctLieferantVNr", "KOPF"})

        tbl.Add(New Object() {colString("3313"), "uctTransportVNr", "KOPF"})
        tbl.Add(New Object() {colString("3314"), "uctTransportBNr", "KOPF"})

        ' The cursor variant returns here, so it never contains DETAIL entries; ArrayComparer
        ' orders the triples by caption text rather than by insertion order.
        If strTyp = "CURSOR" Then
            tbl.Sort(New ArrayComparer())
            Return tbl
        End If


        ' Detail entries follow the head entries in the full list. Key 511 serves both uchME and
        ' uchDetailME, so both show the same caption.
        tbl.Add(New Object() {colString("2209"), "uchDetailTransportmittel", "DETAIL"})
        tbl.Add(New Object() {colString("2210"), "uctDetailTransportmittelNr", "DETAIL"})
        tbl.Add(New Object() {colString("2211"), "uchDetailHolzsorte", "DETAIL"})
        tbl.Add(New Object() {colString("487"), "uchDetailHolzart", "DETAIL"})
        tbl.Add(New Object() {colString("2542"), "ucnDetailStuck", "DETAIL"})
        tbl.Add(New Object() {colString("2093"), "uchDetailAuftrag", "DETAIL"})
        tbl.Add(New Object() {colString("2543"), "uctDetailLagerNr", "DETAIL"})
        tbl.Add(New Object() {colString("2544"), "ucnDetailLager", "DETAIL"})
        tbl.Add(New Object() {colString("2546"), "uctDetailProjNr", "DETAIL"})
        tbl.Add(New Object() {colString("511"), "uchDetailME", "DETAIL"})
        tbl.Add(New Object() {colString("2547"), "ucnDetailMenge", "DETAIL"})
        tbl.Add(New Object() {colString("2548"), "ucrDetailBemerkung", "DETAIL"})
        tbl.Add(New Object() {colString("543"), "uchRelTable1", "DETAIL"})
        tbl.Add(New Object() {colString("544"), "uchRelTable2", "DETAIL"})
        tbl.Add(New Object() {colString("545"), "uchRelTable3", "DETAIL"})
        tbl.Add(New Object() {colString("546"), "uchRelTable4", "DETAIL"})
        tbl.Add(New Object() {colString("547"), "uchRelTable5", "DETAIL"})
        tbl.Add(New Object() {colString("548"), "ucdFreiDatum1", "DETAIL"})
        tbl.Add(New Object() {colString("549"), "ucdFreiDatum2", "DETAIL"})
        tbl.Add(New Object() {colString("550"), "ucdFreiDatum3", "DETAIL"})
        tbl.Add(New Object() {colString("551"), "ucdFreiDatum4", "DETAIL"})
        tbl.Add(New Object() {colString("552"), "ucdFreiDatum5", "DETAIL"})
        tbl.Add(New Object() {colString("553"), "uctFreiText1", "DETAIL"})
        tbl.Add(New Object() {colString("554"), "uctFreiText2", "DETAIL"})
        tbl.Add(New Object() {colString("555"), "uctFreiText3", "DETAIL"})
        tbl.Add(New Object() {colString("556"), "uctFreiText4", "DETAIL"})
        tbl.Add(New Object() {colString("557"), "uctFreiText5", "DETAIL"})
        tbl.Add(New Object() {colString("558"), "ucnFreiNum1", "DETAIL"})
        tbl.Add(New Object() {colString("559"), "ucnFreiNum2", "DETAIL"})
        tbl.Add(New Object() {colString("560"), "ucnFreiNum3", "DETAIL"})
        tbl.Add(New Object() {colString("561"), "ucnFreiNum4", "DETAIL"})
        tbl.Add(New Object() {colString("562"), "ucnFreiNum5", "DETAIL"})

        ' These entries belong to the DETAIL section although their control names carry no Detail
        ' prefix.
        tbl.Add(New Object() {colString("340"), "uchNA", "DETAIL"})
        tbl.Add(New Object() {colString("949"), "uchKalamitat", "DETAIL"})
        tbl.Add(New Object() {colString("950"), "uchQuasator", "DETAIL"})
        tbl.Add(New Object() {colString("328"), "uchGemarkung", "DETAIL"})
        tbl.Add(New Object() {colString("3246"), "uctNL_Los", "DETAIL"})
        tbl.Add(New Object() {colString("3247"), "uctNL_PolterNr", "DETAIL"})
        tbl.Add(New Object() {colString("3248"), "ucnNL_PolterID", "DETAIL"})

        Return tbl

    End Function

#End Region
    ''' <summary>
    ''' im eine gewisse Tabelle für die Excellemail-Anhänge speichern
    ''' </summary>
    ''' <returns>ID der JALVEVIA-Datei</returns>
    Public Shared Function save_JALVEVIA_Data(ByRef formParent As RibbonForm, ByVal ID_Kopf As Integer, ByVal _StatusID As String) As Integer
        Dim bolSendEmail As Boolean = False
        ' The mail decision rests on DATUM_SENDEN. A NULL date reads as "" through ToString, so a
        ' note never sent, or an ID without a row, gets only the JALVEVIA entry, while a note sent
        ' before is mailed again. The "0" prefix keeps the statement valid: for ID 57 the text is
        ' ID=057, which the server reads as 57.
        Dim dtb As DataTable = C_Data.Table("SELECT DATUM_SENDEN FROM LIEFERSCHEIN WHERE ID=0" & ID_Kopf)

        If dtb.Rows.Count > 0 Then
            bolSendEmail = Not (dtb.Rows(0)("DATUM_SENDEN").ToString() = "")
        End If
        dtb = Nothing
        ' The local flag is passed ByRef, so the send result stays inside this method and the
        ' caller receives only the JALVEVIA file ID.
        Return save_JALVEVIA_Data(formParent, ID_Kopf, _StatusID, bolSendEmail)
    End Function

    ''' <summary>
    ''' bolSendEmail is ByRef and is overwritten with the send result, so a caller passing True
    ''' learns afterwards whether the mail went out. The return value is the ID of the JALVEVIA file
    ''' written by InsertIntoJALVEVIA, whatever the mail result.
    ''' </summary>
    Public Shared Function save_JALVEVIA_Data(ByRef formParent As RibbonForm, ByVal ID_Kopf As Integer, ByVal _StatusID As String, ByRef bolSendEmail As Boolean) As Integer
        Dim c_TDN As New C_JALVEVIA_TDN
        ' The JALVEVIA entry is written before any mail, so it exists even when sending fails.
        c_TDN.InsertIntoJALVEVIA(ID_Kopf, _StatusID)

        If bolSendEmail Then
            ' Mailing from here always runs in the foreground with the wait dialog. The literal ""
            ' passed for the ByRef message becomes a temporary, so any error text is discarded and
            ' only the Boolean comes back.
            bolSendEmail = send_JALVEVIA_Email(formParent, ID_Kopf, False, "")
        End If
        Return c_TDN.ID_JALVEVIA_File
    End Function
    ''' <summary>
    ''' Prepares the JALVEVIA data once, collects the recipients and then sends to them one by one
    ''' through C_LogistikJALVEVIA_Comm.Email_JALVEVIA. The result is True when at least one
    ''' recipient was sent. The first failed send stops the loop and returns False with the error
    ''' text in returnMessage. Recipients skipped for an empty address or missing mail data leave
    ''' the result unchanged, so if all are skipped the result is False. With inBackground True no
    ''' wait dialog is shown.
    ''' </summary>
    Public Shared Function send_JALVEVIA_Email(ByRef formParent As RibbonForm, ByVal ID_Kopf As Integer, inBackground As Boolean, ByRef returnMessage As String) As Boolean
        Dim blnResult As Boolean = False


        ' Runs on every send, separately from the entry written by save_JALVEVIA_Data; its file ID
        ' is handed to each per-recipient C_JALVEVIA_TDN below.
        Dim idJalveviaFile As Integer = C_LogistikJALVEVIA_Comm.save_JALVEVIA_Data_BeforeMail(ID_Kopf, JalveviaType.Lieferschein)


        ' 0 means the JALVEVIA tables could not be filled, so nothing is sent. The wait dialog is not
        ' open yet, so no CloseForm is needed here.
        If idJalveviaFile = 0 Then
            returnMessage = "Eintrag in JALVEVIA-Tabellen kann nicht eingefügt werden$"
            Return False

        End If

        Dim lstMailData As List(Of JalveviaAdrMail) = C_LogistikJALVEVIA_Comm.GetMailAdresses(JalveviaType.Lieferschein, ID_Kopf)
        ' An empty recipient list ends the method before the wait dialog opens, so no CloseForm is
        ' needed.
        If lstMailData.Count = 0 Then
            returnMessage = "Keine oder Fehlerhafte E-Mailadresse(n)$"
            Return False

        End If
        ' One temp file path serves all recipients. It is deleted before each recipient and
        ' rewritten before sending, so each mail uses the XML built for its own address.
        Dim xmlPath As String = System.IO.Path.Combine(C_SharedData.WindowsTempPath, C_LogistikJALVEVIA_Comm.GetFileName(JalveviaType.Lieferschein, ID_Kopf))
        If inBackground = False Then
            ' From here on, each return in foreground mode first closes this dialog, and the end
            ' of the loop closes it as well.
            WaitFormDialog.ShowForm(formParent, "Bitte warten ...", "Dateninitialisierung...")
            WaitFormDialog.SetWaitFormDescription("E-Mail senden ...")
        End If
        Dim blnSentOK As Boolean = True
        Dim strMsgErr As String = ""
        For i As Integer = 0 To lstMailData.Count - 1
            Try
                ' A failed delete is ignored; the file is deleted again right before the new XML
                ' is saved.
                If IO.File.Exists(xmlPath) Then IO.File.Delete(xmlPath)
            Catch ex As Exception
            End Try
            ' Recipients without JalveviaIds get an XML built for their own address here. Those with
            ' JalveviaIds are handed as a whole to the other Email_JALVEVIA overload.
            If lstMailData(i).JalveviaIds.Count = 0 Then


                Dim email As String = lstMailData(i).MailTo
                ' A recipient without an address is skipped and does not count as a success.
                If email = "" Then Continue For
                ' A fresh TDN per recipient carries the file ID from above and the head ID;
                ' Email_JALVEVIA receives it together with the XML path.
                Dim c_TDN As New C_JALVEVIA_TDN() With {.ID_JALVEVIA_File = idJalveviaFile, .ID_Kopf = ID_Kopf}
                With c_TDN
                    Dim dataJalvevia As C_LogistikDataJALVEVIA = .CreateEmailData(ID_Kopf, lstMailData(i).IdAdr)
                    ' When no data can be built for this address, its error text goes into
                    ' returnMessage and the loop moves on. A later successful recipient still
                    ' makes the result True, with this earlier message left in place.
                    If dataJalvevia Is Nothing Then
                        returnMessage = .StrErrMessage
                        Continue For

                    End If

                    .GetFileName(ID_Kopf, "xml")

                    Try
                        If IO.File.Exists(xmlPath) Then IO.File.Delete(xmlPath)
                    Catch ex As Exception
                    End Try
                    ' The recipient's XML is written to the path that was just cleared and is sent
                    ' from there.
                    dataJalvevia.GenerateXML().Save(xmlPath)
                    ' After each successful send in this branch, DATUM_SENDEN is set to now. This
                    ' is the value the first save_JALVEVIA_Data overload checks before mailing again.
                    blnSentOK = C_LogistikJALVEVIA_Comm.Email_JALVEVIA(c_TDN, lstMailData(i).IdAdr, email, xmlPath, strMsgErr)
                    ' The first failure ends the whole send; the recipients after it are not
                    ' tried.
                    If blnSentOK = False Then
                        If inBackground = False Then WaitFormDialog.CloseForm()
                        returnMessage = strMsgErr
                        Return blnSentOK
                    End If
                    ' 20242302 FHPECPD4-62 JALVEVIA-Mail nach Senden eintragen
                    DorlaVex.C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET  DATUM_SENDEN = GETDATE() WHERE ID=" & ID_Kopf)
                End With


            Else

                ' Grouped recipients are sent by the overload that takes the whole
                ' JalveviaAdrMail; this branch writes no DATUM_SENDEN itself.
                blnSentOK = C_LogistikJALVEVIA_Comm.Email_JALVEVIA(lstMailData(i), strMsgErr)
                If blnSentOK = False Then
                    If inBackground = False Then WaitFormDialog.CloseForm()
                    returnMessage = strMsgErr
                    Return blnSentOK
                End If
            End If
            ' Reached only after a successful send in either branch, so one sent recipient is
            ' enough for True.
            blnResult = True
        Next i

        If inBackground = False Then WaitFormDialog.CloseForm()

        Return blnResult
    End Function


    ''' <summary>
    ''' Mengen zurücknehmen in damaligen, nicht abgeglichenen Zustand.
    ''' ID_LIEFERSCHEIN_DETAIL aus HAB wird auf NULL gesetzt.
    ''' </summary>
    ''' <param name="IdItem">Detail-ID.</param>
    ''' <returns>Isttrue , wenn Abgleich 'zurückgenommen' wurde.</returns>
    ''' <remarks>HolzLogW.MngZurueck</remarks>
    Public Shared Function AbgliechZuruck(ByVal IdItem As Integer, isDetail As Boolean) As Boolean


        ' 1 means continue and -1 means stop; if the check procedure returns nothing usable, the
        ' value stays 1.
        Dim retVal As Integer = 1
        Dim strSQL As String = "cust_wfp_BRIRIVO_LIEFERSCHEIN_ABGLEICH_RESET_PRUF"
        ' The check procedure receives IdItem as the detail ID, together with the current user and
        ' ACL.
        Dim sqlParam() As SqlParameter = {C_Data.ParBindInt32("pID_LIEFERSCHEIN_DETAIL", IdItem), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)}
        Dim dtbData As DataTable = C_Data.Table(strSQL, sqlParam)

        ' An empty result, or a result with fewer than two columns, lets the undo go ahead without
        ' any message.
        If dtbData.Rows.Count = 0 Then
            retVal = 1
        Else
            If dtbData.Columns.Count < 2 Then
                retVal = 1
            Else
                ' Column 0 holds the message type and column 1 its text; a blank text is replaced
                ' so the box is never empty.
                Dim resType As String = dtbData.Rows(0)(0).ToString()
                Dim resStr As String = ""
                resStr = dtbData.Rows(0)(1).ToString()
                If Trim(resStr) = "" Then resStr = "leer sp ( cust_wfp_BRIRIVO_LIEFERSCHEIN_ABGLEICH_RESET_PRUF  )"

                ' INFO shows the text and continues. FEHLER shows it and stops. SICHER asks and
                ' continues only on Yes. Any other type continues silently.
                Select Case resType
                    Case "INFO" : C_MssgBox.ucMssgBox(resStr, ucMssgBoxTyp.Info)
                    Case "FEHLER" : C_MssgBox.ucMssgBox(resStr, ucMssgBoxTyp.Fehler) : retVal = -1
                    Case "SICHER" : If C_MssgBox.ucMssgBox(resStr, ucMssgBoxTyp.JaNeinFrage) = MsgBoxResult.Yes Then retVal = 1 Else retVal = -1
                End Select

            End If
        End If
        If retVal < 1 Then Return False

        ' The detail IDs to undo are gathered in a session temp table, so the following statements
        ' all select from the same set. Every exit after this point drops the table first.
        C_Data.ExecuteSQL("CREATE TABLE #IDS_DETAIL (ID int PRIMARY KEY)")

        ' With isDetail the single detail ID is used. Otherwise IdItem is a head ID and all its
        ' details are taken; for example, head 12 with details 40 and 41 gives the set {40, 41}.
        If isDetail Then
            C_Data.ExecuteSQL("INSERT INTO  #IDS_DETAIL(ID) VALUES (" & IdItem & ") ")
        Else
            C_Data.ExecuteSQL("INSERT INTO  #IDS_DETAIL(ID) SELECT ID FROM LIEFERSCHEIN_DETAIL WHERE LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN = 0" & IdItem)
        End If


        'sätze irgendwelche Rechnungen
        Dim intDtd As DataTable = C_Data.Table(" SELECT COUNT(ID_RECH_KOPF) CNT FROM RECH_HOLZ_HAB WHERE ID_HAB IN (SELECT ID FROM HAB WHERE ID_LIEFERSCHEIN_DETAIL IN ( SELECT ID FROM  #IDS_DETAIL ) ) ")

        ' Any invoice row linked to the affected HAB rows blocks the undo with FE-LG-20.
        If intDtd.Rows.Count > 0 Then
            If intDtd.Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-LG-20", ucMssgBoxTyp.Fehler)
                'abgleich durch Rechung
                C_Data.ExecuteSQL("DROP TABLE #IDS_DETAIL ")
                Return False
            End If
        End If
        intDtd = Nothing
        Dim bolForce As Boolean = True
        ' A nonzero DISABLE_SI_LG_12 option skips this check, and the undo then proceeds without
        ' the extra question.
        If C_Optionen.GetNumber("DISABLE_SI_LG_12") = 0 Then
            ' Counts, per HAB head name, the billing data rows that carry an address or a
            ' contract. Because of the INNER JOIN, a group appears only with at least one such
            ' row, so any returned row has CNT of 1 or more and leads to the question below; only
            ' the first row is tested.
            Dim dtd As DataTable = C_Data.Table("SELECT HAB_KOPF.NAME, isnull(COUNT(HRD.ID),0) CNT " _
                                                & " FROM HAB " _
                                                & " INNER JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB= HAB.ID " _
                                                & " LEFT JOIN HAB_KOPF ON HAB_KOPF.ID= HAB.ID_HAB_KOPF " _
                                                & " WHERE HAB.ID IN (SELECT ID FROM HAB WHERE ID_LIEFERSCHEIN_DETAIL IN ( SELECT ID FROM  #IDS_DETAIL) ) " _
                                                & " AND ( HRD.ID_ADR IS NOT NULL OR HRD.ID_VERTRAG_KOPF IS NOT NULL )" _
                                                & " GROUP BY HAB_KOPF.NAME ")
            If dtd.Rows.Count > 0 AndAlso dtd.Rows(0)("CNT") > 0 Then

                bolForce = False
            End If
            dtd = Nothing
        End If
        ' Declining the question drops the temp table and leaves all links untouched.
        If bolForce = False Then

            'SI-LG-12=Achtung, bei Hackschnitzellieferscheinen handelt es sich um abgerechnete Mengenabgleiche. Wollen Sie den Abgleich von diesem Lieferschein trotzdem entfernen?
            If C_MssgBox.Meldung("SI-LG-12{}", ucMssgBoxTyp.JaNeinFrage) <> MsgBoxResult.Yes Then
                C_Data.ExecuteSQL("DROP TABLE #IDS_DETAIL ")
                Return False

            End If

        End If

        ' Deletes the billing data of the affected HAB rows, keeping only rows whose category
        ' address matches a non-cancelled invoice on the same HAB. An invoice with DATUM_STORNO
        ' set leaves the RECH_KOPF columns NULL in the join, so R.ID_T_KAT_ADRESS is NULL, the
        ' match fails, R.ID stays NULL and the row is deleted. The tab characters only separate
        ' SQL tokens.
        C_Data.ExecuteSQL(" DECLARE @TBL  TABLE (ID INT)  INSERT INTO @TBL SELECT ID FROM HAB WHERE ID_LIEFERSCHEIN_DETAIL IN (SELECT ID FROM  #IDS_DETAIL)   DELETE FROM HAB_RECH_DATA  FROM HAB_RECH_DATA HRD  INNER JOIN  @TBL D ON D.ID = HRD.ID_HAB   LEFT JOIN (SELECT A.ID,RECH_KOPF.ID_T_KAT_ADRESS" & vbTab & vbTab & "FROM @TBL A" & vbTab & vbTab & "LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = A.ID" & vbTab & vbTab & "LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.DATUM_STORNO IS NULL" & vbTab & vbTab & ") R ON R.ID = HRD.ID_HAB And R.ID_T_KAT_ADRESS = HRD.ID_T_KAT_ADRESS WHERE R.ID IS NULL")


        ' This must come after the delete above, which finds the HAB rows through
        ' ID_LIEFERSCHEIN_DETAIL; clearing the links first would leave that delete with no rows.
        C_Data.ExecuteSQL("UPDATE HAB SET ID_LIEFERSCHEIN_DETAIL = NULL WHERE  ID_LIEFERSCHEIN_DETAIL IN (SELECT ID FROM  #IDS_DETAIL) ")

        C_Data.ExecuteSQL("DROP TABLE #IDS_DETAIL ")


        ' True means the links were removed; every refusal or block above returns False.
        Return True

    End Function

    ''' <summary>
    ''' Lists template notes as (NUMMER, ID) pairs ordered by number. The FROM and WHERE text is
    ''' whatever C_Selection.MainFromWhere supplies for "LIEFERSCHEIN_VORLAGE" and the current ACL.
    ''' </summary>
    Public Shared Function GetVorlagen() As List(Of MyList)
        Dim lst As New List(Of MyList)


        Dim idxFrom As String = ""
        Dim idxWhere As String = ""
        C_Selection.MainFromWhere("LIEFERSCHEIN_VORLAGE", idxFrom, idxWhere, C_SharedData.ID_ACL)

        Dim dtb As DataTable = C_Data.Table("SELECT LIEFERSCHEIN.ID , LIEFERSCHEIN.NUMMER FROM LIEFERSCHEIN " & idxFrom & " WHERE " & idxWhere & " ORDER BY LIEFERSCHEIN.NUMMER")

        For i As Integer = 0 To dtb.Rows.Count - 1
            lst.Add(New MyList(CStr(dtb.Rows(i)("NUMMER")), CInt(dtb.Rows(i)("ID"))))
        Next

        dtb = Nothing

        Return lst

    End Function

    ''' <summary>
    ''' Keeps only digits and commas, so " 12, 15;x" becomes "12,15" and "-3" becomes "3"; Nothing
    ''' becomes "". Every grouping method below passes its IDs through this before building SQL.
    ''' </summary>
    Private Shared Function CleanIdList(ByVal strIDs As String) As String
        If strIDs Is Nothing Then Return ""
        Return System.Text.RegularExpressions.Regex.Replace(strIDs, "[^0-9,]", "")
    End Function

    ''' <summary>
    ''' Gives all selected notes one new GUID_GROUPING. At least two IDs are needed, and no detail
    ''' of a selected note may be linked to HAB. Existing groupings among them are overwritten only
    ''' after the user confirms SI-LG-10.
    ''' </summary>
    Public Shared Function GroupLieferschein_Add(ByVal strSelIDs As String) As Boolean
        strSelIDs = CleanIdList(strSelIDs)

        ' Split returns one element for a single ID and also for "", so both fail here with
        ' FE-LG-22; "12,15" splits into two and passes.
        If Split(strSelIDs, ",").Length = 1 Then
            C_MssgBox.Meldung("FE-LG-22", ucMssgBoxTyp.Fehler)
            Return False
        End If
        ' After cleaning, "IN (0" & "12,15" & ")" becomes IN (012,15), which the server reads as
        ' 12 and 15; an empty selection becomes IN (0).
        Dim dtb As DataTable = C_Data.Table("SELECT COUNT(LIEFERSCHEIN_DETAIL.ID) CNT FROM LIEFERSCHEIN_DETAIL " _
                                             & " INNER JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " _
                                             & " WHERE LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN IN (0" & Trim(strSelIDs) & ")")
        If dtb.Rows.Count > 0 Then
            If dtb.Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-LG-23", ucMssgBoxTyp.Fehler)
                Return False
            End If
        End If
        dtb = Nothing
        ' A row here means at least one selected note is already grouped; Yes regroups it under
        ' the new GUID.
        dtb = C_Data.Table("SELECT GUID_GROUPING " _
                           & " FROM LIEFERSCHEIN WHERE GUID_GROUPING IS NOT NULL AND ID IN (0" & Trim(strSelIDs) & ") GROUP BY GUID_GROUPING ")
        If dtb.Rows.Count > 0 Then
            If C_MssgBox.Meldung("SI-LG-10", ucMssgBoxTyp.JaNeinFrage) <> MsgBoxResult.Yes Then
                Return False
            End If
        End If
        ' NEWID is evaluated once into the variable, so every selected note receives the same
        ' GUID.
        C_Data.ExecuteSQL("DECLARE @GR_GUID AS uniqueidentifier = NEWID()" _
                          & "UPDATE LIEFERSCHEIN SET GUID_GROUPING = @GR_GUID WHERE ID IN (0" & Trim(strSelIDs) & ")  ")

        Return True
    End Function

    ''' <summary>
    ''' Clears GUID_GROUPING for the selection after the user confirms SI-LG-11. A single ID is
    ''' accepted here, and any detail linked to HAB blocks the removal with FE-LG-24.
    ''' </summary>
    Public Shared Function GroupLieferschein_Remove(ByVal strSelIDs As String) As Boolean
        strSelIDs = CleanIdList(strSelIDs)
        Dim dtb As DataTable = C_Data.Table("SELECT COUNT(LIEFERSCHEIN_DETAIL.ID) CNT FROM LIEFERSCHEIN_DETAIL " _
                                                    & " INNER JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " _
                                                    & " WHERE LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN IN (0" & Trim(strSelIDs) & ")")
        If dtb.Rows.Count > 0 Then
            If dtb.Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-LG-24", ucMssgBoxTyp.Fehler)
                Return False
            End If
        End If
        dtb = Nothing
        If C_MssgBox.Meldung("SI-LG-11", ucMssgBoxTyp.JaNeinFrage) <> MsgBoxResult.Yes Then Return False
        C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET GUID_GROUPING = NULL WHERE ID IN (0" & Trim(strSelIDs) & ")  ")

        Return True
    End Function
    ''' <summary>
    ''' Same rules and messages as GroupLieferschein_Add, applied to GUID_LADUNG instead of
    ''' GUID_GROUPING, so the two groupings are set independently.
    ''' </summary>
    Public Shared Function GroupFuhrLieferschein_Add(ByVal strSelIDs As String) As Boolean
        strSelIDs = CleanIdList(strSelIDs)

        If Split(strSelIDs, ",").Length = 1 Then
            C_MssgBox.Meldung("FE-LG-22", ucMssgBoxTyp.Fehler)
            Return False
        End If
        Dim dtb As DataTable = C_Data.Table("SELECT COUNT(LIEFERSCHEIN_DETAIL.ID) CNT FROM LIEFERSCHEIN_DETAIL " _
                                             & " INNER JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " _
                                             & " WHERE LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN IN (0" & Trim(strSelIDs) & ")")
        If dtb.Rows.Count > 0 Then
            If dtb.Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-LG-23", ucMssgBoxTyp.Fehler)
                Return False
            End If
        End If
        dtb = Nothing
        dtb = C_Data.Table("SELECT GUID_LADUNG " _
                           & " FROM LIEFERSCHEIN WHERE GUID_LADUNG IS NOT NULL AND ID IN (0" & Trim(strSelIDs) & ") GROUP BY GUID_LADUNG ")
        If dtb.Rows.Count > 0 Then
            If C_MssgBox.Meldung("SI-LG-10", ucMssgBoxTyp.JaNeinFrage) <> MsgBoxResult.Yes Then
                Return False
            End If
        End If
        ' One GUID per call again; all selected notes share it in GUID_LADUNG.
        C_Data.ExecuteSQL("DECLARE @GR_GUID AS uniqueidentifier = NEWID()" _
                          & "UPDATE LIEFERSCHEIN SET GUID_LADUNG = @GR_GUID WHERE ID IN (0" & Trim(strSelIDs) & ")  ")

        Return True
    End Function

    ''' <summary>
    ''' Mirrors GroupLieferschein_Remove for GUID_LADUNG, with the same HAB check and confirmation.
    ''' </summary>
    Public Shared Function GroupFuhrLieferschein_Remove(ByVal strSelIDs As String) As Boolean
        strSelIDs = CleanIdList(strSelIDs)
        Dim dtb As DataTable = C_Data.Table("SELECT COUNT(LIEFERSCHEIN_DETAIL.ID) CNT FROM LIEFERSCHEIN_DETAIL " _
                                                    & " INNER JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " _
                                                    & " WHERE LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN IN (0" & Trim(strSelIDs) & ")")
        If dtb.Rows.Count > 0 Then
            If dtb.Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-LG-24", ucMssgBoxTyp.Fehler)
                Return False
            End If
        End If
        dtb = Nothing
        If C_MssgBox.Meldung("SI-LG-11", ucMssgBoxTyp.JaNeinFrage) <> MsgBoxResult.Yes Then Return False
        C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET GUID_LADUNG = NULL WHERE ID IN (0" & Trim(strSelIDs) & ")  ")

        Return True
    End Function
#Region "Copy & Create"
    ''' <summary>
    ''' Copies each note in the comma-separated IDs a user-chosen number of times and writes a
    ''' JALVEVIA entry with status "10" for every copy. Returns True when at least one copy was
    ''' made. The first number is requested before the count dialog, and later numbers come from
    ''' GenerateName in the foreground.
    ''' </summary>
    Public Shared Function CopyLieferschein(ByRef formParent As RibbonForm, ByVal IDs As String) As Boolean
        Dim blnResult As Boolean = False


        Dim colLangs As Collection = C_Loc.LoadColString(0, "222,2180", "")

        Dim intNumber As Integer = 0
        ' An empty number means numbering was cancelled or failed, so nothing is copied.
        Dim strNummer As String = getLieferscheinNummer(False, intNumber)
        If strNummer = "" Then
            blnResult = False
            Return blnResult
        End If


        ' The spin editor takes whole numbers up to 99 and shows no spin buttons.
        Dim chbCount As New DevExpress.XtraEditors.SpinEdit
        With chbCount
            .Properties.MaxLength = 2
            .Properties.MaxValue = 99
            .Properties.IsFloatValue = False
            .Properties.Buttons.Clear()
        End With

        Dim xInput As New DevExpress.XtraEditors.XtraInputBoxArgs()
        xInput.Prompt = colLangs("222") ' Anzahl Lieferscheinkopien
        xInput.Caption = colLangs("2180") ' Lieferschein kopieren

        xInput.Editor = chbCount
        xInput.Editor.Name = "EDITCONTROL"
        xInput.DefaultButtonIndex = 0
        ' The dialog proposes one copy per note.
        xInput.DefaultResponse = 1

        Dim CNT As Object = DevExpress.XtraEditors.XtraInputBox.Show(xInput)
        Dim intCount As Integer

        ' Cancel, a non-numeric answer or 0 ends without copying. A negative count passes this
        ' test but makes the inner loop run zero times, so the result is False as well.
        If CNT Is Nothing OrElse Integer.TryParse(CNT, intCount) = False OrElse intCount = 0 Then
            Return blnResult

        End If

        Dim lFields As New List(Of String)

        ' TOP 1 is read only for its column list, which is present even when the table is empty.
        Dim dtb As DataTable = C_Data.Table(" SELECT TOP 1 * FROM LIEFERSCHEIN ")
        For i As Integer = 0 To dtb.Columns.Count - 1
            Dim strColumn As String = dtb.Columns(i).ColumnName
            Select Case strColumn
                ' These columns are not taken from the source. Copy sets NUMMER, NUMBER_ and
                ' DATUM_LIEFERSCHEIN itself and clones the geo position, and the rest keep
                ' whatever the new row already holds.
                Case "ID", "ROW_VERSION", "ID_ACL", "ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT", "ID_USERS", "DATUM_ANDERUNG", "DATUM", "ID_USERS_ANDERUNG", "ID_GEO_POSITION", "DATUM_SENDEN", "NUMMER", "NUMBER_", "GUID",
                     "GUID2", "DATUM_STORNO", "ID_USERS_STORNO",
                     "ID_USERS_FREIGABE", "DATUM_FREIGABE", "DATUM_ABGESCHLOSSEN", "ID_USERS_ABGESCHLOSSEN", "DATUM_FREIGABE_ABGLEICH", "ID_USERS_FREIGABE_ABGLEICH", "MAP", "MAP_FILE", "DATUM_LIEFERSCHEIN", "GUID_GROUPING", "GUID_LADUNG", "IST_VORLAGE"
                    Continue For
                Case Else
                    lFields.Add(dtb.Columns(i).ColumnName)
            End Select
        Next
        dtb = Nothing

        ' Each element is converted with CInt inside the loop, so every element must be a whole
        ' number.
        Dim strSplt() As String = Split(IDs, ",")
        Dim iv As New C_GenNr("LIEFERSCHEIN")
        Dim cntSousccs As Integer = 0


        ' The first copy reuses the number fetched before the dialog, and every later copy (i + j
        ' > 0) asks GenerateName for a new one. Two IDs with three copies each make six copies,
        ' using the early number once and five generated ones.
        For i As Integer = 0 To strSplt.Length - 1

            For j As Integer = 0 To intCount - 1
                If i + j > 0 Then
                    strNummer = GenerateName(False, intNumber)

                End If
                ' An empty number stops all remaining copies; copies already made stay and count
                ' toward the result.
                If strNummer = "" Then
                    blnResult = (cntSousccs <> 0)
                    Return blnResult

                End If
                Dim idCopyKopf As Integer = Copy(CInt(strSplt(i)), strNummer, intNumber, lFields)
                ' Each copy gets an JALVEVIA entry with status "10". A mail follows only if the copy
                ' carries a DATUM_SENDEN, which is not among the copied columns.
                save_JALVEVIA_Data(formParent, idCopyKopf, "10")
                cntSousccs += 1
            Next

        Next

        Return (cntSousccs > 0)
    End Function

    ''' <summary>
    ''' Kopieren Kopf-, Detail-, Eigene-Details-Daten anhand SPs.
    ''' </summary>
    ''' <param name="IdSource">Source ID.</param>
    ''' <param name="strNummer"></param>
    ''' <param name="intNummer"></param>
    ''' <param name="lFields">Die Liste von Kopf-Feldnamen.</param>
    ''' <returns>
    ''' ID des kopierten Lieferscheins.
    ''' </returns>
    Private Shared Function Copy(IdSource As Integer, strNummer As String, intNummer As Integer, lFields As List(Of String)) As Integer
        ' Returns 0 when no head columns are given, otherwise the ID of the new note. The head row
        ' comes from wfp_BRIRIVO_LIEFERSCHEIN_INS and is then filled from the source in one UPDATE
        ' joined to T_SOURCE.
        Dim retVal As Integer = 0
        If lFields.Count = 0 Then Return retVal

        Dim idxPos As Integer = 0
        ' The source's geo position is remembered so that a copy of it can be made; an empty or
        ' NULL column leaves 0, and then no geo row is created.
        Dim dtb As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM LIEFERSCHEIN  WHERE ID = " & IdSource)
        If dtb.Rows.Count > 0 AndAlso dtb.Rows(0)("ID_GEO_POSITION").ToString <> "" Then
            idxPos = CInt(dtb.Rows(0)("ID_GEO_POSITION").ToString)
        End If

        dtb = Nothing

        Dim strFld As String = ""

        For i As Integer = 0 To lFields.Count - 1
            ' For fields {"A", "B"} this builds "A = T_SOURCE.A , B = T_SOURCE.B", which the
            ' UPDATE below applies through its join to the source row.
            strFld &= IIf(strFld = "", "", " , ") & lFields(i) & " = T_SOURCE." & lFields(i)
        Next i

        Dim sql As String = "wfp_BRIRIVO_LIEFERSCHEIN_INS"
        Dim sqlParam() As SqlParameter = {C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_USERS_ANDERUNG", C_SharedData.ID_User)}
        ' The insert procedure returns the new head ID in the first cell of its result.
        Dim IdTarget As Object = C_Data.Table(sql, sqlParam).Rows(0)(0)
        ' NUMBER_ becomes NULL when the number is 0, as for templates named by hand. Single quotes
        ' in the number are doubled inside the SQL literal.
        C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET " & strFld & ", NUMMER = '" & Replace(strNummer, "'", "''") & "', NUMBER_ = " & IIf(intNummer > 0, intNummer, " NULL ") _
                          & ", DATUM_LIEFERSCHEIN = GETDATE() " _
                          & " FROM LIEFERSCHEIN INNER JOIN LIEFERSCHEIN AS T_SOURCE   ON T_SOURCE.ID = 0" & IdSource _
                          & " WHERE LIEFERSCHEIN.ID =0" & IdTarget)
        'Geoposition kopieren und neue zuweisen 
        If idxPos > 0 Then
            ' The geo row is duplicated with OUTPUT INSERTED.ID, so source and copy do not share
            ' one position row. The copy is pointed to the new ID only if the insert returned it.
            Dim dtbPos As DataTable = C_Data.Table(" INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG, GEO )  " _
                                                   & " OUTPUT INSERTED.ID " _
                                                   & " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO " _
                                                   & " FROM GEO_POSITION WHERE ID = 0" & idxPos)
            If dtbPos.Rows.Count > 0 Then
                C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_GEO_POSITION =" & dtbPos.Rows(0)(0) & " WHERE ID=0" & IdTarget)
            End If
            dtbPos = Nothing
        End If

        ' user felder
        strFld = ""

        ' The free-field columns are read from the table schema, leaving out the key and the head
        ' link, so the same list serves as insert columns and as select list.
        Dim dtbFld As DataTable = C_Data.Table(" SELECT TOP 1 * FROM LIEFERSCHEIN_FREE ")
        For i As Integer = 0 To dtbFld.Columns.Count - 1
            Dim strColName As String = dtbFld.Columns(i).ColumnName

            If strColName <> "ID" AndAlso strColName <> "ID_LIEFERSCHEIN" Then
                strFld &= IIf(strFld = "", "", ",") & dtbFld.Columns(i).ColumnName
            End If
        Next
        dtbFld = Nothing
        ' Inserts the source's free-field row for the target only when the target has none yet,
        ' through the LEFT JOIN on an existing row and F.ID IS NULL. A source without a free row
        ' adds nothing.
        C_Data.ExecuteSQL(String.Format("INSERT INTO LIEFERSCHEIN_FREE (ID_LIEFERSCHEIN, {0}) 
                           SELECT  {1}, {2}
                           FROM LIEFERSCHEIN_FREE S 
                            LEFT JOIN (SELECT TOP 1 ID FROM  LIEFERSCHEIN_FREE WHERE ID_LIEFERSCHEIN = {3} ) F ON 1=1 
                           WHERE F.ID IS NULL AND S.ID_LIEFERSCHEIN = {4}", strFld, IdTarget, strFld, IdTarget, IdSource))


        lFields = New List(Of String)

        Dim dtbField11 As DataTable = C_Data.Table("SELECT TOP 1 * FROM LIEFERSCHEIN_WAREN")
        For i As Integer = 0 To dtbField11.Columns.Count - 1
            Dim strColName As String = dtbField11.Columns(i).ColumnName
            Select Case strColName
                ' ORDNUNG is left out because the insert below renumbers it; ID_RECH_WAREN is not
                ' carried over.
                Case "ID", "ID_ACL", "ID_USERS", "DATUM_ANDERUNG", "DATUM", "ID_USERS_ANDERUNG", "ID_LIEFERSCHEIN", "ORDNUNG", "ID_RECH_WAREN"
                    Continue For

                Case Else
                    lFields.Add(dtbField11.Columns(i).ColumnName)

            End Select
        Next

        dtbField11 = Nothing
        ' ORDNUNG is rebuilt as text from row_number over the source IDs; source goods with IDs
        ' 40, 41 and 45 get "1", "2" and "3" in that order.
        C_Data.ExecuteSQL(" INSERT INTO LIEFERSCHEIN_WAREN (ID_LIEFERSCHEIN,ID_ACL,ID_USERS, ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG,ORDNUNG, " & Join(lFields.ToArray, ",") & ") " _
                          & " SELECT " & IdTarget & "," & C_SharedData.ID_ACL & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE(), GETDATE() ," _
                          & " CONVERT( NVARCHAR(10), row_number() OVER ( ORDER BY ID  )) , " & Join(lFields.ToArray, ",") _
                          & " FROM LIEFERSCHEIN_WAREN WHERE ID_LIEFERSCHEIN=0" & IdSource)


        lFields = New List(Of String)

        Dim dtbFields As DataTable = C_Data.Table("SELECT TOP 1 * FROM LIEFERSCHEIN_DETAIL")
        For i As Integer = 0 To dtbFields.Columns.Count - 1
            Dim strColName As String = dtbFields.Columns(i).ColumnName
            Select Case strColName
                ' PROJEKT_NUMMER and JALVEVIA_PROJECT_ID are left out. PROJEKT_NUMMER is rebuilt from
                ' the new number below.
                Case "ID", "ID_ACL", "ID_USERS", "DATUM_ANDERUNG", "DATUM", "ID_USERS_ANDERUNG", "ID_LIEFERSCHEIN", "ORDNUNG", "JALVEVIA_PROJECT_ID", "PROJEKT_NUMMER"
                    Continue For

                Case Else
                    lFields.Add(dtbFields.Columns(i).ColumnName)

            End Select
        Next
        dtbFields = Nothing

        ' Each source detail is copied one at a time, so its new ID can be used for its billing
        ' data and free fields.
        Dim dtbD As DataTable = C_Data.Table("SELECT  ID FROM LIEFERSCHEIN_DETAIL WHERE ID_LIEFERSCHEIN=0" & IdSource)
        If dtbD.Rows.Count > 0 Then
            Dim lDetF As New List(Of String)

            Dim dtbDetF As DataTable = C_Data.Table("Select TOP 1 * FROM LIEFERSCHEIN_DETAIL_FREE")
            For i As Integer = 0 To dtbDetF.Columns.Count - 1
                Dim strColName As String = dtbDetF.Columns(i).ColumnName
                Select Case strColName
                    Case "ID", "ID_LIEFERSCHEIN_DETAIL"
                        Continue For

                    Case Else
                        lDetF.Add(dtbDetF.Columns(i).ColumnName)

                End Select
            Next
            dtbDetF = Nothing
            Dim lDetRedDaten As New List(Of String)

            ' Billing-data columns, without the key, the detail link and the audit columns, which
            ' the insert below sets explicitly.
            Dim dtbDetRD As DataTable = C_Data.Table("Select TOP 1 * FROM LIEFERSCHEIN_RECH_DATA")
            For i As Integer = 0 To dtbDetRD.Columns.Count - 1
                Dim strColName As String = dtbDetRD.Columns(i).ColumnName
                Select Case strColName
                    Case "ID", "ID_LIEFERSCHEIN_DETAIL", "ID_USERS", "ID_USERS_ANDERUNG", "DATUM", "DATUM_ANDERUNG"
                        Continue For

                    Case Else
                        lDetRedDaten.Add(dtbDetRD.Columns(i).ColumnName)

                End Select
            Next
            dtbDetRD = Nothing

            ' Detail i gets ORDNUNG i + 1 and PROJEKT_NUMMER "<number>_<i+1>"; with number LS-100,
            ' the third detail gets ORDNUNG 3 and 'LS-100_3'. The order follows the rows read
            ' above, which have no ORDER BY.
            For i As Integer = 0 To dtbD.Rows.Count - 1
                Dim attribuveDetailNeu As DataTable = C_Data.Table(" INSERT INTO LIEFERSCHEIN_DETAIL (ID_LIEFERSCHEIN,ID_ACL,ID_USERS, ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG,ORDNUNG, PROJEKT_NUMMER, " & Join(lFields.ToArray, ",") & ") " _
                                                                    & " OUTPUT INSERTED.ID" _
                                                                    & " SELECT " & IdTarget & "," & C_SharedData.ID_ACL & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE(), GETDATE() ," _
                                                                    & i + 1 _
                                                                    & " , " & "'" & Replace(strNummer, "'", "''") & "'" & " + '_' +  '" & i + 1 & "' " _
                                                                    & " , " & Join(lFields.ToArray, ",") _
                                                                    & " FROM LIEFERSCHEIN_DETAIL WHERE ID=0" & dtbD.Rows(i)("ID").ToString)

                ' Child rows are copied only when the detail insert returned its new ID.
                If attribuveDetailNeu.Rows.Count > 0 Then

                    'redoine daten aus kopie
                    C_Data.ExecuteSQL(" INSERT INTO LIEFERSCHEIN_RECH_DATA (ID_LIEFERSCHEIN_DETAIL,ID_USERS, ID_USERS_ANDERUNG,DATUM,DATUM_ANDERUNG, " & Join(lDetRedDaten.ToArray, ",") & ") " _
                                      & " SELECT " & attribuveDetailNeu.Rows(0)(0) & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE(), GETDATE() ," _
                                      & Join(lDetRedDaten.ToArray, ",") _
                                      & " FROM LIEFERSCHEIN_RECH_DATA WHERE ID_LIEFERSCHEIN_DETAIL=0" & dtbD.Rows(i)("ID").ToString)


                    'freie kopie mobsnummer
                    C_Data.ExecuteSQL(" INSERT INTO LIEFERSCHEIN_DETAIL_FREE (ID_LIEFERSCHEIN_DETAIL, " & Join(lDetF.ToArray, ",") & ") " _
                                          & " SELECT " & attribuveDetailNeu.Rows(0)(0) & "," _
                                          & Join(lDetF.ToArray, ",") _
                                          & " FROM LIEFERSCHEIN_DETAIL_FREE WHERE ID_LIEFERSCHEIN_DETAIL=0" & dtbD.Rows(i)("ID").ToString)

                End If
            Next i
        End If
        dtbD = Nothing
        'ID des kopierten Lieferscheins als Resultat
        Return IdTarget
    End Function

    ''' <summary>
    ''' For a template, the user types a name and intNumber_ stays 0; otherwise GenerateName
    ''' supplies the number in the foreground. An empty result means the user cancelled.
    ''' </summary>
    Private Shared Function getLieferscheinNummer(ByVal isVorlage As Boolean, ByRef intNumber_ As Integer) As String
        Dim colLang As Collection = C_Loc.LoadColString("0", "2864,2215", "")
        Dim sName As String = ""
        If isVorlage = True Then
            'Lieferschein Kopie Nummer
            intNumber_ = 0
            'Lieferschein Vorlagen Titel

            Dim InfF As New CalneRio.F_InputBox
            Do
                ' Cancel ends with "".
                If Not InfF.Run("", colLang.Item("2864"), sName, "", 50) Then InfF.Dispose() : Return ""
                ' Blank input asks again.
                If Trim(sName) = "" Then Continue Do

                ' A name already used by another template asks again. Only rows with IST_VORLAGE =
                ' 1 are checked, so numbers of ordinary notes do not block a template name.
                If Not C_Data.Table("Select COUNT(LIEFERSCHEIN.ID) As CNT " _
                     & " FROM LIEFERSCHEIN  WHERE LIEFERSCHEIN.NUMMER ='" & Replace(sName, "'", "''") & "' AND IST_VORLAGE= 1").Rows(0)(0) = 0 Then Continue Do
                InfF.Dispose()
                Exit Do
            Loop
        Else
            sName = GenerateName(False, intNumber_)
        End If

        Return sName
    End Function

    ''' <summary>
    ''' Returns the next note number, or "" when numbering is not possible, the user cancels or no
    ''' value results; _intNumber receives LastNr of the C_GenNr instance only on success. With
    ''' InBackground True no dialog is shown, and a proposal that fails Check ends with "".
    ''' </summary>
    Public Shared Function GenerateName(ByVal InBackground As Boolean, ByRef _intNumber As Integer) As String

        Dim _Name As String = ""
        ' Reset first, so every early exit leaves 0.
        _intNumber = 0
        Dim colString As Collection = C_Loc.LoadColString("0", "2180,2215", "")

        Dim vText As New ucText
        Dim iv As New C_GenNr("LIEFERSCHEIN")
        With vText
            If iv.isPossibleGen = False Then
                C_MssgBox.Meldung("FE-G1-33{" & colString("2180") & "}", ucMssgBoxTyp.Fehler)
            Else

                .ValueCaption = colString("2215")     ' Caption definieren
                .ValueMaxLenght = 50                            ' Maximale Anzahl an Zeichen definieren
                ' Fills vText with the proposed number.
                iv.gen(vText, 0)                               'mögliche vorgeschlagene Nr. eintragen
                If InBackground Then
                    ' wenn End = True dann fehlermeldung ausgegeben und neue gen machen
                    If Not iv.Check(True, False, 0) Then GoTo Ende
                Else
                    ' The dialog appears when there is no proposal or the proposal is not locked;
                    ' a locked, non-empty proposal is taken as is. The dialog repeats until Check
                    ' passes or the user cancels.
                    If .Value = "" Or .ValueLock = False Then            '*** Es wurde keine Nummer erzeugt dann immer eintragen
                        Dim wert As String = .Value
                        Dim iFrm As New CalneRio.F_InputBox
                        Do
                            If Not iFrm.Run("", .ValueCaption, wert, "", 50) Then iFrm.Dispose() : GoTo Ende
                            .Value = wert
                        Loop While Not iv.Check() ' wenn End ungleich True dann true und somit den Loop beenden
                        iFrm.Dispose()
                    End If

                End If
                ' An empty value after all steps means nothing was generated.
                Dim strWert As String = .Value
                If strWert = "" Then
                    C_MssgBox.ucMssgBox("Keine Nummerngenerierung in Einstellungen$", ucMssgBoxTyp.Fehler)
                Else
                    _intNumber = iv.LastNr
                    _Name = strWert
                End If
            End If
        End With
' All jumps here return the name as it stands, which is "" on every path that skips the assignment
' above.
Ende:

        Return _Name
    End Function
    ''' <summary>
    ''' Kopieren kopf-, detail-daten
    ''' </summary>
    ''' <param name="IdSource"></param>
    ''' <returns>ID des kopierten Lieferscheins</returns>
    ''' <remarks>Nur eigene Spalte dürfen kopiert werden
    ''' </remarks>
    Public Shared Function CreateLieferscheinVorlage(ByVal IdSource As Integer) As Integer
        ' Creates a template: asks for a name, copies the source and marks the copy with
        ' IST_VORLAGE = 1.
        Return CreateLieferschein(IdSource, True)

    End Function
    ''' <summary>
    ''' Kopieren kopf-, detail-daten
    ''' </summary>
    ''' <param name="IdSource"></param>
    ''' <returns>ID des kopierten Lieferscheins</returns>
    ''' <remarks>Nur eigene Spalte dürfen kopiert werden
    ''' </remarks>
    Public Shared Function CreateLieferscheinFromVorlage(IdSource As Integer) As Integer

        ' Copies a template into a normal note with a generated number; IST_VORLAGE is not copied,
        ' so the result is not a template.
        Return CreateLieferschein(IdSource, False)
    End Function
    ''' <summary>
    ''' Einfügen ein LiefScheins
    ''' daten aus transportauftrag kopieren
    ''' </summary>
    ''' <param name="pId_TA"></param>
    ''' <returns>ID des neuen Lieferscheins</returns>
    Public Shared Function CreateLieferscheinFromTransport(pId_TA As Integer) As Integer
        ' Creates a note and one detail from a transport order. Head columns present in both
        ' tables and not excluded are copied by name, and the detail gets the transport, wood,
        ' quantity, unit and order fields. Returns 0, before anything is inserted, when numbering
        ' fails or there are no common columns.
        Dim retVal As Integer = 0
        Dim intNumber As Integer = 0
        Dim strNummer As String = getLieferscheinNummer(False, intNumber)
        If strNummer = "" Then
            Return retVal
        End If

        Dim _fields As New List(Of String)


        ' Columns of TRANSPORTAUFTRAG outside both exclusion lists become candidates for copying.
        Dim dtbField As DataTable = C_Data.Table("SELECT * FROM TRANSPORTAUFTRAG WHERE ID = " & pId_TA)
        For i As Integer = 0 To dtbField.Columns.Count - 1
            Dim colName As String = dtbField.Columns(i).ColumnName
            Select Case colName
                Case "ID", "ROW_VERSION", "NUMMER", "ID_ACL", "ID_USERS", "ID_USERS_ANDERUNG", "ID_USERS_FREIGABE", "DATUM_FREIGABE", "ID_GEO_POSITION", "GUID", "GUID2", "DATUM_STORNO", "ID_USERS_STORNO",
                        "NUMBER_", "DATUM", "DATUM_SENDEN", "DATUM_ANDERUNG", "ID_ACL_ORG"
                    Continue For
                Case "GUID_GROUPING", "DATUM_ABGESCHLOSSEN", "", "ID_USERS_ABGESCHLOSSEN"
                    ' folgende felder sollen im neue kopierte LS nicht übernommen werden
                    Continue For
                Case Else

            End Select
            _fields.Add(dtbField.Columns(i).ColumnName)
        Next


        Dim lColumn As New List(Of String)

        ' TOP 0 yields only the schema.
        Dim dtb As DataTable = C_Data.Table("SELECT TOP 0 * FROM LIEFERSCHEIN ")
        For i As Integer = 0 To dtb.Columns.Count - 1
            Dim strColumn As String = dtb.Columns(i).ColumnName
            Select Case strColumn
                Case "ID", "ROW_VERSION", "NUMMER", "ID_ACL", "ID_USERS", "ID_USERS_ANDERUNG", "ID_USERS_FREIGABE", "DATUM_FREIGABE", "ID_GEO_POSITION", "GUID", "GUID2", "DATUM_STORNO", "ID_USERS_STORNO",
                        "NUMBER_", "DATUM", "DATUM_ANDERUNG", "DATUM_SENDEN", "DATUM_ABGESCHLOSSEN", "", "ID_USERS_ABGESCHLOSSEN", "DATUM_FREIGABE_ABGLEICH", "ID_USERS_FREIGABE_ABGLEICH"
                    Continue For

                Case Else
                    lColumn.Add(dtb.Columns(i).ColumnName)
            End Select
        Next
        dtb = Nothing


        Dim FieldGemein As String = ""


        ' Only names in both lists are copied; a column present only in TRANSPORTAUFTRAG, or
        ' excluded on either side, is ignored.
        Dim l As List(Of String) = lColumn.Intersect(_fields).ToList

        For i As Integer = 0 To l.Count - 1
            FieldGemein &= IIf(FieldGemein = "", "", ", ") & "LIEFERSCHEIN." & l(i) & " = TRANSPORTAUFTRAG." & l(i)
        Next


        If FieldGemein = "" Then
            Return retVal
        End If
        Dim sql As String = "wfp_BRIRIVO_LIEFERSCHEIN_INS"
        Dim sqlParam() As SqlParameter = {C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("pID_USERS_ANDERUNG", C_SharedData.ID_User)}
        retVal = CInt(C_Data.Table(sql, sqlParam).Rows(0)(0))


        ' Besides the shared columns, the note is linked to the transport order and takes
        ' NUMMER_DCN from its delivery confirmation. The LEFT JOINs set these and the shared
        ' columns to NULL when the order or confirmation does not exist.
        C_Data.ExecuteSQL(" UPDATE LIEFERSCHEIN SET DATUM_LIEFERSCHEIN =  GETDATE() , NUMMER = '" & Replace(strNummer, "'", "''") & "'  , LIEFERSCHEIN.NUMBER_ =" & IIf(intNumber > 0, intNumber, " NULL ") _
                          & " , LIEFERSCHEIN.ID_TRANSPORTAUFTRAG = TRANSPORTAUFTRAG.ID " _
                          & " , LIEFERSCHEIN.NUMMER_DCN = ANLIEFERBESTAETIGUNG.NUMMER " _
                          & " , " & FieldGemein _
                          & " FROM LIEFERSCHEIN " _
                          & " LEFT JOIN TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID = 0" & pId_TA _
                          & " LEFT JOIN ANLIEFERBESTAETIGUNG  ON ANLIEFERBESTAETIGUNG.ID = TRANSPORTAUFTRAG.ID_ANLIEFERBESTAETIGUNG " _
                          & " WHERE LIEFERSCHEIN.ID=0" & retVal)


        'Geoposition kopieren und neue zuweisen 
        Dim idxPos As Integer = 0
        ' Same geo cloning as in Copy, this time from the transport order's position.
        Dim dtbPos As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM TRANSPORTAUFTRAG  WHERE ID = " & pId_TA)
        If dtbPos.Rows.Count > 0 AndAlso dtbPos.Rows(0)("ID_GEO_POSITION").ToString <> "" Then
            idxPos = CInt(dtbPos.Rows(0)("ID_GEO_POSITION").ToString)
        End If
        dtbPos = Nothing
        If idxPos > 0 Then
            dtbPos = C_Data.Table(" INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG, GEO )  " _
                                                   & " OUTPUT INSERTED.ID " _
                                                   & " SELECT " & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO " _
                                                   & " FROM GEO_POSITION WHERE ID = 0" & idxPos)
            If dtbPos.Rows.Count > 0 Then
                C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_GEO_POSITION =" & dtbPos.Rows(0)(0) & " WHERE ID=0" & retVal)
            End If
            dtbPos = Nothing
        End If


        'detail satz anlegen
        Dim sqlD As String = "wfp_BRIRIVO_LIEFERSCHEIN_DETAIL_INS"
        ' PROJEKT_NUMMER "<number>_1" follows the scheme Copy uses for the first detail.
        Dim sqlParamD() As SqlParameter = {C_Data.ParBindInt32("pID_LIEFERSCHEIN", retVal), C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL), C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindNVarCh("pPROJEKT_NUMMER", 50, strNummer & "_1")}

        Dim detailId As Object = C_Data.Table(sqlD, sqlParamD).Rows(0)(0)

        ' The single detail takes ORDNUNG 1 and its values from the transport order.
        C_Data.ExecuteSQL(" UPDATE LIEFERSCHEIN_DETAIL SET  ORDNUNG =1  " _
                           & " ,LIEFERSCHEIN_DETAIL.ID_T_TRANSPORTMITTEL =  TRANSPORTAUFTRAG.ID_T_TRANSPORTMITTEL  " _
                           & " ,LIEFERSCHEIN_DETAIL.TRANSPORTMITTEL_NR =  TRANSPORTAUFTRAG.TRANSPORTMITTEL_NR  " _
                           & " ,LIEFERSCHEIN_DETAIL.ID_T_HOLZSORTE =  TRANSPORTAUFTRAG.ID_T_HOLZSORTE  " _
                           & " ,LIEFERSCHEIN_DETAIL.ID_T_HOLZART =  TRANSPORTAUFTRAG.ID_T_HOLZART  " _
                           & " ,LIEFERSCHEIN_DETAIL.MENGE =  TRANSPORTAUFTRAG.MENGE  " _
                           & " ,LIEFERSCHEIN_DETAIL.ID_T_ME =  TRANSPORTAUFTRAG.ID_T_ME  " _
                           & " ,LIEFERSCHEIN_DETAIL.ID_AUFTRAG_KOPF =  TRANSPORTAUFTRAG.ID_AUFTRAG_KOPF  " _
                           & " FROM LIEFERSCHEIN_DETAIL " _
                           & " LEFT JOIN TRANSPORTAUFTRAG ON TRANSPORTAUFTRAG.ID = 0" & pId_TA _
                           & " WHERE LIEFERSCHEIN_DETAIL.ID=0" & detailId)

        Return retVal
    End Function
    ''' <summary>
    ''' Shared by both template methods: gets the number or name, builds the head column list and
    ''' runs Copy.
    ''' </summary>
    Private Shared Function CreateLieferschein(ByVal IdSource As Integer, ByVal isVorlage As Boolean) As Integer
        Dim retVal As Integer = 0
        Dim intNumber As Integer = 0
        Dim strNummer As String = getLieferscheinNummer(isVorlage, intNumber)
        If strNummer = "" Then
            ' Nothing converts to 0 for an Integer result, so a cancelled name returns 0.
            Return Nothing
        End If

        Dim l As New List(Of String)

        Dim dtb As DataTable = C_Data.Table(" SELECT TOP 1 * FROM LIEFERSCHEIN ")
        For i As Integer = 0 To dtb.Columns.Count - 1
            Dim strColumn As String = dtb.Columns(i).ColumnName
            Select Case strColumn
                ' Compared with CopyLieferschein, ID_TRANSPORTAUFTRAG, ID_BEREITSMELDUNG,
                ' ID_LIEFERSCHEIN and ID_ANLIEFERBESTAETIGUNG are also left out, so notes made
                ' from or into templates carry none of these links.
                Case "ID", "ROW_VERSION", "ID_ACL", "ID_TRANSPORTAUFTRAG", "ID_BEREITSMELDUNG", "ID_LIEFERSCHEIN", "ID_ANLIEFERBESTAETIGUNG", "ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT", "ID_USERS", "DATUM_ANDERUNG", "DATUM", "ID_USERS_ANDERUNG", "ID_GEO_POSITION", "DATUM_SENDEN", "NUMMER", "NUMBER_", "GUID",
                     "GUID2", "DATUM_STORNO", "ID_USERS_STORNO",
                     "ID_USERS_FREIGABE", "DATUM_FREIGABE", "DATUM_ABGESCHLOSSEN", "ID_USERS_ABGESCHLOSSEN", "DATUM_FREIGABE_ABGLEICH", "ID_USERS_FREIGABE_ABGLEICH", "MAP", "MAP_FILE", "DATUM_LIEFERSCHEIN", "GUID_GROUPING", "GUID_LADUNG", "IST_VORLAGE"
                    Continue For
                Case Else
                    l.Add(dtb.Columns(i).ColumnName)
            End Select
        Next
        dtb = Nothing
        'Kopieren
        Dim idxKopie As Integer = Copy(IdSource, strNummer, intNumber, l)
        ' IST_VORLAGE is excluded from the copy, so the flag is set here afterwards, and only for
        ' templates.
        If isVorlage Then
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET IST_VORLAGE =1 WHERE ID=0" & idxKopie)
        End If
        'ID des kopierten Lieferscheins als Resultat
        Return idxKopie
    End Function

#End Region
#Region "Delete"
    ''' <summary>
    ''' Lieferschein löschen
    ''' </summary>
    ''' <param name="IDs"></param>
    ''' <param name="bolQuestion"></param>
    ''' <returns></returns>
    Public Shared Function deleteLieferschein(ByVal IDs As String, ByVal bolQuestion As Boolean) As Boolean
        ' Deletes the notes in a comma-separated ID list. All notes are locked and checked first,
        ' and the first failed lock or check stops the method with nothing deleted. Each note is
        ' then deleted in its own transaction, and True means at least one deletion succeeded.
        Dim retVal As Boolean = False
        Dim strSelIDs() As String = Split(IDs, ",")

        If bolQuestion Then
            For i As Integer = 0 To UBound(strSelIDs)

                ' With bolQuestion, a note that is open in its form ends the method before any
                ' lock; Exit Function returns the default False.
                If c_mdiRun.RunF_BRIRIVO_LSCH_isOpen(strSelIDs(i)) = True Then Exit Function
            Next
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNeinFrage) <> MsgBoxResult.Yes Then Exit Function
        End If
        Dim colLang As Collection = C_Loc.LoadColString("0", "2705,3003", "")

        ' lock kopf prüfen-----------------------------------------------------------
        Dim lockOK As Boolean = True
        For i As Integer = 0 To UBound(strSelIDs)
            ' A note that cannot be locked stops the checks, and no note is deleted.
            If Not C_Lock.LockOn("ID_LIEFERSCHEIN", strSelIDs(i)) Then
                lockOK = False
                Exit For
            End If

            ' A note referenced by ANNAHMESCHEIN, or used as the original of a subfreight note,
            ' blocks the deletion; the message names which case applies.
            If C_Data.Table("SELECT COUNT(ID) CNT FROM ANNAHMESCHEIN where ID_LIEFERSCHEIN =" & strSelIDs(i)).Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-LG-16{" & colLang.Item("2705") & "}", ucMssgBoxTyp.Fehler)
                lockOK = False
                Exit For
            End If
            If C_Data.Table("SELECT COUNT(ID) CNT FROM LIEFERSCHEIN where ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT =" & strSelIDs(i)).Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-LG-16{" & colLang.Item("3003") & "}", ucMssgBoxTyp.Fehler)
                lockOK = False
                Exit For
            End If
            ' Only the latest JALVEVIA file of the note, the one with the highest ID, is
            ' considered.
            Dim dtb As DataTable = C_Data.Table(" SELECT  JALVEVIA_TRANSPORT_DELIVERY_NOTE.ID_T_JALVEVIA_STATUS , LIEFERSCHEIN.DATUM_SENDEN " _
                                                    & " FROM LIEFERSCHEIN " _
                                                    & " INNER JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID  " _
                                                    & " AND JALVEVIA_FILE.ID = (SELECT max(id) " _
                                                    & " FROM JALVEVIA_FILE WHERE JALVEVIA_FILE.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID )" _
                                                    & " INNER JOIN " _
                                                    & " JALVEVIA_TRANSPORT_DELIVERY_NOTE ON JALVEVIA_TRANSPORT_DELIVERY_NOTE.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID " _
                                                    & " WHERE  " _
                                                    & " LIEFERSCHEIN.ID=0" & strSelIDs(i))
            If dtb.Rows.Count > 0 Then
                ' If the latest JALVEVIA file has left status "10", or the note was already sent, the
                ' user must confirm. No cancels the whole deletion.
                If dtb.Rows(0)("ID_T_JALVEVIA_STATUS").ToString() <> "10" OrElse dtb.Rows(0)("DATUM_SENDEN").ToString() <> "" Then
                    If C_MssgBox.Meldung("SI-LG-08", ucMssgBoxTyp.JaNeinFrage) <> MsgBoxResult.Yes Then lockOK = False : Exit For
                End If
            End If
            dtb = Nothing

        Next

        ' löschen-------------------------------------------------------------------------
        If lockOK Then
            ' A failed deletion is reported and rolled back, and the loop continues with the next
            ' ID.
            For i As Integer = 0 To UBound(strSelIDs)
                C_Data.BeginTransaction()
                Try
                    C_Data.ExecuteSQL("wfp_BRIRIVO_LIEFERSCHEIN_DEL", C_Data.ParBindInt32("pID", strSelIDs(i)))
                    retVal = True
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Fehler)
                    C_Data.Rollback()
                End Try
            Next
        End If

        ' unlock kopf-----------------------------------------------------------
        For i As Integer = 0 To UBound(strSelIDs)
            C_Lock.LockOff("ID_LIEFERSCHEIN", strSelIDs(i))
        Next

        ' False also when the question, a lock or a check stopped the method before deleting.
        Return retVal
    End Function
#End Region
#Region "storno"
    ''' <summary>
    ''' abgleich vorallem
    ''' </summary>
    ''' <param name="IdKopf"></param>
    ''' <returns></returns>
    Private Shared Function IsHabAbgleich(ByVal IdKopf As Integer) As Boolean
        ' True when any HAB row points to a detail of the note.
        Return C_Data.Table("SELECT COUNT(HAB.ID) FROM HAB INNER JOIN LIEFERSCHEIN_DETAIL ON LIEFERSCHEIN_DETAIL.ID= HAB.ID_LIEFERSCHEIN_DETAIL WHERE LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN = 0" & IdKopf).Rows(0)(0) > 0
    End Function
    ''' <summary>
    ''' soll abgleich entfernen
    ''' </summary>
    ''' <param name="formParent"></param>
    ''' <param name="IdKopf"></param>
    ''' <returns></returns>

    Public Shared Function StornoLieferschein(ByRef formParent As RibbonForm, ByVal IdKopf As Integer) As Boolean
        ' Cancels a note after confirmation: sets DATUM_STORNO, removes HAB links if the note is
        ' reconciled, and writes a JALVEVIA entry with status "30". A note already cancelled is
        ' refused. Returns True only when the cancellation was carried out.
        Dim bolResult As Boolean = False
        Dim colLang As Collection = C_Loc.LoadColString(Int32.Parse("1"), "2180", "")
        If IsStorniertLieferschein(IdKopf) Then
            C_MssgBox.Meldung("FE-LG-02{" & colLang.Item("2180") & "}", ucMssgBoxTyp.Fehler)
            Return bolResult

        End If

        Dim bolGo As Boolean = True
        ' The question shown depends on whether HAB links exist; only Yes continues.
        Dim bolAbgl As Boolean = IsHabAbgleich(IdKopf)
        If bolAbgl Then
            bolGo = C_MssgBox.Meldung("SI-LG-07", ucMssgBoxTyp.JaNeinFrage) = MsgBoxResult.Yes
        Else
            bolGo = C_MssgBox.Meldung("SI-LG-01{" & colLang.Item("2180") & "}", ucMssgBoxTyp.JaNeinFrage) = MsgBoxResult.Yes
        End If

        'SI-LG-07=Dieser Lieferschein wurde abgeglichen. Wollen Sie den Lieferschein trotzdem komplett rückgängig machen?

        If bolGo Then
            ' The cancellation is stored before the HAB links are removed and before the JALVEVIA entry
            ' is written. That entry goes through the first save_JALVEVIA_Data overload, so a mail goes
            ' out only if the note was sent before.
            C_Data.ExecuteSQL("UPDATE LIEFERSCHEIN SET ID_USERS_STORNO = " & C_SharedData.ID_User & ",DATUM_STORNO = GETDATE() WHERE LIEFERSCHEIN.ID = " & IdKopf)

            If bolAbgl Then
                ' Links are removed only when they existed, and then for every detail of the note.
                C_Data.ExecuteSQL("UPDATE  HAB SET ID_LIEFERSCHEIN_DETAIL = NULL WHERE  ID_LIEFERSCHEIN_DETAIL IN ( SELECT LD.ID FROM LIEFERSCHEIN_DETAIL LD WHERE LD.ID_LIEFERSCHEIN =0" & IdKopf & "  ) ")
            End If
            'Storno
            save_JALVEVIA_Data(formParent, IdKopf, CStr(30))
            bolResult = True


        End If
        Return bolResult

    End Function
#End Region
#Region "Abfragen"
    Public Shared Function IsStorniertLieferschein(ByVal IdKopf As Integer) As Boolean


        ' A non-empty DATUM_STORNO means cancelled; a missing row reads as not cancelled.
        Dim dtb As DataTable = C_Data.Table("SELECT DATUM_STORNO FROM LIEFERSCHEIN WHERE ID=0" & IdKopf)
        If dtb.Rows.Count > 0 Then
            Return dtb.Rows(0)("DATUM_STORNO").ToString() <> ""
        End If
        dtb = Nothing
        Return False

    End Function

    Public Shared Function ReportTemplateLieferschein(ByVal ID_Kopf As Integer) As String
        ' The template path comes from C_JALVEVIA_TDN for this note and the configured print
        ' template folder.
        Return New C_JALVEVIA_TDN().GetReportTemplate(ID_Kopf, C_SharedData.PathPrintTempLates)
    End Function
    Public Shared Function GetMandantId(ByVal ID_Kopf As Integer) As Integer
        Dim iD_ADR_MANDANT As Integer = 0

        ' Takes the note's ACL and returns the first address found along ID_ACL_0 to ID_ACL_4. For
        ' example, if level 0 has no address and level 1 has 17, the result is 17. Returns 0 when
        ' no level has an address or the note does not exist.
        Dim dtb As DataTable = C_Data.Table("SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT   " _
                                                & " FROM LIEFERSCHEIN   " _
                                                & " LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = " _
                                                & "(SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR   " _
                                                & " FROM LIEFERSCHEIN L_TEMP " _
                                                & " LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID " _
                                                & " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
                                                & " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
                                                & " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
                                                & " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
                                                & " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
                                                & " WHERE L_TEMP.ID = LIEFERSCHEIN.ID) " _
                                                & " WHERE LIEFERSCHEIN.ID = 0" & ID_Kopf)
        If dtb.Rows.Count > 0 Then
            ' IIf evaluates both branches; a DBNull value gives 0.
            iD_ADR_MANDANT = IIf(IsDBNull(dtb.Rows(0)("ID_ADR_MANDANT")), 0, dtb.Rows(0)("ID_ADR_MANDANT"))
        End If
        Return iD_ADR_MANDANT
    End Function

    Public Shared Function DruckLieferschein(ByVal ID_Kopf As Integer) As String

        ' Uses the template chosen by ReportTemplateLieferschein.
        Return DruckLieferschein(ID_Kopf, ReportTemplateLieferschein(ID_Kopf))

    End Function

    Public Shared Function DruckLieferschein(ByVal ID_Kopf As Integer, ByVal strTemplate As String) As String


        ' Renders the report to a PDF in the Windows temp folder, stores its bytes in
        ' LIEFERSCHEIN_DOKUMENTE and returns the full file path, or "" when any step fails. The
        ' PDF stays in the temp folder after it is stored.
        Dim strReturn As String = ""
        Dim lWindTempPath As String = C_SharedData.WindowsTempPath
        Dim strDocumentName As String = ""

        ' Test des Pfades
        If lWindTempPath = "" Or Not System.IO.Directory.Exists(lWindTempPath) Then
            C_MssgBox.Meldung("FE-GL-47{" & lWindTempPath & "}", ucMssgBoxTyp.Fehler)
            Return strReturn
        End If
        'Pfad checken
        If Right(lWindTempPath, 1) <> "\" Then lWindTempPath &= "\"
        Dim strSQL As String = " SELECT NUMMER FROM LIEFERSCHEIN WHERE ID =0" & ID_Kopf
        ' "LI" is used as the name prefix when the note has no number.
        Dim pNumber As String = "LI"
        Dim dtb As DataTable = C_Data.Table(strSQL)


        If dtb.Rows.Count > 0 AndAlso dtb.Rows(0)("NUMMER").ToString() <> "" Then
            pNumber = dtb.Rows(0)("NUMMER").ToString()
        End If
        ' The file name is the number followed by the current time as yyyyMMdd_HHmmss, so two
        ' prints within the same second get the same name; the delete below removes such an
        ' existing file.
        strDocumentName = pNumber & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".pdf"
        dtb = Nothing
        ' Characters not allowed in file names are replaced by "_".
        strDocumentName = c_format.replaceIlegallCharFilename(strDocumentName, "_")

        ' A file with the same name is removed; if that fails, the error is shown and nothing is
        ' exported.
        If System.IO.File.Exists(lWindTempPath & strDocumentName) Then

            Try
                IO.File.Delete(lWindTempPath & strDocumentName)
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & "Path: " & lWindTempPath.ToString & "\" & strDocumentName.ToString & vbNewLine & vbNewLine & ex.Message, ucMssgBoxTyp.Fehler)
                Return strReturn
            End Try
        End If


        Using report As DevExpress.XtraReports.UI.XtraReport = New C_JALVEVIA_TDN().GenerateReport(ID_Kopf, strTemplate)
            ' The PDF metadata gets the number, the JALVEVIA table name, the user language and the
            ' PDFQUALITY option as JPEG quality.
            report.ExportToPdf(lWindTempPath & strDocumentName, C_PrintXtra.AddPdfDocumentDescription(pNumber, jalveviaTyp().JALVEVIA_Table, C_SharedData.User_Lang, CType(C_Optionen.GetNumber("PDFQUALITY"), DevExpress.XtraPrinting.PdfJpegImageQuality)))
            'document wurde gespeichert
            If System.IO.File.Exists(lWindTempPath & strDocumentName) Then

                ' The whole file is read into memory so it can be bound as one binary parameter.
                Dim fs As New System.IO.FileStream(lWindTempPath & strDocumentName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim fInfoQuellFs As System.IO.FileInfo = New System.IO.FileInfo(lWindTempPath & strDocumentName)
                Dim fileByteArray(CType(fs.Length, Integer) - 1) As Byte
                fs.ReadExactly(fileByteArray, 0, CType(fs.Length, Integer))
                fs.Close()

                ' The bytes go through the @DOKUMENT_FILE parameter; the template path is stored
                ' as NULL when empty.
                strSQL = "UPDATE LIEFERSCHEIN_DOKUMENTE SET " _
                                                & " DATUM = GETDATE() " _
                                                & ", ID_USERS =" & C_SharedData.ID_User _
                                                & ", LAST_TEMPLATE_PATH = " & IIf(strTemplate = "", "NULL", "'" & Replace(strTemplate, "'", "''") & "'") _
                                                & ", DOKUMENT ='" & strDocumentName.Replace("'", "''") & "'" _
                                         & ", DOKUMENT_FILE = @DOKUMENT_FILE" _
                                         & " WHERE ID_LIEFERSCHEIN =0" & ID_Kopf
                If strSQL <> "" Then
                    ' A document row is created first if none exists, so the UPDATE always has a
                    ' row to fill.
                    Dim cntID As Object = C_Data.Table("SELECT COUNT(ID) as CNT FROM LIEFERSCHEIN_DOKUMENTE WHERE  ID_LIEFERSCHEIN =0" & ID_Kopf).Rows(0)(0)
                    If cntID = 0 Then
                        C_Data.ExecuteSQL("INSERT INTO LIEFERSCHEIN_DOKUMENTE( ID_LIEFERSCHEIN )  VALUES (" & ID_Kopf & ") ")
                    End If
                    C_Data.ExecuteSQL(strSQL, C_Data.ParBindVarBinary("@DOKUMENT_FILE", fileByteArray))
                    ' The returned path is the folder plus the file name.
                    strReturn = lWindTempPath & strDocumentName
                Else
                    strReturn = ""
                End If

            End If
        End Using
        Return strReturn

    End Function
#End Region

    ' 20240603 Waldbesitzer finden für Versandt
    Public Shared Function getWaldbesitzerFromKopf(ByVal ID_Kopf As Integer) As Integer
        ' Returns the address ID from the note's head that belongs to a category flagged
        ' IST_WALDBESITZER, or 0 when none does.
        Dim iD_ADR_Waldbesitzer As Integer = 0
        ' The note's addresses are first placed in a session temp table keyed by slot number, so
        ' the query below can join them to the address types; the table is dropped at the end.
        C_Data.ExecuteSQL("CREATE TABLE #JALVEVIA_ADR (ID int PRIMARY KEY, ID_ADR int)")

        Dim dtb As DataTable = C_Data.Table(" SELECT ID_ADR_KUNDE," _
                                            & "ID_ADR_EINKAUFER, ID_ADR_LIEFERANT,ID_ADR_SUBLIEFERANT, ID_ADR_EINKAUFER,ID_ADR_TRANSPORTER,ID_ADR_FAHRER, ID_ADR_LOGISTIKKOORDINATOR, ID_ADR_LOGISTIKANSPRECHPARTNER, ID_ADR_FRACHTZAHLER,ID_ADR_LIEFERUNG" _
                                            & " FROM  LIEFERSCHEIN WHERE ID =0" & ID_Kopf)

        ' A missing note leaves the table empty, so the lookup finds nothing and the result is 0.
        If dtb.Rows.Count > 0 Then
            ' Slot numbers 1 to 12 are joined to T_JALVEVIA_ADRESS_TYP.ID below, so they must match
            ' that table. Slots 2 and 5 both carry the buyer, slot 8 is always NULL, and empty
            ' columns become SQL NULL.
            C_Data.ExecuteSQL(" INSERT INTO #JALVEVIA_ADR (ID, ID_ADR) VALUES " _
                               & " (1," & IIf(dtb.Rows(0)("ID_ADR_KUNDE").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_KUNDE")) & ") ," _
                               & " (2," & IIf(dtb.Rows(0)("ID_ADR_EINKAUFER").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_EINKAUFER")) & ") ," _
                               & " (3," & IIf(dtb.Rows(0)("ID_ADR_LIEFERANT").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_LIEFERANT")) & ") ," _
                               & " (4," & IIf(dtb.Rows(0)("ID_ADR_SUBLIEFERANT").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_SUBLIEFERANT")) & ") ," _
                               & " (5," & IIf(dtb.Rows(0)("ID_ADR_EINKAUFER").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_EINKAUFER")) & ") ," _
                               & " (6," & IIf(dtb.Rows(0)("ID_ADR_TRANSPORTER").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_TRANSPORTER")) & ") ," _
                               & " (7," & IIf(dtb.Rows(0)("ID_ADR_FAHRER").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_FAHRER")) & ") ," _
                               & " (8," & "NULL" & ") ," _
                               & " (9," & IIf(dtb.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_LOGISTIKKOORDINATOR")) & ") ," _
                               & " (10," & IIf(dtb.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_LOGISTIKANSPRECHPARTNER")) & ") ," _
                               & " (11," & IIf(dtb.Rows(0)("ID_ADR_FRACHTZAHLER").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_FRACHTZAHLER")) & ") ," _
                               & " (12," & IIf(dtb.Rows(0)("ID_ADR_LIEFERUNG").ToString() = "", "NULL", dtb.Rows(0)("ID_ADR_LIEFERUNG")) & ") ")
        End If
        dtb = Nothing

        ' IdAdrWaldbesitzer 
        Dim dtbWs As DataTable = C_Data.Table("SELECT T.ID ID_T_KAT_ADRESS ,A.ID_ADR,T.ID_T_JALVEVIA_ADRESS_TYP " _
                                                    & " FROM ( " _
                                                    & " SELECT T_KAT_ADRESS.ID, TSP.ID_T_JALVEVIA_ADRESS_TYP " _
                                                    & " FROM T_KAT_ADRESS " _
                                                    & " LEFT JOIN ( SELECT TSP.ID_T_KAT_ADRESS, " _
                                                    & " MIN(TSP.ID_T_JALVEVIA_ADRESS_TYP) ID_T_JALVEVIA_ADRESS_TYP " _
                                                    & " FROM  TSP_T_KAT_ADRESS_JALVEVIA_ADRESS TSP" _
                                                    & " WHERE  ISNULL(TSP.PRELOAD_DETAIL,0) = 1 " _
                                                    & " GROUP BY TSP.ID_T_KAT_ADRESS ) TSP ON " _
                                                    & " TSP.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" _
                                                    & " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0) = 0 " _
                                                    & " ) T " _
                                                    & " INNER JOIN T_JALVEVIA_ADRESS_TYP ON T_JALVEVIA_ADRESS_TYP.ID = T.ID_T_JALVEVIA_ADRESS_TYP  " _
                                                    & " INNER JOIN #JALVEVIA_ADR A on  A.ID =T_JALVEVIA_ADRESS_TYP.ID " _
                                                    & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = T.ID  " _
                                                    & " WHERE ISNULL(T_KAT_ADRESS.IST_WALDBESITZER,0) = 1 ")
        ' Rows come from address categories flagged IST_WALDBESITZER and not UNZULASSIG, each
        ' mapped to its lowest JALVEVIA address type with PRELOAD_DETAIL. The first row with a filled
        ' slot wins. There is no ORDER BY, so with several candidates the server's row order
        ' decides.
        For i As Integer = 0 To dtbWs.Rows.Count - 1
            ' A slot with a NULL address reads as "" and is passed over, so slot 8 never supplies
            ' the result.
            If dtbWs.Rows(i)("ID_ADR").ToString() <> "" Then
                iD_ADR_Waldbesitzer = dtbWs.Rows(i)("ID_ADR")
                Exit For
            End If
        Next i
        dtbWs = Nothing
        C_Data.ExecuteSQL("DROP TABLE #JALVEVIA_ADR")
        Return iD_ADR_Waldbesitzer
    End Function

#Region "subClass"
    ''' <summary>
    ''' Orders Object arrays by their first element with Comparer.Default, which compares strings in
    ''' the current culture; Eingabe_Feld uses it to sort field triples by caption.
    ''' </summary>
    Public Class ArrayComparer
        Implements IComparer

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            ' Both items must be Object arrays; anything else makes CType throw.
            Dim a() As Object = CType(x, Object())
            Dim b() As Object = CType(y, Object())
            Return System.Collections.Comparer.Default.Compare(a(0), b(0))
        End Function

    End Class
#End Region

End Class
