' Splits one HAB record into two and handles the ribbon, tree-list and popup-menu events of the
' F_IZ_Ribb form. Stapel checks the record, asks for the amount to split off and, where there are
' several pieces, for a piece count. It then copies the HAB row through c_hab_Kopie along with its
' RECH_HOLZ_HAB, ANGEBOT_HOLZ_HAB and BM_HAB child rows, writes the split values to the copy and
' the remainder to the source, and refreshes the view. The other handlers toggle the find panel
' and full view, adjust the tree-list context menus, fill the pmModelle popup from submenu links,
' and forward to the selection, model, print and close actions.
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Stapel"
    ''' <summary>
    ''' Splits the HAB row pIdHAB. Both prompts must succeed before anything is written to the
    ''' database. Cancelling either prompt, or leaving its input empty, ends the method without
    ''' changes.
    ''' </summary>
    Private Sub Stapel(ByVal pIdHAB As Integer)
        ' Splitting is refused while grouping is checked, so no copy is made in that mode.
        If bciGruppieren.Checked Then
            LanviVo.C_MssgBox.Meldung("FE-HE-20", LanviVo.ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If
        Dim bdMenge As Double = 0
        Dim strME As String = ""
        Dim intSTK As Integer = 0
        Dim strKubatur As String = ""

        Dim strSQL As String =
            "SELECT ID FROM HAB WHERE ID = " & pIdHAB &
            " AND HAB.ID_T_ERFASSUNGSART IN (SELECT ID FROM T_ERFASSUNGSART WHERE ISNULL(EINZELSTAMM_CALC,0)=0 AND ISNULL(UNZULASSIG,0)=0)"
        ' The record qualifies only when its capture type has EINZELSTAMM_CALC and UNZULASSIG both
        ' zero or NULL. Otherwise the query returns no row and the user gets an error.
        If DorlaVex.C_Data.Table(strSQL).Rows.Count = 0 Then
            LanviVo.C_MssgBox.ucMssgBox("Aktion is nicht möglich. Das ist Einzelstamm$", LanviVo.ucMssgBoxTyp.Fehler, "", "")
            Exit Sub
        End If

        ' Reads the current amount, unit, piece count and KUBATUR, and turns the unit's flag
        ' columns into one type code. The CASE takes the first flag set, in the order FM, ATTO,
        ' LUTRO, MWH, RM, SRM. It yields an empty code when no flag is set, and also when the unit
        ' join finds nothing.
        strSQL = "SELECT HAB.MENGE,T_ME.KURZ AS ME,HAB.STK,HAB.KUBATUR," &
                      "CASE WHEN T_ME.FM = 1 THEN 'FM' WHEN T_ME.ATTO = 1 THEN 'ATTO' WHEN T_ME.LUTRO = 1 THEN 'LUTRO' WHEN T_ME.MWH = 1 THEN 'MWH' WHEN T_ME.RM = 1 THEN 'RM' WHEN T_ME.SRM=1 THEN 'SRM' ELSE '' END AS TYPME " &
                      " FROM HAB LEFT JOIN T_ME ON T_ME.ID = HAB.ID_T_ME WHERE HAB.ID = " & pIdHAB
        Dim strTypME As String = ""
        With DorlaVex.C_Data.Table(strSQL)
            If .Rows.Count > 0 Then
                bdMenge = IIf(IsDBNull(.Rows(0)("MENGE")), 0, .Rows(0)("MENGE"))
                strME = .Rows(0)("ME").ToString
                ' Prefixing "0" makes an empty STK convert to 0 instead of failing. "5" becomes
                ' "05", which converts to 5.
                intSTK = "0" & .Rows(0)("STK").ToString
                ' KUBATUR is kept as formatted text, so that the empty-string check further down
                ' can tell whether a volume can be split.
                strKubatur = CalbeTra.c_format.to_string(.Rows(0)("KUBATUR"), "0.000")
                strTypME = .Rows(0)("TYPME").ToString
            End If
        End With
        Dim strValue As String = ""
        Dim strValueSTK As String = ""
        ' The input box is shared by both prompts. The Finally block disposes it on every path out
        ' of the Try block, including the Exit Sub on cancel.
        Dim IO_Box = New CalneRio.F_InputBox
        Try

        ' Repeats until the input is numeric, above zero and below the current quantity, since a
        ' split must leave something behind.
        Do
            If IO_Box.Run(ColString("1140"), CalbeTra.c_format.to_string(bdMenge, "0.00") & " " & strME, strValue, "") Then
                If strValue = "" Then Exit Sub
                If Not IsNumeric(strValue) Then
                    LanviVo.C_MssgBox.Meldung("FE-GL-02", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                Else
                    ' The amount must lie strictly between 0 and the current amount. With MENGE
                    ' 10, the inputs 10 and 0 are rejected and 4 is accepted.
                    If CDbl(strValue) >= bdMenge OrElse CDbl(strValue) <= 0 Then
                        LanviVo.C_MssgBox.Meldung("FE-GL-99", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                    Else
                        Exit Do
                    End If
                End If
            Else
                Exit Sub
            End If
        Loop

        ' The piece prompt appears only when the row holds more than one piece. Otherwise
        ' strValueSTK stays empty and both updates leave STK unchanged on the copy.
        If intSTK > 1 Then
            Do
                If IO_Box.Run(ColString("1140"), intSTK & " " & ColString("573"), strValueSTK, "") Then
                    If strValueSTK = "" Then Exit Sub
                    If Not IsNumeric(strValueSTK) Then
                        LanviVo.C_MssgBox.Meldung("FE-GL-02", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                    Else
                        ' CInt rounds, so the case matches only when the input is a whole number.
                        ' For example, "2.5" gives CInt 2, which differs from 2.5 and leads to the
                        ' format error.
                        Select Case CInt(strValueSTK)
                            Case CDbl(strValueSTK)
                                ' The piece count must stay below the current count. With STK 5,
                                ' the input 5 is rejected and 2 is accepted.
                                If CDbl(strValueSTK) >= intSTK Then
                                    LanviVo.C_MssgBox.Meldung("FE-GL-99", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                                Else
                                    Exit Do
                                End If
                            Case Else
                                LanviVo.C_MssgBox.Meldung("FE-GL-02", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                        End Select
                    End If
                Else
                    Exit Sub
                End If
            Loop
        End If
        Finally
        IO_Box.Dispose()
        End Try

        Dim habKopie As c_hab_Kopie = New c_hab_Kopie()

        ' Kopie_HAB returns the ID of the new HAB row. That ID becomes ID_HAB for the copied child
        ' rows and is the target of the first UPDATE.
        Dim intTemp As Integer = habKopie.Kopie_HAB(pIdHAB)

        'Kopieren: RECH_HOLZ_HAB
        strSQL = ""
        ' The condition 1=2 returns no rows, only the table schema. This gives the column list
        ' without loading any data.
        Dim tbl As DataTable = DorlaVex.C_Data.Table("SELECT * FROM RECH_HOLZ_HAB WHERE 1=2")
        Dim i As Integer, strCol As String
        For i = 0 To tbl.Columns.Count - 1
            strCol = tbl.Columns(i).ColumnName
            ' ID is left out of the copied columns so that the insert does not reuse the source
            ' keys. ID_HAB is left out because it is replaced by the new HAB ID.
            If strCol <> "ID" AndAlso strCol <> "ID_HAB" Then
                strSQL &= "," & tbl.Columns(i).ColumnName
            End If
        Next
        tbl = Nothing
        ' Produces INSERT INTO RECH_HOLZ_HAB (ID_HAB,colA,...) SELECT newId,colA,... FROM
        ' RECH_HOLZ_HAB WHERE ID_HAB = source. Every child row of the source is duplicated under
        ' the copy.
        strSQL = "INSERT INTO RECH_HOLZ_HAB (ID_HAB" & strSQL & ") " &
                "SELECT " & intTemp & strSQL & " FROM RECH_HOLZ_HAB WHERE ID_HAB = " & pIdHAB
        DorlaVex.C_Data.ExecuteSQL(strSQL)
        'Kopiren ANGEBOT_HOLZ_HAB
        strSQL = ""
        ' Uses the same column-list technique as above, applied to the offer rows.
        tbl = DorlaVex.C_Data.Table("SELECT * FROM ANGEBOT_HOLZ_HAB WHERE 1=2")
        For i = 0 To tbl.Columns.Count - 1
            strCol = tbl.Columns(i).ColumnName
            If strCol <> "ID" AndAlso strCol <> "ID_HAB" Then
                strSQL &= "," & tbl.Columns(i).ColumnName
            End If
        Next
        tbl = Nothing
        strSQL = "INSERT INTO ANGEBOT_HOLZ_HAB (ID_HAB" & strSQL & ") " &
                "SELECT " & intTemp & strSQL & " FROM ANGEBOT_HOLZ_HAB WHERE ID_HAB = " & pIdHAB
        DorlaVex.C_Data.ExecuteSQL(strSQL)
        'Kopieren: BM_HAB
        strSQL = ""
        ' Uses the same column-list technique again, for the BM_HAB rows.
        tbl = DorlaVex.C_Data.Table("SELECT * FROM BM_HAB WHERE 1=2")
        For i = 0 To tbl.Columns.Count - 1
            strCol = tbl.Columns(i).ColumnName
            If strCol <> "ID" AndAlso strCol <> "ID_HAB" Then
                strSQL &= "," & tbl.Columns(i).ColumnName
            End If
        Next
        tbl = Nothing

        strSQL = "INSERT INTO BM_HAB (ID_HAB" & strSQL & ") " _
            & "SELECT " & intTemp & strSQL _
            & " FROM BM_HAB WHERE ID_HAB = " & pIdHAB
        DorlaVex.C_Data.ExecuteSQL(strSQL)
        strSQL = ""
        ' The amount is reformatted with three decimals before it goes into SQL. Each later
        ' Replace turns a decimal comma into the dot that SQL expects.
        strValue = CalbeTra.c_format.to_string(CDbl(strValue), "0.000")
        Dim strKubaturNEW As String = ""
        If strKubatur <> "" Then
            ' The copy's volume scales with the share of the amount split off. KUBATUR 12, MENGE
            ' 10 and a split of 4 give 12 * 4 / 10 = 4.8.
            strKubaturNEW = CalbeTra.c_format.to_string((CDbl(strKubatur) * CDbl(strValue)) / bdMenge, "0.000")
        End If
        'HAB 203
        strSQL = "UPDATE HAB SET HAB.STK = " _
            & IIf(strValueSTK = "", "STK", strValueSTK) _
            & ",HAB.MENGE = " & strValue.ToString.Replace(",", ".") _
        & ",HAB.KUBATUR     = " & IIf(strTypME = "FM", strValue.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", strKubaturNEW.Replace(",", "."))) _
        & ",HAB.MENGE_ATTO  = " & IIf(strTypME = "ATTO", strValue.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_ATTO ,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_ATTO ,3) END)")) _
        & ",HAB.MENGE_LUTRO = " & IIf(strTypME = "LUTRO", strValue.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_LUTRO,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_LUTRO,3) END)")) _
        & ",HAB.MENGE_MWH   = " & IIf(strTypME = "MWH", strValue.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_MWH  ,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_MWH  ,3) END)")) _
        & ",HAB.MENGE_TRANSP= " & IIf(strTypME = "TRANSP", strValue.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_TRANSP,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_TRANSP  ,3) END)")) _
        & ",HAB.MENGE_RM    = " & IIf(strTypME = "RM", strValue.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_RM   ,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_RM   ,3) END)")) _
        & ",HAB.MENGE_SRM   = " & IIf(strTypME = "SRM", strValue.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_SRM  ,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_SRM  ,3) END)")) _
        & " FROM HAB" _
            & " WHERE HAB.ID = " & intTemp
        ' Updates the copy. STK takes the entered pieces or keeps its own value, and MENGE takes
        ' the split amount. The quantity column that matches the unit type receives the amount
        ' directly. Each other quantity column is derived from the new KUBATUR divided by that
        ' row's UFAKT factor, or set to NULL when the factor is zero or NULL or no KUBATUR exists.
        DorlaVex.C_Data.ExecuteSQL(strSQL)

        If strKubaturNEW <> "" Then
            ' The source keeps the rest of the volume. Continuing the example, 12 - 4.8 = 7.2.
            strKubaturNEW = CalbeTra.c_format.to_string(CDbl(strKubatur) - CDbl(strKubaturNEW), "0.000")
        End If

        'Kopierte HAB
        Dim decMengeRest As Decimal = CDec(bdMenge - CDec(strValue))
        strSQL = "UPDATE HAB SET STK = STK" & IIf(strValueSTK = "", "", "-" & strValueSTK) _
            & ",MENGE = " & decMengeRest.ToString.Replace(",", ".") _
            & ",KUBATUR     = " & IIf(strTypME = "FM", decMengeRest.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", strKubaturNEW.Replace(",", "."))) _
            & ",MENGE_ATTO  = " & IIf(strTypME = "ATTO", decMengeRest.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_ATTO ,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_ATTO ,3) END)")) _
            & ",MENGE_LUTRO = " & IIf(strTypME = "LUTRO", decMengeRest.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_LUTRO,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_LUTRO,3) END)")) _
            & ",MENGE_MWH   = " & IIf(strTypME = "MWH", decMengeRest.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_MWH  ,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_MWH  ,2) END)")) _
            & ",MENGE_TRANSP= " & IIf(strTypME = "TRANSP", decMengeRest.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_TRANSP,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_TRANSP,2) END)")) _
            & ",MENGE_RM    = " & IIf(strTypME = "RM", decMengeRest.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_RM   ,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_RM   ,2) END)")) _
            & ",MENGE_SRM   = " & IIf(strTypME = "SRM", decMengeRest.ToString.Replace(",", "."), IIf(strKubaturNEW = "", "NULL", "(CASE WHEN ISNULL(UFAKT_SRM  ,0)=0 THEN NULL ELSE ROUND(" & strKubaturNEW.Replace(",", ".") & "/UFAKT_SRM  ,2) END)")) _
            & " WHERE ID = " & pIdHAB
        ' Updates the source row with the remainders. STK loses the entered pieces (5 - 2 = 3),
        ' MENGE becomes 10 - 4 = 6, and the derived quantity columns are recalculated from the
        ' remaining volume in the same way as for the copy.
        DorlaVex.C_Data.ExecuteSQL(strSQL)

        ' Adds the new row, identified by intTemp, to the displayed list, then reloads the list
        ' for the focused tree node's tag.
        RowsAdd(False, intTemp)

        With tlIZ.FocusedNode
            RefreshListView(.Tag)
        End With
        ' Marks the form as changed once the split has been written.
        bolChange = True

    End Sub
#End Region

#Region "10 Treeview Modelle"
    ''' <summary>
    ''' Adjusts the tree-list context menus. On the column menu, some default entries are hidden and
    ''' one is replaced by an entry that runs the column-settings button. On node menus, an
    ''' insert-all entry is added.
    ''' </summary>
    Private Sub tlIZ_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.PopupMenuShowingEventArgs) Handles tlIZ.PopupMenuShowing
        Dim t As TreeListHitInfo = tlIZ.CalcHitInfo(e.Point)
        If e.Menu.MenuType = DevExpress.XtraTreeList.Menu.TreeListMenuType.Column Then
            Dim menuItem As DevExpress.XtraTreeList.Menu.TreeListColumnMenu = DirectCast(e.Menu, DevExpress.XtraTreeList.Menu.TreeListColumnMenu)
            Dim i2 As Integer, i As Integer
            Dim tagNode As Object
            For i2 = 0 To menuItem.Items.Count - 1
                tagNode = menuItem.Items(i2).Tag
                ' Entries tagged with string IDs 20 and 21 are hidden outright. The entry with ID
                ' 19 is hidden and its index is kept, so that the replacement appears in the same
                ' place.
                If tagNode = CType(20, DevExpress.XtraTreeList.Localization.TreeListStringId) OrElse tagNode = CType(21, DevExpress.XtraTreeList.Localization.TreeListStringId) Then
                    menuItem.Items(i2).Visible = False
                ElseIf tagNode = CType(19, DevExpress.XtraTreeList.Localization.TreeListStringId) Then
                    menuItem.Items(i2).Visible = False
                    i = i2
                End If
            Next

            ' The new item reuses the hidden entry's caption and image. If no entry carried ID 19,
            ' i stays 0 and the item is inserted at the top, copying the caption and image of the
            ' first entry.
            e.Menu.Items.Insert(i, New DevExpress.Utils.Menu.DXMenuItem(menuItem.Items(i).Caption, AddressOf bbiTreeViewSpalten.PerformClick, menuItem.Items(i).Image))
        End If

