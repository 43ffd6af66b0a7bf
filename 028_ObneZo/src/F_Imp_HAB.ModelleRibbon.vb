' Lets the user pick a saved column layout ("model") for the gcHabdaten grid and bulk-edit the
' selected HAB rows. The model submenu bsiModel_SpaltenHabdaten is rebuilt by InitModelle_Spalten,
' and its Name property carries the active model id, which Model_ChangedHabdaten passes on to
' loaddx. When a model can't be loaded, loaddxNull falls back to a reset layout. Each bulk edit
' writes the selected row IDs into the temp table #IZ_ID, updates one foreign key on HAB for those
' IDs, refreshes the grid, reselects the rows and drops the table.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports System.IO
Imports LanviVo
Imports GalleZa
Imports DorlaVex
Imports CalbeTra
Imports CalneRio

Partial Public Class F_Imp_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Modelle"
    ''' <summary>
    ''' Rebuilds the submenu from the models stored for this user, ACL and relation, then makes sure
    ''' one entry is active. pOldID_Model = -1 means no model was active yet: the id is reset and
    ''' the standard model is looked up. Example: old -1, standard model ID 17 gives pIdModel 17; it
    ''' is found in the list, but -1 &lt;&gt; 17, so Model_ChangedHabdaten applies it. With no
    ''' standard model the id stays 0 and item 0 is applied instead.
    ''' </summary>
    Private Sub InitModelle_Spalten(ByRef pBsiModelSpaltenByRef As BarSubItem, ByVal pOldID_Model As Integer, ByVal pIdModel As Integer)
        Dim myBarButtonitem As BarButtonItem

        If pOldID_Model = -1 Then
            pIdModel = 0
        End If

        ' Must run before Clear, because afterwards the old items can no longer be reached through
        ' ItemLinks.
        CalneRio.C_Menu.DisposeItems(pBsiModelSpaltenByRef.ItemLinks, AddressOf Model_ChangedHabdaten)

        pBsiModelSpaltenByRef.ItemLinks.Clear()

        ' The first entry always has Name "0", so it matches id 0 and is the fallback at index 0
        ' further down.
        myBarButtonitem = New BarButtonItem(rcHAB.Manager, ColString("214"))
        AddHandler myBarButtonitem.ItemClick, AddressOf Model_ChangedHabdaten
        myBarButtonitem.Tag = ""
        myBarButtonitem.Name = 0
        pBsiModelSpaltenByRef.AddItem(myBarButtonitem)

        ' The relation key "F_IMP_HAB_GCHABDATEN" is the same one passed to F_ModelsDX.Run and to
        ' the standard-model query, so all three work on the same set of models.
        Dim pa() As Microsoft.Data.SqlClient.SqlParameter = {DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User),
                        DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                        DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, "F_IMP_HAB_GCHABDATEN")}

        Dim dt As Data.DataTable = DorlaVex.C_Data.Table("wfp_MODELS_REL_SEL", pa)

        For i As Integer = 0 To dt.Rows.Count - 1
            ' Each row gives one entry: NAME becomes the caption, MODEL the Tag, and ID, as a
            ' string, the Name that is later matched against the model id.
            myBarButtonitem = New BarButtonItem(rcHAB.Manager, dt.Rows(i).Item("NAME").ToString)
            AddHandler myBarButtonitem.ItemClick, AddressOf Model_ChangedHabdaten
            myBarButtonitem.Tag = dt.Rows(i).Item("MODEL").ToString
            myBarButtonitem.Name = dt.Rows(i).Item("ID").ToString
            pBsiModelSpaltenByRef.AddItem(myBarButtonitem)
        Next
        dt = Nothing

        Dim dtModels As DataTable
        If pOldID_Model = -1 And pIdModel = 0 Then
            dtModels = C_Data.Table(C_Uni.StandardModel("F_IMP_HAB_GCHABDATEN"))
            If dtModels.Rows.Count > 0 Then
                ' Prefixing "0" makes an empty or NULL ID convert to 0 instead of failing the
                ' implicit Integer conversion.
                pIdModel = "0" & dtModels.Rows(0).Item("ID").ToString
            End If
            dtModels = Nothing
        End If

        Dim i1 As Integer = 0
        ' If no entry matches, the loop ends with i1 equal to Count, and the next check uses that
        ' value.
        For i1 = 0 To pBsiModelSpaltenByRef.ItemLinks.Count - 1
            If pBsiModelSpaltenByRef.ItemLinks(i1).Item.Name.ToString = pIdModel.ToString Then
                Exit For
            End If
        Next

        ' A change is applied when the id wasn't found (falling back to entry 0) or differs from
        ' the previous id. Otherwise only the submenu's caption, tag and name are synced, without
        ' reloading the grid.
        If (i1 = pBsiModelSpaltenByRef.ItemLinks.Count Or pOldID_Model <> pIdModel) Then
            ' Passes an item link as sender with e = Nothing, which is the direct-call path
            ' Model_ChangedHabdaten handles.
            Model_ChangedHabdaten(pBsiModelSpaltenByRef.ItemLinks(IIf(i1 = pBsiModelSpaltenByRef.ItemLinks.Count, 0, i1)), Nothing)
        Else
            pBsiModelSpaltenByRef.Caption = pBsiModelSpaltenByRef.ItemLinks(i1).Item.Caption
            pBsiModelSpaltenByRef.Tag = pBsiModelSpaltenByRef.ItemLinks(i1).Item.Tag
            pBsiModelSpaltenByRef.Name = pBsiModelSpaltenByRef.ItemLinks(i1).Item.Name
        End If
    End Sub

    Private Sub bbiModelleHabdaten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelle.ItemClick

        ' A non-numeric Name, such as an empty one, is treated as model 0.
        Dim pID_Model As Integer = IIf(IsNumeric(bsiModel_SpaltenHabdaten.Name), bsiModel_SpaltenHabdaten.Name, 0)
        ' Keeps the id from before the dialog, so InitModelle_Spalten can tell whether a different
        ' model must be applied.
        Dim NoClick As Integer = pID_Model

        Dim MemoryStream As Stream = New MemoryStream()
        ' The current grid layout is handed to the model dialog as a full-layout stream.
        Me.gcHabdaten.MainView.SaveLayoutToStream(MemoryStream, DevExpress.Utils.OptionsLayoutBase.FullLayout)

        '>> ModelsDX
        Dim frm As New F_ModelsDX
        frm.Run("F_IMP_HAB_GCHABDATEN", "", pID_Model, MemoryStream)
        frm.Dispose()

        InitModelle_Spalten(bsiModel_SpaltenHabdaten, NoClick, pID_Model)
    End Sub


    ''' <summary>
    ''' Reached either from a menu click (e set) or directly from InitModelle_Spalten (e Nothing,
    ''' sender an item link). Either way the chosen item's caption, tag and id-bearing Name are
    ''' copied onto the submenu.
    ''' </summary>
    Private Sub Model_ChangedHabdaten(sender As Object, e As ItemClickEventArgs)

        If e Is Nothing Then
            bsiModel_SpaltenHabdaten.Caption = sender.Item.Caption
            bsiModel_SpaltenHabdaten.Tag = sender.Item.Tag
            bsiModel_SpaltenHabdaten.Name = sender.Item.Name
        Else
            bsiModel_SpaltenHabdaten.Caption = e.Item.Caption
            bsiModel_SpaltenHabdaten.Tag = e.Item.Tag
            bsiModel_SpaltenHabdaten.Name = e.Item.Name
        End If

        ' While bolFromRun is set, only the menu state changes; clearing, refreshing and reloading
        ' the grid are skipped.
        If Not bolFromRun Then
            '>> ModelsDX
            Me.gvHabdaten.Columns.Clear()
            RefreshHab()
            ' Name is a string, so it is converted to Integer for ID_MODEL here.
            loaddx(gcHabdaten, bsiModel_SpaltenHabdaten.Name)
        End If
    End Sub

    ''' <summary>
    ''' Applies the stored model to the grid. A False result or any exception from GridModelLoad
    ''' falls back to loaddxNull, so the grid always ends up with some layout.
    ''' </summary>
    Private Sub loaddx(ByRef gc As GridControl, ByVal ID_MODEL As Integer)
        Try

            Dim cModelsDX As New LanreTo.C_DxModel
            If cModelsDX.GridModelLoad(gc, Nothing, ID_MODEL, True) = False Then
                loaddxNull(gc)
            Else
                Dim a As DevExpress.XtraGrid.Views.Grid.GridView = gc.MainView
                ' Every column of the loaded layout is passed to ColumnCaptionHab, from the last
                ' column to the first.
                For i As Integer = a.Columns.Count - 1 To 0 Step -1
                    cl_ColumnCaptionHab.ColumnCaptionHab(a.Columns(i))
                Next
            End If
        Catch ex As Exception
            loaddxNull(gc)
        End Try


    End Sub

    ''' <summary>
    ''' Resets grouping, filters, sorting, selection, summaries and document state. Every column is
    ''' best-fitted and hidden, and those for which ColumnCaptionHab returns False also lose
    ''' AllowMove.
    ''' </summary>
    Private Sub loaddxNull(ByRef gc As GridControl)
        Dim a As DevExpress.XtraGrid.Views.Grid.GridView = gc.MainView
        a.ClearGrouping()
        a.ClearColumnsFilter()
        a.ClearSorting()
        a.ClearSelection()
        a.ClearColumnErrors()
        a.ClearDocument()
        a.GroupSummary.Clear()
        For i As Integer = 0 To a.Columns.Count - 1
            a.Columns(i).Summary.Clear()
            a.Columns(i).BestFit()
            If cl_ColumnCaptionHab.ColumnCaptionHab(a.Columns(i)) = True Then
                a.Columns(i).Visible = False
            Else
                a.Columns(i).Visible = False
                a.Columns(i).OptionsColumn.AllowMove = False
            End If
        Next
        ' Turning auto width off keeps the BestFit widths instead of stretching columns to the
        ' view width.
        a.OptionsView.ColumnAutoWidth = False
    End Sub

#End Region

#Region "rpgView_CaptionButtonClick"
    Private Sub rpgView_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgView.CaptionButtonClick
        ' Links are cleared first, so repeated clicks don't stack duplicate entries in the popup.
        Me.pmModelle.ClearLinks()
        For i As Integer = 0 To bsiModel_SpaltenHabdaten.ItemLinks.Count - 1
            ' The popup reuses the submenu's own items, so a choice there fires the same
            ' Model_ChangedHabdaten handler.
            Me.pmModelle.ItemLinks.Add(bsiModel_SpaltenHabdaten.ItemLinks(i).Item)
        Next

        Me.pmModelle.ShowPopup(MousePosition)

    End Sub
#End Region

#Region "Main Click: Kalamitaet, Nutzungsart"

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiQuasator_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiQuasator.ItemClick
        ' Every bulk edit below starts with this guard, so an empty selection only shows a
        ' message.
        If Me.gvHabdaten.SelectedRowsCount = 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If
        Dim Auswahl() As Integer = Me.gvHabdaten.GetSelectedRows

        ' The primary key makes the insert fail if the same ID is inserted twice.
        C_Data.ExecuteSQL("CREATE TABLE #IZ_ID (ID int PRIMARY KEY)")

        For i As Integer = 0 To UBound(Auswahl)
            C_Data.ExecuteSQL("INSERT INTO #IZ_ID (ID) VALUES (" & CLng(Me.gvHabdaten.GetRowCellValue(Auswahl(i), "ID")) & ")")
        Next

        '>> ADRESSE Quasator bestimmen
        Dim sqlAuswahl As String = " SELECT HAB_KOPF.ID_ACL,ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) " &
            "AS ID_ADR FROM #IZ_ID INNER JOIN HAB ON HAB.ID = #IZ_ID.ID INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " &
            "LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID  LEFT JOIN HAB_LOS_KOPF ON  HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF " &
            "GROUP BY HAB_KOPF.ID_ACL,ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB)"

        ' The query groups the selected rows by ACL and by address, taken from the lot header or
        ' else the header default. Only one resulting row lets the edit go on. Example: three rows
        ' with address 5 and the same ACL give one row; if one row had address 8, there would be
        ' two rows and the method would drop the table and stop without a message.
        Dim ID_ADR As Integer = 0
        Dim ID_ACL As Integer = 0
        Dim dt As DataTable = C_Data.Table(sqlAuswahl)
        If dt.Rows.Count = 1 Then
            ' "0" & value turns a NULL address or ACL into 0.
            ID_ADR = "0" & dt.Rows(0).Item("ID_ADR").ToString
            ID_ACL = "0" & dt.Rows(0).Item("ID_ACL").ToString
        Else
            C_Data.ExecuteSQL("DROP TABLE #IZ_ID")
            Exit Sub
        End If
        dt = Nothing


        '3 Quasator
        Dim strID As String = ""
        Dim frm As New F_A_T_QUASATOR

        ' strID holds the chosen id only when RunHelp returns True; otherwise nothing is updated.
        If (frm.RunHelp(strID, ID_ADR, ID_ACL) = True) Then

            SplashScreenManager.ShowForm(Me, GetType(ValvaLia.WaitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption(ColString("311"))
            SplashScreenManager.Default.SetWaitFormDescription(ColString("205"))

            ' One UPDATE covers all selected rows through the temp table.
            C_Data.ExecuteSQL("UPDATE HAB SET ID_T_QUASATOR = " & CLng(strID) & " WHERE ID IN (SELECT ID FROM #IZ_ID)")
            RefreshHab()

            '>> Deselect und wieder select row
            For i As Integer = 0 To UBound(Auswahl)
                ' Reselects the row handles captured before RefreshHab, so the selection survives
                ' the reload.
                Me.gvHabdaten.SelectRow(Auswahl(i))
            Next

            SplashScreenManager.CloseForm(False)
            C_MssgBox.Meldung("IN-GL-50")

        End If
        frm.Dispose()

        ' The temp table is dropped whether or not the dialog was confirmed.
        C_Data.ExecuteSQL("DROP TABLE #IZ_ID")

    End Sub

    Private Sub bbiNutzungsart_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNutzungsart.ItemClick

        If Me.gvHabdaten.SelectedRowsCount = 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        Dim strID As String = ""
        Dim cmd As String = "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG " & _
                " FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 ORDER BY T_NA.LDNR"

        ' Offers only T_NA entries not marked UNZULASSIG, ordered by LDNR. Cancelling leaves
        ' before the wait form or temp table exist.
        If (C_Position.GridHelp(Me, Me.bbiNutzungsart.Caption, strID, cmd) = False) Then Exit Sub

        'Nutzungsart
        SplashScreenManager.ShowForm(Me, GetType(ValvaLia.WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption(ColString("311"))
        SplashScreenManager.Default.SetWaitFormDescription(ColString("205"))


        Dim Auswahl() As Integer = Me.gvHabdaten.GetSelectedRows

        ' Same temp-table, update, refresh and reselect sequence as for the Quasator, here for
        ' ID_T_NA.
        C_Data.ExecuteSQL("CREATE TABLE #IZ_ID (ID int PRIMARY KEY)")

        For i As Integer = 0 To UBound(Auswahl)
            C_Data.ExecuteSQL("INSERT INTO #IZ_ID (ID) VALUES (" & CLng(Me.gvHabdaten.GetRowCellValue(Auswahl(i), "ID")) & ")")
        Next

        C_Data.ExecuteSQL("UPDATE HAB SET ID_T_NA = " & CLng(strID) & " WHERE ID IN (SELECT ID FROM #IZ_ID)")
        RefreshHab()

        '>> Deselect und wieder select row
        For i As Integer = 0 To UBound(Auswahl)
            Me.gvHabdaten.SelectRow(Auswahl(i))
        Next

        C_Data.ExecuteSQL("DROP TABLE #IZ_ID")
        SplashScreenManager.CloseForm(False)
        C_MssgBox.Meldung("IN-GL-50")

    End Sub

    Private Sub bbiKalamitat_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKalamitat.ItemClick

        If Me.gvHabdaten.SelectedRowsCount = 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        Dim strID As String = ""
        Dim cmd As String = "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG " &
                " FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0 ORDER BY T_KALAMITAET.LDNR"

        ' Same flow as Nutzungsart, against T_KALAMITAET and ID_T_KALAMITAET.
        If (C_Position.GridHelp(Me, Me.bbiKalamitat.Caption, strID, cmd) = False) Then Exit Sub

        'Kalamitaet
        SplashScreenManager.ShowForm(Me, GetType(ValvaLia.WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption(ColString("311"))
        SplashScreenManager.Default.SetWaitFormDescription(ColString("205"))

        Dim Auswahl() As Integer = Me.gvHabdaten.GetSelectedRows

        C_Data.ExecuteSQL("CREATE TABLE #IZ_ID (ID int PRIMARY KEY)")

        For i As Integer = 0 To UBound(Auswahl)
            C_Data.ExecuteSQL("INSERT INTO #IZ_ID (ID) VALUES (" & CLng(Me.gvHabdaten.GetRowCellValue(Auswahl(i), "ID")) & ")")
        Next

        C_Data.ExecuteSQL("UPDATE HAB SET ID_T_KALAMITAET = " & CLng(strID) & " WHERE ID IN (SELECT ID FROM #IZ_ID)")
        RefreshHab()

        '>> Deselect und wieder select row
        For i As Integer = 0 To UBound(Auswahl)
            Me.gvHabdaten.SelectRow(Auswahl(i))
        Next

        C_Data.ExecuteSQL("DROP TABLE #IZ_ID")
        SplashScreenManager.CloseForm(False)
        C_MssgBox.Meldung("IN-GL-50")
    End Sub

    ''' <summary>
    ''' Requires the same single address group as the Quasator edit, then offers the Gemarkung
    ''' choices for that address.
    ''' </summary>
    Private Sub bbiGemarkung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiGemarkung.ItemClick

        If Me.gvHabdaten.SelectedRowsCount = 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        Dim Auswahl() As Integer = Me.gvHabdaten.GetSelectedRows

        C_Data.ExecuteSQL("CREATE TABLE #IZ_ID (ID int PRIMARY KEY)")

        For i As Integer = 0 To UBound(Auswahl)
            C_Data.ExecuteSQL("INSERT INTO #IZ_ID (ID) VALUES (" & CLng(Me.gvHabdaten.GetRowCellValue(Auswahl(i), "ID")) & ")")
        Next

        '>> ADRESSE Quasator bestimmen
        Dim sqlAuswahl As String = " SELECT HAB_KOPF.ID_ACL,ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) " &
            "AS ID_ADR FROM #IZ_ID INNER JOIN HAB ON HAB.ID = #IZ_ID.ID INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " &
            "LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID  LEFT JOIN HAB_LOS_KOPF ON  HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF " &
            "GROUP BY HAB_KOPF.ID_ACL,ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB)"

        Dim ID_ADR As Integer = 0

        Dim dt As DataTable = C_Data.Table(sqlAuswahl)
        If dt.Rows.Count = 1 Then
            ID_ADR = "0" & dt.Rows(0).Item("ID_ADR").ToString
            Dim ID_ACL As Integer = "0" & dt.Rows(0).Item("ID_ACL").ToString
        Else
            C_Data.ExecuteSQL("DROP TABLE #IZ_ID")
            Exit Sub
        End If
        dt = Nothing


        '3 Gemarkung
        Dim strID As String = ""
        ' The list query depends on ID_ADR, so the selection must resolve to exactly one address.
        Dim cmd As String = c_hab.GetGemerkungDatasource(ID_ADR)


        '<< Standort anpassen
        If C_Position.GridHelp(Me, Me.bbiGemarkung.Caption, strID, cmd) = True Then

            SplashScreenManager.ShowForm(Me, GetType(ValvaLia.WaitForm), True, True, False)
            SplashScreenManager.Default.SetWaitFormCaption(ColString("311"))
            SplashScreenManager.Default.SetWaitFormDescription(ColString("205"))

            ' Sets ID_T_GEMARKUNG for every selected row to the chosen entry.
            C_Data.ExecuteSQL("UPDATE HAB SET ID_T_GEMARKUNG = " & CLng(strID) & " WHERE ID IN (SELECT ID FROM #IZ_ID)")

            RefreshHab()

            '>> Deselect und wieder select row
            For i As Integer = 0 To UBound(Auswahl)
                Me.gvHabdaten.SelectRow(Auswahl(i))
            Next


            SplashScreenManager.CloseForm(False)
            C_MssgBox.Meldung("IN-GL-50")

        End If

        ' Dropped on both the confirmed and the cancelled path.
        C_Data.ExecuteSQL("DROP TABLE #IZ_ID")

    End Sub

#End Region
End Class
