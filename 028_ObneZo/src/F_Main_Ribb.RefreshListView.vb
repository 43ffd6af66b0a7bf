' Refreshes the main grid for whichever navigation node is focused and keeps related UI state in
' step with it. Custom nodes run SQL stored in CUSTOM_MENU and size decimal formats from the data
' itself. Other nodes load through C_Gen.LoadListView, using column lists read from grid and
' ribbon tags. Two import nodes first rename downloaded XML or WFP files to names looked up in the
' database. After loading, the previous selection is restored from an ID list. Tree helpers apply
' rights-based visibility, tlSelNodeKey decides which tree supplies the node key, and the AI
' handlers publish a path-annotated snapshot of visible nodes.
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports WfpNGgen
Imports LanreTo

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' SelID is a comma-separated list of row IDs to select after reloading; when it is empty the
    ''' selection is left as the reload leaves it. Custom and CN nodes fill gcLV directly from SQL,
    ''' while every other node goes through C_Gen.LoadListView.
    ''' </summary>
    Private Sub RefreshListView(Optional ByVal SelID As String = "")
        Dim al As New ArrayList
        Dim strColVis() As String
        ' Empty when neither tree has a focused node, so neither the CN test nor the import checks
        ' match and the standard branch runs.
        Dim strNodeKey As String = tlSelNodeKey()
        Dim strNodeTyp As String = C_Main_TreeView.tvNode_TypLV(strNodeKey)
        Dim i1 As Integer
        Dim strTemp As String
        Dim dt As DataTable
        Dim dr As DataRow
        Dim strDecStyle, strFormat As String
        Dim iDot, iAnzStellen As Integer
        Dim col As GridColumn
        ' A value of -1 means no row was captured. It is set only in the "LV" branch before
        ' LoadListView, and is used as a fallback when a non-numeric SelID entry cannot be found
        ' after the reload.
        Dim iFocusedRowHandle As Integer = -1

        If (strNodeKey.StartsWith("CN") AndAlso strNodeTyp = "LV") Or
           strNodeTyp = "CUSTOM_LV" Then
            WaitFormDialog.ShowForm(Me, ColString.Item("311"), ColString.Item("205"))
            If strNodeTyp = "CUSTOM_LV" Then
                ' Only this key has a data source; any other CUSTOM_LV node receives an empty
                ' table, which empties the grid.
                If strNodeKey = "MITARBEIT_UBERSICHT" Then
                    gcLV.DataSource = DataSource_MitarbeiterUbersicht()
                Else
                    gcLV.DataSource = New DataTable
                End If
            Else
                strTemp = ""
                ' The lookup reads Rows(0), so a CUSTOM_MENU row must exist for the node tag.
                ' Single quotes in the key are doubled so the key stays inside the SQL literal.
                strTemp = C_Comm.SpecialStrUpd(C_Data.Table("SELECT " &
                                                            "SQL_COMMAND, " &
                                                            "MULTISELECT " &
                                                            "FROM CUSTOM_MENU " &
                                                            "WHERE NODE_TAG = '" & strNodeKey.Replace("'", "''") & "'"
                                                            ).Rows(0)("SQL_COMMAND"))
                ' A copy is kept because strTemp is reused below for cell text, while the error
                ' message must still show the SQL that failed.
                Dim strSQL As String = strTemp
                Try
                    dt = C_Data.Table(strTemp)
                    gcLV.DataSource = dt
                    If strNodeKey.StartsWith("CN") Then
                        ' Formatting zero as "0.0" and taking the second character yields the
                        ' current culture's decimal separator, for example "." or ",". Cell text
                        ' is searched for this separator below.
                        strDecStyle = Strings.Mid(Strings.Format(0, "0.0"), 2, 1)
                        If dt.Rows.Count > 0 Then
                            For i1 = 0 To dt.Columns.Count - 1
                                strFormat = "0"
                                ' Only Decimal columns get a format. The first row whose cell text
                                ' in that column is non-empty sets the number of decimal places
                                ' for the whole column.
                                If dt.Columns(i1).DataType.Name = "Decimal" Then
                                    Dim strColName = dt.Columns(i1).ColumnName
                                    ' Erste Zeile finden, für die die Bedingung zutrifft
                                    dr = dt.AsEnumerable().Select(Function(r) r).Where(Function(row) row(strColName).ToString() <> "").FirstOrDefault()
                                    ' Example: the first value "12.345" with separator "." gives
                                    ' iDot 2, and ".345" has length 4, so 3 places and format
                                    ' "0.000". A value without a separator keeps "0", and a column
                                    ' with no non-empty cell is left unformatted.
                                    If Not dr Is Nothing Then
                                        strTemp = dr(strColName).ToString()
                                        iDot = strTemp.IndexOf(strDecStyle)
                                        If iDot >= 0 AndAlso strTemp <> "" Then
                                            iAnzStellen = (strTemp.Substring(iDot)).Length - 1
                                            strFormat = strFormat & "." & Strings.StrDup(iAnzStellen, "0")
                                            ' für Frachtpositionen - Summen, wenn einzeln sind diese leer, daher 0.00 anzeigen
                                        ElseIf strTemp = "" Then
                                            strFormat = strFormat & "." & Strings.StrDup(2, "0")
                                        End If
                                        ' The grid column is taken by the same index as the
                                        ' DataTable column, so grid columns are expected to follow
                                        ' the table's column order.
                                        col = gvMain.Columns(i1)
                                        C_GridDX.gvColumnFormat(col, strFormat)
                                    End If
                                End If
                            Next
                        End If
                    End If
                Catch exc As Exception
                    ' The wait form is closed before the message box so the box is not covered.
                    ' The grid is then reset, and Exit Sub skips multiselect, selection restore
                    ' and the preview refresh.
                    WaitFormDialog.CloseForm()
                    C_MssgBox.ucMssgBox("Benutzerdefinierter Knoten - SQL Fehler:" & vbNewLine & vbNewLine &
                                        exc.Message() & vbNewLine & vbNewLine &
                                        "SQL" & vbNewLine & strSQL, ucMssgBoxTyp.Error)
                    gcLV.DataSource = New DataTable
                    gvMain.Columns.Clear()
                    Exit Sub
                End Try
            End If
            gvMain.OptionsCustomization.AllowQuickHideColumns = True
            With gvMain
                For i1 = 0 To .Columns.Count - 1
                    ' Every column filters by "contains" in the auto-filter row and may be moved;
                    ' the first column is then hidden and locked in place.
                    .Columns(i1).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
                    .Columns(i1).OptionsColumn.AllowMove = True
                Next
                If .Columns.Count > 0 Then
                    .Columns(0).Visible = False
                    ' Die ID Spalte ist immer die 1. Spalte und muss immer versteckt sein können, auch schreibgeschützt
                    .Columns(0).OptionsColumn.AllowMove = False
                End If
            End With
            ' Column widths are fitted only after the decimal formats are applied, so formatted
            ' text determines the width.
            gvMain.BestFitColumns()
            WaitFormDialog.CloseForm()
        Else
            ' For this node, files are downloaded by FTP first. They are renamed only when the
            ' StehendImport key in the ini file is "STGALLEN", taking every *.XML in the user's
            ' PFAD_MOBILNG folder after passing that path through c_format.PathEnviroVariables.
            If strNodeKey = "IMPORTNGDATEI" Then
                Dim cImpNgMobile As New C_Imp_NG_mobile(Me)
                cImpNgMobile.FTP_DownloadFiles()
                If CyvaTra.C_XML.IniXmlConfigKey("StehendImport", C_SharedData.IniFilePath) = "STGALLEN" Then
                    For Each strPath As String In System.IO.Directory.GetFiles(CalbeTra.c_format.PathEnviroVariables(DorlaVex.C_Data.Table("Select PFAD_MOBILNG FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0).Item(0).ToString(), True), "*.XML")
                        Dim strFileFull As String = strPath
                        Dim strFile As String = Path.GetFileNameWithoutExtension(strFileFull)
                        Dim dtNamOrg As DataTable
                        ' The stored procedure maps the file name without extension, together with
                        ' the current user and ACL, to a target name. Only a non-empty first cell
                        ' leads to a rewrite.
                        dtNamOrg = C_Data.Table("cust_wfp_PROTOKOLL_IMPORT_NG_NAME_SEL",
                                                {C_Data.ParBindNVarCh("pNAME_ORIGINAL", 50, strFile),
                                                 C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                 C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)})
                        If dtNamOrg.Rows.Count > 0 Then
                            If dtNamOrg.Rows.Item(0).Item(0).ToString() <> "" Then
                                Dim lines As String() = File.ReadAllLines(strFileFull)
                                For j = 0 To UBound(lines)
                                    ' InStr returns a position, and any non-zero value counts as
                                    ' True. Only lines holding both tags are replaced, and the
                                    ' original indent is kept. Example: "  <LISTE>abc</LISTE>" has
                                    ' <LISTE> at 3, so Space(2) precedes the new element.
                                    If InStr(lines(j), "<LISTE>") Then
                                        If InStr(lines(j), "</LISTE>") Then
                                            lines(j) = Space(InStr(lines(j), "<LISTE>") - 1) & "<LISTE>" & dtNamOrg.Rows.Item(0).Item(0).ToString() & "</LISTE>"
                                        End If
                                    End If
                                Next
                                ' The content is written under the looked-up name in the same
                                ' folder, and the original file is then deleted.
                                strFile = Path.Combine(Path.GetDirectoryName(strFileFull), dtNamOrg.Rows.Item(0).Item(0).ToString() & ".XML")
                                File.WriteAllLines(strFile, lines)
                                My.Computer.FileSystem.DeleteFile(strFileFull)
                            End If
                        End If
                        dtNamOrg = Nothing
                    Next
                End If
            ElseIf strNodeKey = "IMPORTWFP" Then
                If CyvaTra.C_XML.IniXmlConfigKey("StehendImport", C_SharedData.IniFilePath) = "STGALLEN" Then
                    For Each strPath As String In System.IO.Directory.GetFiles(CalbeTra.c_format.PathEnviroVariables(DorlaVex.C_Data.Table("Select PFAD_WFP FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0).Item(0).ToString(), True), "*.WFP")
                        Dim strFileFull As String = strPath
                        Dim strFile As String = Path.GetFileNameWithoutExtension(strFileFull)
                        Dim dtNamOrg As DataTable
                        dtNamOrg = C_Data.Table("cust_wfp_PROTOKOLL_IMPORT_WFP_NAME_SEL",
                                                {C_Data.ParBindNVarCh("pNAME_ORIGINAL", 50, strFile),
                                                 C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                 C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)})
                        If dtNamOrg.Rows.Count > 0 Then
                            If dtNamOrg.Rows.Item(0).Item(0).ToString() <> "" Then
                                ' WFP files are read as code page 1252 to match the ANSI encoding
                                ' used when they are written back.
                                Dim lines As String() = File.ReadAllLines(strFileFull, System.Text.Encoding.GetEncoding(1252))
                                For j = 0 To UBound(lines)
                                    ' Wrapping the line in `",` and `,"` and then splitting on
                                    ' `","` strips the quotes from each field. Example:
                                    ' "1A","X","Y" becomes `","1A","X","Y","` and splits to "",
                                    ' 1A, X, Y, "". So index 1 is the record type and index 2 is
                                    ' the field that gets replaced.
                                    Dim strLine() As String = Split("""," & lines(j) & ",""", """,""")
                                    If strLine(1) = "1A" Then
                                        strLine(2) = dtNamOrg.Rows.Item(0).Item(0).ToString()
                                        lines(j) = Join(strLine, """,""")
                                        ' Joining again rebuilds the `",` prefix and `,"` suffix.
                                        ' Dropping two characters at each end restores
                                        ' "1A","NEW","Y".
                                        lines(j) = Mid(lines(j), 3)
                                        lines(j) = Mid(lines(j), 1, Len(lines(j)) - 2)
                                    End If
                                Next
                                strFile = Path.Combine(Path.GetDirectoryName(strFileFull), dtNamOrg.Rows.Item(0).Item(0).ToString() & ".WFP")
                                ' UTF-8 kann csv nicht lesen, daher ANSI schreiben
                                System.IO.File.WriteAllLines(strFile, lines, System.Text.Encoding.GetEncoding(1252))
                                My.Computer.FileSystem.DeleteFile(strFileFull)
                            End If
                        End If
                        dtNamOrg = Nothing
                    Next
                End If
            End If
            ' Tags of visible grid columns look like "prefix_number", and the number after the
            ' first underscore is the column ID. Example: "COL_17" gives 17.
            WaitFormDialog.ShowForm(Me, ColString.Item("311"), ColString.Item("205"))
            For i1 = 0 To gvMain.Columns.Count - 1
                If gvMain.Columns(i1).Visible = True Then
                    al.Add(Convert.ToInt32(Mid(gvMain.Columns(i1).Tag, InStr(gvMain.Columns(i1).Tag, "_") + 1)))
                End If
            Next
            If al.Count = 0 Then
                ' With no visible columns, the model's semicolon list is used instead. An empty
                ' tag splits into a single "" entry, which triggers the defaults below.
                strColVis = Split(bsiModel_Spalten.Tag, ";")
                For i1 = 0 To UBound(strColVis)
                    al.Add(strColVis(i1))
                Next
            End If
            If strNodeKey <> "" AndAlso al.Count = 1 AndAlso al.Item(0).ToString = "" Then
                ' When only the empty entry is present, the node's default column set replaces it.
                al = C_Gen.SetDefaultColumn(strNodeKey)
            End If
            Dim alPrev As New ArrayList
            If bbiPreviewSpalten.Tag IsNot Nothing Then
                ' Preview columns come from the MyList stored in the button's Tag. Empty entries
                ' from trailing or doubled semicolons are dropped.
                strColVis = Split(CType(bbiPreviewSpalten.Tag, MyList).Tag, ";")
                For i1 = 0 To strColVis.Length - 1
                    If strColVis(i1) <> "" Then
                        alPrev.Add(strColVis(i1))
                    End If
                Next
            End If
            If "LV" = strNodeTyp Then
                ' The focused row handle is remembered before LoadListView replaces the data, so a
                ' missing SelID entry can fall back to that position.
                If gvMain.FocusedRowHandle >= 0 Then
                    iFocusedRowHandle = gvMain.FocusedRowHandle
                End If
                C_Gen.LoadListView(True, al, alPrev, strNodeKey, MainFrom, MainWhere, gcLV, cbMain, 0, True, False)
                ' The SQL that C_Gen used is stored on the refresh button. Non-LV nodes clear it.
                bbiAktualisieren.Tag = C_Gen.GVstrSQL
            Else
                bbiAktualisieren.Tag = ""
            End If
        End If
        ' Multiselect is set per node on both branches, before selection is restored, so several
        ' SelID rows can stay selected.
        gvMain.OptionsSelection.MultiSelect = C_Main_TreeView.tvNode_MultiSelLV(strNodeKey)
        WaitFormDialog.CloseForm()

        If SelID <> "" Then
            ' The loop runs backwards and re-reads GetSelectedRows on every pass because each
            ' unselect shrinks that array. Negative handles, such as group rows, are skipped.
            For i1 = gvMain.SelectedRowsCount - 1 To 0 Step -1
                If gvMain.GetSelectedRows()(i1) >= 0 Then
                    gvMain.UnselectRow(gvMain.GetSelectedRows()(i1))
                End If
            Next
            strColVis = Split(SelID, ",")
            For i1 = 0 To UBound(strColVis)
                If strColVis(i1) <> "" Then
                    If IsNumeric(strColVis(i1)) Then
                        ' LocateByValue returns Integer.MinValue when no row matches. Numeric IDs
                        ' are searched as Integer in the "ID" column and have no fallback.
                        Dim iLocateIndex = gvMain.LocateByValue(0, gvMain.Columns("ID"), CInt(strColVis(i1)))
                        If iLocateIndex <> Integer.MinValue Then
                            gvMain.FocusedRowHandle = iLocateIndex
                            gvMain.SelectRow(iLocateIndex)
                        End If
                    Else
                        Dim iLocateIndex = gvMain.LocateByValue(0, gvMain.Columns("ID"), strColVis(i1))
                        If iLocateIndex <> Integer.MinValue Then
                            gvMain.FocusedRowHandle = iLocateIndex
                            gvMain.SelectRow(iLocateIndex)
                        ElseIf iFocusedRowHandle <> -1 AndAlso iFocusedRowHandle <> Integer.MinValue Then
                            gvMain.FocusedRowHandle = iFocusedRowHandle
                            If gvMain.FocusedRowHandle = iFocusedRowHandle Then
                                gvMain.SelectRow(iFocusedRowHandle)
                            Else
                                gvMain.MoveLast()
                                If gvMain.FocusedRowHandle >= 0 Then
                                    gvMain.SelectRow(gvMain.FocusedRowHandle)
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If
        ' The null-conditional call does nothing when no refresh manager exists.
        cl_refreshManager?.NotifyManualRefresh()

        ' The preview and task info are refreshed on every path except the SQL-error exit above.
        RefreshDataPreview()
        RefreshAufgabeMessageInfo()
    End Sub

    ''' <summary>
    ''' Each node's visibility comes from C_Rights.IsNodeVisible on its Tag. Under a hidden node,
    ''' the whole subtree is hidden without checking rights, so a visible child can never sit under
    ''' a hidden parent.
    ''' </summary>
    Private Sub treeviewRecursive(ByRef tnc As DevExpress.XtraTreeList.Nodes.TreeListNodes)
        For Each t As DevExpress.XtraTreeList.Nodes.TreeListNode In tnc
            t.ImageIndex = 0
            t.SelectImageIndex = 1
            With t
                Dim bv As Boolean = C_Rights.IsNodeVisible(.Tag)
                .Visible = bv
                If .Nodes.Count <> 0 Then
                    If bv = False Then
                        treeviewNode_Hide(.Nodes)
                    Else
                        treeviewRecursive(.Nodes)
                    End If
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Hides the entire subtree and sets the same icons as treeviewRecursive, so the images stay
    ''' consistent.
    ''' </summary>
    Private Sub treeviewNode_Hide(ByRef tnc As DevExpress.XtraTreeList.Nodes.TreeListNodes)
        For Each t As DevExpress.XtraTreeList.Nodes.TreeListNode In tnc
            t.ImageIndex = 0
            t.SelectImageIndex = 1
            t.Visible = False
            If t.Nodes.Count <> 0 Then
                treeviewNode_Hide(t.Nodes)
            End If
        Next
    End Sub

    ''' <summary>
    ''' nbc_tl wins whenever it has any nodes. With nothing focused there, "" is returned rather
    ''' than falling back to tl.
    ''' </summary>
    Function tlSelNodeKey() As String
        If nbc_tl.Nodes.Count = 0 Then
            If tl.FocusedNode Is Nothing Then
                Return ""
            Else
                Return CType(tl.FocusedNode.Tag, String)
            End If
        Else
            If nbc_tl.FocusedNode Is Nothing Then
                Return ""
            Else
                Return CType(nbc_tl.FocusedNode.Tag, String)
            End If
        End If
    End Function

    ' ═══════════════════════════════════════════════════════════════════════════════
    ' KI-ASSISTENT Event Handler
    ' ═══════════════════════════════════════════════════════════════════════════════
    Private Sub bbiAIAssistant_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAIAssistant.ItemClick
        ' Rechte-Abfrage: Kein Schreibrecht = keine KI-Nutzung (Kosten)
        If LanviVo.C_Rights.IsNodeReadOnly("HIZ_AI") Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25",
                LanviVo.ucMssgBoxTyp.Error)
            Exit Sub
        End If

        ' When the disclaimer returns False, the chat is not opened.
        If Not C_AI.ShowDisclaimerMesagebox Then Exit Sub

        ' Navigation-Snapshot aktualisieren (für navigate_node Tool)
        ' Dies muss im UI-Thread passieren!
        BuildAiNavigationSnapshot()

        ' Aktuellen Kontext setzen, bevor KI-Chat geöffnet wird
        C_AI_ContextProvider.CurrentNodeTag = tlSelNodeKey()
        ' Falls back to "" when no MDI child is active or the child is not a Form.
        C_AI_ContextProvider.CurrentFormName = If(TryCast(Me.ActiveMdiChild, Form)?.Name, "")

        ' KI-Assistent öffnen
        c_mdiRun.RunF_AIAssistant(Me)
    End Sub

    ''' <summary>
    ''' Keeps the form name current as MDI children switch, even while the chat is already open.
    ''' </summary>
    Private Sub F_Main_Ribb_MdiChildActivate_AI(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        ' Wird bei MDI-Fenster-Aktivierung aufgerufen
        C_AI_ContextProvider.CurrentFormName = If(TryCast(Me.ActiveMdiChild, Form)?.Name, "")
    End Sub

    ''' <summary>
    ''' Stellt sicher dass der Navigation-Snapshot fuer AI-Clients aufgebaut ist.
    ''' </summary>
    Friend Sub EnsureAiNavigationSnapshot()
        ' The snapshot is built only while it is empty. Invoke marshals the build synchronously
        ' onto the UI thread, because the trees may only be read there.
        If C_AI_ContextProvider.GetNavigationSnapshot().Count > 0 Then Exit Sub
        If Me.InvokeRequired Then
            Me.Invoke(New Action(AddressOf BuildAiNavigationSnapshot))
        Else
            BuildAiNavigationSnapshot()
        End If
    End Sub

    ''' <summary>
    ''' Baut den Navigation-Snapshot für den KI-Assistenten
    ''' Wenn nbc_tl Knoten hat, diese durchlaufen, sonst tl.Nodes
    ''' Diese Methode MUSS im UI-Thread aufgerufen werden!
    ''' </summary>
    Private Sub BuildAiNavigationSnapshot()
        ' Nodes are appended to this list as the walk proceeds. If an exception is swallowed,
        ' whatever was collected up to that point is still published.
        Dim lstNodes = New List(Of C_AI_NavNode)()

        ' Nur nach UI-Thread-Zugriff sammeln - nicht im Background!
        Try
            If nbc_tl.Nodes.Count > 0 Then
                WalkAiNavNodes(nbc_tl.Nodes, "", 0, lstNodes)
            Else
                WalkAiNavNodes(tl.Nodes, "", 0, lstNodes)
            End If
        Catch ex As Exception
            ' UI-Thread-Zugriff fehlgeschlagen - bisher gesammelte Knoten werden übernommen
        End Try

        ' Snapshot aktualisieren
        C_AI_ContextProvider.SetNavigationSnapshot(lstNodes)
    End Sub

    ''' <summary>
    ''' Durchläuft rekursiv alle TreeList-Knoten und sammelt sie
    ''' </summary>
    Private Sub WalkAiNavNodes(pNodes As DevExpress.XtraTreeList.Nodes.TreeListNodes,
                               pParentPath As String,
                               pLevel As Integer,
                               pResult As List(Of C_AI_NavNode))
        ' Depth-first, parent before children. A hidden node is skipped along with its whole
        ' subtree. Level starts at 0 for root nodes.
        For Each node As DevExpress.XtraTreeList.Nodes.TreeListNode In pNodes
            ' Nur sichtbare Knoten erfassen
            If node.Visible Then
                Dim strCaption As String = node.GetDisplayText(0)
                If String.IsNullOrWhiteSpace(strCaption) Then
                    ' When column 0 shows no text, the Tag becomes the caption, so every entry has
                    ' some label.
                    strCaption = If(node.Tag?.ToString(), "")
                End If

                ' Paths join captions with " > ". Example: a child "B" under root "A" gets the
                ' path "A > B" and level 1.
                Dim strPath As String = If(pParentPath = "", strCaption, pParentPath & " > " & strCaption)

                pResult.Add(New C_AI_NavNode With {
                    .Tag = If(node.Tag?.ToString(), ""),
                    .Caption = strCaption,
                    .Path = strPath,
                    .Level = pLevel
                })

                If node.Nodes.Count > 0 Then
                    WalkAiNavNodes(node.Nodes, strPath, pLevel + 1, pResult)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Forwards to the four-argument overload with both flags set to True.
    ''' </summary>
    Private Sub Selection_Changed(sender As Object, e As ItemClickEventArgs)
        Selection_Changed(sender, e, True, True)
    End Sub

End Class