#Region "Item Modell einfügen"

        ' The insert-all entry is offered only when the form is editable and the clicked node has
        ' a parent, so root nodes never get it. The "ALLADD" tag tells LvOpenForm which action was
        ' chosen.
        If Not bolReadOnly AndAlso e.Menu.MenuType = DevExpress.XtraTreeList.Menu.TreeListMenuType.Node AndAlso Not t.Node.ParentNode Is Nothing Then
            e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem(bbiEinfugenAlles.Caption, AddressOf Me.LvOpenForm) With {.Tag = "ALLADD"})
        End If
#End Region
    End Sub
#End Region

#Region "15 Treeview Selektion"
    Private Sub bciFindenView_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciFindenView.CheckedChanged
        ' Shows the grid's find panel permanently while the check item is checked.
        gvIZ.OptionsFind.AlwaysVisible = CType(e.Item, DevExpress.XtraBars.BarCheckItem).Checked
    End Sub

    Private Sub bciFullView_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciFullView.CheckedChanged
        If bciFullView.Checked Then
            ' Full view hides the tree panel and leaves only the second panel of the split
            ' container visible.
            sccIZ.PanelVisibility = SplitPanelVisibility.Panel2
        Else
            sccIZ.PanelVisibility = SplitPanelVisibility.Both
        End If
    End Sub
