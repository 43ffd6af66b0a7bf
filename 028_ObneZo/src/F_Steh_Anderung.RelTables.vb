' Feeds the lookup fields of the F_Steh_Anderung form with their SQL data sources and Ctrl-press
' helper dialogs, and builds the bsiModelle menu that decides which fields are unlocked.
' InitModelle fills bsiModelle from the wfp_MODELS_REL_SEL procedure, picks one entry and hands it
' to Model_Changed. Model_Changed copies that entry's caption, tag and name onto the menu, turns
' its semicolon-separated tag into arlUnlockFileds, and then calls LockFields and EnableButtons.
' Most ValueDataSource handlers add an ACL clause for the organisation in uchACLorg, where an
' empty ID becomes 0 through CInt("0" & ...). The uchWaldbesitzer and uchGemarkung fields narrow
' each other, and the sixteen uchRelTable fields share one query shape and one helper,
' uchRelTable_Help.
Imports DevExpress.XtraBars

Partial Public Class F_Steh_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rebuilds bsiModelle and selects one entry, returning True only when a row's ID matched
    ''' pIdModels. A negative pIdModels first asks for the stored default for strRelation. For
    ''' example, -1 with a default row holding 17 becomes 17, while no default row leaves -1 in
    ''' place.
    ''' </summary>
    Private Function InitModelle(ByVal pIdModels As Integer) As Boolean
        Dim bisModel As DevExpress.XtraBars.BarButtonItem
        Dim BarModelle As DevExpress.XtraBars.BarItemLink
        Dim blnDefaultFound As Boolean

        If pIdModels < 0 Then
            Dim dt_default As DataTable

            'Get it from table
            dt_default = DorlaVex.C_Data.Table(CalneRio.C_Uni.StandardModel(strRelation))
            If dt_default.Rows.Count > 0 Then
                ' Prefixing "0" makes an empty or DBNull value convert to 0 instead of throwing,
                ' and a value such as "17" becomes "017", which is 17.
                pIdModels = CInt("0" & dt_default.Rows(0).Item(0).ToString)
            End If
            dt_default = Nothing
        End If

        ' The old items go to DisposeItems together with the Model_Changed handler before their
        ' links are cleared, so each rebuild starts from an empty menu.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()

        ' The leading entry has an empty Tag and Name 0, so choosing it leaves arlUnlockFileds
        ' empty. BarModelle starts as this entry's link, so it is the one selected when no row
        ' matches pIdModels.
        bisModel = New DevExpress.XtraBars.BarButtonItem(Me.rcAdr.Manager, ColString("214")) 'Löschen
        AddHandler bisModel.ItemClick, AddressOf Model_Changed
        bisModel.Tag = ""
        bisModel.Name = 0
        BarModelle = bsiModelle.AddItem(bisModel)

        Dim ParS As String = "wfp_MODELS_REL_SEL"
        Dim dt As DataTable
        Dim ar_param() As Microsoft.Data.SqlClient.SqlParameter
        ' The procedure is filtered by the current user, the ACL from shared data and strRelation,
        ' passed as an NVARCHAR of length 70.
        ar_param = { _
            DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User), _
            DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL), _
            DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, strRelation) _
            }
        dt = DorlaVex.C_Data.Table(ParS, ar_param)
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            ' Each row becomes a button: NAME is the caption, MODEL is the tag that Model_Changed
            ' splits, and ID is kept in Name.
            bisModel = New DevExpress.XtraBars.BarButtonItem(Me.rcAdr.Manager, dt.Rows(i).Item("NAME").ToString)
            bisModel.Tag = dt.Rows(i).Item("MODEL").ToString
            bisModel.Name = dt.Rows(i).Item("ID").ToString
            ' The IDs are compared as strings, so a row ID of "17" matches pIdModels 17. If
            ' several rows matched, the last one would win BarModelle.
            If dt.Rows(i).Item("ID").ToString = pIdModels.ToString Then
                BarModelle = bsiModelle.AddItem(bisModel)
                blnDefaultFound = True
            Else
                bsiModelle.AddItem(bisModel)
            End If
            ' The row items and the leading entry all share Model_Changed as their click handler.
            AddHandler bisModel.ItemClick, AddressOf Model_Changed
        Next
        dt = Nothing
        ' Passing Nothing for the event args makes Model_Changed read the entry through the link
        ' given as sender. This runs even when no row matched, and then it applies the leading
        ' entry.
        Model_Changed(BarModelle, Nothing)

        Return blnDefaultFound
    End Function

    ''' <summary>
    ''' Applies a chosen model: sender is either the BarItemLink from InitModelle, with e Nothing,
    ''' or the click event's source. The late-bound sender.Item and the Tag comparison with a string
    ''' depend on Option Strict being off.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
        Dim strModel(-1) As String

        If e Is Nothing Then
            CType(bsiModelle, DevExpress.XtraBars.BarItem).Caption = sender.Item.Caption
            CType(bsiModelle, DevExpress.XtraBars.BarItem).Tag = sender.Item.Tag
            CType(bsiModelle, DevExpress.XtraBars.BarItem).Name = sender.Item.Name
        Else
            CType(bsiModelle, DevExpress.XtraBars.BarItem).Caption = e.Item.Caption
            CType(bsiModelle, DevExpress.XtraBars.BarItem).Tag = e.Item.Tag
            CType(bsiModelle, DevExpress.XtraBars.BarItem).Name = e.Item.Name
        End If

        Dim i As Integer

        ' A fresh list is built on each call, so fields unlocked by the previous model do not
        ' carry over. For example, the tag "3;7;12" yields 3, 7 and 12. Every part must convert
        ' with Convert.ToInt32, so the tag may hold only integers between semicolons.
        arlUnlockFileds = New ArrayList
        If CType(bsiModelle, DevExpress.XtraBars.BarItem).Tag <> "" Then
            strModel = Split(CType(bsiModelle, DevExpress.XtraBars.BarItem).Tag, ";")
            For i = 0 To UBound(strModel)
                arlUnlockFileds.Add(Convert.ToInt32(strModel(i)))
            Next
        End If
        ' LockFields(False) and EnableButtons(True) run only after arlUnlockFileds holds the new
        ' model's list.
        LockFields(False)
        EnableButtons(True)
    End Sub

    Private Sub uchNA_ValueChanged() Handles uchNA.ValueChanged
    End Sub

    Private Sub uchAuftragKopf_ValueChanged() Handles uchAuftragKopf.ValueChanged
    End Sub

    ''' <summary>
    ''' Lists orders whose DATUM_ABSCHLIESEN is still empty, ordered by NUMMER, and returns ID,
    ''' NUMMER and NAME as LANG for the lookup.
    ''' </summary>
    Private Sub uchAuftragKopf_ValueDataSource() Handles uchAuftragKopf.ValueDataSource
        Dim strSQL As String

        'DevExpress 13 > 16.1, ValueID ist jetzt NULL keine Zahl

        strSQL = ""
        strSQL = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG " _
                 & "FROM AUFTRAG_KOPF " _
                 & "LEFT JOIN ADR ON ADR.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER  " _
                 & " WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " _
                 & WfpNGgen.C_Selection.ACL("AUFTRAG_KOPF", CInt("0" & Me.uchACLorg.ValueID)) _
                 & " ORDER BY AUFTRAG_KOPF.NUMMER"

        LanviVo.C_Comm.uchSQL(Me.uchAuftragKopf, strSQL)
    End Sub

    Private Sub uchWaldbesitzer_ValueChanged() Handles uchWaldbesitzer.ValueChanged
        ' Dependent fields are revalidated only when an owner is set. Clearing the owner leaves
        ' Quasator and Gemarkung as they are.
        If Me.uchWaldbesitzer.ValueID <> "" Then
            ' ValueCheck re-runs validation of uchQuasator and uchGemarkung against the newly
            ' chosen value of uchWaldbesitzer.
            Me.uchQuasator.ValueCheck()
            Me.uchGemarkung.ValueCheck()
        End If
    End Sub

    Private Sub uchWaldbesitzer_ValueDataSource() Handles uchWaldbesitzer.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchWaldbesitzer, Waldbesitzer_DatasourceSQL())
    End Sub

    ''' <summary>
    ''' Builds the SELECT for uchWaldbesitzer. When a uchGemarkung value is set and has linked
    ''' ADR_GEMARKUNGEN rows, only those ADR rows are listed. Otherwise the FROM and WHERE parts
    ''' come from MainFromWhere for ADR_WALDB_HELP and the organisation.
    ''' </summary>
    Private Function Waldbesitzer_DatasourceSQL() As String
        Dim strTable As String = ""
        Dim strWhere As String = ""

        'Gemarkung pro WB und Org
        Dim dt As DataTable
        Dim strIdGemarkung As String = ""
        If Me.uchGemarkung.ValueID <> "" Then
            ' The ID is cast to an integer before it is concatenated, so only a number reaches the
            ' SQL text.
            dt = DorlaVex.C_Data.Table("SELECT  ADR_GEMARKUNGEN.ID_ADR_WB FROM ADR_GEMARKUNGEN  WHERE ADR_GEMARKUNGEN.ID_T_GEMARKUNG=" & CInt("0" & Me.uchGemarkung.ValueID))
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Collects the linked IDs as a comma list; for example, rows 12 and 40 give
                ' "12,40".
                strIdGemarkung = strIdGemarkung & If(strIdGemarkung = "", "", ",") & dt.Rows(i).Item("ID_ADR_WB").ToString
            Next
            dt = Nothing
        End If

        If strIdGemarkung = "" Then
            ' strTable and strWhere are passed to MainFromWhere and are then used as the FROM and
            ' WHERE parts of the returned query.
            WfpNGgen.C_Selection.MainFromWhere("ADR_WALDB_HELP", strTable, strWhere, CInt("0" & Me.uchACLorg.ValueID))
        Else
            strTable = "ADR"
            ' With "12,40" this becomes " ADR.ID IN ( 012,40)", which SQL reads as 12 and 40. This
            ' branch runs only when the list is non-empty.
            strWhere = " ADR.ID IN ( 0" & strIdGemarkung & ")"
        End If

        ' An empty strWhere drops the WHERE keyword entirely, so the query then lists every row of
        ' strTable.
        Return "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strTable & IIf(strWhere = "", "", " WHERE " & strWhere)
    End Function

    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource
        ' The uchQuasator list depends on the current uchWaldbesitzer ID, which is why changing
        ' uchWaldbesitzer re-checks uchQuasator.
        LanviVo.C_Comm.uchSQL(Me.uchQuasator, c_hab.GetQuasatorDatasource(Me.uchWaldbesitzer.ValueID))
    End Sub

    Private Sub uchQuasator_ValuePressCtrl() Handles uchQuasator.ValuePressCtrl
        Dim FA_T As New CalneRio.F_A_T_QUASATOR
        With FA_T
            ' The ACL comes from uchACLorg, falling back to the user's ACL when no organisation is
            ' chosen. ValuePressCtrlOK is set to "ID" only when the dialog reports a selection.
            If .RunHelp(uchQuasator.ValueID, Me.uchWaldbesitzer.ValueID, If(Me.uchACLorg.ValueID = "", LanviVo.C_SharedData.ID_ACL, Me.uchACLorg.ValueID)) = True Then uchQuasator.ValuePressCtrlOK = "ID"
        End With
        ' The dialog is disposed whatever RunHelp returned.
        FA_T.Dispose()
    End Sub

    Private Sub uchGemarkung_ValueDataSource() Handles uchGemarkung.ValueDataSource
        Dim SQL As String
        ' Excludes entries with a non-zero UNZULASSIG, applies the ACL for the chosen
        ' organisation, and orders the rows by LDNR.
        SQL = " SELECT T_GEMARKUNG.ID, T_GEMARKUNG.GEM_KURZ AS GEMARKUNG_KURZ, " _
                & " T_GEMARKUNG.GEM_LANG AS GEMARKUNG_LANG FROM T_GEMARKUNG " _
                & " LEFT JOIN ADR_GEMARKUNGEN REL_AG ON REL_AG.ID_T_GEMARKUNG = T_GEMARKUNG.ID " _
                & " WHERE ISNULL(T_GEMARKUNG.UNZULASSIG, 0) = 0 " _
                & WfpNGgen.C_Selection.ACL("T_GEMARKUNG", CInt("0" & Me.uchACLorg.ValueID)) _
                & " ORDER BY T_GEMARKUNG.LDNR"

        LanviVo.C_Comm.uchSQL(Me.uchGemarkung, SQL)

    End Sub

    Private Sub uchGemarkung_ValuePressCtrl() Handles uchGemarkung.ValuePressCtrl
        Dim blnFound As Boolean
        Dim FA_T As New CalneRio.F_A_T_GEMARKUNG
        With FA_T
            ' Unlike the Quasator and relation helpers, this one passes 0 rather than the user's
            ' ACL when no organisation is chosen.
            If .RunHelp(uchGemarkung.ValueID, uchWaldbesitzer.ValueID, "STEH", CInt("0" & Me.uchACLorg.ValueID)) = True Then
                uchGemarkung.ValuePressCtrlOK = "ID"
                blnFound = True
            End If
        End With
        FA_T.Dispose()
        ' A chosen uchGemarkung can fill in uchWaldbesitzer, but only when uchWaldbesitzer is
        ' still empty; an existing value is never overwritten.
        If blnFound = True Then
            If uchWaldbesitzer.ValueID = "" Then
                Dim dt As DataTable
                dt = DorlaVex.C_Data.Table("SELECT  ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM ADR_GEMARKUNGEN " _
                                              & " INNER JOIN ADR ON ADR.ID = ADR_GEMARKUNGEN.ID_ADR_WB " _
                                              & " WHERE ADR_GEMARKUNGEN.ID_T_GEMARKUNG=" & CInt("0" & Me.uchGemarkung.ValueID))
                ' Exactly one linked row fills ID, NUMMER and KURZBEZEICHNUNG directly. Several
                ' rows move the focus to uchWaldbesitzer, whose list Waldbesitzer_DatasourceSQL
                ' then limits to those linked rows. No rows leave uchWaldbesitzer empty.
                If dt.Rows.Count = 1 Then
                    Me.uchWaldbesitzer.ValueID = dt.Rows(0)("ID").ToString
                    Me.uchWaldbesitzer.Value = dt.Rows(0)("NUMMER").ToString
                    Me.uchWaldbesitzer.ValueLong = dt.Rows(0)("KURZBEZEICHNUNG").ToString
                ElseIf dt.Rows.Count > 1 Then
                    Me.uchWaldbesitzer.Focus()
                End If
                dt = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each uchRelTable handler passes its own number, and that number must match the POS used in
    ''' its data source query.
    ''' </summary>
    Private Sub uchRelTable1_ValuePressCtrl() Handles uchRelTable1.ValuePressCtrl
        uchRelTable_Help(uchRelTable1, 1)
    End Sub

    Private Sub uchRelTable1_ValueDataSource() Handles uchRelTable1.ValueDataSource
        ' Lists the T_RELTABLE entries that are not excluded and whose type is configured in
        ' EINST_REL_POS for module STEH_KOPF at position 1. STANDART is returned as _STANDART with
        ' NULL read as 0, and the rows are ordered by LDNR.
        LanviVo.C_Comm.uchSQL(Me.uchRelTable1, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
         & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
         & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 1) " _
         & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
         & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Identical in shape to position 1; only the POS passed here and in the query below differ.
    ''' </summary>
    Private Sub uchRelTable2_ValuePressCtrl() Handles uchRelTable2.ValuePressCtrl
        uchRelTable_Help(uchRelTable2, 2)
    End Sub

    Private Sub uchRelTable2_ValueDataSource() Handles uchRelTable2.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable2, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 2) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable3_ValuePressCtrl() Handles uchRelTable3.ValuePressCtrl
        uchRelTable_Help(uchRelTable3, 3)
    End Sub

    Private Sub uchRelTable3_ValueDataSource() Handles uchRelTable3.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 3) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable4_ValuePressCtrl() Handles uchRelTable4.ValuePressCtrl
        uchRelTable_Help(uchRelTable4, 4)
    End Sub

    Private Sub uchRelTable4_ValueDataSource() Handles uchRelTable4.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 4) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable5_ValuePressCtrl() Handles uchRelTable5.ValuePressCtrl
        uchRelTable_Help(uchRelTable5, 5)
    End Sub

    Private Sub uchRelTable5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 5) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable6_ValuePressCtrl() Handles uchRelTable6.ValuePressCtrl
        uchRelTable_Help(uchRelTable6, 6)
    End Sub

    Private Sub uchRelTable6_ValueDataSource() Handles uchRelTable6.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable6, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 6) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable7_ValuePressCtrl() Handles uchRelTable7.ValuePressCtrl
        uchRelTable_Help(uchRelTable7, 7)
    End Sub

    Private Sub uchRelTable7_ValueDataSource() Handles uchRelTable7.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable7, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 7) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable8_ValuePressCtrl() Handles uchRelTable8.ValuePressCtrl
        uchRelTable_Help(uchRelTable8, 8)
    End Sub

    ''' <summary>
    ''' Positions 1 through 16 each query their own EINST_REL_POS position, so a control shows only
    ''' the types configured for its slot.
    ''' </summary>
    Private Sub uchRelTable8_ValueDataSource() Handles uchRelTable8.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable8, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 8) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable9_ValuePressCtrl() Handles uchRelTable9.ValuePressCtrl
        uchRelTable_Help(uchRelTable9, 9)
    End Sub

    Private Sub uchRelTable9_ValueDataSource() Handles uchRelTable9.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable9, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 9) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable10_ValuePressCtrl() Handles uchRelTable10.ValuePressCtrl
        uchRelTable_Help(uchRelTable10, 10)
    End Sub

    Private Sub uchRelTable10_ValueDataSource() Handles uchRelTable10.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable10, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 10) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable11_ValuePressCtrl() Handles uchRelTable11.ValuePressCtrl
        uchRelTable_Help(uchRelTable11, 11)
    End Sub

    Private Sub uchRelTable11_ValueDataSource() Handles uchRelTable11.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable11, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 11) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable12_ValuePressCtrl() Handles uchRelTable12.ValuePressCtrl
        uchRelTable_Help(uchRelTable12, 12)
    End Sub

    Private Sub uchRelTable12_ValueDataSource() Handles uchRelTable12.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable12, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 12) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable13_ValuePressCtrl() Handles uchRelTable13.ValuePressCtrl
        uchRelTable_Help(uchRelTable13, 13)
    End Sub

    Private Sub uchRelTable13_ValueDataSource() Handles uchRelTable13.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable13, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 13) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable14_ValuePressCtrl() Handles uchRelTable14.ValuePressCtrl
        uchRelTable_Help(uchRelTable14, 14)
    End Sub

    Private Sub uchRelTable14_ValueDataSource() Handles uchRelTable14.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable14, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 14) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable15_ValuePressCtrl() Handles uchRelTable15.ValuePressCtrl
        uchRelTable_Help(uchRelTable15, 15)
    End Sub

    ''' <summary>
    ''' As with the other positions, the ACL clause uses the organisation from uchACLorg, with an
    ''' empty value passed as 0.
    ''' </summary>
    Private Sub uchRelTable15_ValueDataSource() Handles uchRelTable15.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable15, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 15) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    Private Sub uchRelTable16_ValuePressCtrl() Handles uchRelTable16.ValuePressCtrl
        uchRelTable_Help(uchRelTable16, 16)
    End Sub

    Private Sub uchRelTable16_ValueDataSource() Handles uchRelTable16.ValueDataSource
        LanviVo.C_Comm.uchSQL(Me.uchRelTable16, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , " _
                                          & "ISNULL(T_RELTABLE.STANDART,0) _STANDART " _
        & "FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG, 0) = 0 " _
        & "AND T_RELTABLE.ID_T_RELTABLE_TYP IN(Select ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'STEH_KOPF' AND POS = 16) " _
        & WfpNGgen.C_Selection.ACL("T_RELTABLE", CInt("0" & Me.uchACLorg.ValueID)) _
        & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Opens the F_A_T_RELTABLE dialog for one uchRelTable control and returns True when a value
    ''' was picked. The ValuePressCtrl handlers above discard this result.
    ''' </summary>
    Private Function uchRelTable_Help(pUch As ObraBex.ucHelp, ByVal pPosID As Integer) As Boolean
        Dim strRel As String = "STEH_KOPF"
        Dim blnRet As Boolean = False
        Dim blnOK As Boolean
        Dim FA_T As New CalneRio.F_A_T_RELTABLE
        With FA_T
            ' Passes the current ID and caption, the STEH_KOPF relation, the slot position, and
            ' the organisation's ACL, falling back to the user's ACL as uchQuasator does.
            blnOK = .RunHelp(pUch.ValueID, pUch.ValueCaption, strRel, pPosID,
                             If(Me.uchACLorg.ValueID = "", LanviVo.C_SharedData.ID_ACL, Me.uchACLorg.ValueID))
            If blnOK Then
                pUch.ValuePressCtrlOK = "ID"
                blnRet = True
            Else
                ' When nothing is picked, ValueCheck re-validates whatever the control already
                ' holds.
                pUch.ValueCheck()
            End If
        End With
        ' The dialog is disposed on both paths before the result is returned.
        FA_T.Dispose()
        Return blnRet
    End Function
End Class
