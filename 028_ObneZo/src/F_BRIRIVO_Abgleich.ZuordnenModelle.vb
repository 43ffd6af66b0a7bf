' Manages the grid gvLFS of this form. It tints rows that cannot be edited, lets a master row
' expand only when its EDIT flag is set, and builds detail data by linking ID_LIEFERSCHEIN to
' ID_HAB_KOPF values and those to rows of dataSourceHab. Toolbar buttons open the focused record
' in a modal form and call RefreshData when that form reports a change. A column-layout menu,
' bsiModel_Spalten, is rebuilt from midetor_MODELS_REL_SEL, keyed by the upper-cased form name.
' Picking an entry copies its caption, Tag and Name onto the menu, clears the grid columns,
' refreshes the data and loads the layout whose ID is the numeric Name.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports DorlaVex
Imports CalbeTra
Imports JalviVia
Imports CalneRio
Imports LanviVo
Imports ObneZo.C_Module

Partial Public Class F_BRIRIVO_Abgleich
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' -------------------- Member ------------------------------------


    Private Sub gvLFS_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gvLFS.RowStyle
        ' Zeile wird nicht Editiert 
        If e.RowHandle >= 0 Then
            ' Only real data rows are asked about; negative handles such as group rows keep their
            ' default look.
            If AllowEdit_Hab(e.RowHandle) = False Then
                e.Appearance.BackColor = C_GridDX.DisabledColor
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the dataSourceHab rows linked to one delivery note. The result starts as a Clone, so
    ''' an empty table with the same columns comes back when nothing matches or pIdLieferschein is 0
    ''' or less.
    ''' </summary>
    Private Function DataZuorden(ByVal pIdLieferschein As Integer) As DataTable

        Dim dtTemp As DataTable = dataSourceHab.Clone
        If dataSourceBRIRIVOHab Is Nothing OrElse dataSourceBRIRIVOHab.Rows.Count = 0 Then
            Return dtTemp
        End If
        Dim icgp As New List(Of Integer)
        For i As Integer = 0 To dataSourceBRIRIVOHab.Rows.Count - 1
            If pIdLieferschein > 0 Then
                ' The "0" prefix makes an empty cell parse as 0, which never equals a positive ID;
                ' for example "17" becomes "017", which is 17.
                If CDbl("0" & dataSourceBRIRIVOHab.Rows(i).Item("ID_LIEFERSCHEIN").ToString) = pIdLieferschein Then
                    If dataSourceBRIRIVOHab.Rows(i).Item("ID_HAB_KOPF").ToString <> "" Then
                        ' The same head ID may be added more than once; Contains below makes
                        ' duplicates harmless.
                        icgp.Add(CInt("0" & dataSourceBRIRIVOHab.Rows(i).Item("ID_HAB_KOPF").ToString))
                    End If
                End If
            End If
        Next
        If icgp.Count = 0 Then
            Return dtTemp
        End If
        ' CopyToDataTable is only called when at least one row matched, because it throws on an
        ' empty sequence.
        Dim s = (From s1 In dataSourceHab Where icgp.Contains(s1.Item("ID"))).ToList
        If s.Count > 0 Then
            dtTemp = s.CopyToDataTable
        End If
        Return dtTemp
    End Function


    ''' <summary>
    ''' Expands or collapses the detail of every master row. Groups are opened first so their data
    ''' rows are reached by the loop.
    ''' </summary>
    Private Sub ExpandedDetail(ByVal pIsValue As Boolean)

        ' gegegebenenefalls die Gruppenzeilen erst expandieren
        If gvLFS.GroupCount > 0 Then
            gvLFS.ExpandAllGroups()
        End If

        ' BeginUpdate and EndUpdate batch the repaint for all rows into one.
        gvLFS.BeginUpdate()
        ' alles expanded setzen 
        ' Detail- Layout öffnen 
        For i As Integer = 0 To gvLFS.RowCount - 1
            gvLFS.SetMasterRowExpanded(i, pIsValue)
        Next
        gvLFS.EndUpdate()
        ' The Tag holds the opposite of the state just applied.
        bbiDetailShow.Tag = Not pIsValue

    End Sub


    ''' <summary>
    ''' Falls back to the code itself, so an unknown "X1" returns "X1".
    ''' </summary>
    Private Function GetMeldung(ByVal KOD As String) As String
        If dMsgList.ContainsKey(KOD) = True Then
            Return dMsgList(KOD)
        End If
        Return KOD

    End Function



    Private Sub Detail_HideCustomizationForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvLFS.HideCustomizationForm

        ' Hier stehen noch keine Werte zur Verfügung
        ' daher in Sub RefreshData
    End Sub

    Private Sub F_BRIRIVO_Abgleich_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        c_mdi.MDIFormClose(Handle, bolCheck, 0)

    End Sub

    ''' <summary>
    ''' The ID comes from the master row's ID, unless the focused view is a detail view with a
    ''' focused row; then it comes from that detail row's ID_LIEFERSCHEIN.
    ''' </summary>
    Private Sub BbiOpenLieeferschein_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenLieeferschein.ItemClick
        If gvLFS.FocusedRowHandle >= 0 Then

            Dim mGrid As GridView = CType(gcLFS.FocusedView, GridView)
            Dim ID_Item As String = ""

            If mGrid Is Nothing Then
                ID_Item = gvLFS.GetDataRow(gvLFS.FocusedRowHandle)("ID").ToString
            Else
                If mGrid.IsDetailView = False Then
                    ID_Item = gvLFS.GetDataRow(gvLFS.FocusedRowHandle)("ID").ToString
                Else
                    If mGrid.FocusedRowHandle >= 0 Then
                        ID_Item = mGrid.GetDataRow(mGrid.FocusedRowHandle)("ID_LIEFERSCHEIN").ToString
                    Else
                        ID_Item = gvLFS.GetDataRow(gvLFS.FocusedRowHandle)("ID").ToString
                    End If
                End If
            End If
            If ID_Item <> "" Then
                ' RefreshData runs only when the modal form returns True.
                If RunModalForm(CInt(ID_Item), "LIEFERSCHEIN") = True Then
                    RefreshData()   ' wenn Änderungen im Lieferschein
                End If
            End If
        Else
            ' FE-GL-01 is shown when no master row is focused, as in BbiOpenHab.
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Ok, "", "")
        End If

    End Sub



    Private Sub BbiOpenHab_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenHab.ItemClick

        If gvLFS.FocusedRowHandle >= 0 Then
            Dim mID_Item As String
            ' DBNull.ToString gives an empty string, so a row without a head ID shows FE-GL-97.
            mID_Item = gvLFS.GetDataRow(gvLFS.FocusedRowHandle)!ID_HAB_KOPF.ToString
            If mID_Item <> "" Then
                Dim fHab As New F_HAB
                Dim bChanged As Boolean = fHab.RunModal(mID_Item, False)
                ' The form is disposed right after RunModal; only its result is kept.
                fHab.Dispose()
                If bChanged = True Then
                    RefreshData()   ' wenn Änderungen im HAB
                End If
            Else
                C_MssgBox.Meldung("FE-GL-97", ucMssgBoxTyp.Ok, "", "")
            End If
        Else
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Ok, "", "")
        End If
    End Sub

    Private Sub gvLFS_MasterRowExpanding(sender As Object, e As MasterRowCanExpandEventArgs) Handles gvLFS.MasterRowExpanding

        If e.RowHandle >= 0 Then
            ' Expansion depends solely on the row's EDIT value.
            e.Allow = CBool(gvLFS.GetDataRow(e.RowHandle)!EDIT)      ' muss Hab-Zeilen editieren können
        End If
    End Sub

    Private Sub bbiGridFilterClear_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGridFilterClear.ItemClick
        ' Both column filters and the find-panel text are cleared.
        gvLFS.ClearColumnsFilter()
        gvLFS.FindFilterText = ""
    End Sub


    ''' <summary>
    ''' Rebuilds the layout menu. An oldID_Model of -1 means the first load: the passed ID is
    ''' dropped and the first row flagged STANDART is chosen.
    ''' </summary>
    Private Sub InitModelle_Spalten(ByVal oldID_Model As Integer, ByVal ID_Model As Integer)

        Dim tbl As DataTable
        Dim cmdSp As String
        Dim c As BarButtonItem
        Dim i As Integer
        Dim sRelation As String = Name.ToUpper

        If oldID_Model = -1 Then
            ID_Model = 0
        End If
        ' Old entries go to C_Menu.DisposeItems together with Model_Changed before the links are
        ' cleared.
        CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf Model_Changed)

        bsiModel_Spalten.ItemLinks.Clear()

        ' The default entry always sits at index 0 with Name 0 and an empty Tag, and serves as the
        ' fallback.
        c = New BarButtonItem(rc.Manager, ColString("214"))  ' Standardeinstellung
        c.Tag = ""
        c.Name = 0
        bsiModel_Spalten.AddItem(c)
        AddHandler c.ItemClick, AddressOf Model_Changed
        i = 0

        cmdSp = "midetor_MODELS_REL_SEL"
        tbl = C_Data.Table(cmdSp, New SqlParameter() {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                                      C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                      C_Data.ParBindNVarCh("RELATION", 70, sRelation)})

        For i = 0 To tbl.Rows.Count - 1
            c = New BarButtonItem(rc.Manager, tbl.Rows(i).Item("NAME").ToString)
            AddHandler c.ItemClick, AddressOf Model_Changed
            c.Tag = tbl.Rows(i).Item("MODEL").ToString
            c.Name = tbl.Rows(i).Item("ID").ToString

            bsiModel_Spalten.AddItem(c)
            ' Only the first STANDART row counts, since ID_Model is no longer 0 after it.
            If oldID_Model = -1 AndAlso ID_Model = 0 AndAlso CBool(tbl.Rows(i).Item("STANDART")) = True Then
                ID_Model = CInt(tbl.Rows(i).Item("ID").ToString)
            End If
        Next
        tbl = Nothing
        ' If no Name matches, the loop ends with i equal to Count; for example, with 3 links i
        ' becomes 3.
        For i = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            If bsiModel_Spalten.ItemLinks(i).Item.Name.ToString = ID_Model.ToString Then
                Exit For
            End If
        Next

        ' Model_Changed reloads the grid when the ID is not found, using index 0, or when the ID
        ' changed. Otherwise only caption, Tag and Name are copied, without a reload.
        If i = bsiModel_Spalten.ItemLinks.Count OrElse oldID_Model <> ID_Model Then
            Model_Changed(bsiModel_Spalten.ItemLinks(CInt(IIf(i = bsiModel_Spalten.ItemLinks.Count, 0, i))), Nothing)
        Else
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(i).Item.Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(i).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(i).Item.Name
        End If
    End Sub

    Private Sub bbiModelleHabdaten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        ' The menu's Name holds the current model ID; a non-numeric Name counts as 0.
        Dim iID_Old As Integer = CInt(IIf(IsNumeric(bsiModel_Spalten.Name) = True, bsiModel_Spalten.Name, 0))
        Dim iID_Neu As Integer = iID_Old

        ' The current grid layout is saved into a memory stream and handed to F_ModelsDX.
        Dim mstreamSpalten As IO.Stream = New IO.MemoryStream()
        gcLFS.MainView.SaveLayoutToStream(mstreamSpalten)

        Dim sRelation As String = Name.ToUpper

        Using f As New F_ModelsDX
            f.Run(sRelation, "", iID_Neu, mstreamSpalten)
        End Using

        ' InitModelle_Spalten reloads only if iID_Neu differs from iID_Old or that ID no longer
        ' exists.
        InitModelle_Spalten(iID_Old, iID_Neu)
    End Sub

    Private Sub Model_Changed(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        ' e is Nothing when InitModelle_Spalten calls this directly with a link as sender;
        ' sender.Item is then late-bound.
        If e Is Nothing Then
            bsiModel_Spalten.Caption = sender.Item.Caption
            bsiModel_Spalten.Tag = sender.Item.Tag
            bsiModel_Spalten.Name = sender.Item.Name
        Else
            bsiModel_Spalten.Caption = e.Item.Caption
            bsiModel_Spalten.Tag = e.Item.Tag
            bsiModel_Spalten.Name = e.Item.Name
        End If
        ' While bolRun is True, only the menu fields are updated and the grid is left alone.
        If bolRun = False Then
            For i As Integer = 0 To gvLFS.SelectedRowsCount - 1
                If gvLFS.GetSelectedRows(i) >= 0 Then
                    Dim ID As Integer = CInt(gvLFS.GetDataRow(gvLFS.GetSelectedRows(i))("ID"))
                    Exit For
                End If
            Next
            ' Columns are cleared before RefreshData and loaddx so the chosen layout is applied to
            ' fresh columns.
            gvLFS.Columns.Clear()

            RefreshData()

            loaddx(CInt(bsiModel_Spalten.Name))
        End If

    End Sub

    ''' <summary>
    ''' Overload that always passes True as the second argument.
    ''' </summary>
    Private Sub loaddx(ID_MODEL As Integer)
        loaddx(ID_MODEL, True)
    End Sub

End Class