#End Region

#Region "Modelle und Auswahl"
    Private Sub bbiModelle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        Modelle_Show()
    End Sub
    Private Sub bbiSelektionKI_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSelektionKI.ItemClick
        Dim whereClause As String = ""
        Dim idSelektion As Integer = 0

        ' When the dialog is confirmed, the selection submenu is rebuilt. A saved selection
        ' (idSelektion > 0) is then looked up by its ID. An ad-hoc where clause is passed along
        ' instead and is looked up under the item name "-1".
        If F_AI_Selektion.Run(Me, TypIZ, ModelKod, whereClause, idSelektion) Then
            Dim strSelNew As String = If(idSelektion > 0, idSelektion.ToString, "-1")
            InitModelle_Selektion("SEL_" & ModelKod, If(idSelektion > 0, "", whereClause))
            For i2 As Integer = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                ' The first link whose item name matches is applied through Selection_Changed, and
                ' the method returns. If no name matches, the rebuilt menu remains but nothing is
                ' selected.
                If bsiModel_Selektion.ItemLinks(i2).Item.Name.ToString = strSelNew Then
                    Selection_Changed(bsiModel_Selektion.ItemLinks(i2), Nothing)
                    Return
                End If
            Next
        End If
    End Sub

    Private Sub bbiSelektion_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSelektion.ItemClick
        Selection_Show()
    End Sub
