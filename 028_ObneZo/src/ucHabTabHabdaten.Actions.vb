' Implements the tab's edit, save, delete, cancel and close actions, and keeps the gvHabdaten grid
' in step with the ucHDS detail control, the document control, the EK/VK certificate grids and the
' EUDR grid. Every change of focused row runs gvHabdaten_FocusedRowChanged, which reloads all
' dependent parts for IdItem. gvHabdaten.Tag is the shared guard: RefreshGrid sets it False while
' the grid's data source is replaced, so the handler does not run halfway through. Saving goes
' through ucHDS first; changed EK certificate rows are written only after that succeeds. The
' report template menu is rebuilt from .repx files found on disk.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Imports System.IO

Imports Microsoft.Data.SqlClient

Imports MidetorAI.MidetorAI
Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data
Imports LanviVo.C_Alerts
Imports LanviVo.C_AppAlerts
Imports LanviVo.C_Optionen
Imports LanviVo.C_SendMail
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports CalbeTra.C_Translations
Imports ObraBex.C_UctFinder
Imports ObraBex.C_UctDataNav
Imports JalviVia.C_GridDX
Imports ValvaLia
Imports LanviVo
Imports LanreTo.C_Printing

Imports LanreTo.ucSharedData
Imports LanreTo.C_DxModel

Imports ObneZo.ucSharedData_added

Imports GalleZa.clGeo
Imports ObraBex


Partial Public Class ucHabTabHabdaten
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IHabTabControls

#Region "Events"

#End Region


    Private Function ColumnCaptionHabZert(ByRef pGridColByRef As GridColumn, bolZertEK As Boolean) As Boolean
        ColumnCaptionHabZert = True

        ' In EK mode (bolZertEK True) only PROZENT, ID_T_ZERT_ART_TYP, KM and THG stay editable;
        ' every other column, and all columns when bolZertEK is False, is made read-only. For
        ' example, NUMMER is read-only even with bolZertEK True.
        If Not ((pGridColByRef.FieldName = "PROZENT" Or pGridColByRef.FieldName = "ID_T_ZERT_ART_TYP" Or pGridColByRef.FieldName = "KM" Or pGridColByRef.FieldName = "THG") And bolZertEK) Then
            ColumnReadOnly(pGridColByRef)
        End If

        Select Case pGridColByRef.FieldName
            Case "ZERT_ART_KURZ"
                pGridColByRef.Caption = colString.Item("33")
            Case "NUMMER"
                pGridColByRef.Caption = colString.Item("34")
            Case "PROZENT"
                pGridColByRef.Caption = colString.Item("1877")
                If bolZertEK Then
                    ' The custom editors are attached only in EK mode; in VK mode the column keeps
                    ' its default editor.
                    pGridColByRef.ColumnEdit = FormatColNum("##0.00")
                End If
            Case "DAT_VON"
                pGridColByRef.Caption = colString.Item("196")
            Case "DAT_BIS"
                pGridColByRef.Caption = colString.Item("197")
            Case "UNZULASSIG"
                pGridColByRef.Caption = colString.Item("165")
            Case "BEMERKUNG"
                pGridColByRef.Caption = colString.Item("1969")

            Case "ID_T_ZERT_ART_TYP"
                pGridColByRef.Caption = colString.Item("5220")
                If bolZertEK Then
                    ' The lookup is filled by a fresh query each time this column is configured,
                    ' and it shows KURZ for the stored ID.
                    pGridColByRef.ColumnEdit = FormatLookUpEdit(Table("SELECT ID,KURZ FROM T_ZERT_ART_TYP"), "KURZ")
                End If

            Case "KM"
                pGridColByRef.Caption = colString.Item("5221")
                If bolZertEK Then
                    pGridColByRef.ColumnEdit = FormatColNum("######0.000")
                End If

            Case "THG"
                pGridColByRef.Caption = colString.Item("5222")
                If bolZertEK Then
                    pGridColByRef.ColumnEdit = FormatColNum("##0.00")
                End If
            ' Unknown field names are hidden, also from the customization form, and the function
            ' returns False for them.
            Case Else
                ColumnCaptionHabZert = False
                pGridColByRef.Visible = False
                pGridColByRef.OptionsColumn.ShowInCustomizationForm = False
        End Select
    End Function

