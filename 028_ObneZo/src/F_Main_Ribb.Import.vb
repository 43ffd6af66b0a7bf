' Runs ribbon commands of the main form against the rows of the gvMain grid: imports for the tree
' node chosen in tlSelNodeKey, serial receipts, and moving or copying HDS entries for the selected
' rows. Import decides which kind of import to run from the node key. For some kinds it first lets
' the user pick a model from a SQL-built list, then creates a C_Imp. It loops over the grid rows
' and hands each ID to the matching importer, collecting successes and {ID, message} failures.
' Running flags on cl_ImportAutomat are shared between calls. They are set before the row loop and
' cleared after it, so a second import of the same kind is refused while one is active.
Imports LanviVo
Imports DorlaVex
Imports LanviVo.C_Sql.cl_SQLConnect
Imports DevExpress.Office
Imports DevExpress.Data.Filtering
Imports DevExpress.Office.Utils
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.ToolTip
Imports DevExpress.Session.Model
Imports DevExpress.LookAndFeel
Imports DevExpress.Web.Office.Internal
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Views
Imports System.IO
Imports DevExpress.Office.API.Internal
Imports DevExpress.Services.Implementation

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' bolMultiselect chooses the mode. When False, every grid row is imported and no model is
    ''' picked, so C_Imp gets "-1". When True, the user picks a model, and for NG, WFP and contract
    ''' imports only the selected rows are processed.
    ''' </summary>
    Private Sub Import(ByVal bolMultiselect As Boolean)
        Dim imp As C_Imp = Nothing


        ' The first pass over the node key only prepares work: it builds the C_Imp and sets the
        ' running flag. The row loop below reads the node key again to choose the importer, so the
        ' key must not change in between.
        Select Case tlSelNodeKey()
            Case "STEHIMPAPR"
                'Falls kein paralleler Prozeß läuft
                If cl_ImportAutomat.isRunStehImport = False Then
                    ' The flag is set here and cleared after the row loop, so a second stand
                    ' import started meanwhile reaches the Else branch and stops.
                    cl_ImportAutomat.isRunStehImport = True
                Else
                    'Paralleler Importprozeß führt zu Inkonsistenzen
                    LanviVo.C_MssgBox.ucMssgBox("A parallel import process is running.$", ucMssgBoxTyp.ucMssgBoxOK, "", "")
                    Return
                End If

            Case "IMPELDAT"
            Case "IMPORTFHP"
                imp = New C_Imp("IMPORTFHP", -1)

            Case "IMPORTNGDATEI"
                ' The NG check comes before any dialog, so a running NG import blocks this one
                ' before the user is asked for a model.
                If cl_ImportAutomat.isRunNG_Mobile Then
                    LanviVo.C_MssgBox.Meldung("FE-G1-54", ucMssgBoxTyp.ucMssgBoxOK, "", "")
                    Return
                End If

                Dim selStr As String = ""
                If bolMultiselect Then


                    Dim dt As DataTable
                    Dim strsql As String = ""
                    Dim colPar(2) As Microsoft.Data.SqlClient.SqlParameter

                    ' The stored procedure is filtered by the current user, the ACL and a relation
                    ' name, so the picker lists only the models this user may use for this import
                    ' kind.
                    colPar(0) = C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User)
                    colPar(1) = C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL)
                    colPar(2) = C_Data.ParBindNVarCh("RELATION", 70, "IMP_KOPF_IMPORTNGDATEI")

                    dt = C_Data.Table("wfp_MODELS_REL_SEL", colPar)

                    Dim ix As Integer
                    For ix = 0 To dt.Rows.Count - 1
                        ' The rows become a literal UNION ALL query, and quotes in NAME are
                        ' doubled. For example, rows (5,"O'Neil") and (7,"B") give "SELECT 5
                        ' ID,'O''Neil' KURZ,0 LDNR UNION ALL SELECT 7 ID,'B' KURZ,1 LDNR". LDNR
                        ' keeps the procedure's row order for the ORDER BY below.
                        strsql = strsql & IIf(strsql = "", "", " UNION ALL ") & "SELECT " & dt.Rows(ix).Item("ID").ToString & " ID,'" & dt.Rows(ix).Item("NAME").ToString.Replace("'", "''") & "' KURZ," & ix & " LDNR"

                    Next
                    dt = Nothing

                    ' Loads two localized texts by key: 1511 becomes the picker title and 218 the
                    ' caption of the KURZ column.
                    Dim colGridText As Collection = WfpLocCore.C_Loc.LoadColString(0, "1511,218", "")

                    ' With no models, this query still has the three columns but returns no rows,
                    ' so the outer SELECT stays valid and the picker opens empty.
                    If strsql = "" Then
                        strsql = "SELECT 0 ID,'AAA' KURZ,0 LDNR where 1=2"
                    End If

                    ' If GridHelp returns False, the method returns before the NG flag is set, so
                    ' a cancelled pick leaves no flag behind.
                    If LanviVo.C_Position.GridHelp(Me, colGridText.Item("1511"), selStr, "SELECT ID,KURZ '" & colGridText.Item("218") & "' FROM (" & strsql & ") A ORDER BY A.LDNR") = False Then
                        Return
                    End If
                Else
                    ' Without multiselect, "-1" is passed to C_Imp in place of a model ID.
                    selStr = "-1"
                End If
                imp = New C_Imp("IMPORTNG", selStr)
                ' The flag is set only after C_Imp exists; the cleanup after the loop resets it.
                cl_ImportAutomat.isRunNG_Mobile = True

            Case "IMPORTWFP"
                Dim selStr As String = ""
                ' Same picker flow as the NG branch, but based on the relation IMP_KOPF_IMPORTWFP;
                ' it ends by setting the WFP running flag.
                If bolMultiselect Then

                    Dim dt As DataTable
                    Dim strsql As String = ""
                    Dim colPar(2) As Microsoft.Data.SqlClient.SqlParameter

                    colPar(0) = C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User)
                    colPar(1) = C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL)
                    colPar(2) = C_Data.ParBindNVarCh("RELATION", 70, "IMP_KOPF_IMPORTWFP")

                    dt = C_Data.Table("wfp_MODELS_REL_SEL", colPar)

                    Dim ix As Integer
                    For ix = 0 To dt.Rows.Count - 1
                        strsql = strsql & IIf(strsql = "", "", " UNION ALL ") & "SELECT " & dt.Rows(ix).Item("ID").ToString & " ID,'" & dt.Rows(ix).Item("NAME").ToString.Replace("'", "''") & "' KURZ," & ix & " LDNR"

                    Next
                    dt = Nothing

                    Dim colGridText As Collection = WfpLocCore.C_Loc.LoadColString(0, "1511,218", "")

                    If strsql = "" Then
                        strsql = "SELECT 0 ID,'AAA' KURZ,0 LDNR where 1=2"
                    End If

                    If LanviVo.C_Position.GridHelp(Me, colGridText.Item("1511"), selStr, "SELECT ID,KURZ '" & colGridText.Item("218") & "' FROM (" & strsql & ") A ORDER BY A.LDNR") = False Then
                        Return
                    End If
                Else
                    selStr = "-1"
                End If
                imp = New C_Imp("IMPORTWFP", selStr)
                cl_ImportAutomat.isRunWFP_Mobile = True
            Case "IMPORTVERTRAG"

                Dim selStr As String = ""
                If bolMultiselect Then

                    Dim dt As DataTable
                    Dim strsql As String = ""
                    Dim colPar(2) As Microsoft.Data.SqlClient.SqlParameter

                    colPar(0) = C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User)
                    colPar(1) = C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL)
                    colPar(2) = C_Data.ParBindNVarCh("RELATION", 70, "IMPORT_IMPORTVERTRAG")

                    dt = C_Data.Table("wfp_MODELS_REL_SEL", colPar)

                    ' If exactly one model is allowed, its ID is used directly and no picker is
                    ' shown. With zero or several models, the picker path runs.
                    If dt.Rows.Count = 1 Then
                        selStr = dt.Rows(0).Item("ID").ToString
                    Else
                        Dim ix As Integer
                        For ix = 0 To dt.Rows.Count - 1
                            strsql = strsql & IIf(strsql = "", "", " UNION ALL ") & "SELECT " & dt.Rows(ix).Item("ID").ToString & " ID,'" & dt.Rows(ix).Item("NAME").ToString.Replace("'", "''") & "' KURZ," & ix & " LDNR"

                        Next

                        Dim colGridText As Collection = WfpLocCore.C_Loc.LoadColString(0, "1511,218", "")

                        If strsql = "" Then
                            strsql = "SELECT 0 ID,'AAA' KURZ,0 LDNR where 1=2"
                        End If

                        If LanviVo.C_Position.GridHelp(Me, colGridText.Item("1511"), selStr, "SELECT ID,KURZ '" & colGridText.Item("218") & "' FROM (" & strsql & ") A ORDER BY A.LDNR") = False Then
                            Return
                        End If

                    End If
                    dt = Nothing

                Else
                    selStr = "-1"
                End If
                imp = New C_Imp("IMPORTVERTRAG", selStr)

                cl_ImportAutomat.isRunVertrag_Mobile = True

        End Select


        ' The wait form stays open for the whole row loop and is closed right after it, before any
        ' message box.
        ValvaLia.WaitFormDialog.ShowForm(Me, "Bitte warten ...", "Dateninitialisierung...")
        ValvaLia.WaitFormDialog.SetWaitFormCaption("Import ...")

        Dim bolAnderung As Boolean = False

        Dim intOK As Integer = 0
        ' Each entry is a two-element array {row ID, error message}; the report below reads index
        ' 0 and index 1.
        Dim arlError As New ArrayList


        For ix As Integer = 0 To gvMain.RowCount - 1
            Dim p_id As String = gvMain.GetRowCellValue(ix, "ID")
            ' Rows whose ID is "-1" are skipped and counted neither as success nor as error.
            If p_id = "-1" Then Continue For

            Dim ErrMssg As String = ""

            ValvaLia.WaitFormDialog.SetWaitFormDescription(p_id)

            Select Case tlSelNodeKey()
                Case "STEHIMPAPR"

                    If C_Automat.Steh(p_id, ErrMssg) Then
                        bolAnderung = True
                        intOK += 1
                    Else
                        arlError.Add({p_id, ErrMssg})
                    End If
                Case "IMPELDAT"
                Case "IMPORTFHP"
                    If cl_ImportAutomat.JALVEVIA(Me, imp, p_id, ErrMssg) Then
                        bolAnderung = True
                        intOK += 1
                    Else
                        arlError.Add({p_id, ErrMssg})
                    End If

                Case "IMPORTNGDATEI"
                    ' In multiselect mode, only selected rows are sent to the NG importer.
                    ' Otherwise every row except "-1" is sent.
                    If bolMultiselect = False Or gvMain.IsRowSelected(ix) Then
                        If cl_ImportAutomat.NG_Mobile(Me, imp, p_id, ErrMssg) Then
                            bolAnderung = True
                            intOK += 1
                        Else
                            arlError.Add({p_id, ErrMssg})
                        End If
                    End If
                Case "IMPORTWFP"
                    If bolMultiselect = False Or gvMain.IsRowSelected(ix) Then
                        If cl_ImportAutomat.Wfp(Me, imp, p_id, ErrMssg) Then
                            bolAnderung = True
                            intOK += 1
                        Else
                            arlError.Add({p_id, ErrMssg})
                        End If
                    End If

                Case "IMPORTVERTRAG"
                    If bolMultiselect = False Or gvMain.IsRowSelected(ix) Then
                        If cl_ImportAutomat.Vertrag(Me, imp, p_id, ErrMssg) Then
                            bolAnderung = True
                            intOK += 1
                        Else
                            arlError.Add({p_id, ErrMssg})
                        End If
                    End If

                Case "IMPORTCIM"
                    ' CIM rows use no C_Imp and no running flag; each ID goes straight to C_CIM.
                    If C_CIM.ImportCIM_Frachtbriefe(p_id, ErrMssg) Then
                        bolAnderung = True
                        intOK += 1
                    Else
                        arlError.Add({p_id, ErrMssg})
                    End If

                    bolAnderung = True
            End Select
        Next

        ValvaLia.WaitFormDialog.CloseForm()

        ' Clears the flag that the first Select set for the same node key. STEHIMPAPR, NG, WFP and
        ' contract imports each have their own flag.
        Select Case tlSelNodeKey()
            Case "STEHIMPAPR"
                cl_ImportAutomat.isRunStehImport = False
            Case "IMPELDAT"
            Case "IMPORTFHP"
            Case "IMPORTNGDATEI"
                cl_ImportAutomat.isRunNG_Mobile = False
            Case "IMPORTWFP"
                cl_ImportAutomat.isRunWFP_Mobile = False
            Case "IMPORTVERTRAG"
                cl_ImportAutomat.isRunVertrag_Mobile = False
        End Select

        ' The list is reloaded only if at least one row changed something, and it is reloaded
        ' before the outcome messages are shown.
        If bolAnderung Then
            Me.RefreshListView("")

        End If

        ' A success message appears only when nothing failed and at least one row succeeded. An
        ' empty run shows nothing.
        If arlError.Count = 0 Then
            If intOK > 0 Then
                LanviVo.C_MssgBox.Meldung("In-GL-23", ucMssgBoxTyp.ucMssgBoxInformation, "", "")
            End If
        Else
            If tlSelNodeKey() = "IMPORTNGDATEI" Then
                Dim strtmp As String = ""
                For ix As Integer = 0 To arlError.Count - 1
                    strtmp = strtmp & IIf(strtmp = "", "", vbNewLine) & arlError.Item(ix)(0) & vbNewLine & vbTab & arlError.Item(ix)(1)
                    ' The check runs after each entry is added, so the text can go past 1000
                    ' characters by one entry before the loop stops.
                    If Len(strtmp) > 1000 Then Exit For
                Next

                LanviVo.C_MssgBox.ucMssgBox(strtmp, ucMssgBoxTyp.ucMssgBoxOK, "", "")

                ' After an NG single-run with errors, if the grid has rows, the first row is
                ' selected when none is selected, and then bbiEinlesen is clicked
                ' programmatically. The click happens only if a selection exists.
                If Not bolMultiselect Then
                    If Me.gvMain.DataRowCount <> 0 Then
                        If Me.gvMain.SelectedRowsCount = 0 Then
                            gvMain.SelectRow(0)
                            If Me.gvMain.SelectedRowsCount <> 0 Then
                                bbiEinlesen.PerformClick()
                            End If
                        Else
                            bbiEinlesen.PerformClick()
                        End If
                    End If
                End If

            Else
                ' For every node except NG, errors go to a UTF-8 text file. Its name comes from a
                ' fresh temp file name with the extension changed to .txt. The file is then opened
                ' with C_PrintXtra.OpenFile.
                Dim fPath As String = Path.ChangeExtension(Path.GetTempFileName(), "txt")
                Try
                    Using sw As New StreamWriter(fPath, True, System.Text.Encoding.UTF8)
                        For ix As Integer = 0 To arlError.Count - 1
                            sw.WriteLine(arlError.Item(ix)(0) & vbNewLine & vbTab & arlError.Item(ix)(1) & vbNewLine)

                        Next
                    End Using
                    JalviVia.C_PrintXtra.OpenFile(fPath)
                Catch ex As Exception
                End Try
            End If
        End If

    End Sub


    ''' <summary>
    ''' Each listed node key runs Import without multiselect; IMPELDAT and any other key do nothing.
    ''' </summary>
    Private Sub bbiEinlesenAll_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEinlesenAll.ItemClick
        Select Case tlSelNodeKey()
            Case "IMPELDAT"
            Case "IMPORTFHP"
                Import(False)
            Case "IMPORTNGDATEI"
                Import(False)
            Case "IMPORTWFP"
                Import(False)
            Case "IMPORTVERTRAG"
                Import(False)
            Case "STEHIMPAPR"
                Import(False)
            Case "IMPORTCIM"
                Import(False)
        End Select

    End Sub

    Private Sub bbiSerienbeleg_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSerienbeleg.ItemClick
        Dim clTree As New C_Main_TreeView
        ' Looks up the address category node for the current tree key; its ID selects the serial
        ' receipt run.
        Dim nodAdr = clTree.tvNode_AdrKategoryType(tlSelNodeKey())
        If C_Rech.RunSerienBeleg(nodAdr.ID) Then
            Dim strSel As String = ""
            For ix As Integer = 0 To gvMain.SelectedRowsCount - 1
                ' Negative row handles are skipped because they have no data row.
                If gvMain.GetSelectedRows()(ix) < 0 Then Continue For

                ' Both sides are wrapped in commas so that IDs match only as whole entries. For
                ' example, with strSel "3,12" and ID 2, the code looks for ",2," in ",3,12," and
                ' finds nothing, so 2 is added. A plain search for "2" would wrongly find it
                ' inside 12.
                If InStr(String.Format(",{0},", strSel), String.Format(",{0},", gvMain.GetDataRow(gvMain.GetSelectedRows()(ix))("ID"))) = 0 Then
                    strSel = strSel & IIf(strSel = "", "", ",") & gvMain.GetDataRow(gvMain.GetSelectedRows()(ix))("ID")
                End If
            Next
            ' The collected IDs of the selected rows are passed to RefreshListView after the
            ' serial receipt run.
            Me.RefreshListView(strSel)
        End If
    End Sub

    ''' <summary>
    ''' Moves the HDS assignment of the selected rows; mode 1 is passed to AnderungHDS. A read-only
    ''' node is refused before anything is collected.
    ''' </summary>
    Private Sub BbiHDSMove_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHDSMove.ItemClick
        'Abfrage der benötigten Rechte
        If C_Rights.IsNodeReadOnly(tlSelNodeKey()) Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ucMssgBoxOK, "", "")
            Return
        End If

        Dim strSel As String = ""
        ' IDs are collected only while gcLV is visible; otherwise an empty string is passed on.
        ' The separator here is ", ", and the duplicate check wraps with the same separator.
        If gcLV.Visible Then
            For ix As Integer = 0 To gvMain.SelectedRowsCount - 1
                If gvMain.GetSelectedRows()(ix) < 0 Then Continue For

                If InStr(String.Format(", {0}, ", strSel), String.Format(", {0}, ", gvMain.GetDataRow(gvMain.GetSelectedRows()(ix))("ID"))) = 0 Then
                    strSel = strSel & IIf(strSel = "", "", ", ") & gvMain.GetDataRow(gvMain.GetSelectedRows()(ix))("ID")
                End If
            Next
        End If


        ' The STEH node is handled by C_Steh; every other node goes to c_hab. In both cases the
        ' list is reloaded only if the change reports success.
        If tlSelNodeKey() = "STEH" Then
            If C_Steh.AnderungHDS(Me, strSel, 1) Then
                Me.RefreshListView("")
            End If
        Else
            If c_hab.AnderungHDS(Me, strSel, 1) Then
                Me.RefreshListView("")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies HDS entries with mode 2. It checks the same rights and collects the selection the
    ''' same way as the move action, but it also requires at least one ID.
    ''' </summary>
    Private Sub bbiHDSCopy_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHDSCopy.ItemClick
        ' The node key is read once and used for both the rights check and the choice of handler.
        Dim strKeyLeft As String = tlSelNodeKey()

        'Abfrage der benötigten Rechte
        If C_Rights.IsNodeReadOnly(strKeyLeft) Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ucMssgBoxOK, "", "")
            Return
        End If

        Dim strSel As String = ""
        If gcLV.Visible Then
            For ix As Integer = 0 To gvMain.SelectedRowsCount - 1
                If gvMain.GetSelectedRows()(ix) < 0 Then Continue For

                If InStr(String.Format(", {0}, ", strSel), String.Format(", {0}, ", gvMain.GetDataRow(gvMain.GetSelectedRows()(ix))("ID"))) = 0 Then
                    strSel = strSel & IIf(strSel = "", "", ", ") & gvMain.GetDataRow(gvMain.GetSelectedRows()(ix))("ID")
                End If
            Next
        End If

        'Auswerten der Mindestanzahl
        If strSel = "" Then
            ' With no selected IDs, or with gcLV hidden, the message is shown and nothing is
            ' copied.
            LanviVo.C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.ucMssgBoxOK, "", "")
            Return
        End If


        ' STEH nodes go to C_Steh and all others to c_hab. The list is reloaded only when the copy
        ' succeeds.
        If strKeyLeft = "STEH" Then
            If C_Steh.AnderungHDS(Me, strSel, 2) Then
                Me.RefreshListView("")
            End If
        Else
            If c_hab.AnderungHDS(Me, strSel, 2) Then
                Me.RefreshListView("")
            End If
        End If
    End Sub

End Class
