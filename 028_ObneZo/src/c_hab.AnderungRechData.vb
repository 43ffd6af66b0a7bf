' Shared helpers of c_hab change the accounting data of HAB_KOPF records and support editing the
' invoice-data grid. Anderung checks a comma-separated id list and asks for a confirmation code
' when any selected record is on a non-cancelled invoice. It then fills the session temp table
' #tmp_Ander with the HAB ids to change and loops through a selection form, record locks and the
' change form until a pass ends or the selection form is cancelled. The grid helpers act on the
' focused row of a DevExpress GridView reached through the sender's parent.mainview. They decide
' whether a cell may open an editor, open search forms on the Ctrl key, and validate a typed
' contract number.
Imports DevExpress.Data.Filtering.Helpers
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Drawing.Charts.Native
Imports DevExpress.DXperience.Demos
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraRichEdit.Import.OpenXml
Imports DevExpress.XtraRichEdit.Model
Imports DorlaVex
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors

Partial Public Class c_hab

    ''' <summary>
    ''' Anderungshiebe des Rechungsdaten
    ''' </summary>
    ''' <param name="SelID"></param>
    ''' <param name="CaptionOfHiz"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Anderung(ByVal SelID As String, ByVal CaptionOfHiz As String) As Boolean
        ' The result stays False unless the change form reports success in some pass.
        Anderung = False
        Dim finished As Boolean, tStr As String
        Dim tAuswTab As DataTable
        Dim ReturnInputBoxString As String
        Dim mRechExist As Boolean

        finished = False
        tStr = ""

        ' Long.Parse in IdList rejects empty text, so an empty selection becomes the single id 0
        ' instead of an exception.
        If SelID = "" Then
            SelID = "0"
        End If
        ' IdList re-renders every part as a number, so only digits and commas are concatenated
        ' into the IN clauses below.
        SelID = IdList(SelID)

        ' Lists each selected HAB_KOPF name once if at least one of its HAB rows is booked on a
        ' RECH_KOPF whose DATUM_STORNO is null.
        tAuswTab = DorlaVex.C_Data.Table(
           "Select HAB_KOPF.NAME " &
           "FROM HAB_KOPF INNER JOIN HAB On HAB.ID_HAB_KOPF = HAB_KOPF.ID INNER JOIN RECH_HOLZ_HAB On RECH_HOLZ_HAB.ID_HAB = HAB.ID INNER JOIN RECH_KOPF On RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF And RECH_KOPF.DATUM_STORNO Is NULL " &
           "WHERE HAB_KOPF.ID In (" & SelID & ") " &
           "GROUP BY HAB_KOPF.NAME " &
           "ORDER BY HAB_KOPF.NAME")
        For i As Integer = 0 To tAuswTab.Rows.Count - 1
            ' Names are joined with ", ", e.g. rows A and B give "A, B".
            tStr = tStr & IIf(tStr = "", "", ", ") & tAuswTab.Rows(i).Item(0).ToString
        Next
        tAuswTab = Nothing


        mRechExist = False
        ' A non-empty list means invoiced records are selected, which needs an explicit
        ' confirmation.
        If tStr <> "" Then

            ' Long lists are cut to 100 characters plus "..." so the message stays readable.
            If Len(tStr) > 100 Then
                tStr = Mid(tStr, 1, 100) & "..."
            End If

            ReturnInputBoxString = ""
            Dim F_InputBox As New CalneRio.F_InputBox
            ' The input must equal the integer sum of today's year, month and day, not their
            ' concatenation. A cancelled box jumps to Ende with mRechExist still False.
            Do
                If Not F_InputBox.Run("SI-HE-15", MidetorLocCore.C_Loc.MeldungText("SI-HE-15{" & tStr & "}"), ReturnInputBoxString, "SI-HE-15") Then
                    finished = False
                    GoTo Ende
                End If
            Loop Until ReturnInputBoxString = (Today.Year + Today.Month + Today.Day).ToString

            ' Reached only after the correct code. It admits invoiced HAB rows and selects the
            ' RECHANDR_HDS form variant.
            mRechExist = True
' The label sits inside the If, so both the cancel and the success path dispose the box. After a
' cancel, processing goes on with uninvoiced records only.
Ende:
            F_InputBox.Dispose()
        End If

        ' Session temp table holding the HAB ids for the rest of this method. It is dropped either
        ' when the selection form is cancelled or after the last pass.
        DorlaVex.C_Data.ExecuteSQL("CREATE TABLE #tmp_Ander (ID int PRIMARY KEY)")


        ' Takes only HAB rows whose definition is neither locked nor closed. Without confirmation,
        ' the LEFT JOIN with RECH_HOLZ_HAB.ID Is NULL keeps only HAB rows with no invoice link.
        ' GROUP BY keeps ids unique for the primary key.
        tStr = "INSERT INTO #tmp_Ander (ID)  " &
               "Select HAB.ID " &
               "FROM HAB_KOPF INNER JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID INNER JOIN HAB On HAB.ID_HAB_KOPF = HAB_KOPF.ID LEFT JOIN RECH_HOLZ_HAB On RECH_HOLZ_HAB.ID_HAB = HAB.ID " &
               "WHERE HAB_KOPF_DEF.DATUM_GESPERRT Is NULL " &
               "And HAB_KOPF_DEF.DATUM_ABGESCHLOSSEN IS NULL " &
               "AND HAB_KOPF.ID In (" & SelID & ")" & IIf(mRechExist, "", "  And RECH_HOLZ_HAB.ID Is NULL") &
               " GROUP BY HAB.ID  "
        DorlaVex.C_Data.ExecuteSQL(tStr)

        finished = False
' Restart point. Every failed pass returns here after releasing its locks.
Again_Senden:

        Dim F_IZ_Ribb As New F_IZ_Ribb

        ' The form key depends on mRechExist. Cancelling drops the temp table and leaves with
        ' Anderung still False.
        If Not F_IZ_Ribb.RunMDI(IIf(mRechExist, "RECHANDR_HDS", "ANDERUNG_HDS"), 0, False, CaptionOfHiz) Then
            DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_Ander") 'Nur an diesem Ort
            GoTo Ende1
        End If
        ' From here finished means the pass may go on. Each check below can reset it.
        finished = True


        ' Heads locked in this pass. They are always released after the pass, whatever its
        ' outcome.
        Dim mLockRestore As New ArrayList

        'Check & Lock Records 
        tStr = "Select HAB_KOPF.ID,HAB_KOPF.NAME,HAB_KOPF_DEF.DATUM_GESPERRT " &
                     "FROM HAB_KOPF LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                     "WHERE HAB_KOPF.ID In (Select ID_HAB_KOPF FROM HAB WHERE ID In (Select ID FROM #tmp_Ander)) ORDER BY HAB_KOPF.NAME"
        ' The LEFT JOIN keeps heads without a definition row, whose DATUM_GESPERRT then reads as
        ' DBNull. The loop stops at the first locked head, the first head with an open HAB form,
        ' or the first failed lock. Heads already locked stay in mLockRestore.
        tAuswTab = DorlaVex.C_Data.Table(tStr)
        For i As Integer = 0 To tAuswTab.Rows.Count - 1
            If Not IsDBNull(tAuswTab.Rows(i).Item("DATUM_GESPERRT")) Then
                LanviVo.C_MssgBox.ucMssgBox(tAuswTab.Rows(i).Item("NAME") & " ist Gesperrt.$", LanviVo.ucMssgBoxTyp.Alarm)
                finished = False
                Exit For
            End If
            If c_mdiRun.RunF_HAB_isOpen(tAuswTab.Rows(i).Item("ID")) OrElse Not LanviVo.C_Lock.LockOn("ID_HAB_KOPF", tAuswTab.Rows(i).Item("ID")) Then
                finished = False
                Exit For
            End If
            mLockRestore.Add(tAuswTab.Rows(i).Item("ID"))
        Next
        tAuswTab = Nothing

        ' A nonzero DISABLE_SI_HE_04 setting skips this warning. The query checks every HAB of the
        ' affected heads for IMPORTIEREN = 1, not only the ids in #tmp_Ander.
        If finished AndAlso LanreTo.C_AppSettings.GetAppSettings(Of Integer)("DISABLE_SI_HE_04") = 0 Then
            tStr = "SELECT HAB.NUMMER  FROM HAB " &
                   "WHERE ID_HAB_KOPF IN (SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)) " &
                   "AND HAB.IMPORTIEREN = 1"

            tAuswTab = DorlaVex.C_Data.Table(tStr)
            If tAuswTab.Rows.Count > 0 Then
                ' Any answer other than Yes fails the pass and returns to the selection form.
                Dim MesRet As MsgBoxResult = LanviVo.C_MssgBox.Meldung("SI-HE-04", LanviVo.ucMssgBoxTyp.YesNo)
                If MesRet <> MsgBoxResult.Yes Then
                    finished = False
                End If
            End If
        End If


        If finished Then
            Dim HAB_Anderung As New F_HAB_Anderung

            ' A False result sets finished back to True, so the loop ends without retry while
            ' Anderung stays False.
            finished = HAB_Anderung.Run(mRechExist)
            HAB_Anderung.Dispose()

            If finished Then
                Anderung = True
            Else
                finished = True
            End If
        End If


        ' Locks are released before a retry as well, so the next pass can lock the same heads
        ' again.
        For i As Integer = 0 To mLockRestore.Count - 1
            LanviVo.C_Lock.LockOff("ID_HAB_KOPF", mLockRestore(i))
        Next

        ' Reached after a locked or busy head, a failed lock, or a declined SI-HE-04 warning.
        If Not finished Then
            GoTo Again_Senden
        End If

        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #tmp_Ander")
Ende1:

        Exit Function
    End Function

    ''' <summary>
    ''' Prüft, ob die Zelle der Rechnungsdaten bearbeitet werden darf
    ''' </summary>
    ''' <param name="Actual"></param>
    ''' <param name="pSender"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RechData_GridShowEditor(ByVal Actual As String, ByVal pSender As Object) As Boolean
        ' Default True: any column not listed below stays editable while the row has no invoice
        ' number.
        RechData_GridShowEditor = True

        ' An ID_VERTRAG_KOPF_KV of "-1" makes the whole row read-only.
        If pSender.GetFocusedRowCellValue("ID_VERTRAG_KOPF_KV").ToString = "-1" Then
            RechData_GridShowEditor = False
        ElseIf pSender.GetFocusedRowCellValue("RECH_KOPFNUMMER").ToString = "" Then
            Select Case pSender.FocusedColumn.FieldName
                Case "ADR_NUMMER"
                    ' Actual is compared with the row's flag column. For example, Actual "1"
                    ' against UPD_RECH_KUNDE "0" blocks the editor.
                    If Actual <> pSender.GetFocusedRowCellValue("UPD_RECH_KUNDE").ToString Then
                        RechData_GridShowEditor = False
                    End If
                Case "PREIS_EINH", "T_ME_ID"
                    ' Price and unit also need the PREISE_EDIT setting to be true.
                    If Actual <> pSender.GetFocusedRowCellValue("UPD_RECH_PREIS").ToString OrElse Not LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT") Then
                        RechData_GridShowEditor = False
                    End If
                Case "VERTRAG_KOPF_NUMMER"
                    If Actual <> pSender.GetFocusedRowCellValue("UPD_RECH_KUNDE").ToString Then
                        RechData_GridShowEditor = False
                    End If
                Case "T_MWST_ID"
                    ' The VAT column uses its own flag, UPD_RECH_MWST, with the same PREISE_EDIT
                    ' gate.
                    If Actual <> pSender.GetFocusedRowCellValue("UPD_RECH_MWST").ToString OrElse Not LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT") Then
                        RechData_GridShowEditor = False
                    End If
            End Select
        Else
            RechData_GridShowEditor = False
        End If
    End Function

    ''' <summary>
    ''' Information zum Kunden mit IdNummer
    ''' </summary>
    ''' <param name="pFornName">Name der Folmulare</param>
    ''' <param name="pIdAcl">AccessID</param>
    ''' <param name="pSenderObject">Object das anruft</param>
    ''' <param name="e">Daten</param>
    ''' <remarks></remarks>
    Public Shared Sub RechData_GridKundeHelp(ByVal pFornName As String, ByVal pIdAcl As Integer, ByVal pSenderObject As Object, ByVal e As KeyEventArgs)
        ' Holds the focused ADR_ID, or 0 when that cell is DBNull. It is read again after the
        ' search to fetch the chosen number.
        Dim mId_Add As Integer

        ' Only the Ctrl key opens the search. Other keys leave the editor untouched.
        If e.KeyCode = System.Windows.Forms.Keys.ControlKey Then

            Dim Adresse_Suchen As New CalneRio.F_Adresse_Suchen

            mId_Add = IIf(IsDBNull(pSenderObject.parent.mainview.GetFocusedRowCellValue("ADR_ID")), 0, pSenderObject.parent.mainview.GetFocusedRowCellValue("ADR_ID"))
            ' The help key is built from the row's TYP, e.g. TYP "KU" gives "ADR_KU_HELP".
            If Adresse_Suchen.Run(mId_Add, "ADR_" & pSenderObject.parent.mainview.GetFocusedRowCellValue("TYP") & "_HELP", pIdAcl) Then

                Dim DataTable As DataTable

                ' Rows(0) expects the address to exist. The editor receives the address NUMMER,
                ' not its ID.
                DataTable = DorlaVex.C_Data.Table("Select NUMMER FROM ADR WHERE ID = " & mId_Add)
                CType(pSenderObject, DevExpress.XtraEditors.TextEdit).EditValue = DataTable.Rows(0).Item("NUMMER")
                DataTable = Nothing
            End If
            Adresse_Suchen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Such nach Vertrag
    ''' </summary>
    ''' <param name="pForm">Formume</param>
    ''' <param name="pIdAcl">Access id</param>
    ''' <param name="pSender">Sender</param>
    ''' <param name="p_e">INPUT</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RechData_GridVertragHelp(ByVal pForm As Object, ByVal pIdAcl As Integer, ByVal pSender As Object, ByVal p_e As System.Windows.Forms.KeyEventArgs) As Integer
        Dim mVerKopfId_Value As String
        Dim Cond_Where As String
        Dim Verträge_Auswahl As F_Vertrag_Auswahl
        Dim ExistCond As String


        ' 0 means the key was not Ctrl or nothing was chosen.
        RechData_GridVertragHelp = 0
        If p_e.KeyCode = System.Windows.Forms.Keys.ControlKey Then
            mVerKopfId_Value = pSender.parent.mainview.GetFocusedRowCellValue("VERTRAG_KOPF_ID").ToString

            ' Filter: open, released contracts of the row's TYP, with single quotes doubled, plus
            ' the ACL condition appended.
            Cond_Where = "VERTRAG_KOPF.DATUM_ABGESCHLOSSEN Is NULL And VERTRAG_KOPF.DATUM_FREIGABE Is Not NULL And T_KAT_ADRESS.TYP = '" & Replace(Convert.ToString(pSender.parent.mainview.GetRowCellValue(pSender.parent.mainview.FocusedRowHandle, "TYP")), "'", "''") & "'" & MidetorNGgen.C_Selection.ACL("VERTRAG_KOPF", pIdAcl)



            ' The framework-contract restriction applies only when the main view is a real
            ' GridView with a non-empty ID_VERTRAG_KOPF_KV.
            If TypeName(pSender.parent.mainview) = "GridView" Then
                Dim parentview As DevExpress.XtraGrid.Views.Grid.GridView = pSender.parent.mainview
                If Not parentview.Columns("ID_VERTRAG_KOPF_KV") Is Nothing _
                    AndAlso parentview.GetFocusedRowCellValue("ID_VERTRAG_KOPF_KV").ToString <> "" Then
                    ' The empty Then branch means forest-owner rows skip the narrowing below.
                    If parentview.Columns("IST_WALDBESITZER") IsNot Nothing AndAlso (CBool(parentview.GetFocusedRowCellValue("IST_WALDBESITZER"))) Then
                    Else
                        ' Other rows may pick only contracts linked through VERTRAG_KOPF_KV to the
                        ' row's id that share its T_KAT_ADRESS_ID.
                        Cond_Where = Cond_Where & " AND VERTRAG_KOPF.ID IN ( " &
                                                        "SELECT VERTRAG_KOPF.ID ID_VERTRAG_KOPF " &
                                                        "FROM VERTRAG_KOPF_KV  " &
                                                        "INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF AND VERTRAG_KOPF.ID_T_KAT_ADRESS = " & pSender.parent.mainview.GetFocusedRowCellValue("T_KAT_ADRESS_ID").ToString &
                                                        " WHERE VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = " & parentview.GetFocusedRowCellValue("ID_VERTRAG_KOPF_KV").ToString & ")"
                    End If
                End If
                parentview = Nothing
            End If

            Verträge_Auswahl = New F_Vertrag_Auswahl

            ExistCond = MidetorNGgen.C_GenOld.GetFrom("VERTRAG", 25, MidetorNGgen.C_GenOld.GetFrom("VERTRAG", 22, ""))
            ' mVerKopfId_Value is read after Run as the chosen contract id. CInt keeps the
            ' following query numeric.
            If Verträge_Auswahl.Run(mVerKopfId_Value, ExistCond, Cond_Where, "'" & Replace(Convert.ToString(pSender.parent.mainview.GetRowCellValue(pSender.parent.mainview.FocusedRowHandle, "TYP")), "'", "''") & "'") Then
                Dim tmpDt As DataTable
                tmpDt = DorlaVex.C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & CInt(mVerKopfId_Value).ToString())

                CType(pSender, DevExpress.XtraEditors.TextEdit).EditValue = tmpDt.Rows(0).Item("NUMMER")
                ' Returns the chosen id so the caller can store it alongside the number written
                ' into the editor.
                RechData_GridVertragHelp = CInt(mVerKopfId_Value)

                tmpDt = Nothing
            End If
            Verträge_Auswahl.Dispose()
        End If
    End Function

    ''' <summary>
    ''' Veirfikation der Vertraga
    ''' </summary>
    ''' <param name="pFormName"></param>
    ''' <param name="pIdAcl"></param>
    ''' <param name="pIdHAB"></param>
    ''' <param name="pSenderObject"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function RechData_GridVertrag_Validating(ByVal pFormName As String, ByVal pIdAcl As Integer, ByVal pIdHAB As Integer, ByVal pSenderObject As Object) As Object

        ' Returns a boxed True or False. An unchanged value always counts as valid.
        RechData_GridVertrag_Validating = True

        Dim Vertrag_TextEdit As DevExpress.XtraEditors.TextEdit = CType(pSenderObject, DevExpress.XtraEditors.TextEdit)
        Dim tTab As DataTable
        Dim tStr As String
        Dim tabView As DevExpress.XtraGrid.Views.Grid.GridView
        tabView = CType(pSenderObject.parent.mainview, DevExpress.XtraGrid.Views.Grid.GridView)

        ' Only a changed text triggers the lookup, compared as strings.
        If Vertrag_TextEdit.EditValue.ToString <> Vertrag_TextEdit.OldEditValue.ToString Then
            ' Clearing the number clears VERTRAG_KOPF_ID but leaves the customer fields as they
            ' are.
            If Vertrag_TextEdit.EditValue = "" Then
                tabView.SetFocusedRowCellValue("VERTRAG_KOPF_ID", "")
            Else
                ' Uses the same filters as the contract search: open, released, matching TYP, and
                ' the ACL condition.
                tStr = "SELECT VERTRAG_KOPF.ID, VERTRAG_KOPF.ID_ADR_KU,ADR.KURZBEZEICHNUNG,ADR.NUMMER AS ADR_NUMMER " &
                       "FROM VERTRAG_KOPF  " &
                       "LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU " &
                       "LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " &
                       "WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " &
                       " AND VERTRAG_KOPF.NUMMER = '" & Replace(Vertrag_TextEdit.EditValue.ToString, "'", "''") & "'" &
                       " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" &
                       " AND T_KAT_ADRESS.TYP = '" & Replace(Convert.ToString(tabView.GetFocusedRowCellValue("TYP")), "'", "''") & "'" &
                       MidetorNGgen.C_Selection.ACL("VERTRAG_KOPF", pIdAcl)

                tTab = DorlaVex.C_Data.Table(tStr)
                ' No match makes the value invalid and leaves the row unchanged.
                If tTab.Rows.Count = 0 Then
                    RechData_GridVertrag_Validating = False
                Else
                    ' When several contracts share the number, the first row returned is used.
                    tabView.SetFocusedRowCellValue("VERTRAG_KOPF_ID", tTab.Rows(0).Item("ID"))
                    ' Customer fields are overwritten only when the contract has a customer.
                    If tTab.Rows(0).Item("ID_ADR_KU").ToString <> "" Then
                        tabView.SetFocusedRowCellValue("ADR_NUMMER", tTab.Rows(0).Item("ADR_NUMMER"))
                        tabView.SetFocusedRowCellValue("KURZBEZEICHNUNG", tTab.Rows(0).Item("KURZBEZEICHNUNG"))
                        tabView.SetFocusedRowCellValue("ADR_ID", tTab.Rows(0).Item("ID_ADR_KU"))
                    End If

                End If
                tTab = Nothing
            End If

        End If

    End Function

    ''' <summary>
    ''' Splits on commas, trims, parses as Long and rejoins. For example, " 12, 007" gives "12,7".
    ''' An empty or non-numeric part throws FormatException.
    ''' </summary>
    Private Shared Function IdList(ByVal pIds As String) As String
        Dim mIds As New List(Of String)
        For Each mPart As String In pIds.Split(","c)
            mIds.Add(Long.Parse(mPart.Trim()).ToString())
        Next
        Return String.Join(",", mIds)
    End Function

End Class
