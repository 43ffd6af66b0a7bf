' Handles records in AUFTRAG_KOPF: deleting or closing them, switching their closed state, copying
' one with its dependent rows, and turning its goods list into a PDF that is stored in and
' restored from the database. Delete and SetAbschliessen work on header IDs, and both stamp
' DATUM_ABSCHLIESEN and ID_USERS_ABSCHLIESEN with the current user. Kopie asks for a unique
' number, creates the new header and copies column values through UpdateFields, whose column lists
' are cached in alMem. It then clears references that no longer pass their filters via
' Check_Aufrag_Kopf and copies the child tables. ReportAktualize gets a report from
' CreateAuftragDocument, which builds its table rows with GenTabrowWaren, exports it to the temp
' folder and saves the bytes in AUFTRAG_KOPF_WAREN_DOKUMENTE. RestoreDocumentFromDB writes those
' bytes back to a file.
Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports GalleZa
Imports WfpLocCore
Imports CalneRio
Imports WfpNGgen
Imports CylaRa

''' <summary>
''' Delete, SetAbschliessen, Eingabe_Feld and the report methods are Shared; only Kopie needs an
''' instance, because it uses the alMem cache through UpdateFields.
''' </summary>
Public Class C_Auftrag

    ''' <summary>
    ''' Cache of {table name, column list} string pairs filled by UpdateFields, so each table's
    ''' schema is read once per copy; Kopie clears it at its start.
    ''' </summary>
    Private ReadOnly alMem As New ArrayList

    ''' <summary>
    ''' Takes a comma-separated list of header IDs and handles each one on its own. IDs open in a
    ''' form are skipped, and each remaining ID needs its own confirmation and lock. A header with
    ''' HAB rows is closed instead of deleted; any other header goes through the delete procedure.
    ''' Returns True if at least one ID was closed or deleted. Example: "5,7", where 5 has HAB rows
    ''' and is still open and 7 is open in a form: 5 is closed after the second confirmation, 7 is
    ''' skipped, and the result is True.
    ''' </summary>
    Public Shared Function Delete(ByVal pIDs As String) As Boolean
        Dim bolResult As Boolean = False
        Dim arrID() As String = Split(pIDs, ",")
        For ix As Integer = 0 To UBound(arrID)
            ' Each list element is converted implicitly to Integer, so an empty element (such as
            ' one left by a trailing comma) or a non-numeric element throws here.
            Dim ID_Kopf As Integer = arrID(ix)
            If c_mdiRun.RunF_Auftrage_isOpen(ID_Kopf) = False Then
                ' The yes/no question is asked once per ID, so a list of three IDs can prompt
                ' three times.
                If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.MB_YesNo, "", "") = MsgBoxResult.Yes Then
                    ' If the lock is not granted, this ID is left untouched and the loop
                    ' continues.
                    If C_Lock.LockOn("ID_AUFTRAG_KOPF", ID_Kopf) = True Then
                        ' The inner join returns a row only when at least one HAB row points to
                        ' this header; that row's date then tells whether the header is already
                        ' closed.
                        Dim dtAbpg As DataTable = C_Data.Table("SELECT TOP 1 AUFTRAG_KOPF.DATUM_ABSCHLIESEN FROM AUFTRAG_KOPF INNER JOIN HAB ON HAB.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID WHERE AUFTRAG_KOPF.ID = " & ID_Kopf)
                        If dtAbpg.Rows.Count > 0 Then
                            ' A header with HAB rows is never deleted here: if it is still open it
                            ' may only be closed after a second confirmation, and if it is already
                            ' closed an error message is shown.
                            If IsDBNull(dtAbpg.Rows(0)(0)) Then
                                If C_MssgBox.Meldung("SI-AU-02", ucMssgBoxTyp.MB_YesNo, "", "") = MsgBoxResult.Yes Then
                                    C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF SET DATUM_ABSCHLIESEN = GETDATE(),ID_USERS_ABSCHLIESEN = " & C_SharedData.ID_User & " WHERE ID = " & ID_Kopf)
                                    bolResult = True
                                End If
                            Else
                                C_MssgBox.Meldung("FE-AU-03", ucMssgBoxTyp.MB_FatalError, "", "")
                            End If
                        Else
                            ' The delete procedure runs inside a transaction; on an exception the
                            ' message text is shown and the transaction is rolled back, so
                            ' bolResult stays unchanged for this ID.
                            C_Data.BeginTransaction()
                            Try
                                C_Data.ExecuteSQL("wfp_AUFTRAG_KOPF_DEL", C_Data.ParBindInt32("pIdAuftragKopf", ID_Kopf))
                                C_Data.Commit()
                                bolResult = True
                            Catch ex As Exception
                                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.MB_FatalError, "", "")
                                C_Data.Rollback()
                            End Try
                        End If
                        dtAbpg = Nothing
                        ' The lock is released after either branch, so the next caller can lock
                        ' this header again.
                        C_Lock.LockOff("ID_AUFTRAG_KOPF", ID_Kopf)
                    End If
                End If
            End If

        Next
        Return bolResult


    End Function
    ''' <summary>
    ''' Sets or clears the closed state of one header. If the row exists, the change stamp is
    ''' written first in every case, even when the state does not change. Returns True only when the
    ''' state actually flips: closing an open header, or reopening a closed one. Returns False for a
    ''' missing row or a header already in the requested state. Example: bolAbgeschlossen = False on
    ''' an open header updates DATUM_ANDERUNG and returns False.
    ''' </summary>
    Public Shared Function SetAbschliessen(ByVal ID_Auftrag_Kopf As Integer,
                                           ByVal bolAbgeschlossen As Boolean) As Boolean
        Dim dtAbschluss As DataTable = C_Data.Table("SELECT DATUM_ABSCHLIESEN FROM AUFTRAG_KOPF WHERE ID = " & ID_Auftrag_Kopf)
        If dtAbschluss.Rows.Count > 0 Then
            ' The Integer ID is passed to a String parameter, so it becomes its decimal text and
            ' lands in the IN list as "IN (42)".
            AUFTRAG_KOPF_ANDERUNG(ID_Auftrag_Kopf)
            If bolAbgeschlossen = True And IsDBNull(dtAbschluss.Rows(0)("DATUM_ABSCHLIESEN")) Then
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF SET DATUM_ABSCHLIESEN = GETDATE(),ID_USERS_ABSCHLIESEN = " & _
                                                    C_SharedData.ID_User & " WHERE ID = " & ID_Auftrag_Kopf)
                Return True
            ElseIf bolAbgeschlossen = False And IsDBNull(dtAbschluss.Rows(0)("DATUM_ABSCHLIESEN")) = False Then
                ' Reopening clears both the close date and the closing user, so a later close
                ' stamps them again.
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF SET DATUM_ABSCHLIESEN = NULL,ID_USERS_ABSCHLIESEN = NULL WHERE ID = " & ID_Auftrag_Kopf)
                Return True
            End If
        End If
        dtAbschluss = Nothing
        Return False
    End Function

    ''' <summary>
    ''' pIDs_AUFTRAG_KOPF is placed as-is inside IN (...), so it may hold one ID or a
    ''' comma-separated list, and all listed rows get the same user and server time.
    ''' </summary>
    Public Shared Sub AUFTRAG_KOPF_ANDERUNG(ByVal pIDs_AUFTRAG_KOPF As String)
        C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE() " & _
         " WHERE ID IN (" & pIDs_AUFTRAG_KOPF & ")")
    End Sub

    ''' <summary>
    ''' Returns a fixed list of three-element arrays {localized caption, control name, group tag}.
    ''' The order of the list is the order of the Add calls, not the order of the IDs in the load
    ''' string. Every key looked up must appear in the string passed to LoadColString, because
    ''' indexing a VB Collection with a missing key throws.
    ''' </summary>
    Public Shared Function Eingabe_Feld() As ArrayList
        Dim cLoc As Collection = C_Loc.LoadColString(0, _
        "340,949,950,328,1558,1559,1560,1562,1563,1564,1566,1567,91,2091,2092,2280,2281" & _
        ",1568,1569,564,565" & _
        ",4755,4756,4757,4758,4759,4761,4762,4763,4764,4765,4766,4767,4768,4769,4770,4771,4772,4773,4774,4775,4483", "")

        Dim al As New ArrayList
        ' tn is copied into each array as it is added; reassigning it before the WO and FREI
        ' blocks changes the group only for the entries that follow.
        Dim tn As String = "KOPF"
        al.Add(New Object() {cLoc("1558"), "uchAftraggeber", tn})
        al.Add(New Object() {cLoc("1559"), "uchAnsprechperson", tn})
        al.Add(New Object() {cLoc("1560"), "uchRechnungAn", tn})
        al.Add(New Object() {cLoc("1562"), "ucrBeschreibung", tn})
        al.Add(New Object() {cLoc("1563"), "ucrInterneNotiz", tn})
        al.Add(New Object() {cLoc("1564"), "uchInterZust", tn})
        al.Add(New Object() {cLoc("1566"), "ucdKontakt", tn})
        al.Add(New Object() {cLoc("1567"), "ucdBesichtigung", tn})
        al.Add(New Object() {cLoc("91"), "uchACLorg", tn})
        al.Add(New Object() {cLoc("2091"), "ucdDatumVon", tn})
        al.Add(New Object() {cLoc("2092"), "ucdDatumBis", tn})
        al.Add(New Object() {cLoc("2280"), "uchPrioritat", tn})
        al.Add(New Object() {cLoc("2281"), "uchStatus", tn})
        al.Add(New Object() {cLoc("4483"), "uchAuftragsart", tn})
        al.Add(New Object() {cLoc("1568"), "uctAuftragSort", tn})
        al.Add(New Object() {cLoc("1569"), "uchMaschine", tn})
        al.Add(New Object() {cLoc("564"), "uctGeoPositionLat", tn})
        al.Add(New Object() {cLoc("565"), "uctGeoPositionLong", tn})

        tn = "WO"
        al.Add(New Object() {cLoc("340"), "uchNA", tn})
        al.Add(New Object() {cLoc("949"), "uchKalamitat", tn})
        al.Add(New Object() {cLoc("950"), "uchQuasator", tn})
        al.Add(New Object() {cLoc("328"), "uchGemarkung", tn})

        tn = "FREI"
        al.Add(New Object() {cLoc("4755"), "ucdFreiDatum1", tn})
        al.Add(New Object() {cLoc("4756"), "ucdFreiDatum2", tn})
        al.Add(New Object() {cLoc("4757"), "ucdFreiDatum3", tn})
        al.Add(New Object() {cLoc("4758"), "ucdFreiDatum4", tn})
        al.Add(New Object() {cLoc("4759"), "ucdFreiDatum5", tn})
        al.Add(New Object() {cLoc("4771"), "uchRelTable1", tn})
        al.Add(New Object() {cLoc("4772"), "uchRelTable2", tn})
        al.Add(New Object() {cLoc("4773"), "uchRelTable3", tn})
        al.Add(New Object() {cLoc("4774"), "uchRelTable4", tn})
        al.Add(New Object() {cLoc("4775"), "uchRelTable5", tn})
        al.Add(New Object() {cLoc("4761"), "ucnFreiNum1", tn})
        al.Add(New Object() {cLoc("4762"), "ucnFreiNum2", tn})
        al.Add(New Object() {cLoc("4763"), "ucnFreiNum3", tn})
        al.Add(New Object() {cLoc("4764"), "ucnFreiNum4", tn})
        al.Add(New Object() {cLoc("4765"), "ucnFreiNum5", tn})
        al.Add(New Object() {cLoc("4766"), "uctFreiText1", tn})
        al.Add(New Object() {cLoc("4767"), "uctFreiText2", tn})
        al.Add(New Object() {cLoc("4768"), "uctFreiText3", tn})
        al.Add(New Object() {cLoc("4769"), "uctFreiText4", tn})
        al.Add(New Object() {cLoc("4770"), "uctFreiText5", tn})

        Return al

    End Function

    ''' <summary>
    ''' Copies the header ID_AUFTRAG_KOPF_Source and returns the new header ID, or 0 if the user
    ''' cancels the number dialog. Nothing is written to the database before the dialog is
    ''' confirmed. ParentForm is used only to own the wait dialog.
    ''' </summary>
    Public Function Kopie(ByVal ID_AUFTRAG_KOPF_Source As Integer,
                          ByRef ParentForm As Form) As Integer

        Dim pIDAuftragKopfCopy As Integer = 0

        ' Clearing the cache makes UpdateFields read each table's current columns again for this
        ' copy.
        alMem.Clear()
        Dim pIdAcl As Integer = 0
        Dim dtTmpAl As DataTable = C_Data.Table("SELECT ID_ACL_ORG FROM AUFTRAG_KOPF WHERE ID = " & ID_AUFTRAG_KOPF_Source)
        ' Prefixing "0" turns a NULL organisation into "0" and a value such as "12" into "012",
        ' which both convert to an Integer (0 and 12).
        If dtTmpAl.Rows.Count <> 0 Then pIdAcl = "0" & dtTmpAl.Rows(0)("ID_ACL_ORG").ToString
        dtTmpAl = Nothing

        Dim bolFOK As Boolean = False
        Dim cGen As New C_GenNr("AUFTRAG")
        Dim ucNummer As New ucText

        Dim pStrSqlSel As String = "cust_wfp_AUFTRAG_KOPF_NUMMER_SEL"
        Dim arSqlPar(1) As Microsoft.Data.SqlClient.SqlParameter
        Dim dt As DataTable
        arSqlPar(0) = C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)
        arSqlPar(1) = C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)
        ' The procedure may supply a preset number for the current user and ACL. If it returns a
        ' non-empty value, that value becomes the editable default and bolFOK selects the direct
        ' uniqueness check below. Otherwise the C_GenNr generator fills ucNummer for the source's
        ' organisation.
        dt = C_Data.Table(pStrSqlSel, arSqlPar)
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)(0).ToString <> "" Then
            ucNummer.Value = dt.Rows(0)(0).ToString
            ucNummer.ValueLock = False
            bolFOK = True
        Else
            cGen.gen(ucNummer, pIdAcl)
        End If
        dt = Nothing

        ' The dialog is skipped only when a number exists and is locked; since the preset-number
        ' path sets ValueLock to False, that path always shows the dialog.
        If ucNummer.Value = "" Or ucNummer.ValueLock = False Then

            Dim clocN As Collection = C_Loc.LoadColString(0, "1556", "")
            ucNummer.ValueCaption = clocN("1556")
            ucNummer.ValueMaxLenght = 15

            Dim arTmp As String = ucNummer.Value
            With New F_InputBox
                ' The loop repeats until a number passes its check; cancelling disposes the dialog
                ' and returns 0 before any row is created.
                While True
                    If Not .Run("", ucNummer.ValueCaption, arTmp, "", 15) Then
                        .Dispose()
                        Return 0
                    End If
                    ucNummer.Value = arTmp
                    If bolFOK = True Then
                        ' With a preset number, an empty entry is rejected and the user is asked
                        ' again.
                        If arTmp = "" Then
                            C_MssgBox.Meldung("FE-GL-49{" & ucNummer.ValueCaption & "}", ucMssgBoxTyp.MB_FatalError, "", "")
                        Else
                            Dim sqlS As String = ""
                            Dim sqlW As String = ""
                            ' When the source has an organisation and option AUFTRAG_NR_ORG is 1,
                            ' the duplicate check is limited by the selection for that
                            ' organisation. Otherwise the number must be unique across all of
                            ' AUFTRAG_KOPF.
                            If pIdAcl <> 0 AndAlso C_Optionen.GetNumber("AUFTRAG_NR_ORG") = 1 Then
                                C_Selection.MainFromWhere("AUFTRAGE", sqlS, sqlW, pIdAcl)
                            Else
                                sqlS = "AUFTRAG_KOPF"
                                sqlW = ""
                            End If
                            ' Single quotes are doubled so the number can sit inside the SQL
                            ' literal; zero matching rows means the number is free and the loop
                            ' ends.
                            If C_Data.Table("SELECT AUFTRAG_KOPF.ID FROM " & sqlS & " WHERE AUFTRAG_KOPF.NUMMER = '" & Replace(arTmp, "'", "''") & "'" & IIf(sqlW = "", "", " AND " & sqlW)).Rows.Count = 0 Then
                                Exit While
                            Else
                                C_MssgBox.Meldung("FE-GL-02", ucMssgBoxTyp.MB_FatalError, "", "")
                            End If
                        End If
                    Else
                        ' Without a preset number, the generator's own Check decides; while it
                        ' fails the dialog is shown again.
                        If cGen.Check(True, True, pIdAcl) Then Exit While
                    End If
                End While
                .Dispose()
            End With
        End If

        ' The wait dialog stays up until CloseForm just before the new ID is returned.
        WaitFormDialog.ShowForm(ParentForm, "Bitte warten ...", "Dateninitialisierung...")
        Dim pID_GEO_POSITION As Integer = 0
        Dim StrMaxName As String = "~" & C_SharedData.ID_User
        ' Rows(0) assumes the source header exists; its NAME becomes the base for the copy's name.
        Dim dtTemp As DataTable = C_Data.Table("SELECT ID_GEO_POSITION, NAME FROM AUFTRAG_KOPF WHERE ID = " & ID_AUFTRAG_KOPF_Source)
        StrMaxName = dtTemp.Rows(0)("NAME").ToString
        ' The source's geo position is duplicated into a new GEO_POSITION row, and OUTPUT
        ' INSERTED.ID returns the new ID. This gives the copy its own position instead of sharing
        ' one; if no row is inserted, pID_GEO_POSITION stays 0.
        If dtTemp.Rows(0)("ID_GEO_POSITION").ToString <> "" Then
            Dim dtGP As DataTable
            dtGP = C_Data.Table("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG, GEO ) " & _
             " OUTPUT INSERTED.ID " & _
             " SELECT " & C_SharedData.ID_User & "," & _
              C_SharedData.ID_User & ",GETDATE(),GETDATE(), GEO " & _
             " FROM GEO_POSITION WHERE ID = 0" & dtTemp.Rows(0)("ID_GEO_POSITION").ToString)
            If dtGP.Rows.Count > 0 Then pID_GEO_POSITION = dtGP.Rows(0)(0)
            dtGP = Nothing
        End If
        dtTemp = Nothing

        ' The code relies on this call to create the row and set pIDAuftragKopfCopy, which is used
        ' as the new ID from here on. The name gets " (Kopie)" unless that would pass 50
        ' characters, in which case " (*)" is used and the result is cut to 50. Example: a
        ' 45-character name plus " (Kopie)" would be 53 characters, so the name ends in " (*)" and
        ' is 49 characters long.
        LanviVo.C_Layout.ExecuteFormatSQL("AUFTRAG_KOPF", "ID", pIDAuftragKopfCopy,
                                      New Object(,) {{"NUMMER", ucNummer},
                                                     {"NAME", Left(StrMaxName & If(Len(StrMaxName & " (Kopie)") > 50, " (*)", " (Kopie)"), 50)},
                                                     {"ID_ACL", C_SharedData.ID_ACL},
                                                     {"ID_USERS", C_SharedData.ID_User},
                                                     {"ID_USERS_ANDERUNG", C_SharedData.ID_User}})
        ' The header is joined to the source under alias A, and every column from UpdateFields is
        ' set to A's value. The geo position is set only when a new geo row was created above.
        C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF SET " & UpdateFields("AUFTRAG_KOPF") &
                          IIf(pID_GEO_POSITION = 0, "", ",ID_GEO_POSITION = " & pID_GEO_POSITION) &
                          " FROM AUFTRAG_KOPF" &
                          " INNER JOIN AUFTRAG_KOPF A ON A.ID = " & ID_AUFTRAG_KOPF_Source &
                          " WHERE AUFTRAG_KOPF.ID = " & pIDAuftragKopfCopy)

        ' Runs after the header copy so the copied references are checked against the current
        ' selections and flags before the child rows follow.
        Check_Aufrag_Kopf(pIDAuftragKopfCopy)

        ' UpdateFields returns ",COL1,COL2,…" with a leading comma, so the same string follows
        ' both the column ID_AUFTRAG_KOPF and the new ID literal. Only address rows whose address
        ' is not flagged UNZULASSIG and has a category of type ARBEI are copied.
        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_ADR_ARB (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_ADR_ARB") & ")" &
                          " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_ADR_ARB") &
                          " FROM AUFTRAG_ADR_ARB" &
                          " WHERE ID IN (" &
                          "SELECT AUFTRAG_ADR_ARB.ID" &
                          " FROM AUFTRAG_ADR_ARB" &
                          " INNER JOIN ADR ON ADR.ID = AUFTRAG_ADR_ARB.ID_ADR AND ADR.UNZULASSIG = 0" &
                          " INNER JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" &
                          " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS And T_KAT_ADRESS.TYP = 'ARBEI'" &
                          " WHERE AUFTRAG_ADR_ARB.ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source & ")")

        ' Machine-book links are copied when the machine book's UNZULASSIG is 0 or NULL.
        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_MASCHINENBUCH (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_MASCHINENBUCH") & ")" &
                          " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_MASCHINENBUCH") &
                          " FROM AUFTRAG_MASCHINENBUCH" &
                          " WHERE ID IN (" &
                          "SELECT AUFTRAG_MASCHINENBUCH.ID" &
                          " FROM AUFTRAG_MASCHINENBUCH" &
                          " INNER JOIN MASCHINENBUCH ON AUFTRAG_MASCHINENBUCH.ID_MASCHINENBUCH = MASCHINENBUCH.ID AND ISNULL(MASCHINENBUCH.UNZULASSIG,0) = 0" &
                          " WHERE AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source & ")")

        ' Wage-type links are copied only for types that are allowed and have MASCHINEN = 0.
        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_T_KLR_LOHNARTEN (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_T_KLR_LOHNARTEN") & ")" &
                 " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_T_KLR_LOHNARTEN") &
                          " FROM AUFTRAG_T_KLR_LOHNARTEN" &
                          " WHERE ID IN (" &
                          "SELECT AUFTRAG_T_KLR_LOHNARTEN.ID" &
                          " FROM AUFTRAG_T_KLR_LOHNARTEN" &
                          " INNER JOIN T_KLR_LOHNARTEN ON AUFTRAG_T_KLR_LOHNARTEN.ID_T_KLR_LOHNARTEN = T_KLR_LOHNARTEN.ID AND T_KLR_LOHNARTEN.UNZULASSIG = 0 AND T_KLR_LOHNARTEN.MASCHINEN = 0" &
                          " WHERE AUFTRAG_T_KLR_LOHNARTEN.ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source & ")")

        ' The following T_KLR link tables are each copied only for referenced entries with
        ' UNZULASSIG = 0.
        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_T_KLR_KOSTENTRAEGER (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_T_KLR_KOSTENTRAEGER") & ")" &
                 " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_T_KLR_KOSTENTRAEGER") &
                          " FROM AUFTRAG_T_KLR_KOSTENTRAEGER" &
                          " WHERE ID IN (" &
                          "Select AUFTRAG_T_KLR_KOSTENTRAEGER.ID" &
                          " From AUFTRAG_T_KLR_KOSTENTRAEGER" &
                          " INNER JOIN T_KLR_KOSTENTRAEGER ON AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID AND T_KLR_KOSTENTRAEGER.UNZULASSIG = 0" &
                          " WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source & ")")

        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_T_KLR_TAETIGKEIT (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_T_KLR_TAETIGKEIT") & ")" &
                         " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_T_KLR_TAETIGKEIT") &
                          " FROM AUFTRAG_T_KLR_TAETIGKEIT" &
                          " WHERE ID IN (" &
                          "Select AUFTRAG_T_KLR_TAETIGKEIT.ID" &
                          " From AUFTRAG_T_KLR_TAETIGKEIT" &
                          " INNER JOIN T_KLR_TAETIGKEIT ON AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = T_KLR_TAETIGKEIT.ID AND T_KLR_TAETIGKEIT.UNZULASSIG = 0" &
                          " WHERE AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source & ")")

        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_T_KLR_KOSTENART (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_T_KLR_KOSTENART") & ")" &
                         " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_T_KLR_KOSTENART") &
                          " FROM AUFTRAG_T_KLR_KOSTENART" &
                          " WHERE ID IN (" &
                          "Select AUFTRAG_T_KLR_KOSTENART.ID" &
                          " From AUFTRAG_T_KLR_KOSTENART" &
                          " INNER JOIN T_KLR_KOSTENART ON AUFTRAG_T_KLR_KOSTENART.ID_T_KLR_KOSTENART = T_KLR_KOSTENART.ID AND T_KLR_KOSTENART.UNZULASSIG = 0" &
                          " WHERE AUFTRAG_T_KLR_KOSTENART.ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source & ")")


        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_T_KLR_BETRIEBSNR (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_T_KLR_BETRIEBSNR") & ")" &
                          " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_T_KLR_BETRIEBSNR") &
                          " FROM AUFTRAG_T_KLR_BETRIEBSNR" &
                          " WHERE ID IN (" &
                          "Select AUFTRAG_T_KLR_BETRIEBSNR.ID" &
                          " From AUFTRAG_T_KLR_BETRIEBSNR" &
                          " INNER JOIN T_KLR_BETRIEBSNR ON AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID AND T_KLR_BETRIEBSNR.UNZULASSIG = 0" &
                          " WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source & ")")

        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_T_KLR_PROJEKT (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_T_KLR_PROJEKT") & ")" &
                          " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_T_KLR_PROJEKT") &
                          " FROM AUFTRAG_T_KLR_PROJEKT" &
                          " WHERE ID IN (" &
                          "Select AUFTRAG_T_KLR_PROJEKT.ID" &
                          " From AUFTRAG_T_KLR_PROJEKT" &
                          " INNER JOIN T_KLR_PROJEKT ON AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID AND T_KLR_PROJEKT.UNZULASSIG = 0" &
                          " WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source & ")")

        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_T_KLR_ERLOESGRUPPE (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_T_KLR_ERLOESGRUPPE") & ")" &
                          " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_T_KLR_ERLOESGRUPPE") &
                          " FROM AUFTRAG_T_KLR_ERLOESGRUPPE" &
                          " WHERE ID IN (" &
                          "Select AUFTRAG_T_KLR_ERLOESGRUPPE.ID" &
                          " From AUFTRAG_T_KLR_ERLOESGRUPPE" &
                          " INNER JOIN T_KLR_ERLOESGRUPPE ON AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID AND T_KLR_ERLOESGRUPPE.UNZULASSIG = 0" &
                          " WHERE AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source & ")")

        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_WARENKATALOG (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_WARENKATALOG") & ")" &
                          " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_WARENKATALOG") &
                          " FROM AUFTRAG_WARENKATALOG" &
                          " WHERE ID IN (" &
                          "SELECT AUFTRAG_WARENKATALOG.ID" &
                          " FROM AUFTRAG_WARENKATALOG" &
                          " INNER JOIN WARENKATALOG ON AUFTRAG_WARENKATALOG.ID_WARENKATALOG = WARENKATALOG.ID AND WARENKATALOG.UNZULASSIG = 0" &
                          " WHERE AUFTRAG_WARENKATALOG.ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source & ")")

        ' Prices, service addresses, the QUASATOR link, free fields and billing data are copied
        ' without any filter.
        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_T_KAT_PREISE (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_T_KAT_PREISE") & ")" &
                          " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_T_KAT_PREISE") &
                          " FROM AUFTRAG_T_KAT_PREISE" &
                          " WHERE ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source)

        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_ADR_DIENST (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_ADR_DIENST") & ")" &
                  " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_ADR_DIENST") &
                  " FROM AUFTRAG_ADR_DIENST" &
                  " WHERE ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source)

        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_T_QUASATOR (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_T_QUASATOR") & ")" &
                  " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_T_QUASATOR") &
                  " FROM AUFTRAG_T_QUASATOR" &
                  " WHERE ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source)

        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_KOPF_FREE (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_KOPF_FREE") & ")" &
                  " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_KOPF_FREE") &
                  " FROM AUFTRAG_KOPF_FREE" &
                  " WHERE ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source)

        C_Data.ExecuteSQL("INSERT INTO AUFTRAG_RECH_DATA (ID_AUFTRAG_KOPF" & UpdateFields("AUFTRAG_RECH_DATA") & ")" &
                 " SELECT " & pIDAuftragKopfCopy & UpdateFields("AUFTRAG_RECH_DATA") &
                 " FROM AUFTRAG_RECH_DATA" &
                 " WHERE ID_AUFTRAG_KOPF = " & ID_AUFTRAG_KOPF_Source)

        ' The procedure gets both the original and the new ID for whatever further copying it does
        ' in the database.
        C_Data.ExecuteSQL("cust_wfp_AUFTRAG_KOPF_COPY", C_Data.ParBindInt32("pID_AUFTRAG_KOPF_ORIGINAL", ID_AUFTRAG_KOPF_Source),
                          C_Data.ParBindInt32("pID_AUFTRAG_KOPF_NEW", pIDAuftragKopfCopy))

        WaitFormDialog.CloseForm()

        Return pIDAuftragKopfCopy
    End Function

    ''' <summary>
    ''' Builds a single SELECT made of scalar subqueries, one for each reference that is filled in.
    ''' Each subquery returns the ID only if it still passes its filter: the user's ACL selection
    ''' for addresses, or UNZULASSIG = 0 for lookup tables. Every subquery is aliased with its
    ''' column name, so each result column maps back to the header column. Example: priority 3 is
    ''' now UNZULASSIG = 1, its subquery yields NULL, and the update sets ID_T_AUFTRAG_PRIORITAT =
    ''' NULL.
    ''' </summary>
    Private Shared Sub Check_Aufrag_Kopf(ByVal ID_Auftrag_Kopf As Integer)
        Dim sqlStrSet As String = ""
        Dim sqlStrFrom As String = ""
        Dim sqlStrWhere As String = ""

        ' Rows(0) assumes the header exists; ToString on a NULL column gives "", which marks an
        ' empty reference.
        Dim dtr As DataRow = C_Data.Table("SELECT ID_ADR_AUFTRAGGEBER,ID_ADR_ANSPRECH,ID_ADR_RECHNUNG,ID_ADR_INTER_ZUSTAND,ID_T_AUFTRAG_PRIORITAT,ID_T_AUFTRAG_STATUS,ID_MASCHINENBUCH FROM AUFTRAG_KOPF WHERE ID = " & ID_Auftrag_Kopf).Rows(0)
        If dtr("ID_ADR_AUFTRAGGEBER").ToString <> "" Then
            ' MainFromWhere overwrites sqlStrFrom and sqlStrWhere on every call, so each branch
            ' uses only the selection it just loaded.
            C_Selection.MainFromWhere("ADR_WALDB_KUNDE_HELP", sqlStrFrom, sqlStrWhere, C_SharedData.ID_ACL)
            sqlStrSet = sqlStrSet & IIf(sqlStrSet = "", "", ",") &
                                    "(Select top 1 ADR.ID FROM " & sqlStrFrom & " WHERE ADR.ID = " & dtr("ID_ADR_AUFTRAGGEBER") & IIf(sqlStrWhere = "", "", " AND " & sqlStrWhere) & ") ID_ADR_AUFTRAGGEBER"
        End If

        If dtr("ID_ADR_ANSPRECH").ToString <> "" Then
            C_Selection.MainFromWhere("ADR_WALDB_KUNDE_ANSPP_HELP", sqlStrFrom, sqlStrWhere, C_SharedData.ID_ACL)
            sqlStrSet = sqlStrSet & IIf(sqlStrSet = "", "", ",") &
                                    "(Select top 1 ADR.ID FROM " & sqlStrFrom & " WHERE ADR.ID = " & dtr("ID_ADR_ANSPRECH") & IIf(sqlStrWhere = "", "", " AND " & sqlStrWhere) & ") ID_ADR_ANSPRECH"
        End If

        If dtr("ID_ADR_RECHNUNG").ToString <> "" Then
            C_Selection.MainFromWhere("ADR_WALDB_KUNDE_HELP", sqlStrFrom, sqlStrWhere, C_SharedData.ID_ACL)
            sqlStrSet = sqlStrSet & IIf(sqlStrSet = "", "", ",") &
                                    "(Select top 1 ADR.ID FROM " & sqlStrFrom & " WHERE ADR.ID = " & dtr("ID_ADR_RECHNUNG") & IIf(sqlStrWhere = "", "", " AND " & sqlStrWhere) & ") ID_ADR_RECHNUNG"
        End If

        If dtr("ID_ADR_INTER_ZUSTAND").ToString <> "" Then
            C_Selection.MainFromWhere("ADR_ARBEI_HELP", sqlStrFrom, sqlStrWhere, C_SharedData.ID_ACL)
            sqlStrSet = sqlStrSet & IIf(sqlStrSet = "", "", ",") &
                                    "(Select top 1 ADR.ID FROM " & sqlStrFrom & " WHERE ADR.ID = " & dtr("ID_ADR_INTER_ZUSTAND") & IIf(sqlStrWhere = "", "", " AND " & sqlStrWhere) & ") ID_ADR_INTER_ZUSTAND"
        End If

        If dtr("ID_T_AUFTRAG_PRIORITAT").ToString <> "" Then
            sqlStrSet = sqlStrSet & IIf(sqlStrSet = "", "", ",") &
                                    "(SELECT ID FROM T_AUFTRAG_PRIORITAT WHERE UNZULASSIG=0 AND ID = " & dtr("ID_T_AUFTRAG_PRIORITAT") & ") ID_T_AUFTRAG_PRIORITAT"
        End If

        If dtr("ID_T_AUFTRAG_STATUS").ToString <> "" Then
            sqlStrSet = sqlStrSet & IIf(sqlStrSet = "", "", ",") &
                                    "(SELECT ID FROM T_AUFTRAG_STATUS WHERE UNZULASSIG=0 AND ID = " & dtr("ID_T_AUFTRAG_STATUS") & ") ID_T_AUFTRAG_STATUS"
        End If

        If dtr("ID_MASCHINENBUCH").ToString <> "" Then
            sqlStrSet = sqlStrSet & IIf(sqlStrSet = "", "", ",") &
                                    "(SELECT ID FROM MASCHINENBUCH WHERE UNZULASSIG=0 AND ID = " & dtr("ID_MASCHINENBUCH") & ") ID_MASCHINENBUCH"
        End If

        ' When no reference is filled in, no query runs.
        If sqlStrSet <> "" Then
            Dim sqlStr As String = "SELECT " & sqlStrSet
            Dim dt As DataTable = C_Data.Table(sqlStr)
            sqlStr = ""
            For ix = 0 To dt.Columns.Count - 1
                ' DBNull.ToString is "", so an empty result means the reference failed its filter
                ' and is cleared.
                If dt.Rows(0)(ix).ToString = "" Then
                    sqlStr = sqlStr & IIf(sqlStr = "", "", ",") & dt.Columns(ix).ColumnName & " = NULL"
                End If
            Next
            dt = Nothing
            If sqlStr <> "" Then
                C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF SET " & sqlStr & " WHERE ID = " & ID_Auftrag_Kopf)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns a cached string if present. For AUFTRAG_KOPF it returns "COL = A.COL" pairs joined
    ''' by commas with no leading comma, for use in an UPDATE. For the listed child tables it
    ''' returns ",COL1,COL2,…" with a leading comma, for INSERT … SELECT. Any other table name
    ''' yields "", which is cached as well.
    ''' </summary>
    Private Function UpdateFields(ByVal tbl As String) As String
        Dim i As Integer
        For i = 0 To alMem.Count - 1
            If alMem(i)(0) = tbl Then
                Return alMem(i)(1)
            End If
        Next
        Dim sqlStr As String = ""
        Select Case tbl
            Case "AUFTRAG_KOPF"
                ' TOP 0 returns the column schema without any rows.
                Dim dt As DataTable = C_Data.Table("SELECT TOP 0 * FROM " & tbl)
                For ix = 0 To dt.Columns.Count - 1
                    ' The empty cases leave columns out of the copy: the identity, the fields set
                    ' by ExecuteFormatSQL, the geo position set separately, and the creation,
                    ' first-contact and closing fields that start fresh on the copy.
                    Select Case dt.Columns(ix).ColumnName
                        Case "ID"
                        Case "NUMMER"
                        Case "NAME"
                        Case "ID_ACL"
                        Case "ID_USERS"
                        Case "ID_USERS_ANDERUNG"
                        Case "DATUM"
                        Case "DATUM_ANDERUNG"
                        Case "DATUM_1_BEARBEITUNG"
                        Case "DATUM_1_KONTAKT"
                        Case "DATUM_1_BESICHTIGUNG"
                        Case "ID_GEO_POSITION"
                        Case "DATUM_ABSCHLIESEN"
                        Case "ID_USERS_ABSCHLIESEN"
                        Case "ROW_VERSION"
                        Case Else
                            sqlStr = sqlStr & IIf(sqlStr = "", "", ",") & dt.Columns(ix).ColumnName & " = A." & dt.Columns(ix).ColumnName
                    End Select
                Next
                dt = Nothing

            Case "AUFTRAG_ADR_ARB",
                 "AUFTRAG_MASCHINENBUCH",
                 "AUFTRAG_T_KLR_LOHNARTEN",
                 "AUFTRAG_T_KLR_KOSTENTRAEGER",
                 "AUFTRAG_T_KLR_TAETIGKEIT",
                 "AUFTRAG_T_KLR_KOSTENART",
                 "AUFTRAG_T_KLR_BETRIEBSNR",
                 "AUFTRAG_T_KLR_PROJEKT",
                 "AUFTRAG_T_KLR_ERLOESGRUPPE",
                 "AUFTRAG_WARENKATALOG",
                 "AUFTRAG_T_KAT_PREISE",
                 "AUFTRAG_ADR_DIENST",
                 "AUFTRAG_T_QUASATOR",
                 "AUFTRAG_KOPF_FREE",
                 "AUFTRAG_RECH_DATA"
                Dim dt As DataTable = C_Data.Table("SELECT TOP 0 * FROM " & tbl)
                For ix = 0 To dt.Columns.Count - 1
                    Select Case dt.Columns(ix).ColumnName
                        ' ID and ID_AUFTRAG_KOPF are excluded because the new row gets its own
                        ' identity and the new header ID.
                        Case "ID"
                        Case "ID_AUFTRAG_KOPF"
                        Case Else
                            sqlStr = sqlStr & "," & dt.Columns(ix).ColumnName
                    End Select
                Next
                dt = Nothing
        End Select
        ' Results are stored per table, so Kopie's repeated calls for the same table during one
        ' copy reuse the string.
        alMem.Add(New String() {tbl, sqlStr})
        Return sqlStr
    End Function

    ''' <summary>
    ''' Builds report table rows for the goods of one header and type. Element 0 is the header row,
    ''' followed by one row per data row. FixCols returns the number of fixed trailing columns still
    ''' shown.
    ''' </summary>
    Public Shared Function GenTabrowWaren(ByVal ID_KOPF As Integer, ByVal strTyp As String, ByRef FixCols As Integer) As XRTableRow()
        Dim ID_KOPF_WAREN As Integer = 0
        ' ID_KOPF_WAREN stays 0 when the header has no goods record of this type.
        Dim dtR As DataTable = C_Data.Table("SELECT AUFTRAG_KOPF_WAREN.ID  FROM AUFTRAG_KOPF_WAREN  WHERE AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF=0" & ID_KOPF & " AND TYP = '" & Replace(strTyp, "'", "''") & "'")
        If dtR.Rows.Count > 0 Then ID_KOPF_WAREN = dtR.Rows(0)("ID").ToString
        dtR = Nothing

        Dim cColLoc As String = "107;112;106;126;125;114"  'Einheit,Nummer,Menge,Punktuell,BestEinheit,BestMenge

        Dim strSource As String = "AUFTRAGE"

        Dim sStrColId As String
        Dim sBolSum As Boolean
        Dim sIntMaxSetBox As Integer

        Dim cCModule As ModuleConfig = C_Gen.FillModuleColumns(strSource, "")
        dtR = C_Data.Table("SELECT CONFIG_WAREN FROM AUFTRAG_KOPF_WAREN WHERE ID  = " & ID_KOPF_WAREN)
        ' CONFIG_WAREN has the form "columns|sum flag|max". Example: "105;103|1|4" gives columns
        ' "105;103", sum True and max 4. ReDim Preserve pads the array to three entries, so
        ' "105;103" alone gives sum False and, through "0" & Nothing, max 0.
        If dtR.Rows.Count = 0 OrElse IsDBNull(dtR.Rows(0)(0)) Then
            sStrColId = "105;103" 'Bezeichnung,Menge
            sBolSum = False
            sIntMaxSetBox = 0
        Else
            Dim t1() As String = Split(dtR.Rows(0)(0), "|")
            ReDim Preserve t1(2)
            sStrColId = t1(0)
            sBolSum = t1(1) = "1"
            sIntMaxSetBox = "0" & t1(2)
        End If
        dtR = Nothing

        Dim tabHead(0) As XRTableRow
        tabHead(0) = New XRTableRow
        Dim alFormatSet As New ArrayList
        ' The configured columns come first and the six fixed ones follow. Example: "105;103"
        ' becomes 8 entries, "105;103;107;112;106;126;125;114".
        Dim arColSel() As String = Split(sStrColId & IIf(cColLoc = "", "", IIf(sStrColId = "", "", ";") & cColLoc), ";")

        Dim strColCaption As New ArrayList

        If arColSel.Length = 1 AndAlso arColSel(0) = "" Then
            Return tabHead

        End If

        ' Only columns known to GetColumn are kept, and the format strings are added in step, so
        ' alFormatSet(i) always belongs to strColCaption(i).
        For ix As Integer = 0 To UBound(arColSel)
            Dim strHTSQL As String = ""
            If C_Gen.GetColumn(C_Gen.TypGen(strSource), arColSel(ix), False, False, strHTSQL) <> "" Then
                strColCaption.Add(arColSel(ix))
                alFormatSet.Add(strHTSQL)
            End If
        Next

        Dim dt As DataTable = C_Rech.GenWarenDt(strSource, C_Gen.GetFrom(C_Gen.TypGen(strSource), 100, ""), "AUFTRAG_WAREN.ID IN (SELECT AUFTRAG_WAREN.ID FROM AUFTRAG_KOPF_WAREN INNER JOIN AUFTRAG_WAREN ON AUFTRAG_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF AND AUFTRAG_KOPF_WAREN.TYP = AUFTRAG_WAREN.TYP WHERE AUFTRAG_KOPF_WAREN.ID = " & ID_KOPF_WAREN & ")", strColCaption, sBolSum, sIntMaxSetBox)
        dt.Rows(dt.Rows.Count - 1).Delete()
        'keine Kopfspalten anzeigen wenn es nur eine Position gibt
        Dim bolColAusblenden As Boolean = True
        ' The two columns at Columns.Count-3 and Count-4 are hidden unless some row has a
        ' non-empty, non-zero value in Count-3 after formatting.
        For ix = 0 To dt.Rows.Count - 1
            If dt.Rows(ix)(dt.Columns.Count - 3).ToString <> "" AndAlso CDbl(c_format.to_string(dt.Rows(ix)(dt.Columns.Count - 3), _
                    CStr(alFormatSet(dt.Columns.Count - 3)))) <> 0 Then
                bolColAusblenden = False
                Exit For
            End If
        Next
        ' cColLoc has 6 entries, so FixCols is 6, or 4 when the two columns are hidden.
        FixCols = UBound(Split(cColLoc, ";")) + 1 + IIf(bolColAusblenden, -2, 0)

        'Header
        For ix = 0 To strColCaption.Count - 1
            Dim strCaption As String = ""
            ' When the columns are shown, the last header caption is replaced by localized text
            ' 1822.
            If Not bolColAusblenden AndAlso ix = strColCaption.Count - 1 Then
                strCaption = C_Loc.LoadColString(0, "1822", "")("1822")
            Else
                strCaption = C_Gen.GetColumnCaption(CStr(strColCaption(ix)), cCModule)
            End If
            ' When hiding, the header skips caption positions Count-2 and Count-3, and the data
            ' rows skip columns Count-3 and Count-4.
            If (bolColAusblenden AndAlso (ix = strColCaption.Count - 2 Or ix = strColCaption.Count - 3)) = False Then tabHead(UBound(tabHead)).Cells.Add(GenTabHeaderCell(strCaption, alFormatSet(ix)))
        Next
        'rows
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            ' A non-zero value in the last column clears column Count-5 for that row and sets its
            ' font style to 1 (Bold) instead of 0 (Regular).
            If dt.Rows(i)(dt.Columns.Count - 1) <> 0 Then
                dt.Rows(i)(dt.Columns.Count - 5) = DBNull.Value
            End If

            ReDim Preserve tabHead(UBound(tabHead) + 1)
            tabHead(UBound(tabHead)) = New XRTableRow
            tabHead(UBound(tabHead)).Font = New Font(tabHead(UBound(tabHead)).Font.Name, tabHead(UBound(tabHead)).Font.Size, CType(IIf(CInt(dt.Rows(i)(dt.Columns.Count - 1)) = 0, 0, 1), FontStyle))

            ' The last column is only used as a marker and is never rendered as a cell.
            For j As Integer = 0 To dt.Columns.Count - 2
                If (bolColAusblenden AndAlso (j = dt.Columns.Count - 3 Or j = dt.Columns.Count - 4)) = False Then
                    Dim C As New XRTableCell
                    Dim strTmp As String = ""
                    ' Columns without a format are left-aligned raw text; formatted columns are
                    ' right-aligned through c_format.to_string.
                    If alFormatSet(j) = "" Then
                        C.TextAlignment = TextAlignment.MiddleLeft
                        strTmp = dt.Rows(i)(j).ToString
                    Else
                        C.TextAlignment = TextAlignment.MiddleRight
                        strTmp = c_format.to_string(dt.Rows(i)(j), alFormatSet(j))
                    End If
                    C.Text = strTmp
                    ' With marker value m ≠ 0, the condition m - 1 < j holds for j ≥ m. Example: m
                    ' = 3 puts a dotted top border on cells with j = 3 and above.
                    If dt.Rows(i)(dt.Columns.Count - 1) <> 0 And dt.Rows(i)(dt.Columns.Count - 1) - 1 < j Then
                        C.BorderWidth = 1
                        C.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Dot
                        C.Borders = DevExpress.XtraPrinting.BorderSide.Top
                    End If
                    C.WidthF = 1
                    tabHead(UBound(tabHead)).Cells.Add(C)
                End If
            Next
        Next
        dt = Nothing
        Return tabHead
    End Function


    ''' <summary>
    ''' Header cells use the same alignment rule as the data cells, so captions line up with their
    ''' values.
    ''' </summary>
    Private Shared Function GenTabHeaderCell(ByVal Cap As String, ByVal strFormat As String) As XRTableCell
        Dim C As New XRTableCell
        C.Text = Cap
        With C
            If strFormat = "" Then
                .TextAlignment = TextAlignment.MiddleLeft
            Else
                .TextAlignment = TextAlignment.MiddleRight
            End If
            .WidthF = 50
        End With
        Return C
    End Function

    ''' <summary>
    ''' Same as the four-argument form with no preview.
    ''' </summary>
    Public Shared Function ReportAktualize(ByVal ID_Kopf As Integer,
                                           ByVal strTyp As String,
                                           ByVal strRepTemplatePath As String) As String
        Return ReportAktualize(ID_Kopf, strTyp, strRepTemplatePath, False)
    End Function

    ''' <summary>
    ''' Builds the report, exports it as a PDF to the temp folder and stores its bytes for this
    ''' header's goods record. Returns the full file path, or "" if the temp path is missing, the
    ''' old file cannot be deleted, or no report is created.
    ''' </summary>
    Public Shared Function ReportAktualize(ByVal ID_Kopf As Integer,
                                           ByVal strTyp As String,
                                           ByVal strRepTemplatePath As String,
                                           ByVal bolShowPreview As Boolean) As String
        Dim strOutputDocument As String = ""
        Dim ID_KOPF_WAREN As Integer = 0
        Dim dtR As DataTable = C_Data.Table("SELECT AUFTRAG_KOPF_WAREN.ID  FROM AUFTRAG_KOPF_WAREN  WHERE AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF=0" & ID_Kopf & " AND TYP = '" & Replace(strTyp, "'", "''") & "'")
        If dtR.Rows.Count > 0 Then ID_KOPF_WAREN = dtR.Rows(0)("ID").ToString
        dtR = Nothing

        'ReportFile
        Dim strPath As String = C_SharedData.WindowsTempPath
        Dim strFilename As String = ""

        Dim strTitle As String = "Auftrag"

        If strPath = "" Or Directory.Exists(strPath) = False Then
            C_MssgBox.Meldung("FE-GL-47{" & strPath & "}", ucMssgBoxTyp.MB_FatalError, "", "")
            Return strOutputDocument
        End If

        ' A trailing backslash is added so path and file name can be concatenated directly.
        If Right(strPath, 1) <> "\" Then strPath = strPath & "\"

        Dim dt As DataTable = C_Data.Table(" Select NUMMER FROM AUFTRAG_KOPF WHERE ID =0" & ID_Kopf)
        ' The file is named after the header number, or "Auftrag" when the number is empty;
        ' illegal characters become "_".
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)("NUMMER").ToString <> "" Then
            strTitle = dt.Rows(0)("NUMMER").ToString
        End If

        strFilename = c_format.replaceIlegallCharFilename(strTitle & ".pdf", "_")
        dt = Nothing

        ' An existing file with the same name is deleted first; if that fails, an error is shown
        ' and "" is returned.
        If File.Exists(strPath & strFilename) Then
            Try
                File.Delete(strPath & strFilename)
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & "Path: " & strPath.ToString & _
                    "\" & strFilename.ToString & vbNewLine & vbNewLine & ex.Message, ucMssgBoxTyp.MB_FatalError, "", "")
                Return ""
            End Try
        End If


        strFilename = c_format.replaceIlegallCharFilename(strFilename, "_")

        Dim Report As XtraReport = CreateAuftragDocument(ID_Kopf, strTyp, strRepTemplatePath)
        If Report Is Nothing Then Return strOutputDocument

        Report.ExportToPdf(strPath & strFilename, C_PrintXtra.AddPdfDocumentDescription(strTitle, "Auftrag", C_SharedData.User_Lang, C_Optionen.GetNumber("PDFQUALITY")))

        'Preview & Save
        If bolShowPreview = True Then

            ' The preview is modal and opens only after the PDF has been written.
            Dim Tool As ReportPrintTool = New ReportPrintTool(Report, False)
            Tool.PreviewRibbonForm.RibbonControl.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
            Tool.PreviewRibbonForm.RibbonControl.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Hidden
            CType(Tool.PreviewRibbonForm, Form).MinimizeBox = False
            Tool.ShowRibbonPreviewDialog()

        End If
        'Archivierung/speichern

        'Dokument als File speichern
        If File.Exists(strPath & strFilename) Then
            ' The array is declared with upper bound fiSize, so it holds fiSize + 1 bytes, and the
            ' extra zero byte is stored too. RestoreDocumentFromDB writes UBound(data) bytes,
            ' which drops it again, so both places must change together.
            Dim fs As New FileStream(strPath & strFilename, FileMode.Open, FileAccess.Read)
            Dim FI As New FileInfo(strPath & strFilename)
            Dim fiSize As Int32 = fs.Length
            Dim Data(fiSize) As Byte
            fs.ReadExactly(Data, 0, fiSize)
            fs.Close()

            ' At most one document row is created per goods record; the UPDATE then writes the
            ' name and bytes into it, with the bytes passed as a parameter.
            dt = C_Data.Table("SELECT COUNT(ID) as CNT FROM AUFTRAG_KOPF_WAREN_DOKUMENTE WHERE  ID_AUFTRAG_KOPF_WAREN =0" & ID_KOPF_WAREN)
            If dt.Rows(0)(0) = 0 Then
                C_Data.ExecuteSQL("INSERT INTO AUFTRAG_KOPF_WAREN_DOKUMENTE( ID_AUFTRAG_KOPF_WAREN, DATUM, ID_USERS )  VALUES (" & _
                              ID_KOPF_WAREN & ",GETDATE(), " & _
                              C_SharedData.ID_User & " ) ")
            End If

            C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF_WAREN_DOKUMENTE SET  DATUM = GETDATE() , ID_USERS =" & _
                              C_SharedData.ID_User & ", DOKUMENT ='" & _
                              strFilename.Replace("'", "''") & "', DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID_AUFTRAG_KOPF_WAREN =0" & _
                              ID_KOPF_WAREN, _
                              C_Data.ParBindVarBinary("@DOKUMENT_FILE", Data))

            strOutputDocument = strPath & strFilename
        End If
        Return strOutputDocument
    End Function


    ''' <summary>
    ''' Without a usable template path, the default report is built and exceptions pass to the
    ''' caller. With a template, an exception is shown and Nothing is returned.
    ''' </summary>
    Private Shared Function CreateAuftragDocument(ByVal ID_Kopf As Integer,
                                                  ByVal strTyp As String,
                                                  ByVal strReportTemplatePath As String) As XtraReport
        Dim FixCols As Integer = 0

        If strReportTemplatePath = "" OrElse File.Exists(strReportTemplatePath) = False Then
            Return C_Reports.Get_R_Auftrag("", ID_Kopf, strTyp, GenTabrowWaren(ID_Kopf, strTyp, FixCols), FixCols)
        Else
            Dim Report As XtraReport = Nothing
            Try
                Report = C_Reports.Get_R_Auftrag(strReportTemplatePath, ID_Kopf, strTyp, GenTabrowWaren(ID_Kopf, strTyp, FixCols), FixCols)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-G1-14{" & vbNewLine &
                                         "Report aus Vorlage, Vorlage Pfad [" & strReportTemplatePath & "]" & vbNewLine & vbNewLine & ex.Message & "}", ucMssgBoxTyp.MB_FatalError, "", "")
                Report = Nothing
            End Try
            Return Report
        End If
    End Function

    ''' <summary>
    ''' Writes the stored document for the header's goods record of type strTyp to the temp folder.
    ''' Returns the file path, or "" when there is no stored row, the bytes are NULL, the temp path
    ''' is unusable or the write fails.
    ''' </summary>
    Public Shared Function RestoreDocumentFromDB(ByVal ID_Kopf As Integer,
                                          ByVal strTyp As String) As String

        Dim strReportFileName As String = ""
        Dim strOutputDocument As String = ""

        Dim ID_KOPF_WAREN As Integer = 0
        Dim dtR As DataTable = C_Data.Table("SELECT AUFTRAG_KOPF_WAREN.ID  FROM AUFTRAG_KOPF_WAREN  WHERE AUFTRAG_KOPF_WAREN.ID_AUFTRAG_KOPF=0" & ID_Kopf & " AND TYP = '" & Replace(strTyp, "'", "''") & "'")
        If dtR.Rows.Count > 0 Then
            ID_KOPF_WAREN = dtR.Rows(0)("ID").ToString
        End If

        dtR = Nothing
        Dim dt As DataTable = C_Data.Table("SELECT  DOKUMENT , DOKUMENT_FILE  FROM AUFTRAG_KOPF_WAREN_DOKUMENTE WHERE ID_AUFTRAG_KOPF_WAREN = 0" & ID_KOPF_WAREN)
        If dt.Rows.Count = 0 Then Return strReportFileName


        Dim data As Byte()
        If Not (IsDBNull(dt.Rows(0)("DOKUMENT_FILE"))) Then
            data = TryCast(dt.Rows(0)("DOKUMENT_FILE"), Byte())
            If Not (data Is Nothing) Then
                'ReportFile
                Dim strPath As String = C_SharedData.WindowsTempPath
                If strPath = "" Or Directory.Exists(strPath) = False Then
                    C_MssgBox.Meldung("FE-GL-47{" & strPath & "}", ucMssgBoxTyp.MB_FatalError, "", "")
                    Return strOutputDocument
                End If
                ' The trailing backslash is removed and one is added back, so the path has exactly
                ' one separator.
                If Right(strPath, 1) = "\" Then strPath = strPath.Substring(0, strPath.Length - 1)
                Dim st As String = strPath & "\" & dt.Rows(0)("DOKUMENT").ToString
                Try
                    ' An existing file with the stored name is replaced.
                    If File.Exists(st) Then File.Delete(st)
                    Dim fsW As New FileStream(st, FileMode.Create, FileAccess.Write)
                    ' Writing UBound(data) bytes leaves out the extra trailing byte that
                    ' ReportAktualize stores.
                    fsW.Write(data, 0, UBound(data))
                    fsW.Close()
                    strReportFileName = st
                Catch ex As Exception
                    C_MssgBox.ucMssgBox("Fehler: " & vbNewLine & vbNewLine & "Path: " & st.ToString & _
                         vbNewLine & vbNewLine & ex.Message, ucMssgBoxTyp.MB_FatalError, "", "")
                End Try
            End If
        End If

        Return strReportFileName
    End Function

End Class