#End Region



    ''' <summary>
    ''' Exposes the print preview button to other code in the same assembly.
    ''' </summary>
    Friend ReadOnly Property PrintPreviewButton As BarButtonItem
        Get
            Return bbiPrintPreview
        End Get
    End Property

#Region "Druck"
    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Opens a print preview of the gcIZ grid.
        JalviVia.C_PrintXtra.DruckPreview(gcIZ, "", 0)
    End Sub

#End Region

#Region "Button: Fenster schliessen"
    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
#End Region

#Region "Export"
    Private Sub rpgExport_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub
#End Region

#Region "Gewählte Selektion und PopupModelle"
    Private Sub rpgSelektion_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgSelektion.CaptionButtonClick
        ' The popup is cleared before the enabled check, so a disabled group leaves it empty
        ' instead of showing stale entries.
        pmModelle.ClearLinks()
        If Not rpgSelektion.Enabled Then Exit Sub
        For i2 As Integer = 0 To bsiModel_Selektion.ItemLinks.Count - 1

            ' Adds links to the submenu's own items. Each opening therefore shows the current
            ' selection list without duplicating the items.
            pmModelle.ItemLinks.Add(bsiModel_Selektion.ItemLinks(i2).Item)
        Next
        pmModelle.ShowPopup(MousePosition)
    End Sub
#End Region
#Region "kombinierte Modelle"
    Private Sub rpgKombiModel_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgKombiModel.CaptionButtonClick
        ' Fills the shared pmModelle popup with the combined models instead of the selections. It
        ' clears the popup first, so entries from the other caption button do not remain.
        pmModelle.ClearLinks()
        For i2 As Integer = 0 To bsiKombiModell.ItemLinks.Count - 1

            pmModelle.ItemLinks.Add(bsiKombiModell.ItemLinks(i2).Item)
        Next
        pmModelle.ShowPopup(MousePosition)
    End Sub
#End Region

End Class