#Region "ActionMenue"

    ''' <summary>
    ''' Calling the focused-row handler with Nothing reloads ucHDS and the sub-grids from the
    ''' focused row, so the display drops the abandoned edit.
    ''' </summary>
    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel
        EnableButtons(True)
        gvHabdaten_FocusedRowChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Child controls are closed first. When the tab is editable, the KSTUCK check only shows an
    ''' information message and cannot stop closing, because the function always returns True. Grid
    ''' layouts of all four grids are then saved.
    ''' </summary>
    Public Function Closing() As Boolean Implements IHabTabControls.Closing


        ucDocHDS.Closing()

        ucEudrDataEK.Close()

        Closing = True

        If Not IsReadOnly Then
            If KstuckOhneFstuck() Then C_MssgBox.Meldung("IN-HE-06", ucMssgBoxTyp.Information, "", "")
        End If

        SaveUctDX(Me, New GridControl() {gcHabdaten, ucEudrDataEK.Grid, gcHabZertEK, gcHabZertVK})

    End Function

    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave

        ' ucHDS does the actual save; a value above 0 is the saved record's ID and counts as
        ' success.
        Dim LASTID As Integer = ucHDS.ActionSave()


        If LASTID > 0 Then
            _IsChanged = True

            ' Clears the "NEW" marker that ActionEdit(True) set.
            bbiNeu.Tag = ""

            'evtl Zertifikat aktualisieren
            Dim bolAenderungsCheck As Boolean
            Dim x As Integer

            bolAenderungsCheck = False

            ' GetRowHandle maps visible index to row handle; group rows have no DataRow, hence the
            ' Nothing check.
            For x = 0 To gvHabZertEK.RowCount - 1
                Dim lRow As Integer

                lRow = gvHabZertEK.GetRowHandle(x)

                If gvHabZertEK.GetDataRow(lRow) IsNot Nothing Then
                    ' IS_CHANGED is set by gvHabZertEK_CellValueChanged on any edit in the row.
                    If gvHabZertEK.GetRowCellValue(lRow, "IS_CHANGED") Then
                        bolAenderungsCheck = True
                        Dim objProz As Object = gvHabZertEK.GetRowCellValue(lRow, "PROZENT")
                        ' An empty percent is written as SQL NULL. Otherwise invariant culture is
                        ' used, so the decimal separator is a point whatever the UI locale (12,5
                        ' shown in a German UI is written as 12.5).
                        Dim strProz As String = If(objProz.ToString = "", "NULL", Convert.ToDecimal(objProz).ToString(System.Globalization.CultureInfo.InvariantCulture))
                        ' The "0" prefix turns an empty ID into 0 instead of making CLng fail;
                        ' "17" becomes "017", which is 17.
                        Dim lngZertId As Long = CLng("0" & gvHabZertEK.GetRowCellValue(lRow, "ID").ToString)

                        ExecuteSQL("UPDATE HAB_ZERT_EK SET " &
                   " DATUM_ANDERUNG= GETDATE()," &
                   " ID_USERS_ANDERUNG=" & ID_User & " ," &
                   "PROZENT = " & strProz &
                   " WHERE ID = " & lngZertId.ToString(System.Globalization.CultureInfo.InvariantCulture))
                    End If
                End If

            Next

            ' VK certificates are rebuilt for the saved HAB only if at least one EK row was
            ' written.
            If bolAenderungsCheck Then
                c_hab.Fill_HabZertifikateVK("", "", "", LASTID, "HAB")
            End If

            'EUDR
            ucEudrDataEK.ModuleId = LASTID

            gvHabdaten.Focus()

            EnableButtons(True)

            ' Reloads the grid and focuses the saved ID, then tells the host that HDS data
            ' changed.
            RefreshData(LASTID)

            RaiseEvent OnCustomAction(LASTID, "REFRESH_HDSCHANGE")
        End If

        Return LASTID
    End Function

    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit
        ' The NEW marker is set before ucHDS enters edit mode; buttons are disabled only if ucHDS
        ' accepted the edit.
        bbiNeu.Tag = If(isNew, "NEW", "")

        ActionEdit = ucHDS.ActionEdit(isNew)

        If ActionEdit Then EnableButtons(False)

    End Function

    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete


        ' Checks run in order: read-only, no selected item, veto by the custom "LOSCHEN"
        ' procedure, custom add-on, database delete. Only a successful database delete touches the
        ' grid.
        If IsReadOnly Then
            Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If


        If IdItem <= 0 Then
            Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If


        ActionDelete = False
        If Not runCustProc("LOSCHEN", IdItem) Then Exit Function

        ExecuteCustomAddon("DELETE")

        If c_hab.DeleteHDS(IdItem) Then

            _IsChanged = True


            ' Removing the bound DataRow moves grid focus to a neighbouring row; DoEvents lets the
            ' grid process this before the new focused row is read.
            gvHabdaten.GetFocusedDataRow().Delete() 'datarow Löschen

            System.Windows.Forms.Application.DoEvents()

            Dim selID As Integer = 0
            Dim SelRow As DataRow
            SelRow = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)

            ' After the last row is deleted the handle is negative and SelRow is Nothing, so 0 is
            ' used and no row is located.
            If gvHabdaten.FocusedRowHandle < 0 Then
                selID = 0
            Else
                ' The ID string is implicitly converted to Integer.
                selID = SelRow.Item("ID").ToString

            End If

            SelRow = Nothing

            RefreshData(selID)

            EnableButtons(True)


            RaiseEvent OnCustomAction(0, "REFRESH_HDSCHANGE")
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub RefreshHabEUDR(SelID As Integer)

        ' 0 falls back to IdItem.
        If SelID = 0 Then
            SelID = IdItem
        End If

        ucEudrDataEK.ModuleId = SelID

        ucEudrDataEK.RefreshData(0)


    End Sub

    Private Sub RefreshHabZertificate(SelID As Integer)
        Dim rSel As DataRow

        ' With 0, the focused row's ID is used; if no row is focused SelID stays 0 and both
        ' procedures get pID_HAB 0.
        If SelID = 0 Then
            rSel = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)
            If rSel IsNot Nothing Then
                SelID = "0" & rSel("ID").ToString
            End If
        End If

        ' ForceInitialize builds the columns and binding now, not on first paint.
        gcHabZertEK.DataSource = Table("midetor_HAB_ZERT_EK_SEL", New SqlParameter() {ParBindInt32("pID_HAB", SelID)})
        gcHabZertEK.ForceInitialize()

        gvHabZertEK.OptionsSelection.EnableAppearanceFocusedCell = False

        gcHabZertVK.DataSource = Table("midetor_HAB_ZERT_VK_SEL", New SqlParameter() {ParBindInt32("pID_HAB", SelID)})
        gcHabZertVK.ForceInitialize()

        gvHabZertVK.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' True when, within the current HAB header, some HAB whose class has IST_KSTUCK=1 is
    ''' referenced by no other HAB through ID_HAB_KLST. The LEFT JOIN with F.ID IS NULL finds the
    ''' unreferenced ones; F.ID &lt;&gt; HAB.ID ignores a self reference. Example: HAB 5 has such a
    ''' class and HAB 6 has ID_HAB_KLST=5, so HAB 5 is not counted.
    ''' </summary>
    Private Function KstuckOhneFstuck() As Boolean
        KstuckOhneFstuck = Table("SELECT HAB.ID" &
                                 " FROM HAB INNER Join T_KLST ON T_KLST.IST_KSTUCK=1 And T_KLST.ID = HAB.ID_T_KLST LEFT JOIN HAB F ON F.ID_HAB_KLST = HAB.ID And F.ID <> HAB.ID" &
                                 " WHERE F.ID Is NULL AND HAB.ID_HAB_KOPF = " & IdHabKopf).Rows.Count > 0
    End Function


    ''' <summary>
    ''' pSelId below 0 means keep the focused row, 0 means focus no particular row, and a positive
    ''' value means locate that ID. Returns the freshly loaded table.
    ''' </summary>
    Private Function RefreshGrid(pSelId As Integer) As DataTable
        Dim bolCmdAttachOnKr As Boolean
        Dim intLocateRow As Integer

        Dim selHabArt As Integer = CInt(GetSelectedHabArt())

        If pSelId < 0 Then

            'Suchen
            If gvHabdaten.FocusedRowHandle >= 0 Then
                pSelId = "0" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle).Item("ID").ToString
            ElseIf gvHabdaten.DataRowCount = 0 Then
                ' For an empty grid the handler is called first so the dependent parts are
                ' reloaded before the new data arrives.
                gvHabdaten_FocusedRowChanged(gvHabdaten, Nothing)
            End If
        End If

        RefreshGrid = c_hab.GetHDSDatasource(IdHabKopf, selHabArt)


        ' ucHDS gets its own copy of the table, so its edits do not change the rows bound to the
        ' grid.
        ucHDS.DataSource = RefreshGrid.Copy
        ' While Tag is False the focused-row handler exits at once, so the data source swap does
        ' not trigger partial reloads.
        gvHabdaten.Tag = False
        gcHabdaten.DataSource = RefreshGrid
        gvHabdaten.Tag = True

        With gvHabdaten
            For i = 0 To .Columns.Count - 1
                cl_ColumnCaptionHab.ColumnCaptionHab(.Columns(i))
            Next
        End With


        bolCmdAttachOnKr = False
        If pSelId <> 0 Then

            'Suchen
            intLocateRow = gvHabdaten.LocateByDisplayText(intLocateRow, gvHabdaten.Columns.Item("ID"), pSelId)

            If intLocateRow <> Integer.MinValue Then

                ' Moving focus to another row fires FocusedRowChanged itself. If the row was
                ' already focused or not found, the handler is called explicitly below, so the
                ' details are refreshed in either case.
                bolCmdAttachOnKr = gvHabdaten.FocusedRowHandle <> intLocateRow
                gvHabdaten.FocusedRowHandle = intLocateRow
            End If

        End If

        If Not bolCmdAttachOnKr Then gvHabdaten_FocusedRowChanged(gvHabdaten, Nothing)
        c_hab.HabForm_RefreshHabArtButtons(IdHabKopf, lHabArt)
    End Function

#End Region


#Region "Events"
    'Button clicks
#Region "ItemClick"
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' A host subscribed to OnButtonCloseClick handles closing; otherwise the parent form, if
        ' any, is closed.
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            ParentForm?.Close()
        End If


    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ActionSave()
        ' Closing depends on bbiSpeichern being disabled after the save, so a save that leaves it
        ' enabled keeps the control open.
        If Not bbiSpeichern.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
        RaiseEvent OnButtonCancelEditClick()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    ' After a custom add-on ran, the data is reloaded as the refresh button does: the add-on may have changed it.
    Private Sub abv(ByVal AddonID As Integer)
        RefreshData(-1)
    End Sub

    Private Sub bbiAktualisieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        RefreshData(-1)
    End Sub

#End Region

#Region "Grid Change"
    Private Sub gvHabdaten_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvHabdaten.FocusedRowChanged

        ' A Tag of Nothing counts as False, so the handler does nothing until RefreshGrid first
        ' sets Tag True.
        If (If(gvHabdaten.Tag, False) = False) Then Exit Sub

        ' All dependent parts are reloaded for IdItem: details, buttons, documents, certificates,
        ' then EUDR.
        ucHDS.RefreshData(IdItem)

        EnableButtons(True)

        RefreshLosDoc()


        RefreshHabZertificate(IdItem)

        RefreshHabEUDR(IdItem)

    End Sub

    Private Sub gvHabdatenn_RowCountChanged(sender As Object, e As EventArgs) Handles gvHabdaten.RowCountChanged

        ' Skipped when the focused handle has no DataRow, such as an empty grid or a group row.
        If IsNothing(gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)) Then Exit Sub
        gvHabdaten_FocusedRowChanged(gvHabdaten, Nothing)

    End Sub

    Private Sub gvHabdatenn_DoubleClick(sender As Object, e As EventArgs) Handles gvHabdaten.DoubleClick
        ' Double-click starts editing only when the tab is editable, the actions group is visible,
        ' the edit button is enabled and always visible, and an item is selected.
        If Not IsReadOnly _
            AndAlso rpgAktionen.Visible AndAlso bbiBearbeiten.Enabled _
            And IdItem > 0 And bbiBearbeiten.Visibility = BarItemVisibility.Always Then bbiBearbeiten.PerformClick()

    End Sub

    Private Sub gvHabdaten_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvHabdaten.BeforeLeaveRow
        ' Leaving the focused row is allowed only while bbiClose is enabled, so whatever disables
        ' it also pins the selection.
        e.Allow = bbiClose.Enabled

    End Sub

    Private Sub gvHabdaten_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvHabdaten.PopupMenuShowing
        ' Which menu entries are hidden depends on whether bbiSpeichern is enabled.
        AllMenuInVisible(e, Not bbiSpeichern.Enabled)
    End Sub

    Private Sub gvHabZertEK_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvHabZertEK.CellValueChanged
        ' The field check stops recursion, because setting IS_CHANGED raises CellValueChanged
        ' again.
        If e.Column.FieldName <> "IS_CHANGED" Then
            gvHabZertEK.SetRowCellValue(e.RowHandle, "IS_CHANGED", True)
        End If
    End Sub

#End Region

#End Region

#Region "Module Dokument/Druck"

    Private Sub RefreshLosDoc()

        ' Hands the document control the header ID, read-only state, item ID and module code "HAB"
        ' before it reloads.
        ucDocHDS.SetFrmParamaters = C_HabFormParameter.FillParamters(IdHabKopf, IsReadOnly, IdItem, "HAB")
        ucDocHDS.RefreshData(0)

    End Sub

#End Region


#Region "Item Click"

    Private Sub bciHabArt_ItemClick(sender As Object, e As ItemClickEventArgs)

        Dim selBarItem As BarCheckItem = CType(e.Item, BarCheckItem)

        ' Checking an item unchecks every other item with a different Tag, like radio buttons;
        ' unchecking leaves the others as they are. The grid then reloads without a preferred row.
        If selBarItem.Checked Then

            For i = 0 To lHabArt.Count - 1
                If selBarItem.Tag <> lHabArt.Item(i).Tag Then
                    lHabArt.Item(i).Checked = False
                End If
            Next
        End If

        selBarItem = Nothing

        RefreshData(0)

    End Sub

#End Region

#Region "Dokumente/Druck"

    Private Sub ModifyReportsList()
        ' Old items are disposed with their handler before the list is rebuilt, so repeated calls
        ' do not pile up items or handlers.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf ReportHabTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()

        Dim strPfadVorlagen As String = GetText("PFAD_HAB_VORLAGEN")

        If Directory.Exists(PathPrintTempLates) Then

            Dim z As New DirectoryInfo(PathPrintTempLates)
            Dim fil() As FileInfo = z.GetFiles("HAB_*.repx")
            Dim custFil() As FileInfo = z.GetFiles("CUST_HAB_*.repx")

            Dim fileList = fil.Union(custFil).ToList

            Dim listItems As New List(Of BarItem)

            ' Without templates a single placeholder item with an empty Tag is offered.
            If fileList.Count = 0 Then

                Dim bbi As BarButtonItem
                bbi = New DevExpress.XtraBars.BarButtonItem(rcHAB.Manager, colString.Item("1419"), 85)
                bbi.Name = "bbiR_" & bbi.Caption
                bbi.Tag = ""
                AddHandler bbi.ItemClick, AddressOf ReportHabTemplate_Changed
                listItems.Add(bbi)

            Else
                For Each fi As FileInfo In fileList
                    Dim strCaption As String = System.IO.Path.GetFileNameWithoutExtension(fi.FullName)

                    ' CUST_HAB_ is removed first, so "CUST_HAB_X" becomes "X" and not "CUST_X";
                    ' Replace removes the text anywhere in the name.
                    strCaption = Replace(strCaption, "CUST_HAB_", "")
                    strCaption = Replace(strCaption, "HAB_", "")

                    Dim bbi As New BarButtonItem(rcHAB.Manager, strCaption, 85)
                    ' The name keeps the full file name, so a standard and a custom template with
                    ' the same caption stay distinct; Tag holds the full path.
                    bbi.Name = "bbiR_" & System.IO.Path.GetFileNameWithoutExtension(fi.FullName)
                    bbi.Tag = fi.FullName
                    AddHandler bbi.ItemClick, AddressOf ReportHabTemplate_Changed
                    listItems.Add(bbi)
                Next
            End If


            listItems = listItems.OrderBy(Function(x) x.Caption).ToList

            bsiRepTemplate.AddItems(listItems.ToArray)
        End If

        If bsiRepTemplate.ItemLinks.Count > 0 Then
            ' Preselects the first template; with e Nothing the handler reads the item from the
            ' link passed as sender.
            ReportHabTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)
        End If

        ' The dropdown is shown only when there is a real choice, meaning more than one template.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, DevExpress.XtraBars.BarItemVisibility.Always, DevExpress.XtraBars.BarItemVisibility.Never)
    End Sub

    Private Sub ReportHabTemplate_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If

        ' The chosen template path goes to the print and e-mail buttons through their Tag.
        bbiAusdruckEinfachHolz.Tag = bsiRepTemplate.Tag

        bbiEmailHab.Tag = bsiRepTemplate.Tag

    End Sub


#End Region

    Private Sub loaddx(ByRef gc As GridControl, ID_MODEL As Integer, bolAllowReset As Boolean)

        Try
            ' Not binds tighter than And: the layout is reset only when loading fails and reset is
            ' allowed, or when loading throws. Otherwise captions and visibility are applied again
            ' to the loaded columns.
            If Not New LanreTo.C_DxModel().GridModelLoad(gc, Nothing, ID_MODEL, True) And bolAllowReset Then
                loaddxNull(gc)
            Else
                With CType(gc.MainView, GridView)
                    For i = .Columns.Count - 1 To 0 Step -1
                        cl_ColumnCaptionHab.ColumnCaptionHab(.Columns(i))
                    Next
                End With
            End If

        Catch ex As Exception
            loaddxNull(gc)
        End Try
    End Sub

    Private Sub loaddx(ByRef gc As GridControl, ID_MODEL As Integer)
        ' The short overload always allows a reset.
        loaddx(gc, ID_MODEL, True)
    End Sub


End Class
