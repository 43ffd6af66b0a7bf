' Builds a lazily loaded tree of grouping values and sets up the form's ribbon menus and lifecycle
' handlers. Each tree node's Tag holds a FROM clause and a WHERE clause joined by Separator, and
' each child narrows its parent's filter by one more column value. On Shown the tree is refreshed
' under a wait dialog, then the user's skin is applied. On closing, the form and grid layouts are
' saved. The transport means and delivery interval submenus copy the clicked item's Caption, Tag
' and Name onto the submenu, where other code reads the selection.
Imports System.Collections
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList.Nodes
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports LanviVo.MultiLanguage
Imports CalbeTra
Imports DorlaVex
Imports MidetorLocCore
Imports ObneZo.MidetorNGgen
Imports DorlaVex.C_Data

Partial Public Class F_BRIRIVO_TA_Assistant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Adds the children of pTLN by grouping on the field configured for its level. A root Tag
    ''' without Separator starts from the base selection plus any model selection. Otherwise the Tag
    ''' is split, so if Tag is "T" &amp; Separator &amp; "X = 1", the table is "T" and the filter is
    ''' "X = 1".
    ''' </summary>
    Private Sub LoadTreeviewNode(pTLN As TreeListNode)
        ' tlIZ.Tag lists field IDs separated by ";", one per tree level. With "10;20", level-0
        ' nodes group by field 10 and their children by field 20.
        Dim SplitArray As String() = Split(tlIZ.Tag, ";")
        Dim SplitFieldID As Integer
        Dim SplitField, NodeFormat As String
        Dim SplitTable As String = ""
        Dim SplitWhere As String = ""
        Dim WhereNodeField As String
        Dim WhereExist As New ArrayList

        If InStr(CType(pTLN.Tag, String), Separator) = 0 Then
            C_Selection.MainFromWhere(TypIZ, SplitTable, SplitWhere, C_SharedData.ID_ACL)
            WhereExist.Add(ColString("6") & " ist '" & C_Data.Table("SELECT KURZ FROM ACL WHERE ID = " + CType(C_SharedData.ID_ACL, String)).Rows(0)(0).ToString & "'")

            ' The model selection applies only when the Name is numeric and nonzero; CType to
            ' Boolean treats any nonzero Double as True.
            If IsNumeric(bsiModel_Selektion.Name) Then
                If CType(bsiModel_Selektion.Name, Double) Then
                    C_Sel.KonvToSQL(CStr(bsiModel_Selektion.Tag), TypIZ, SplitTable, SplitWhere)
                End If
            End If

        Else
            ' Text before the first Separator is the table and the rest is the WHERE clause, so
            ' the filter text may itself contain Separator.
            SplitTable = Mid(CType(pTLN.Tag, String), 1, InStr(pTLN.Tag, Separator) - 1)
            SplitWhere = Mid(CType(pTLN.Tag, String), InStr(pTLN.Tag, Separator) + Len(Separator))
        End If

        Dim VorhFirstID As Integer = 0
        Dim isZugeordneteMenge As Boolean
        ' An option value of 1 swaps the "quantity column > 0" test for a check that a
        ' VERTRAG_MENGEN row exists.
        isZugeordneteMenge = (C_Optionen.GetNumber("BRIRIVO_ZUGEORG_MENGE_IGNORE") = 1)

        ' Each assistant type adds joins through GetFrom and one or more filters. " AND " is
        ' prefixed only when SplitWhere already has text, so an empty filter never starts with
        ' AND. Other types leave table and filter unchanged.
        Select Case AssistentType
            Case "IST_WB"
                VorhFirstID = 132
                ' The accumulated table text is passed back in each time, so joins for field 25
                ' and then VorhFirstID build on each other.
                SplitTable = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), 25, SplitTable)
                SplitTable = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), VorhFirstID, SplitTable)

                SplitWhere = SplitWhere & IIf(SplitWhere = "", "", " AND ") & " ISNULL(T_KAT_ADRESS.IST_WALDBESITZER,0) = 1 "

                If Not isZugeordneteMenge Then ' (= Off)
                    SplitWhere = SplitWhere & IIf(SplitWhere = "", "", " AND ") & " ( " &
                   C_Gen.GetColumn(C_Gen.TypGen(TypIZ), VorhFirstID, False, False, "0.00") & ") > 0"
                Else
                    SplitWhere = SplitWhere & IIf(SplitWhere = "", "", " AND ") & "VERTRAG_MENGEN.ID IS NOT NULL "
                End If


            Case "IST_KUNDE"
                VorhFirstID = 132
                SplitTable = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), 25, SplitTable)
                SplitTable = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), VorhFirstID, SplitTable)

                SplitWhere = SplitWhere & IIf(SplitWhere = "", "", " AND ") & " ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG,0) = 1 "
                If Not isZugeordneteMenge Then ' (= Off)
                    SplitWhere = SplitWhere & IIf(SplitWhere = "", "", " AND ") & " ( " &
               C_Gen.GetColumn(C_Gen.TypGen(TypIZ), VorhFirstID, False, False, "0.00") & ") > 0"
                Else
                    SplitWhere = SplitWhere & IIf(SplitWhere = "", "", " AND ") & "VERTRAG_MENGEN.ID IS NOT NULL "
                End If
            Case "BM"
                VorhFirstID = 20
                SplitTable = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), VorhFirstID, SplitTable)
                SplitWhere = SplitWhere & IIf(SplitWhere = "", "", " AND ") & " (" &
                              C_Gen.GetColumn(C_Gen.TypGen(TypIZ), VorhFirstID, False, False, "0.00") & " ) > 0"
            Case "DC"
                SplitTable = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), 56, SplitTable)
                ' Keeps only delivery confirmations that have a release date and no joined TA row.
                SplitWhere = SplitWhere & IIf(SplitWhere = "", "", " AND ") & " ANLIEFERBESTAETIGUNG.DATUM_FREIGABE IS NOT NULL AND TA.ID IS NULL"

            Case Else
        End Select


        ' A non-numeric entry in tlIZ.Tag throws here. HasChildren stops expansion past the last
        ' configured level.
        SplitFieldID = CType(SplitArray(pTLN.Level), Integer)
        SplitField = C_Gen.GetColumn(C_Gen.TypGen(TypIZ), SplitFieldID, False, False, "")
        SplitTable = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SplitFieldID, SplitTable)
        WhereNodeField = C_Gen.GetColumn(C_Gen.TypGen(TypIZ), SplitFieldID, False, True, "")
        NodeFormat = C_Gen.GetFormat(C_Gen.TypGen(TypIZ), SplitFieldID)
        ' If either column is empty, no nodes are added and the map is not reloaded.
        If Not (SplitField = "") And Not (WhereNodeField = "") Then
            ' Selects the SelFieldID column over the same filter, ungrouped, for the map rather
            ' than for the tree.
            Dim spalten As String = "SELECT " & C_Gen.GetColumn(C_Gen.TypGen(TypIZ), SelFieldID, False, False, "") & " FROM " & SplitTable & If(SplitWhere = "", "", " WHERE ") & SplitWhere
            ' Grouping and ordering by the WHERE form of the column yields one row per distinct
            ' value, sorted.
            Dim strSQL As String = "SELECT " & SplitField & " FROM " & SplitTable & IIf(SplitWhere = "", "", " WHERE ") & SplitWhere &
               IIf(WhereNodeField = "", "", " GROUP BY ") & WhereNodeField &
               IIf(WhereNodeField = "", "", " ORDER BY ") & WhereNodeField

            Dim DT As DataTable
            Dim CAPT, WHERE_CLAUSE As String
            ' Appends are batched between BeginUnboundLoad and EndUnboundLoad, so the tree is not
            ' redrawn per node.
            tlIZ.BeginUnboundLoad()
            DT = Table(strSQL)
            For i As Integer = 0 To DT.Rows.Count - 1
                ' The child's Tag repeats the table and filter and adds an equality test on this
                ' row's value. Expanding the child then takes the Separator branch with this
                ' narrowed filter.
                WHERE_CLAUSE = SplitTable & Separator & SplitWhere & IIf(SplitWhere = "", "", " AND ") & C_Gen.IsStr(SplitField, C_Gen.GetFormat(C_Gen.TypGen(TypIZ), SplitFieldID), DT.Rows(i)(0))
                ' NULL group values are captioned with Leer; non-NULL values use NodeFormat when
                ' one is defined.
                If IsDBNull(DT.Rows(i)(0)) Then
                    CAPT = Leer
                Else
                    If NodeFormat = "" Then
                        CAPT = DT.Rows(i)(0).ToString
                    Else
                        CAPT = Format(DT.Rows(i)(0), NodeFormat)
                    End If
                End If

                With tlIZ.AppendNode(New Object() {CAPT}, pTLN)
                    .HasChildren = (UBound(SplitArray) > pTLN.Level)
                    .Tag = WHERE_CLAUSE
                End With

            Next

            DT = Nothing
            tlIZ.EndUnboundLoad()
            LoadMapData(spalten)

        End If
    End Sub

    ''' <summary>
    ''' The grid layout key includes AssistentType, so each assistant type keeps its own column
    ''' layout.
    ''' </summary>
    Private Sub F_IZ_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
        C_Position.SaveFormDX("TA_Assistant_" & AssistentType, ucTa.gcTransAuft)
    End Sub

    Private Sub F_IZ_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        Dim dx_wait As WaitDialogForm
        Dim colWait As Collection = LoadColString(0, "205", "")
        dx_wait = New WaitDialogForm(colWait("205"))
        dx_wait.Show()

        RefreshTreeView()

        dx_wait.Close()
        EnableButtons()
        Dim strSkin As String = ""
        ' Without a user row the skin name stays empty.
        Dim DT = Table("midetor_USERS_SEL", ParBindInt32("ID_USERS", C_SharedData.ID_User))
        If DT.Rows.Count <> 0 Then
            strSkin = DT.Rows(0)("SKIN_NAME").ToString
        End If
        DT = Nothing
        badcIZ.LookAndFeel.SkinName = strSkin
        loaddx()

        If IsMapVisible() Then
            SelectGeoObject(0)
        End If
    End Sub

    ''' <summary>
    ''' Item 0 (Name 0, empty Tag) is the "no selection" entry, and selectedIndex defaults to it.
    ''' </summary>
    Private Sub ValueData_Transportmittel()
        Dim NewItem As BarButtonItem

        bsiTransportmittel.ItemLinks.Clear()
        NewItem = New BarButtonItem(rcMain.Manager, ColString("2009"))
        AddHandler NewItem.ItemClick, AddressOf Transportmittel_Changed
        NewItem.Tag = ""
        NewItem.Name = 0
        bsiTransportmittel.AddItem(NewItem)

        Dim DT As DataTable = Table("SELECT T_TRANSPORTMITTEL.ID, ISNULL(T_TRANSPORTMITTEL.LANG,T_TRANSPORTMITTEL.KURZ) NAME , ISNULL(T_TRANSPORTMITTEL.STANDART,0) AS STANDART  FROM T_TRANSPORTMITTEL WHERE ISNULL(T_TRANSPORTMITTEL.UNZULASSIG,0) = 0 ORDER BY T_TRANSPORTMITTEL.LDNR,T_TRANSPORTMITTEL.ID ")
        Dim selectedIndex As Integer = 0
        For i As Integer = 0 To DT.Rows.Count - 1
            NewItem = New BarButtonItem(rcMain.Manager, DT.Rows(i)("NAME").ToString)
            AddHandler NewItem.ItemClick, AddressOf Transportmittel_Changed
            NewItem.Tag = DT.Rows(i)("NAME").ToString
            NewItem.Name = DT.Rows(i)("ID").ToString
            bsiTransportmittel.AddItem(NewItem)
            ' Only the first STANDART row is chosen; i + 1 skips the leading entry, so a default
            ' in data row 2 selects link 3.
            If CType(DT.Rows(i)("STANDART"), Boolean) And selectedIndex = 0 Then
                selectedIndex = i + 1
            End If
        Next
        DT = Nothing
        ' Passing Nothing for e makes the handler read the link's Item from sender, as for a
        ' click.
        Transportmittel_Changed(bsiTransportmittel.ItemLinks(selectedIndex), Nothing)

    End Sub

    ''' <summary>
    ''' Both branches copy the same three values, from the link when called directly and from the
    ''' event item when clicked. sender is read late-bound.
    ''' </summary>
    Private Sub Transportmittel_Changed(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If e Is Nothing Then
            bsiTransportmittel.Caption = ColString("2209") & ": " & sender.Item.Caption
            bsiTransportmittel.Tag = sender.Item.Tag
            bsiTransportmittel.Name = sender.Item.Name
        Else
            bsiTransportmittel.Caption = ColString("2209") & ": " & e.Item.Caption
            bsiTransportmittel.Tag = e.Item.Tag
            bsiTransportmittel.Name = e.Item.Name
        End If
    End Sub

    ''' <summary>
    ''' Tags MM, WW, AW and D are passed to FormatDatePicker, and Names 0 to 4 give each entry its
    ''' position.
    ''' </summary>
    Private Sub InitDatum_LieferInterval()
        bsiDatumInterval.ItemLinks.Clear()

        bsiDatumInterval.AddItem(New BarButtonItem(rcMain.Manager, ColString("2009")) With {.Tag = "", .Name = 0})

        bsiDatumInterval.AddItem(New BarButtonItem(rcMain.Manager, ColString("3680")) With {.Tag = "MM", .Name = 1})

        bsiDatumInterval.AddItem(New BarButtonItem(rcMain.Manager, ColString("3681")) With {.Tag = "WW", .Name = 2})

        bsiDatumInterval.AddItem(New BarButtonItem(rcMain.Manager, ColString("4430")) With {.Tag = "AW", .Name = 3})

        bsiDatumInterval.AddItem(New BarButtonItem(rcMain.Manager, ColString("4431")) With {.Tag = "D", .Name = 4})

        ' Handlers are attached only after all five items exist, then entry 0 is applied as the
        ' initial state.
        Dim ALL = bsiDatumInterval.ItemLinks.Count - 1
        For i = 0 To ALL
            AddHandler bsiDatumInterval.ItemLinks(i).Item.ItemClick, AddressOf LieferInterval_Changed
        Next
        LieferInterval_Changed(bsiDatumInterval.ItemLinks(0), Nothing)

    End Sub

    Private Sub LieferInterval_Changed(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        If e Is Nothing Then
            bsiDatumInterval.Caption = ColString("3679") & ": " & sender.Item.Caption
            bsiDatumInterval.Tag = sender.Item.Tag
            bsiDatumInterval.Name = sender.Item.Name
        Else
            bsiDatumInterval.Caption = ColString("3679") & ": " & e.Item.Caption
            bsiDatumInterval.Tag = e.Item.Tag
            bsiDatumInterval.Name = e.Item.Name
        End If

        ' Both date editors' Tags are reset to False on every interval change.
        beiDatumVon.Tag = False
        beiDatumBis.Tag = False

        ' The date range and the set-date button are hidden when no interval is chosen or the
        ' interval submenu itself is hidden.
        If bsiDatumInterval.Tag = "" Or bsiDatumInterval.Visibility = DevExpress.XtraBars.BarItemVisibility.Never Then
            beiDatumVon.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            beiDatumBis.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiAbfuhrDatumSetzen.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Else
            beiDatumVon.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            beiDatumBis.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiAbfuhrDatumSetzen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

            FormatDatePicker(bsiDatumInterval.Tag, beiDatumVon, True)
            FormatDatePicker(bsiDatumInterval.Tag, beiDatumBis, False)
        End If

        ' Runs after every interval change, including the initial call from
        ' InitDatum_LieferInterval.
        SetTransportDatumLieferung()
    End Sub


End Class
