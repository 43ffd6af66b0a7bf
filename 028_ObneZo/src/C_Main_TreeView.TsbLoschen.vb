' Deletes whatever is selected in the main tree view. tsb_Loschen first reduces the node key to
' its category, then has CheckIdsExist reduce SelID to the IDs that still exist in that category's
' base table, and finally calls that category's own delete routine. Import nodes go to Imp_Delete
' instead, which, after the user confirms, moves the selected file into an "abgewiesen" subfolder
' of the configured import path rather than deleting it. SelID is passed by reference, so the
' caller sees the filtered ID list that was actually used.
Imports DorlaVex
Imports LanviVo.C_Optionen
Imports CalbeTra
Imports LanviVo
Imports WfpLocCore
Imports WfpNGgen
Imports CalneRio
Imports System.Windows.Forms
Imports System.IO


Partial Public Class C_Main_TreeView


    'löschen

    Public Shared Function tsb_Loschen(ByRef parentFrm As Form, tvSelectedNode As String, ByRef SelID As String) As Boolean


        Dim retval As Boolean = False


        ' Keys carrying a suffix are cut to their prefix so that one Case matches the whole
        ' family, e.g. "ADR_12" becomes "ADR" and "RECHFA7" becomes "RECHFA".
        If Microsoft.VisualBasic.Left(tvSelectedNode, 3) = "ADR" Then tvSelectedNode = "ADR"
        If Microsoft.VisualBasic.Left(tvSelectedNode, 6) = "RECHFA" Then tvSelectedNode = "RECHFA"
        If Microsoft.VisualBasic.Left(tvSelectedNode, 9) = "ANGEBOTFA" Then tvSelectedNode = "ANGEBOTFA"
        If Microsoft.VisualBasic.Left(tvSelectedNode, 12) = "HOLZVERTRAGE" Then tvSelectedNode = "HOLZVERTRAGE"
        If Microsoft.VisualBasic.Left(tvSelectedNode, 12) = "LAGER_GRUPPE" Then tvSelectedNode = "LAGER_GRUPPE"
        If Microsoft.VisualBasic.Left(tvSelectedNode, 16) = "HOLZLAGER_GRUPPE" Then tvSelectedNode = "HOLZLAGER_GRUPPE"

        ' If none of the selected IDs still exists, the method returns True without calling any
        ' delete routine. Keys that have no base table pass through with SelID unchanged.
        If Not CheckIdsExist(tvSelectedNode, SelID) Then Return True

        Select Case tvSelectedNode

            Case "HOLZLAGER_GRUPPE"
                retval = C_HolzLager.Delete(SelID)

            Case "LEIST_FOERDER"
                retval = C_Foerder.Delete(SelID)

            Case "OBRINO_HOLZEINSCHLAG", "OBRINO_PFLEGE", "OBRINO_PFLANZUNG", "OBRINO_KAEFER", "OBRINO_SONSTIGES"
                retval = C_OBRINO.Delete(SelID)

            Case "EUDR"
                retval = CalneRio.C_EUDR.Delete(SelID)

            Case "LOSVORGABE"
                retval = C_Losvorgabe.Delete(SelID)

            Case "STEHIMPAPR"

                ' With an empty SelID nothing is deleted and retval stays False.
                If SelID = "" Then Exit Select

                'Löschen und löschbar machen
                Dim bArr(-1) As String
                Dim bri2 As Integer

                ' For this node SelID is a comma-separated list of file paths, not record IDs.
                ' retval becomes True as soon as one file is deleted, even if others fail.
                bArr = Split(SelID, ",")
                Dim bMeldung As String = ""

                For bri2 = 0 To bArr.Length - 1
                    If File.Exists(bArr(bri2)) Then
                        Try
                            File.Delete(bArr(bri2))
                            retval = True
                        Catch ex As Exception
                            ' Failures are collected into one text, separated by blank lines, so a
                            ' multi-file selection produces a single error box rather than one box
                            ' per file.
                            bMeldung = bMeldung & IIf(bMeldung = "", "", vbCrLf & vbCrLf) & C_Loc.MeldungText("FE-GL-34{" & bArr(bri2) & "}") & vbCrLf & ex.Message
                        End Try
                    Else
                        ' A path that no longer exists is reported in the same combined message
                        ' rather than silently skipped.
                        bMeldung = bMeldung & IIf(bMeldung = "", "", vbCrLf & vbCrLf) & C_Loc.MeldungText("FE-GL-61{" & bArr(bri2) & "}")

                    End If
                Next

                If bMeldung <> "" Then
                    C_MssgBox.ucMssgBox(bMeldung, ucMssgBoxTyp.Fehler, "", "")
                End If


            Case "PERSRECHTE"
                retval = F_BenutzerN.Delete(SelID)
                ' The user form is disposed right after its Delete call, whatever the result.
                F_BenutzerN.Dispose()

            Case "ADR"
                retval = C_Delete.ADR(parentFrm, SelID)

            Case "WALDPFLEGEVERTRAGE"
                retval = F_Waldpflegevertrag.Delete(SelID)

            Case "WARENKATALOG"

                retval = C_Delete.WARENKATALOG(SelID)

            Case "SOLLSTUNDEN"
                retval = C_Delete.SollStunden(SelID)

            Case "MASCHINENBUCH"
                retval = C_Delete.MASCHINENBUCH(SelID)

            Case "AUFTRAGE"
                retval = C_Auftrag.Delete(SelID)


            Case "BELEGE"
                retval = C_Belege.delete(SelID)

            Case "OBJEKTTYPEN"
                retval = C_Delete.GEO_TYP_OBJECT_TABLE(SelID)

            Case "BM"
                retval = C_BM.delete(SelID, True)

            Case "STEH"
                retval = C_Steh.Delete(SelID)

            Case "RECHFA"
                retval = C_Rech.delete(parentFrm, SelID, True)

            Case "ANGEBOTFA"
                retval = C_Angebot.delete(SelID, True)

            Case "TRANS_AUF", "TRANS_AUF_VORLAGE"
                retval = C_BririvoTransport.deleteTransAuft(SelID, True)

            Case "ANLIEFERBESTAETIGUNG", "ANLIEFERBESTAETIGUNG_VORLAGE"
                retval = C_BririvoAnlieferbestatig.deleteAnlieferung(SelID, True)

            Case "LIEFERSCHEIN", "LIEFERSCHEIN_VORLAGE"
                retval = C_BririvoLieferschein.deleteLieferschein(SelID, True)

            Case "ANNAHMESCHEIN", "ANNAHMESCHEIN_VORLAGE"
                retval = C_BririvoAnnahmeschein.deleteAnnahmeschein(SelID, True)

            Case "CIM"
                retval = C_CIM.Delete(SelID, True)


            Case "BER_MEL", "BER_MEL_VORLAGE"
                retval = C_BririvoBereitstellung.deleteBereitsMeldung(SelID, True)

            Case "HOLZVERTRAGE"
                retval = C_Vertrag.delete(SelID)

            Case "VERSAND_MAIL_NO", "VERSAND_MAIL_YES", "VERSAND_DRUCK_NO", "VERSAND_DRUCK_YES", "VERSAND_INTERN_YES", "VERSAND_INTERN_NO"
                retval = C_VersandMail.Delete(SelID)

            Case "IMPORTFHP", "IMPELDAT", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTCIM", "IMPORTVERTRAG"
                ' Import nodes return Imp_Delete's result directly, bypassing the final Return
                ' below.
                Return Imp_Delete(tvSelectedNode, SelID)

            Case Else

                ' Families with open-ended keys are matched here. The text after the 12-character
                ' "FREIOBJEKTE_" prefix is passed on, e.g. "FREIOBJEKTE_BAUM" passes "BAUM". A key
                ' that matches nothing leaves retval False.
                If Microsoft.VisualBasic.Left(tvSelectedNode, 12) = "FREIOBJEKTE_" Then

                    retval = C_Delete.FREIOBJEKTE(SelID, tvSelectedNode.Substring(12))

                ElseIf tvSelectedNode = "HAB" OrElse Microsoft.VisualBasic.Left(tvSelectedNode, 10) = "HAB_KOMBI_" Then

                    retval = C_hab.Delete(SelID)

                ElseIf tvSelectedNode.StartsWith("CN") Then

                    ' Keys starting with "CN" are handed to RunCn together with the node key and
                    ' the selected IDs.
                    retval = RunCn(tvSelectedNode, False, SelID, False, True)

                End If

        End Select

        Return retval

    End Function

    ''' <summary>
    ''' Keeps only those comma-separated IDs that exist in the node's base table and writes them
    ''' back into IDs. It returns False only when a base table exists and no ID survives.
    ''' </summary>
    Private Shared Function CheckIdsExist(tvSelectedNode As String, ByRef IDs As String) As Boolean

        Dim retval As Boolean = True

        Dim Table As String = C_Gen.GetBasicTable(tvSelectedNode)

        If Not Table = "" Then

            Dim bAlleIDDa As Boolean = True
            Dim bArr(-1) As String
            Dim bri As Integer
            Dim liIDs As String = ""
            Dim bIDList As New List(Of String)

            bArr = Split(IDs, ",")

            For bri = 0 To bArr.Length - 1

                ' Non-numeric or blank entries are dropped without any message.
                If IsNumeric(Trim(bArr(bri))) Then
                    Dim bsID As String = Trim(bArr(bri))
                    ' The IsNumeric check above guarantees that the value concatenated here is a
                    ' number. The leading "0" keeps it numeric, e.g. "15" becomes "015".
                    Dim dt As DataTable = C_Data.Table("SELECT ID FROM " & Table & " WHERE ID = 0" & bsID)

                    If dt.Rows.Count = 0 Then
                        bAlleIDDa = False
                    Else
                        bIDList.Add(bsID)
                        liIDs = liIDs & IIf(liIDs = "", "", ",") & bsID
                    End If
                End If
            Next
            ' The "not found" message appears only for a single selection. In a multi-selection,
            ' missing IDs are silently removed.
            If Not bAlleIDDa And bArr.Length = 1 Then

                C_MssgBox.Meldung("FE-G1-31", ucMssgBoxTyp.Fehler, "", "")
            End If

            ' Duplicates are removed, so "3,3,7" with both IDs present becomes "3,7".
            IDs = Join(bIDList.Distinct.ToArray, ",")

            ' liIDs is used only to test whether anything survived. Its content can still contain
            ' duplicates.
            retval = Not liIDs = ""

        End If

        Return retval

    End Function

    ''' <summary>
    ''' Here SelID is the full path of the import file, and Nodekey selects which user path setting
    ''' applies.
    ''' </summary>
    Private Shared Function Imp_Delete(ByVal Nodekey As String, SelID As String) As Boolean

        Dim bret As Boolean = False

        Dim PfadA As String = ""
        Dim bTyp As String = Nodekey
        Dim bSuccess As Boolean = False

        ' An ID of "-1" is rejected with an error before any question is shown to the user.
        If SelID = "-1" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Fehler, "", "")
            Return False
        End If

        ' For FHP, NG, WFP and contract imports, the file is refused while its import form is
        ' still open. ELDAT and CIM have no such check, and any other key returns False.
        Select Case bTyp
            Case "IMPELDAT"

            Case "IMPORTFHP"
                If C_MDIRun.RunF_Import_JALVEVIA_isOpen(SelID) Then
                    Return False
                End If

            Case "IMPORTNGDATEI"

                If C_MDIRun.RunF_Import_NG_mobile_isOpen(SelID) Then
                    Return False
                End If

            Case "IMPORTWFP"

                If C_MDIRun.RunF_Import_WFP_isOpen(SelID) Then
                    Return False
                End If

            Case "IMPORTCIM"

            Case "IMPORTVERTRAG"

                If C_MDIRun.RunF_Import_Vertrag_isOpen(SelID) Then
                    Return False
                End If

            Case Else
                Return False
        End Select

        ' Nothing is moved unless the user answers Yes. Otherwise the method returns False.
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then

            Select Case bTyp
                Case "IMPELDAT"
                    ' Each path comes from the current user's USERS row, except CIM, which comes
                    ' from the global options. Rows(0) assumes that this row exists.
                    PfadA = C_Data.Table("SELECT PFAD_ELDAT FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0).Item(0).ToString
                Case "IMPORTFHP"
                    PfadA = C_Data.Table("SELECT PFAD_JALVEVIA FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0).Item(0).ToString
                Case "IMPORTNGDATEI"
                    PfadA = C_Data.Table("SELECT PFAD_MOBILNG FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0).Item(0).ToString
                Case "IMPORTWFP"
                    PfadA = C_Data.Table("SELECT PFAD_WFP FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0).Item(0).ToString
                Case "IMPORTCIM"
                    PfadA = C_Optionen.GetText("PFAD_CIM_IMP")
                Case "IMPORTVERTRAG"
                    PfadA = C_Data.Table("SELECT PFAD_VERTRAG FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0).Item(0).ToString
            End Select
            ' Environment variables are expanded before the empty check, so a setting that expands
            ' to nothing is treated as missing.
            PfadA = C_Format.PathEnviroVariables(PfadA)

            If PfadA <> "" Then
                ' A trailing backslash is ensured, e.g. "C:\Imp" becomes "C:\Imp\", so that
                ' "abgewiesen" is appended as a subfolder.
                If InStrRev(PfadA, "\") <> Len(PfadA) Then PfadA = PfadA & "\"
            Else
                C_MssgBox.Meldung("FE-GL-58{" & vbCrLf & "abgewiesen}", ucMssgBoxTyp.Fehler, "", "")
                Return False
            End If

            Dim bErg As Boolean
            ' If the rejected-files folder cannot be created, two messages are shown and bErg
            ' stays False, which skips the move.
            If Not Directory.Exists(PfadA & "abgewiesen") Then
                Try
                    Directory.CreateDirectory(PfadA & "abgewiesen")
                    bErg = True
                Catch ex As Exception
                    C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & PfadA.ToString & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.Fehler, "", "")
                    C_MssgBox.Meldung("FE-GL-58{" & IIf(Not Directory.Exists(PfadA & "abgewiesen"), vbCrLf & PfadA & "abgewiesen", "") & "}", ucMssgBoxTyp.Fehler, "", "")
                    bErg = False
                End Try
            Else
                bErg = True
            End If

            Dim bDtName As String = SelID
            ' Everything up to the last backslash is stripped, e.g. "C:\Imp\x\a.xml" becomes
            ' "a.xml".
            Do Until InStr(bDtName, "\") = 0
                bDtName = Microsoft.VisualBasic.Right(bDtName, bDtName.Length - InStr(bDtName, "\"))
            Loop

            If bErg Then
                Try
                    ' If the source file is already gone, the move is skipped and the call still
                    ' counts as a success. File.Move throws if a file of that name already exists
                    ' in "abgewiesen"; that error is caught and shown.
                    If File.Exists(SelID) Then File.Move(SelID, PfadA & "abgewiesen\" & bDtName)
                    bSuccess = True
                Catch ex As Exception
                    C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & ex.Message, ucMssgBoxTyp.Fehler, "", "")
                    bSuccess = False
                End Try
            Else
                bSuccess = False
            End If

            bret = bSuccess

        End If

        Return bret

    End Function

End Class
