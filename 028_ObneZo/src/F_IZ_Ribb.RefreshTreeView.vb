' Rebuilds the form's two data views: a tree whose levels come from column IDs, and a second grid
' whose rows are narrowed by SQL conditions chosen per TypIZ. RefreshTreeView captions the tree's
' single column from the level IDs in tlIZ.Tag. It then rebuilds the root, loads the children
' through LoadTreeviewNode and can reopen the previously focused path. RefreshListView2 reads the
' column list from gvIZ2.Tag, builds FROM and WHERE text, and hands them to
' WfpNGgen.C_Gen.LoadListView for gcIZ2. Both methods rely on TypIZ, cbMain and the views' Tag
' strings as shared state.
Imports System
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Data
Imports DevExpress.Data.Helpers
Imports DevExpress.XtraLayout
Imports ValvaLia
Imports CalbeTra

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Methods Refresh"
    Private Sub RefreshListView2()
        ' Nothing is loaded while SelFieldID is zero, and gcIZ2 keeps whatever it showed before.
        If SelFieldID <> 0 Then
            Dim p As Int32
            Dim arr2 As New ArrayList()
            Dim Parr() As String
            Dim FromString As String = ""
            Dim WhereString As String = ""

            ' For these four types an empty column list for the second grid is taken over from the
            ' main grid's Tag, so both grids show the same columns.
            If gvIZ2.Tag = "" Then
                Select Case TypIZ
                    Case "ANDERUNG_STEH", "ANDERUNG2_STEH", "LFS_RECH_WAREN", "RECH_HW"
                        gvIZ2.Tag = gvIZ.Tag
                    Case Else
                End Select
            End If

            ' gvIZ2.Tag holds column IDs separated by semicolons; for example "5;12" gives arr2 =
            ' {"5", "12"}, which LoadListView receives as the column list.
            Parr = Split(gvIZ2.Tag, ";")

            For p = 0 To UBound(Parr)
                arr2.Add(Parr(p))
            Next

            FromString = ""
            WhereString = ""
            ' Each case takes its FROM text from the generator for the type. It narrows the rows
            ' to those linked to the header record in UpdFieldValue. The ANDERUNG and ABRECHNUNG
            ' cases select from the temp tables #tmp_Ander and #AUTOMAT_ABRECH instead, so those
            ' tables must exist on the connection first. Types without a case pass empty FROM and
            ' WHERE text.
            Select Case TypIZ
                Case "LAGER_HDS" ' Lagerbuchung (bereinigt)
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "HAB.ID IN (SELECT ID_HAB FROM LAGER_HAB WHERE ID_LAGERBUCHUNG_KOPF = " & UpdFieldValue & ")"
                Case "RECH_HDS" ' Holzrechnung
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "HAB.ID IN (SELECT ID_HAB FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = " & UpdFieldValue & ")"
                Case "RECH_HW" ' Holzrechnung Waren
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "HAB_WAREN_RECH_DATA.ID_RECH_WAREN IN (SELECT ID FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue & ")"
                Case "AUFTRAG_HDS" ' Kaufauftrag
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "HAB.ID_AUFTRAG_KOPF = " & UpdFieldValue
                Case "ANGEBOT_HDS" ' Kaufangebot (bereinigt)
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "HAB.ID IN (SELECT ID_HAB FROM ANGEBOT_HOLZ_HAB WHERE ID_ANGEBOT_KOPF = " & UpdFieldValue & ")"
                Case "BM_HDS" ' Bestellmenge
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "HAB.ID IN (SELECT ID_HAB FROM BM_HAB WHERE ID_BM_KOPF = " & UpdFieldValue & ")"
                Case "LFS_RECH_WAREN" ' Liefescheine Rechnung
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "LIEFERSCHEIN_WAREN.ID_RECH_WAREN IN (SELECT ID FROM RECH_WAREN WHERE ID_RECH_KOPF = " & UpdFieldValue & ")"
                Case "ANDERUNG_HDS" ' Änderungen
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "HAB.ID IN (SELECT ID FROM #tmp_Ander)"
                Case "ANDERUNG_STEH" ' Anderungen Steheinheiten
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "STEH_PROTOKOLL_KOPF.ID IN (SELECT ID FROM #tmp_Ander)"
                Case "ANDERUNG2_STEH" ' Anderungen Steheinheiten
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "STEH_PROTOKOLL.ID IN (SELECT ID FROM #tmp_Ander)"
                Case "ABRECHNUNG" ' Vertragsabrechung (automatische Liste)
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "HAB.ID IN (SELECT ID FROM #AUTOMAT_ABRECH)"
                Case "KVIZ"
                    FromString = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen(TypIZ), SelFieldID, "")
                    WhereString = "VERTRAG_KOPF.ID IN (SELECT ID_VERTRAG_KOPF FROM VERTRAG_KOPF_KV WHERE ID_VERTRAG_KOPF_KV = " & UpdFieldValue & ")"
                Case Else
            End Select
            ' Fills gcIZ2 with the columns in arr2, grouped when bciGruppieren is checked.
            WfpNGgen.C_Gen.LoadListView(bciGruppieren.Checked, arr2, TypIZ, FromString, WhereString, gcIZ2, cbMain, SelFieldID, True, True)

            ' The status bar gets the same FROM and WHERE text, so it describes the rows just
            ' loaded.
            RefreshStatusBar(FromString, WhereString)
            InitZwischenSumme()
        End If
    End Sub
    ''' <summary>
    ''' With onlyRefresh True the grid columns are kept and the previously focused node path is
    ''' reopened. With False the tree is rebuilt from scratch and both grids lose their columns.
    ''' </summary>
    Private Sub RefreshTreeView(Optional ByVal onlyRefresh As Boolean = False)
        Dim k As Int32
        Dim p As Int32

        tlIZ.Columns(0).Caption = ""
        ' Default level IDs apply when no tree levels are set; for example AIZ gets "22" and any
        ' type starting with WPV gets "5". Other types keep an empty Tag, which leaves the root
        ' without children.
        If tlIZ.Tag = "" Then
            Select Case TypIZ
                Case "AIZ"
                    tlIZ.Tag = "22"
                Case "VIZ"
                    tlIZ.Tag = "5"
                Case "HIZ"
                    tlIZ.Tag = "3"
                Case "ZIZ"
                    tlIZ.Tag = "10"
                Case "BIZ"
                    tlIZ.Tag = "5"
                Case "KVIZ"
                    tlIZ.Tag = "56"
                Case "KIZ"
                    tlIZ.Tag = "5"
                Case "ANDERUNG_STEH", "ANDERUNG2_STEH"
                    tlIZ.Tag = "2"
                Case "LFS_RECH_WAREN"
                    tlIZ.Tag = "2"
                Case "RECH_HW"
                    tlIZ.Tag = "10"
                Case Else
                    If Strings.Left(TypIZ, 3) = "WPV" Then
                        tlIZ.Tag = "5"
                    End If
            End Select
        End If
        ' The caption joins the cbMain captions of the level IDs in order. For Tag "3;10" it reads
        ' "<caption of column 3> \ <caption of column 10>". IDs without a matching cbMain column
        ' are skipped.
        If tlIZ.Tag <> "" Then
            Dim Parr() As String = Split(CType(tlIZ.Tag, String), ";")
            For p = 0 To UBound(Parr)
                For k = 0 To cbMain.Columns.Count - 1
                    Dim y As Int32 = cbMain.Columns(k).ColumnID
                    If y.ToString = Parr(p).ToString Then
                        tlIZ.Columns(0).Caption = tlIZ.Columns(0).Caption & IIf(tlIZ.Columns(0).Caption = "", "", " \ ") & cbMain.Columns(k).Caption.ToString
                        Exit For
                    End If
                Next
            Next
        End If

        '===================================
        Dim arr As New ArrayList()
        Dim n As TreeListNode = tlIZ.FocusedNode
        ' The path is stored from the focused node upward, so arr(0) is the focused node and the
        ' last entry is the root.
        If onlyRefresh = True AndAlso tlIZ.FocusedNode IsNot Nothing Then
            arr.Add(n)
            Do
                n = n.ParentNode
                If n Is Nothing Then Exit Do
                arr.Add(n)
            Loop
        End If
        '===================================
        tlIZ.BeginUnboundLoad()
        tlIZ.Show()
        ' The old nodes are discarded here, so the saved path is later matched by Tag values
        ' rather than by node references.
        tlIZ.Nodes.Clear()
        Dim FirstNode As TreeListNode = Nothing
        Dim CurrentNode As TreeListNode = Nothing
        If onlyRefresh = False Then
            gvIZ.Columns.Clear()
            gvIZ2.Columns.Clear()
        End If
        'Root Level
        CurrentNode = tlIZ.AppendNode(New Object() {ColString("223")}, FirstNode)
        ' The root shows an expand arrow only when levels are configured, and its empty Tag marks
        ' it as the top of the hierarchy.
        CurrentNode.HasChildren = tlIZ.Tag <> ""   'Wirtschaftseinheiten
        CurrentNode.Tag = ""
        tlIZ.EndUnboundLoad()

        If tlIZ.Tag <> "" Then
            ' Children are loaded only after EndUnboundLoad, and then the root is expanded to show
            ' them.
            LoadTreeviewNode(CurrentNode)
            CurrentNode.Expanded = True
        End If

        '===================================
        Dim q As TreeListNodes = tlIZ.Nodes(0).Nodes
        n = Nothing
        ' The walk starts at Count - 2 to skip the saved root and descends one level per entry. At
        ' each level the first child with the same Tag is expanded and becomes the parent searched
        ' next. With no saved path the loop does not run, and n stays Nothing.
        For p = arr.Count - 2 To 0 Step -1
            For count = 0 To q.Count - 1
                If q(count).Tag = arr(p).tag Then
                    n = q(count)
                    n.Expanded = True
                    q = n.Nodes
                    Exit For
                End If
            Next
        Next
        ' Focus goes to the deepest node that matched, which is the old focused node when every
        ' level was found.
        If n IsNot Nothing Then
            tlIZ.FocusedNode = n
        End If
        '===================================

    End Sub

#End Region

End Class
