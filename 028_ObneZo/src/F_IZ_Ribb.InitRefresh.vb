' Sets up and refreshes the ribbon form's list views and toolbar. Button visibility comes from
' TypIZ, rights checks, bolReadOnly and whether gvIZ2 is visible. The focused tree node's Tag is
' split at Separator into a FROM part and a WHERE part. RefreshListView passes these parts, with
' the column list in gvIZ.Tag, to C_Gen.LoadListView, and GetSelectedIDs reuses them to query the
' IDs behind the selected grid rows. Picking a combined model stores its view and selection model
' IDs in bsiKombiModell and applies them through Selection_Changed and Model_Changed.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports Microsoft.VisualBasic.CompilerServices
Imports DevExpress.XtraBars
Imports LanviVo
Imports DorlaVex

Imports WfpNGgen
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPdfViewer

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Modules"

#Region "Global - Lokal"

#Region "Form"

#Region "Init - Refresh"

    ''' <summary>
    ''' Later buttons reuse earlier results, so bbiHab, bbiAdr, bbiAufnahProt and bbiKLRRefresh must
    ''' be set before the buttons and the group that depend on them.
    ''' </summary>
    Private Sub EnableButtons()
        bbiAdr.Visibility = IIf(TypIZ = "AIZ", BarItemVisibility.Always, BarItemVisibility.Never)
        bbiHab.Visibility = IIf(C_Rights.IsNodeVisible("HAB") And (TypIZ = "HIZ" Or TypIZ = "LAGER_HDS" Or TypIZ = "RECH_HDS" Or
                                TypIZ = "AUFTRAG_HDS" Or TypIZ = "ANGEBOT_HDS" Or TypIZ = "BM_HDS" Or TypIZ = "ANDERUNG_HDS" Or
                                TypIZ = "ABRECHNUNG"), BarItemVisibility.Always, BarItemVisibility.Never)
        bbiAufnahProt.Visibility = IIf(C_Rights.IsNodeVisible("STEH") And TypIZ = "SIZ", BarItemVisibility.Always, BarItemVisibility.Never)

        ' Shown only when bbiHab is visible, the type is RECH_HDS or BM_HDS, and the form is not
        ' read-only.
        bbiStapelAufteilen.Visibility = IIf(bbiHab.Visibility = BarItemVisibility.Always And (TypIZ = "RECH_HDS" Or TypIZ = "BM_HDS") And Not bolReadOnly, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiKLRRefresh.Visibility = IIf(TypIZ = "KIZ", BarItemVisibility.Always, BarItemVisibility.Never)

        bbiAIChat.Visibility = If(C_Rights.IsNodeVisible("HIZ_AI"), BarItemVisibility.Always, BarItemVisibility.Never)
        bbiAIChatDx.Visibility = bbiAIChat.Visibility
        bbiAIChatGridTooling.Visibility = bbiAIChat.Visibility
        bbiAIAssistant.Visibility = If(C_Rights.IsNodeVisible("HIZ_AI"), BarItemVisibility.Always, BarItemVisibility.Never)
        bbiSelektionKI.Visibility = If(C_AI_Selektion.IsAvailable, BarItemVisibility.Always, BarItemVisibility.Never)

        ' bolLoschen also admits LFS_RECH_WAREN, a type for which bbiHab is never shown. The
        ' delete buttons additionally need gvIZ2 visible, and the insert buttons need a writable
        ' form.
        Dim bolLoschen As Boolean = bbiHab.Visibility = BarItemVisibility.Always Or TypIZ = "LFS_RECH_WAREN"
        bbiiStammLoschen.Visibility = IIf(bolLoschen And gvIZ2.IsVisible, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiAllesLoschen.Visibility = bbiiStammLoschen.Visibility

        bbiEinfugen.Visibility = IIf(bolLoschen And Not bolReadOnly, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiEinfugenAlles.Visibility = bbiEinfugen.Visibility

        bbiCoordinateAll.Visibility = IIf(bbiHab.Visibility = BarItemVisibility.Always Or bbiAdr.Visibility = BarItemVisibility.Always Or bbiAufnahProt.Visibility = BarItemVisibility.Always,
                                          BarItemVisibility.Always, BarItemVisibility.Never)
        bbiCoordinateSel.Visibility = bbiCoordinateAll.Visibility

        ' Buttons not listed here need no term of their own. The coordinate buttons and
        ' bbiStapelAufteilen are only visible when bbiHab, bbiAdr or bbiAufnahProt is, and the
        ' second delete and insert buttons copy the listed ones.
        rpgSpecialAktionen.Visible = bbiAdr.Visibility = BarItemVisibility.Always Or bbiHab.Visibility = BarItemVisibility.Always Or
                                     bbiKLRRefresh.Visibility = BarItemVisibility.Always Or bbiAufnahProt.Visibility = BarItemVisibility.Always Or
                                     bbiEinfugen.Visibility = BarItemVisibility.Always Or bbiiStammLoschen.Visibility = BarItemVisibility.Always
    End Sub
    ''' <summary>
    ''' Returns a comma-separated list of distinct IDs for the rows selected in gvIZ, or an empty
    ''' string when nothing matches. For each selected row, it narrows the node's WHERE with one
    ''' condition per visible column that has a field name. It then groups by the ID column to read
    ''' that row's IDs.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Dim strTag As String = tlIZ.FocusedNode.Tag
        Dim arrColumnIDs As New ArrayList
        Dim strFrom As String = ""
        Dim strWhere As String
        Dim strID As String = ""
        ' The node Tag has the form FROM-part, Separator, WHERE-part, and without a Separator the
        ' FROM part is empty.
        If InStr(strTag, Separator) Then
            strFrom = Mid(strTag, 1, InStr(strTag, Separator) - 1)
        Else
            strFrom = ""
        End If
        strFrom = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), 1, strFrom)
        ' An empty Tag gives the condition 1=2, so every detail query returns no rows and the
        ' result stays empty.
        If strTag Is Nothing OrElse strTag = "" Then
            strWhere = "1=2"
        Else
            strWhere = Mid(strTag, InStr(strTag, Separator) + Len(Separator))
        End If

        Dim arrIDSort() As String
        Dim strIDList As String = C_Gen.GetColumn(C_Gen.TypGen(TypIZ), 1, False, False, "")
        strFrom = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, strFrom)

        'Sortierung der Datensätze\Detailfelder herausbekommen
        arrIDSort = Split(gvIZ.Tag, ";")
        ' The order is rebuilt from the visible columns, using the text after each column Tag's
        ' first underscore. For example, a Tag of C_71 yields 71, and a Tag without an underscore
        ' is used whole. The value must convert with CInt below.
        ReDim arrIDSort(gvIZ.VisibleColumns.Count - 1)
        For iHelp = 0 To gvIZ.VisibleColumns.Count - 1
            arrIDSort(iHelp) = Mid(gvIZ.VisibleColumns(iHelp).Tag, InStr(gvIZ.VisibleColumns(iHelp).Tag, "_") + 1)
        Next

        ' Each selected row starts from fresh copies of the shared FROM and WHERE, so one row's
        ' conditions do not carry into the next.
        For Each i As Int32 In gvIZ.GetSelectedRows
            Dim dtrDataRow As System.Data.DataRow = gvIZ.GetDataRow(i)
            Dim strFromDetail As String = strFrom
            Dim strWhereDetails As String = strWhere
            For iCol = 0 To arrIDSort.Length - 1
                Dim strFieldName As String = C_Gen.GetColumn(C_Gen.TypGen(TypIZ), CInt(arrIDSort(iCol)), True, True, "")
                ' Columns without a field name add nothing. Each other column extends the FROM via
                ' GetFrom and adds a condition that C_Gen.IsStr builds from the field, its format
                ' and the row's cell value.
                If strFieldName <> "" Then
                    strFromDetail = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), CInt(arrIDSort(iCol)), strFromDetail)
                    strWhereDetails = strWhereDetails & " AND " & C_Gen.IsStr(strFieldName, C_Gen.GetFormat(C_Gen.TypGen(TypIZ), CInt(arrIDSort(iCol))),
                                                      dtrDataRow(gvIZ.VisibleColumns(iCol).AbsoluteIndex))
                End If
            Next
            ' Rows with a NULL ID are excluded, and GROUP BY returns each ID once per row query.
            strFromDetail = "SELECT " & strIDList & " FROM " & strFromDetail & " WHERE " & strWhereDetails & " AND " & strIDList & " IS NOT NULL GROUP BY " & strIDList
            Dim dtlDetails As System.Data.DataTable = c_Data.Table(strFromDetail)

            For j As Int32 = 0 To dtlDetails.Rows.Count - 1
                Dim strIDx As String = dtlDetails.Rows(j)(0).ToString
                ' The existing list is wrapped in null characters, so an ID matches only as a
                ' whole entry. For example, with strID 12,5 the search text is NUL12NUL5NUL, and
                ' ID 1 is not found inside 12.
                If InStr(1, vbNullChar & Join(strID.Split({","}, StringSplitOptions.None), vbNullChar) & vbNullChar, vbNullChar & strIDx & vbNullChar) Then
                    'already found
                Else
                    strID = strID & IIf(strID = "", "", ",") & dtlDetails.Rows(j)(0)
                End If
            Next

            dtlDetails = Nothing

        Next
        Return strID
    End Function
    ''' <summary>
    ''' Rebuilds the combined-model submenu for a relation. Old items go to DisposeItems together
    ''' with the click handler. A first entry with an empty Tag and Name 0 is added, followed by one
    ''' entry per row returned by the stored procedure, each wired to KombiModel_Changed.
    ''' </summary>
    Private Sub InitKombiModelle(ByVal strRelation As String)
        CalneRio.C_Menu.DisposeItems(bsiKombiModell.ItemLinks, AddressOf KombiModel_Changed)

        bsiKombiModell.ItemLinks.Clear()
        Dim bbiItem As BarButtonItem = New BarButtonItem(rcMain.Manager, ColString("214"))
        AddHandler bbiItem.ItemClick, AddressOf KombiModel_Changed
        bbiItem.Tag = ""
        bbiItem.Name = 0
        bsiKombiModell.AddItem(bbiItem)

        Dim strSQL As String = "wfp_MODELS_KOMBI_REL_SEL"
        Dim parAL(2) As Microsoft.Data.SqlClient.SqlParameter
        parAL(0) = c_Data.ParBindInt32("ID_USER", C_SharedData.ID_User)
        parAL(1) = c_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)
        parAL(2) = c_Data.ParBindNVarCh("RELATION", 50, strRelation)

        Dim dtlKombi As DataTable = c_Data.Table(strSQL, parAL)
        For i = 0 To dtlKombi.Rows.Count - 1
            ' Global models get the prefix G: in their caption.
            bbiItem = New BarButtonItem(rcMain.Manager, IIf(dtlKombi.Rows(i).Item("GLOBAL_MODEL").ToString = "1", "G: ", "") & dtlKombi.Rows(i).Item("NAME").ToString)
            AddHandler bbiItem.ItemClick, AddressOf KombiModel_Changed
            ' The Tag holds the view model ID and the selection model ID separated by a pipe, and
            ' KombiModel_Changed splits it. The Name holds the combination ID used in that
            ' method's query.
            bbiItem.Tag = dtlKombi.Rows(i).Item("ID_MODELS_VIEW").ToString & "|" & dtlKombi.Rows(i).Item("ID_MODELS_SEL").ToString
            bbiItem.Name = dtlKombi.Rows(i).Item("ID").ToString
            bsiKombiModell.AddItem(bbiItem)
        Next
        dtlKombi = Nothing
    End Sub

    ''' <summary>
    ''' Handles a pick from the menu, or a direct call with e as Nothing, in which case sender
    ''' itself must expose Item. It copies caption, Tag and Name into bsiKombiModell, loads the
    ''' combination's names and models, and then applies the stored selection and column models.
    ''' </summary>
    Private Sub KombiModel_Changed(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiKombiModell.Caption = sender.Item.Caption
            bsiKombiModell.Tag = sender.Item.Tag
            bsiKombiModell.Name = sender.Item.Name
        Else
            bsiKombiModell.Caption = e.Item.Caption
            bsiKombiModell.Tag = e.Item.Tag
            bsiKombiModell.Name = e.Item.Name
        End If
        ' The ID is appended after a literal 0. A Name of 12 therefore gives ID =012, which
        ' compares as 12, and the first menu entry gives ID =00.
        Dim dtlK As DataTable = c_Data.Table("SELECT MODELS_SEL.NAME SEL_NAME, MODELS_SEL.MODEL AS SEL_MODEL, MODELS_VIEW.NAME VIEW_NAME, MODELS_VIEW.MODEL AS VIEW_MODEL " &
                                             "  FROM MODELS_KOMBI " &
                                             "  LEFT JOIN MODELS  MODELS_SEL ON MODELS_SEL.ID = MODELS_KOMBI.ID_MODELS_SEL " &
                                             "  LEFT JOIN MODELS  MODELS_VIEW ON MODELS_VIEW.ID = MODELS_KOMBI.ID_MODELS_VIEW " &
                                             " WHERE MODELS_KOMBI.ID =0" & bsiKombiModell.Name)
        If dtlK.Rows.Count > 0 Then
            ' Part 0 is the view model ID and part 1 the selection model ID. A fourth part, when
            ' present, becomes the subtotal Tag.
            Dim arrList() As String = Split(bsiKombiModell.Tag, "|")
            bsiModel_Spalten.Caption = dtlK.Rows(0)("VIEW_NAME").ToString
            bsiModel_Spalten.Tag = dtlK.Rows(0)("VIEW_MODEL").ToString
            bsiModel_Spalten.Name = arrList(0)

            bsiModel_Selektion.Caption = dtlK.Rows(0)("SEL_NAME").ToString
            bsiModel_Selektion.Tag = dtlK.Rows(0)("SEL_MODEL").ToString
            bsiModel_Selektion.Name = arrList(1)

            ' The selection model is applied before the columns. If no selection menu item has a
            ' Name equal to the stored ID, the selection stays as it was.
            If arrList(1) <> "" Then
                Dim intModelSelSelection As Integer = 0
                For intModelSelSelection = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                    If bsiModel_Selektion.ItemLinks(intModelSelSelection).Item.Name.ToString = arrList(1) Then
                        Selection_Changed(bsiModel_Selektion.ItemLinks(intModelSelSelection), Nothing, False, False)
                        Exit For
                    End If
                Next
            End If
            If UBound(arrList) >= 3 Then
                bsiZwischenSumme.Tag = arrList(3).ToString
            End If
            If arrList(0) <> "" Then
                Dim intModelSelColumns As Integer = 0
                For intModelSelColumns = 0 To bsiModel_Spalten.ItemLinks.Count - 1
                    If bsiModel_Spalten.ItemLinks(intModelSelColumns).Item.Name.ToString = arrList(0) Then
                        Model_Changed(bsiModel_Spalten.ItemLinks(intModelSelColumns), Nothing, False)
                        Exit For
                    End If
                Next
                ' When the loop finds no match, the counter ends one past the last index, so the
                ' first column model is applied instead. For example, with 4 links the counter
                ' ends at 4.
                If intModelSelColumns > bsiModel_Spalten.ItemLinks.Count - 1 Then
                    Model_Changed(bsiModel_Spalten.ItemLinks(0), Nothing, False)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Splits the node Tag the same way GetSelectedIDs does and loads gcIZ with the column IDs from
    ''' gvIZ.Tag. It then refreshes the status bar (only when SelFieldID is 0) and the second list.
    ''' </summary>
    Private Sub RefreshListView(ByRef tvn As String)
        Dim strFrom As String
        Dim strWhere As String
        Dim arrColumnIDs As New ArrayList

        If InStr(tvn, Separator) Then
            strFrom = Mid(tvn, 1, InStr(tvn, Separator) - 1)
        Else
            strFrom = ""
        End If

        If tvn Is Nothing OrElse tvn = "" Then
            strWhere = "1=2"
        Else
            strWhere = Mid(tvn, InStr(tvn, Separator) + Len(Separator))
        End If

        'Spalten des Models eintragen
        Dim arrHelp() As String
        Dim varHelp As String
        arrHelp = Split(gvIZ.Tag, ";")
        For iHelp = 0 To UBound(arrHelp)
            arrColumnIDs.Add(arrHelp(iHelp))
        Next

        If TypIZ <> "" Then
            ' An empty gvIZ.Tag splits into a single empty entry. In that case the default columns
            ' for TypIZ are used and written back as a semicolon list, so defaults 1, 66 and 71
            ' give 1;66;71.
            If arrColumnIDs.Count = 1 AndAlso arrColumnIDs(0) = "" Then
                arrColumnIDs = C_Gen.SetDefaultColumn(TypIZ)
                gvIZ.Tag = ""
                For iHelp = 0 To arrColumnIDs.Count - 1
                    gvIZ.Tag = gvIZ.Tag & IIf(gvIZ.Tag = "", "", ";") & arrColumnIDs(iHelp)
                Next
            End If
        End If

        C_Gen.LoadListView(bciGruppieren.Checked, arrColumnIDs, TypIZ, strFrom, strWhere, gcIZ, cbMain, SelFieldID, True, True)
        If SelFieldID = 0 Then RefreshStatusBar(strFrom, strWhere)
        RefreshListView2()

    End Sub

    ''' <summary>
    ''' Does nothing unless the count item is visible. The caption first shows the row count of
    ''' gcIZ, or of gcIZ2 when SelFieldID is not 0. If the query returns a row, the caption then
    ''' adds the values of fields 66 and 71, each in its column format, with NULL shown as 0.
    ''' </summary>
    Private Sub RefreshStatusBar(ByVal strFrom As String, ByVal strWhere As String)
        If bsiAnzahl.Visibility = BarItemVisibility.Always Then
            ' Fields 66 and 71 may each need extra joins, so GetFrom is applied for both, with 71
            ' nested inside 66. An empty WHERE adds no clause.
            Dim strSQL As String = "SELECT " & C_Gen.GetColumn(C_Gen.TypGen(TypIZ), 66, True, False) & " AS STK," & C_Gen.GetColumn(C_Gen.TypGen(TypIZ), 71, True, False) & " AS KUBATUR FROM " &
                               C_Gen.GetFrom(C_Gen.TypGen(TypIZ), 66, C_Gen.GetFrom(C_Gen.TypGen(TypIZ), 71, strFrom)) & IIf(strWhere = "", "", " WHERE " & strWhere)
            bsiAnzahl.Caption = ColString("222") & ": <B>" & IIf(SelFieldID = 0, gcIZ.MainView.RowCount, gcIZ2.MainView.RowCount) & "</B>"
            Dim dtlAnz As DataTable = c_Data.Table(strSQL)
            If dtlAnz.Rows.Count > 0 Then
                bsiAnzahl.Caption = bsiAnzahl.Caption & " " & ColString("573") & ": <B>" & CalbeTra.c_format.to_string(IIf(IsDBNull(dtlAnz.Rows(0).Item("STK")), 0, dtlAnz.Rows(0).Item("STK")),
                                    C_Gen.GetFormat(C_Gen.TypGen(TypIZ), 66)) & "</B>" & " " & ColString("576") & ": <B>" & CalbeTra.c_format.to_string(IIf(IsDBNull(dtlAnz.Rows(0).Item("KUBATUR")), 0, dtlAnz.Rows(0).Item("KUBATUR")),
                                    C_Gen.GetFormat(C_Gen.TypGen(TypIZ), 71)) & "</B>"
            End If
            dtlAnz = Nothing
        End If

    End Sub

#End Region

#End Region

#End Region

#End Region

End Class
