' Drives a form that lists the current user's stored office documents. A tree filters them by
' recent change, type or category, and a grid shows the matching rows. RefreshDocTyp rebuilds the
' tree with a count for each filter and refocuses a node by its tag. RefreshGrid turns the focused
' node's tag into a SQL WHERE clause, reloads the grid and can reselect a row by ID. Actions that
' change data set bolChange and reload the grid, and those that can change counts rebuild the tree
' first. Every query is limited to C_SharedData.ID_User, and bolChange is passed to the MDI host
' on close.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports CalneRio

Partial Public Class F_DokumenteOffice
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' When SelID is not 0 it is the document ID to focus after the reload, and an ID missing from
    ''' the filtered result leaves focus wherever the reload put it.
    ''' </summary>
    Private Sub RefreshGrid(Optional ByVal SelID As Integer = 0)
        Dim strTage As String = ""
        Dim strSQLWhere As String = ""
        Dim strTagName As String
        ' With no focused node, or a node without a Tag, strTage stays empty and reaches Case
        ' Else; IsNumeric is false there, so the filter becomes 1=0 and the grid loads no rows.
        If tlDocType.FocusedNode IsNot Nothing Then
            If tlDocType.FocusedNode.Tag IsNot Nothing Then
                strTage = tlDocType.FocusedNode.Tag.ToString
            End If
        End If
        ' Maps the node tag to a filter: "ALL" adds nothing, so only the user condition applies;
        ' type tags compare DOKUMENT_TYP; DOC_KAT keeps any document with a category; a numeric
        ' tag is a category ID taken from a child node.
        Select Case strTage
            Case "ALL"
            Case "LAST"
                ' Compares whole dates, so a change at any time on the day 14 days back still
                ' counts; if today is day 20, changes from day 6 onward are listed.
                strSQLWhere = " CONVERT(DATE,DOKUMENTE_OFFICE.DATUM_ANDERUNG,104) >=DATEADD(DAY,-14,CONVERT(DATE,GETDATE(),104)) "
            Case "EXCEL", "DOC", "PDF", "IMG"
                strSQLWhere = " DOKUMENTE_OFFICE.DOKUMENT_TYP='" & strTage & "' "
            Case "DOC_KAT"
                strSQLWhere = " DOKUMENTE_OFFICE.ID_T_DOKUMENTE_OFFICE_KAT IS NOT NULL "
            Case Else
                If IsNumeric(strTage) Then
                    ' The leading 0 keeps the literal numeric: category 12 becomes "=012", which
                    ' SQL reads as 12. CInt forces the tag to an integer before it enters the SQL
                    ' text.
                    strSQLWhere = " DOKUMENTE_OFFICE.ID_T_DOKUMENTE_OFFICE_KAT =0" & CInt(strTage)
                Else
                    strSQLWhere = " 1=0 "
                End If
        End Select

        ' The query text is held in strTagName. DOKUMENT_LENGTH uses integer division by 1024, so
        ' a 3000-byte file shows 2 and anything under 1024 bytes shows 0. The LEFT JOINs keep
        ' documents whose user, changing user or category row is missing, leaving those columns
        ' null. The WHERE is the user condition plus the tree filter joined by AND, and rows sort
        ' by newest change first.
        strTagName = "SELECT DOKUMENTE_OFFICE.ID " &
                     ",DOKUMENTE_OFFICE.DOKUMENT " &
                     ",DOKUMENTE_OFFICE.DATUM " &
                     " ,USERS.KURZ USERS_KURZ " &
                     " ,DOKUMENTE_OFFICE.DATUM_ANDERUNG " &
                     " ,USERS_ANDERUNG.KURZ USERS_ANDERUNG_KURZ " &
                     ",DATALENGTH(DOKUMENTE_OFFICE.DOKUMENT_FILE)/1024  DOKUMENT_LENGTH " &
                     " ,DOKUMENTE_OFFICE.BEMERKUNG " &
                     " ,T_DOKUMENTE_OFFICE_KAT.LANG T_DOKUMENTE_OFFICE_KAT_LANG " &
                     " ,DOKUMENTE_OFFICE.DOKUMENT_TYP " &
                     " FROM DOKUMENTE_OFFICE " &
                     " LEFT JOIN USERS ON USERS.ID =DOKUMENTE_OFFICE.ID_USERS " &
                     " LEFT JOIN USERS USERS_ANDERUNG ON USERS_ANDERUNG.ID = DOKUMENTE_OFFICE.ID_USERS_ANDERUNG" &
                     " LEFT JOIN T_DOKUMENTE_OFFICE_KAT " &
                     " ON T_DOKUMENTE_OFFICE_KAT.ID = DOKUMENTE_OFFICE.ID_T_DOKUMENTE_OFFICE_KAT" &
                     " WHERE DOKUMENTE_OFFICE.ID_USERS =0" & C_SharedData.ID_User &
                     If(strSQLWhere = "", "", " AND " & strSQLWhere) &
                     " ORDER BY DOKUMENTE_OFFICE.DATUM_ANDERUNG DESC  "

        gcMain.DataSource = C_Data.Table(strTagName)

        With gvMain
            ' Only five fields get localized captions. Every other column, including ID and
            ' DOKUMENT_TYP, is hidden and left out of the column chooser, but stays in the data
            ' rows that the handlers below read.
            For intI = 0 To .Columns.Count - 1
                Select Case .Columns(intI).FieldName
                    Case "DOKUMENT"
                        .Columns(intI).Caption = ColString("27")
                    Case "DOKUMENT_LENGTH"
                        .Columns(intI).Caption = ColString("3509")
                    Case "DATUM_ANDERUNG"
                        .Columns(intI).Caption = ColString("63")
                    Case "T_DOKUMENTE_OFFICE_KAT_LANG"
                        .Columns(intI).Caption = ColString("3529")
                    Case "BEMERKUNG"
                        .Columns(intI).Caption = ColString("45")
                    Case Else
                        .Columns(intI).Visible = False
                        .Columns(intI).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next
        End With

        ' Runs after the load so the button state matches the new row set.
        EnableButtons()
        If SelID <> 0 Then
            Dim intRow As Integer
            Dim intRowHandle As Integer
            ' Searches the display text of the ID column from row 0. DevExpress returns
            ' Integer.MinValue, the invalid row handle, when no row matches, for example when the
            ' document no longer fits the current filter.
            intRowHandle = gvMain.LocateByDisplayText(intRow, gvMain.Columns("ID"), SelID.ToString)
            If intRowHandle <> Integer.MinValue Then
                gvMain.FocusedRowHandle = intRowHandle
                gvMain.MakeRowVisible(intRowHandle, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Captures the focused node's tag before the rebuild so the same filter can be focused again
    ''' afterwards.
    ''' </summary>
    Private Sub RefreshDocTyp()
        Dim strTage As String = ""

        If tlDocType.FocusedNode IsNot Nothing Then
            If tlDocType.FocusedNode.Tag IsNot Nothing Then
                strTage = tlDocType.FocusedNode.Tag.ToString
            End If
        End If
        RefreshDocTyp(strTage)
    End Sub
    ''' <summary>
    ''' The columns are recreated on each call: NAME holds the caption and DOC_CNT holds the
    ''' right-aligned count.
    ''' </summary>
    Private Sub RefreshDocTyp(ByVal SelTag As String)
        With tlDocType
            .BeginUpdate()
            .Columns.Clear()
            Dim colNew As TreeListColumn
            colNew = .Columns.Add
            colNew.Name = "NAME"
            colNew.VisibleIndex = 0

            colNew = .Columns.Add
            colNew.Name = "DOC_CNT"
            colNew.VisibleIndex = 1
            colNew.AppearanceCell.TextOptions.HAlignment = HorzAlignment.Far

            .EndUpdate()
        End With

        With tlDocType
            ' The unbound load batches node creation, and every node is cleared first so all
            ' counts are rebuilt from the database.
            .BeginUnboundLoad()
            .Nodes.Clear()
            Dim nodParent As TreeListNode = Nothing
            Dim nodNew As TreeListNode = Nothing
            Dim DTab As DataTable
            ' Returns one row of totals: COUNT over all of the user's documents and one
            ' conditional SUM per type. If the user has no documents, COUNT gives 0 but each SUM
            ' gives NULL, so those nodes show an empty count.
            DTab = C_Data.Table("  SELECT COUNT(ID) CNT " &
                                " ,SUM(CASE WHEN DOKUMENT_TYP='DOC' THEN 1 ELSE 0 END) CNT_DOC" &
                                " ,SUM(CASE WHEN DOKUMENT_TYP='EXCEL' THEN 1 ELSE 0 END) CNT_EXCEL" &
                                " ,SUM(CASE WHEN DOKUMENT_TYP='IMG' THEN 1 ELSE 0 END) CNT_IMG" &
                                " ,SUM(CASE WHEN DOKUMENT_TYP='PDF' THEN 1 ELSE 0 END) CNT_PDF" &
                                " FROM DOKUMENTE_OFFICE WHERE DOKUMENTE_OFFICE.ID_USERS =0" & C_SharedData.ID_User
            )
            ' Adds the root nodes in a fixed order. Each node's tag is the key that RefreshGrid
            ' maps to a filter, and the recent-changes node gets no count.
            nodNew = .AppendNode(New Object() {ColString("390"), DBNull.Value}, nodParent, "LAST")
            nodNew = .AppendNode(New Object() {ColString("3502"), DTab.Rows(0).Item("CNT")}, nodParent, "ALL")
            nodNew = .AppendNode(New Object() {ColString("3504"), DTab.Rows(0).Item("CNT_DOC")}, nodParent, "DOC")
            nodNew = .AppendNode(New Object() {ColString("3503"), DTab.Rows(0).Item("CNT_EXCEL")}, nodParent, "EXCEL")
            nodNew = .AppendNode(New Object() {ColString("3505"), DTab.Rows(0).Item("CNT_PDF")}, nodParent, "PDF")
            nodNew = .AppendNode(New Object() {ColString("3506"), DTab.Rows(0).Item("CNT_IMG")}, nodParent, "IMG")
            DTab = Nothing

            Dim DTabKat As DataTable
            ' The INNER JOIN counts only documents whose category ID matches a category row.
            ' Results are grouped per category and sorted by the category text.
            DTabKat = C_Data.Table(" SELECT D.ID_T_DOKUMENTE_OFFICE_KAT,T_DOKUMENTE_OFFICE_KAT.LANG, COUNT(D.ID_T_DOKUMENTE_OFFICE_KAT) CNT_KAT " &
                                " FROM DOKUMENTE_OFFICE D " &
                                " INNER JOIN T_DOKUMENTE_OFFICE_KAT ON T_DOKUMENTE_OFFICE_KAT.ID = D.ID_T_DOKUMENTE_OFFICE_KAT " &
                                " WHERE D.ID_USERS =0" & C_SharedData.ID_User &
                                " GROUP BY D.ID_T_DOKUMENTE_OFFICE_KAT, T_DOKUMENTE_OFFICE_KAT.LANG " &
                                " ORDER BY T_DOKUMENTE_OFFICE_KAT.LANG "
            )
            ' The category parent node is added only when at least one categorized document
            ' exists; otherwise the DOC_KAT tag is absent and cannot be refocused.
            If DTabKat.Rows.Count > 0 Then


                nodNew = .AppendNode(New Object() {ColString("3529"), DBNull.Value}, nodParent, "DOC_KAT")
                nodNew.HasChildren = True


                For intI = 0 To DTabKat.Rows.Count - 1
                    ' The child's tag is the raw category ID, which RefreshGrid later reads
                    ' through ToString as a numeric tag.
                    .AppendNode(New Object() {DTabKat.Rows(intI).Item("LANG").ToString, DTabKat.Rows(intI).Item("CNT_KAT")}, nodNew, DTabKat.Rows(intI).Item("ID_T_DOKUMENTE_OFFICE_KAT"))
                Next
            End If
            DTabKat = Nothing
            .EndUnboundLoad()
        End With
        tlDocType.BestFitColumns()
        ' Expands the root level so the category children are visible.
        tlDocType.ExpandToLevel(0)
        If Not SelTag = "" Then


            ' Tags are matched as strings, so a category child is found by its ID text. Setting
            ' focus raises FocusedNodeChanged, which runs RefreshGrid(0), and callers that pass an
            ' ID then call RefreshGrid again to select the row. If the tag is gone, for example
            ' after the last document of a category was moved, no node is focused here.
            Dim SelectNode As TreeListNode = tlDocType.FindNodes(Function(node) node.Tag IsNot Nothing AndAlso node.Tag.ToString = SelTag).FirstOrDefault
            If SelectNode IsNot Nothing Then
                tlDocType.SetFocusedNode(SelectNode)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the category submenu with a first entry whose Name is 0, then one entry per category
    ''' not flagged UNZULASSIG, in LDNR order. Each button's Name carries the category ID for
    ''' DocKategorie_Changed, which every entry shares as its handler.
    ''' </summary>
    Private Sub InitDocKategorie()
        bsiDocKategorie.ItemLinks.Clear()
        Dim b As BarButtonItem = New BarButtonItem(rcDoc.Manager, ColString("2009"))

        AddHandler b.ItemClick, AddressOf DocKategorie_Changed
        b.Name = 0
        Me.bsiDocKategorie.AddItem(b)

        Dim DataTab As DataTable
        DataTab = C_Data.Table("SELECT ID, LANG FROM T_DOKUMENTE_OFFICE_KAT where ISNULL(UNZULASSIG,0) = 0 ORDER BY LDNR")
        For intI = 0 To DataTab.Rows.Count - 1
            b = New BarButtonItem(rcDoc.Manager, DataTab.Rows(intI).Item("LANG").ToString)
            AddHandler b.ItemClick, AddressOf DocKategorie_Changed
            b.Name = DataTab.Rows(intI).Item("ID").ToString
            Me.bsiDocKategorie.AddItem(b)
        Next
        DataTab = Nothing
    End Sub
    Private Sub DocKategorie_Changed(sender As Object, e As ItemClickEventArgs)
        If e IsNot Nothing Then
            Dim ID As Integer = 0
            If gvMain.FocusedRowHandle >= 0 Then
                ' The ID text is converted to Integer implicitly.
                ID = gvMain.GetDataRow(gvMain.FocusedRowHandle).Item("ID").ToString
            End If
            ' Without a focused data row, ID stays 0, so warning FE-GL-01 is shown and nothing is
            ' changed.
            If ID = 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Warnung, "", "")
                Exit Sub
            End If
            ' Prefixing "0" lets the Name "0" become 0, which is written as NULL, while the Name
            ' "12" becomes 12 and is written as is.
            C_Data.ExecuteSQL("UPDATE DOKUMENTE_OFFICE SET ID_T_DOKUMENTE_OFFICE_KAT = " & If(CInt("0" & e.Item.Name) = 0, "NULL", e.Item.Name) & " WHERE ID=0" & ID)
            bolChange = True
            ' The tree is rebuilt first so the category counts update and the old node is
            ' refocused. The grid then reloads and focuses the changed document if it still
            ' matches the filter.
            RefreshDocTyp()
            RefreshGrid(ID)
        End If
    End Sub
    ''' <summary>
    ''' Run opens the spreadsheet editor with intID starting at 0. Only when Run returns True is the
    ''' EXCEL node focused and the grid reloaded, selecting whatever ID intID then holds. The editor
    ''' form is disposed in either case.
    ''' </summary>
    Private Sub bbiNeuExcel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeuExcel.ItemClick
        Dim intID As Integer = 0
        Dim frmData As F_DokumenteSpreadSheet = New F_DokumenteSpreadSheet
        If frmData.Run(intID, bolReadOnly) Then
            bolChange = True
            RefreshDocTyp("EXCEL")
            RefreshGrid(intID)
        End If
        frmData.Dispose()
    End Sub
    ''' <summary>
    ''' Same flow as a new spreadsheet, using the text editor and focusing the DOC node.
    ''' </summary>
    Private Sub bbiNeuDoc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeuDoc.ItemClick
        Dim intID As Integer = 0
        Dim frmData As F_DokumenteRichEdit = New F_DokumenteRichEdit
        If frmData.Run(intID, bolReadOnly) Then
            bolChange = True
            RefreshDocTyp("DOC")
            RefreshGrid(intID)
        End If
        frmData.Dispose()
    End Sub
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' A negative handle means no data row is focused.
        If gvMain.FocusedRowHandle < 0 Then Exit Sub
        Dim ID As Integer = 0
        If gvMain.FocusedRowHandle >= 0 Then
            ID = gvMain.GetDataRow(gvMain.FocusedRowHandle).Item("ID").ToString
        End If
        If ID = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Warnung, "", "")
            Exit Sub
        End If
        ' Branches on the hidden DOKUMENT_TYP column. EXCEL and DOC open their editors and reload
        ' only the grid on success; IMG and PDF load the stored bytes into a viewer without
        ' reloading. Any other type does nothing.
        Select Case gvMain.GetDataRow(gvMain.FocusedRowHandle).Item("DOKUMENT_TYP").ToString
            Case "EXCEL"
                Dim frmData As F_DokumenteSpreadSheet = New F_DokumenteSpreadSheet
                If frmData.Run(ID, bolReadOnly) Then
                    bolChange = True
                    RefreshGrid(ID)
                End If
                frmData.Dispose()
            Case "DOC"
                Dim frmData As F_DokumenteRichEdit = New F_DokumenteRichEdit
                If frmData.Run(ID, bolReadOnly) Then
                    bolChange = True
                    RefreshGrid(ID)
                End If
                frmData.Dispose()
            Case "IMG"
                Dim MyBild As Byte() = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM DOKUMENTE_OFFICE WHERE ID = " & ID)
                Dim ViewerImage As F_ViewerImage = New F_ViewerImage
                ViewerImage.Run(MyBild)
                ViewerImage.Dispose()
            Case "PDF"
                Dim MyBild As Byte() = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM DOKUMENTE_OFFICE WHERE ID = " & ID)
                Dim ViewerPdf As F_ViewerPdf = New F_ViewerPdf
                ViewerPdf.Run(MyBild)
                ViewerPdf.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' Focus may leave the current row only while the close button is enabled.
    ''' </summary>
    Private Sub gvMain_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvMain.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub


    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick


        Dim ID As Integer = 0
        If gvMain.FocusedRowHandle >= 0 Then
            ID = gvMain.GetDataRow(gvMain.FocusedRowHandle).Item("ID").ToString
        End If
        If ID = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Warnung, "", "")
            Exit Sub
        End If

        ' The delete runs in a transaction; on failure it is rolled back, the error text is shown
        ' with FE-GL-34, and the method returns with the grid unchanged.
        C_Data.BeginTransaction()
        Try

            C_Data.ExecuteSQL("DELETE FROM DOKUMENTE_OFFICE WHERE ID=0" & ID)
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Warnung, "", "")
            Exit Sub
        End Try

        ' Also removes the row from the bound table so the grid shows the delete at once. DoEvents
        ' lets the grid move focus before the focused row is read.
        gvMain.GetFocusedDataRow.Delete()
        Application.DoEvents()
        Dim MyRow As DataRow
        ' For a negative handle GetDataRow returns Nothing, which is why the handle is checked
        ' before ID is read.
        MyRow = gvMain.GetDataRow(gvMain.FocusedRowHandle)
        If gvMain.FocusedRowHandle < 0 Then
            ID = 0
        Else
            ID = MyRow.Item("ID").ToString
        End If
        MyRow = Nothing

        ' A delete changes the tree counts, so both the tree and the grid are rebuilt, and
        ' RefreshGrid(0) preselects no row.
        RefreshDocTyp()
        RefreshGrid(0)
        bolChange = True
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Shows a print preview of the grid with the form caption as its title.
        C_PrintXtra.DruckPreview(gcMain, Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub
    ''' <summary>
    ''' One handler serves seven export buttons, and the clicked item is passed on so c_grid.Export
    ''' can choose the format.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXlS.ItemClick, bbiExportToRTF.ItemClick
        c_grid.Export(gcMain, gvMain, e.Item)
    End Sub
    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    Private Sub gvMain_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvMain.FocusedRowChanged
        EnableButtons()
    End Sub
    ''' <summary>
    ''' Each node change reloads the grid with the new filter and no preselected row.
    ''' </summary>
    Private Sub tlDocType_FocusedNodeChanged(sender As Object, e As FocusedNodeChangedEventArgs) Handles tlDocType.FocusedNodeChanged
        RefreshGrid(0)
        EnableButtons()
    End Sub

    Private Sub F_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the form and grid layout, then tells the MDI host whether any data changed during
        ' the session.
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})
        c_mdi.MDIFormClose(Me.Handle, bolChange, C_SharedData.ID_User)
    End Sub

    ''' <summary>
    ''' Writes the focused document to the temp print folder under its stored name, then opens that
    ''' file.
    ''' </summary>
    Private Sub bbiDocDownload_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocDownload.ItemClick
        Dim ID As Integer = 0
        If gvMain.FocusedRowHandle >= 0 Then
            ID = gvMain.GetDataRow(gvMain.FocusedRowHandle).Item("ID").ToString
        End If
        If ID = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Warnung, "", "")
            Exit Sub
        End If
        ' If no bytes are returned, the method ends without a message.
        Dim MyBin As Byte() = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM DOKUMENTE_OFFICE WHERE ID = " & ID)
        If MyBin IsNot Nothing Then
            Dim DTab As DataTable = C_Data.Table("SELECT DOKUMENT FROM DOKUMENTE_OFFICE WHERE ID = " & ID)
            Dim stnFile As String = IO.Path.Combine(C_SharedData.PathPrintTemp, DTab.Rows(0).Item("DOKUMENT").ToString)

            Try
                ' A file with the same name from an earlier download is replaced.
                If IO.File.Exists(stnFile) Then
                    IO.File.Delete(stnFile)
                End If
                Dim objStream As New System.IO.FileStream(stnFile, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                objStream.Write(MyBin, 0, MyBin.Length)
                objStream.Close()
                C_PrintXtra.OpenFile(stnFile)
            Catch ex As Exception
                ' The message shows the target path and the full exception text for any failure
                ' while writing or opening the file.
                C_MssgBox.Meldung("FE-GL-66{" & stnFile & "}{" & vbNewLine & ex.ToString & "}", ucMssgBoxTyp.Warnung, "", "")
            End Try
        End If
    End Sub
End Class
