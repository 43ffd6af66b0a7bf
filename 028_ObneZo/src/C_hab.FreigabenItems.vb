' Sets or clears the release and lock flags on a HAB header or a lot header, emails a HAB report
' as a PDF, and opens a document linked to a HAB. Each flag toggle first asks runCustProc for
' permission. It then writes a timestamp and user, or clears them, and logs the action. The email
' path checks the temp folder, exports the report, offers the addresses that have an email, and
' opens a prepared mail. Opening a document gathers linked invoices and BM entries, then opens the
' only match directly or lets the user pick one from a grid.
Imports System.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraReports.UI
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports CalbeTra
Imports CalbeTra.c_format
Imports JalviVia
Imports DorlaVex.C_Data
Imports MidetorLocCore
Imports MidetorLocCore.C_Loc
Imports CalneRio
Imports MidetorNGrep.F_R_PrintRibb
Imports System.IO
Partial Public Class c_hab

    ''' <summary>
    ''' Returns the checkbox state the caller should show. pIsKopf selects HAB_KOPF_DEF keyed by
    ''' ID_HAB_KOPF; otherwise the target is HAB_LOS_KOPF keyed by ID.
    ''' </summary>
    Public Shared Function OnFreigaben_ItemClick(ByVal pIsKopf As Boolean, pIdHabKopf As Integer, ByVal pIdItem As Integer, pCheckStatus As Boolean) As Boolean
        Dim lId As Integer = pIdItem


        ' The name handed to runCustProc is HAB_KOPF, while the header update itself targets
        ' HAB_KOPF_DEF.
        Dim lTable As String = If(pIsKopf, "HAB_KOPF", "HAB_LOS_KOPF")
        Dim lSql As String

        ' If the procedure refuses, nothing is written or logged and the opposite state is
        ' returned. For example, a user ticks the box (True), the procedure refuses, and False
        ' comes back.
        If Not runCustProc(pIdHabKopf, lTable, "FREIGABE", lId, False, "") Then
            Return Not pCheckStatus
        End If

        ' Setting stamps the database time through GETDATE() and the current user; clearing sets
        ' both columns to NULL.
        If pCheckStatus Then

            If pIsKopf Then
                lSql = "UPDATE HAB_KOPF_DEF SET DATUM_FREIGABE = GETDATE(), ID_USERS_FREIGABE = " & C_SharedData.ID_User & " WHERE ID_HAB_KOPF = " & lId
            Else
                lSql = "UPDATE HAB_LOS_KOPF SET DATUM_FREIGABE = GETDATE(), ID_USERS_FREIGABE = " & C_SharedData.ID_User & " WHERE ID = " & lId
            End If

        Else

            If pIsKopf Then
                lSql = "UPDATE HAB_KOPF_DEF SET DATUM_FREIGABE = NULL, ID_USERS_FREIGABE = NULL WHERE ID_HAB_KOPF = " & lId
            Else
                lSql = "UPDATE HAB_LOS_KOPF SET DATUM_FREIGABE = NULL, ID_USERS_FREIGABE = NULL WHERE ID = " & lId
            End If

        End If

        DorlaVex.C_Data.ExecuteSQL(lSql)

        If pIsKopf Then
            ' The log action follows the new state, so unticking logs FREIGABE_RESET.
            C_hab_Log.LogKopf(If(pCheckStatus, C_hab_Log.LogAktion.FREIGABE, C_hab_Log.LogAktion.FREIGABE_RESET), lId)
        Else
            C_hab_Log.LogLos(If(pCheckStatus, C_hab_Log.LogAktion.FREIGABE, C_hab_Log.LogAktion.FREIGABE_RESET), lId)
        End If

        Return pCheckStatus
    End Function


    ''' <summary>
    ''' Same gate, write and log sequence as the release toggle, applied to the DATUM_GESPERRT and
    ''' ID_USERS_GESPERRT columns.
    ''' </summary>
    Public Shared Function OnGesperrt_ItemClick(ByVal pIsKopf As Boolean, pIdHabKopf As Integer, ByVal pIdItem As Integer, pCheckStatus As Boolean) As Boolean
        Dim lId As Integer = pIdItem


        Dim lTable As String = If(pIsKopf, "HAB_KOPF", "HAB_LOS_KOPF")
        Dim lSql As String

        If Not runCustProc(pIdHabKopf, lTable, "GESPERRT", lId, False, "") Then
            Return Not pCheckStatus
        End If

        If pCheckStatus Then

            If pIsKopf Then
                lSql = "UPDATE HAB_KOPF_DEF SET DATUM_GESPERRT = GETDATE(), ID_USERS_GESPERRT = " & C_SharedData.ID_User & " WHERE ID_HAB_KOPF = " & lId
            Else
                lSql = "UPDATE HAB_LOS_KOPF SET DATUM_GESPERRT = GETDATE(), ID_USERS_GESPERRT = " & C_SharedData.ID_User & " WHERE ID = " & lId
            End If

        Else

            If pIsKopf Then
                lSql = "UPDATE HAB_KOPF_DEF SET DATUM_GESPERRT = NULL, ID_USERS_GESPERRT = NULL WHERE ID_HAB_KOPF = " & lId
            Else
                lSql = "UPDATE HAB_LOS_KOPF SET DATUM_GESPERRT = NULL, ID_USERS_GESPERRT = NULL WHERE ID = " & lId
            End If

        End If

        DorlaVex.C_Data.ExecuteSQL(lSql)

        If pIsKopf Then
            C_hab_Log.LogKopf(If(pCheckStatus, C_hab_Log.LogAktion.GESPERRT, C_hab_Log.LogAktion.GESPERRT_RESET), lId)
        Else
            C_hab_Log.LogLos(If(pCheckStatus, C_hab_Log.LogAktion.GESPERRT, C_hab_Log.LogAktion.GESPERRT_RESET), lId)
        End If

        Return pCheckStatus
    End Function

    ''' <summary>
    ''' Returns False only when the temp folder is missing; otherwise it returns True once the mail
    ''' window has been shown.
    ''' </summary>
    Public Shared Function OnEmailHab_ItemClick(ByVal pIdHabKopf As Integer, pRepTemplate As String) As Boolean

        Dim lPathTmp As String = c_format.PathEnviroVariables(C_SharedData.PathPrintTemp, False)
        ' Drops one trailing backslash, so "C:\Temp\" becomes "C:\Temp" before the existence
        ' check.
        If lPathTmp <> "" And Microsoft.VisualBasic.Right(lPathTmp, 1) = "\" Then lPathTmp = Microsoft.VisualBasic.Left(lPathTmp, Len(lPathTmp) - 1)
        If Not Directory.Exists(lPathTmp) Then
            Meldung("FE-GL-47{" & lPathTmp & "}", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If
        Dim lRep As DevExpress.XtraReports.UI.XtraReport = GenerateReport(pIdHabKopf, pRepTemplate)

        Dim lRibb As MidetorNGrep.F_R_PrintRibb = Nothing
        ' The print ribbon is created only when the report declares parameters, and it is disposed
        ' together with the report in the Finally block.
        If lRep.Parameters.Count <> 0 Then
            lRibb = New MidetorNGrep.F_R_PrintRibb
            lRibb.PrintReport(lRep)
        End If


        Dim lHabBez As String = "HAB"
        ' The one-row derived table M ensures Rows(0) exists even when no HAB_KOPF matches, and
        ' the name then falls back to 'HAB'. The "0" prefix turns 57 into "057", which SQL still
        ' reads as 57.
        lHabBez = DorlaVex.C_Data.Table(" SELECT ISNULL(HAB_KOPF.NAME,'HAB') as HAB_NAME FROM ( SELECT 0" & pIdHabKopf & " AS ID) M LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = M.ID ").Rows(0).Item("HAB_NAME").ToString

        lHabBez = c_format.replaceIlegallCharFilename(lHabBez, "_")

        ' The second-resolution timestamp keeps repeated exports apart; a name like "Nord/Ost"
        ' ends up as "Nord_Ost_yyyyMMdd_HHmmss.pdf".
        Dim lFilename As String = Path.Combine(lPathTmp, lHabBez & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".pdf")

        Try
            ' The PDFQUALITY option is cast to the DevExpress JPEG quality enum for the export.
            lRep.ExportToPdf(lFilename, C_PrintXtra.AddPdfDocumentDescription(lHabBez, "Hab", C_SharedData.User_Lang, CType(C_Optionen.GetNumber("PDFQUALITY"), DevExpress.XtraPrinting.PdfJpegImageQuality)))
        Finally
            lRibb?.Dispose()
            lRep.Dispose()
        End Try

        ' Candidate recipients come from three sources: the invoice data of every HAB under this
        ' header, the header's WB address, and each lot's WB address. Only addresses with an email
        ' are kept, and GROUP BY removes duplicates.
        Dim lIdAdrWB As String = " SELECT  ADR.ID " &
                                 " FROM (  " &
                                 "  SELECT HD.ID_ADR FROM HAB_RECH_DATA HD WHERE  " &
                                 "  HD.ID_HAB IN (SELECT ID FROM HAB WHERE ID_HAB_KOPF = 0" & pIdHabKopf & ")  " &
                                 "  UNION ALL  " &
                                 "  SELECT HK.ID_ADR_WB FROM HAB_KOPF_DEF HK WHERE HK.ID_HAB_KOPF = 0" & pIdHabKopf &
                                 " UNION ALL  " &
                                 "  SELECT HL.ID_ADR_WB FROM HAB_LOS_KOPF HL WHERE HL.ID_HAB_KOPF =0" & pIdHabKopf &
                                 " ) AS A  " &
                                 " LEFT JOIN ADR ON ADR.ID = A.ID_ADR  " &
                                 " WHERE ADR.EMAIL IS NOT NULL " &
                                 " GROUP BY ADR.ID "

        Dim lWhereID As String = ""

        With DorlaVex.C_Data.Table(lIdAdrWB)
            For lR0 As Integer = 0 To .Rows.Count - 1
                ' Builds a comma list such as "12,40"; it stays empty when no candidate exists.
                lWhereID = lWhereID & IIf(lWhereID = "", "", ",") & .Rows(lR0).Item("ID")
            Next
        End With

        Dim lFromData As Collection = C_Loc.LoadColString(1, "1021", "")

        Dim lAdrIDs As String = ""

        ' The search is limited to the candidate IDs and allows multiple selections; the code then
        ' reads lAdrIDs as a comma list of the chosen IDs.
        Using lFrmAdr As New F_Adresse_Suchen With {.AllowMultiSelect = True, .WhereIDsAdr = lWhereID}
            lFrmAdr.Run(False, lAdrIDs, "ADR", lFromData("1021"), getHabAclID(pIdHabKopf))
        End Using

        Dim lMailTo As String = ""
        ' The "0" prefix keeps the IN clause valid: an empty selection gives IN (0) and no rows,
        ' while "5,9" gives "05,9".
        With DorlaVex.C_Data.Table(" SELECT  ADR.EMAIL  FROM ADR  WHERE ADR.ID in (0" & lAdrIDs & ") ")
            For lR0 As Integer = 0 To .Rows.Count - 1
                ' Recipients are joined with semicolons.
                lMailTo = lMailTo & IIf(lMailTo = "", "", ";") & .Rows(lR0).Item("EMAIL")
            Next
        End With

        With New c_eMail(lAdrIDs, "HAB")

            Dim lMailData As New C_MailData(lMailTo)
            ' Attaches the PDF that was just exported.
            lMailData.AddAttachemnt(lFilename)

            lMailData.MailSubject = C_Loc.MeldungText("IN-HE-12{" & lHabBez & "}")

            .ShowEmail(lMailData)
        End With

        Return True


    End Function

    ''' <summary>
    ''' Returns True only when a linked document was opened; an ID of 0 stops at once.
    ''' </summary>
    Public Shared Function OnVermarkungDocOpen_ItemClick(pIdHab As Integer) As Boolean
        If pIdHab = 0 Then Return False

        Dim lFromData As Collection = C_Loc.LoadColString(2, "1241,1842,1806,428,2768", "")

        Dim lSql As String = ""



        ' The localized type label has single quotes doubled so it fits inside the N'' literal.
        ' The _MODULE column carries the module name later passed to RunModalForm.
        lSql = "SELECT RECH_KOPF.ID, " &
                " N'" & lFromData("1241").ToString.Replace("'", "''") & "' [TYP]
        ,  RECH_KOPF.NUMMER [NAME]
        , isnull(T_KAT_ADRESS.BEZEICHNUNG_RECH,T_KAT_ADRESS.LANG)  INFO
        , 'RECH_KOPF' [_MODULE]
        from RECH_HOLZ_HAB RHH
        INNER JOIN RECH_KOPF ON RECH_KOPF.ID = RHH.ID_RECH_KOPF
        LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS
        WHERE RHH.ID_HAB = 0" & pIdHab

        lSql = lSql & vbCrLf & " UNION ALL " & vbCrLf

        lSql = lSql & "SELECT BM_KOPF.ID , " &
                         " N'" & lFromData("1842").ToString.Replace("'", "''") & "' [TYP]
        ,  BM_KOPF.NAME [NAME]
        ,  null INFO
        ,  'BM_KOPF' [_MODULE]
        from BM_HAB
        INNER JOIN BM_KOPF ON BM_KOPF.ID = BM_HAB.ID_BM_KOPF
        WHERE BM_HAB.ID_HAB = 0" & pIdHab

        Dim lTable As DataTable = DorlaVex.C_Data.Table(lSql)

        Dim lSelectNewId As Integer = 0
        Dim lModule As String = ""
        ' No rows shows an error, one row opens directly, and several rows go to a selection grid.
        If lTable.Rows.Count = 0 Then
            Meldung("FE-HE-29", ucMssgBoxTyp.Critical, "", "")
            Return False
        ElseIf lTable.Rows.Count = 1 Then
            lSelectNewId = lTable.Rows(0).Item("ID")
            lModule = lTable.Rows(0).Item("_MODULE").ToString
        Else

            With lTable
                For cl0 As Integer = 0 To .Columns.Count - 1
                    ' Only NAME, INFO and TYP get localized captions; ID and _MODULE keep their
                    ' column names.
                    Select Case .Columns(cl0).ColumnName  'momentan manuel
                        Case "NAME"
                            .Columns(cl0).Caption = lFromData("428")
                        Case "INFO"
                            .Columns(cl0).Caption = lFromData("2768")
                        Case "TYP"
                            .Columns(cl0).Caption = lFromData("1806")

                    End Select
                Next
            End With

            Using frm As New F_GridHelp

                If frm.Run(lTable, "HAB_VERM_DOC") Then
                    ' An empty selection becomes "0", so lSelectNewId stays 0 and nothing opens.
                    lSelectNewId = CInt("0" & frm.SelectedIds)
                End If

            End Using

            If lSelectNewId > 0 Then
                ' The module is taken from the first row whose ID equals the chosen one; invoice
                ' rows come before BM rows in the union.
                lModule = lTable.AsEnumerable.Where(Function(s) s.Field(Of Integer)("ID") = lSelectNewId).Select(Function(s) s.Field(Of String)("_MODULE")).FirstOrDefault.ToString
            End If

        End If

        ' Both an ID and a module are required before the modal form is run.
        If lSelectNewId > 0 AndAlso lModule <> "" Then
            C_Module.RunModalForm(lSelectNewId, lModule)
            Return True
        Else
            Return False
        End If

    End Function


End Class
