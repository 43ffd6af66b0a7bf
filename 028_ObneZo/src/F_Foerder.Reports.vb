' Backs the activity-record part of the form. It deletes linked Gemarkung or Quasator detail rows,
' and it reloads those two detail grids whenever the focused activity row changes. It also builds
' the report-template menus, previews reports, checks whether the number is already used, and
' starts mail dispatch. A focus change in gvTatigkeit passes the activity ID into
' Refresh_Gemarkung and Refresh_Quasator, and the delete handler reuses both methods to reload and
' refocus after removing a row. InitReportsList fills bsiRepTemplate and the preview popup,
' DruckTemplate_Changed copies the chosen template into bsiRepTemplate and bbiDruck.Tag, and every
' preview ends by calling InitReportsList again.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraReports.UI
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports MidetorNGrep
Imports Markdig.Extensions
Imports CylaRa

Partial Public Class F_Foerder
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Declarations"

#End Region

#Region "Handles Datagrid Add Dlabutton Aktion ,---"

    ''' <summary>
    ''' Removes the focused row of whichever detail tab is active, but only after an activity row
    ''' and a detail row are focused and the user confirms. The database row goes first, then the
    ''' row in the bound table, and then the grid is reloaded so focus lands on a surviving row.
    ''' </summary>
    Private Sub bbiDelData_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelData.ItemClick
        ' A negative row handle means no data row is focused, for example when the grid is empty,
        ' so there is nothing to delete.
        If gvTatigkeit.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, , )
        Else
            ' The activity ID is read once here because either refresh method needs it to reload
            ' its detail grid after the delete.
            Dim idTatigkeit As Integer = CInt(gvTatigkeit.GetFocusedRowCellValue("ID").ToString)
            ' Only these two tabs are handled, so on any other tab the click does nothing.
            Select Case xtc2.SelectedTabPage.Name
                Case xtpGemarkungen.Name
                    If gvGemNachweis.FocusedRowHandle < 0 Then
                        C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, , )
                    Else
                        'Ask Are you sure ???
                        If C_MssgBox.Meldung("SI-GL-01",
                                             ucMssgBoxTyp.YesNo, , ) <> MsgBoxResult.Yes Then
                            ' Declining the confirmation leaves both the database and the grid
                            ' unchanged.
                            Return
                        End If

                        Try
                            Dim idSelected As Int32 = CInt(gvGemNachweis.GetFocusedRowCellValue("ID").ToString)
                            'Delete some from database
                            C_Data.ExecuteSQL("DELETE FROM FORDER_TATIGKEITSNACHWEIS_T_GEMARKUNG " &
                                              "WHERE ID = " & idSelected)
                            'Delete some from actual datatable
                            gvGemNachweis.GetFocusedDataRow.Delete()

                            ' After Delete the grid focuses a neighbouring row if one remains, and
                            ' that row's ID is passed on so the reload refocuses it. When the grid
                            ' is now empty the ID becomes 0, which tells the refresh to skip
                            ' refocusing.
                            If gvGemNachweis.FocusedRowHandle < 0 Then
                                idSelected = 0
                            Else
                                idSelected = CInt(gvGemNachweis.GetFocusedRowCellValue("ID").ToString)
                            End If

                            'Get data entanglement
                            Refresh_Gemarkung(idTatigkeit, idSelected)

                        Catch ex As Exception
                            ' ExecuteSQL runs before the grid Delete, so if the SQL throws, the
                            ' row stays in the grid and only this message appears, with the
                            ' exception text inside braces after the code.
                            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, , )
                        End Try
                    End If
                Case xtpQuasator.Name
                    ' Same sequence as the Gemarkung branch, applied to the Quasator link table
                    ' and grid.
                    If gvWaldNachweis.FocusedRowHandle < 0 Then
                        C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, , )
                    Else
                        'Ask Are you sure ???
                        If C_MssgBox.Meldung("SI-GL-01",
                                             ucMssgBoxTyp.YesNo, , ) <> MsgBoxResult.Yes Then
                            Return
                        End If

                        Try
                            Dim idSelected As Int32 = CInt(gvWaldNachweis.GetFocusedRowCellValue("ID").ToString)
                            'Delete some from database
                            C_Data.ExecuteSQL("DELETE FROM FORDER_TATIGKEITSNACHWEIS_T_QUASATOR " &
                                              "WHERE ID = " & idSelected)
                            'Delete some from actual datatable
                            gvWaldNachweis.GetFocusedDataRow.Delete()

                            ' The neighbouring row's ID, or 0 for an empty grid, drives the
                            ' refocus in Refresh_Quasator.
                            If gvWaldNachweis.FocusedRowHandle < 0 Then
                                idSelected = 0
                            Else
                                idSelected = CInt(gvWaldNachweis.GetFocusedRowCellValue("ID").ToString)
                            End If

                            'Get data Re entanglement
                            Refresh_Quasator(idTatigkeit, idSelected)

                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, , )
                        End Try
                    End If
            End Select
        End If

    End Sub

#End Region

#Region "SetActualRibbonPageName"

    ''' <summary>
    ''' Sets the ribbon group caption to the caption of the active detail tab; any other tab keeps
    ''' the previous caption.
    ''' </summary>
    Private Sub SetRibbonCaption()
        Select Case xtc2.SelectedTabPage.Name
            Case xtpGemarkungen.Name
                rpgAktionenTables.Text = xtpGemarkungen.Text
            Case xtpQuasator.Name
                rpgAktionenTables.Text = xtpQuasator.Text
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' A click on the detail tab control enables the buttons again when bbiSpeichern is disabled,
    ''' then syncs the ribbon caption to the tab.
    ''' </summary>
    Private Sub xtc2_Click(sender As Object, e As EventArgs) Handles xtc2.Click
        If bbiSpeichern.Enabled = False Then
            EnableButtons(True)
        End If
        SetRibbonCaption()

    End Sub

#Region "Important Requests"

    ''' <summary>
    ''' Loads the Gemarkung rows linked to one activity by joining the link table with T_GEMARKUNG,
    ''' binds them to the grid, and sets the visible columns. It then refocuses the row whose link
    ''' ID equals SelID.
    ''' </summary>
    Private Sub Refresh_Gemarkung(ByVal Id_Tatigkeit As Integer, ByVal SelID As Integer)
        Dim sql As String = "SELECT A.ID,T_GEMARKUNG.GEMEINDE,T_GEMARKUNG.GEMARKUNG,T_GEMARKUNG.FLURSTUECK,T_GEMARKUNG.ORTSNAME,T_GEMARKUNG.HEKTAR" &
                            " FROM FORDER_TATIGKEITSNACHWEIS_T_GEMARKUNG A" &
                            " INNER JOIN T_GEMARKUNG ON T_GEMARKUNG.ID = A.ID_T_GEMARKUNG" &
                            " WHERE A.ID_FORDER_TATIGKEITSNACHWEIS = " & Id_Tatigkeit
        gcGemNachweis.DataSource = C_Data.Table(sql)

        'Wählen Sie die entsprechenden Felder aus und geben Sie ihnen den Titel, wie sie angezeigt werden sollen.
        With gvGemNachweis
            ' Columns are matched by field name, and any field not listed, including ID, is hidden
            ' and kept out of the customization form. ID still stays in the data source so
            ' LocateByDisplayText can search it.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "GEMEINDE"
                        .Columns(i).Caption = ColString2("619")
                    Case "GEMARKUNG"
                        .Columns(i).Caption = ColString2("328")
                    Case "FLURSTUECK"
                        .Columns(i).Caption = ColString2("329")
                    Case "ORTSNAME"
                        .Columns(i).Caption = ColString2("324")
                    Case "HEKTAR"
                        .Columns(i).Caption = ColString2("325")
                        ' HEKTAR gets four decimals and a grouped edit mask, so 1234.5 is shown as
                        ' 1,234.5000.
                        C_GridDX.gvColumnFormat(.Columns(i), "0.0000")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.0000")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False 'User cannot show it in customization form

                End Select
            Next
        End With

        ' A SelID of 0 means no particular row should get focus, and the grid keeps whatever focus
        ' it has after rebinding.
        If SelID <> 0 Then
            'Den Fokus ändern (zum Objekt, das eben eingefügt ist)
            Dim rowIndex As Integer = gvGemNachweis.LocateByDisplayText(rowIndex, gvGemNachweis.Columns("ID"), CStr(SelID))

            ' LocateByDisplayText returns Int32.MinValue, the grid's invalid row handle, when no
            ' row shows that ID, and in that case focus is left as it is.
            If rowIndex <> Int32.MinValue Then
                'Fokus setzen.
                gvGemNachweis.FocusedRowHandle = rowIndex
            End If
        End If

        'Enable/disable buttons if appropriate
        If bbiSpeichern.Enabled = False Then
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Works like Refresh_Gemarkung, but for the Quasator rows joined from T_QUASATOR through the
    ''' link table, with captions for the WO fields.
    ''' </summary>
    Private Sub Refresh_Quasator(ByVal pIdTatigkeit As Integer, ByVal pSelId As Integer)
        Dim sql As String = "SELECT A.ID,T_QUASATOR.WO1,T_QUASATOR.WO2,T_QUASATOR.WO3,T_QUASATOR.WO4,T_QUASATOR.WO4,T_QUASATOR.WO5,T_QUASATOR.WO6,T_QUASATOR.ORTSNAME,T_QUASATOR.HEKTAR" &
                            " FROM FORDER_TATIGKEITSNACHWEIS_T_QUASATOR A" &
                            " INNER JOIN T_QUASATOR ON T_QUASATOR.ID = A.ID_T_QUASATOR" &
                            " WHERE A.ID_FORDER_TATIGKEITSNACHWEIS = " & pIdTatigkeit
        gcWaldNachweis.DataSource = C_Data.Table(sql)

        'Wählen Sie die entsprechenden Felder aus und geben Sie ihnen den Titel, wie sie angezeigt werden sollen.
        With gvWaldNachweis
            ' WO1 to WO6, ORTSNAME and HEKTAR get captions, and ID and any other field are hidden
            ' from both the grid and the customization form.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "WO1"
                        .Columns(i).Caption = ColString2("317")
                    Case "WO2"
                        .Columns(i).Caption = ColString2("318")
                    Case "WO3"
                        .Columns(i).Caption = ColString2("319")
                    Case "WO4"
                        .Columns(i).Caption = ColString2("320")
                    Case "WO5"
                        .Columns(i).Caption = ColString2("321")
                    Case "WO6"
                        .Columns(i).Caption = ColString2("322")
                    Case "ORTSNAME"
                        .Columns(i).Caption = ColString2("324")
                    Case "HEKTAR"
                        .Columns(i).Caption = ColString2("325")
                        C_GridDX.gvColumnFormat(.Columns(i), "0.0000")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##,###,##0.0000")
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False 'User cannot show it in customization form

                End Select
            Next
        End With

        ' Refocusing follows the same rule as in the Gemarkung grid: it is skipped for 0 and for
        ' an ID that is not found.
        If pSelId <> 0 Then
            'Den Fokus ändern (zum Objekt, das eben eingefügt ist)
            Dim rowIndex As Integer = gvWaldNachweis.LocateByDisplayText(rowIndex, gvWaldNachweis.Columns("ID"), CStr(pSelId))

            If rowIndex <> Int32.MinValue Then
                'Fokus setzen.
                gvWaldNachweis.FocusedRowHandle = rowIndex
            End If
        End If

        'Enable/disable buttons if appropriate
        If bbiSpeichern.Enabled = False Then
            EnableButtons(True)
        End If
    End Sub

#End Region

#Region "gvTatigkeit"

    ''' <summary>
    ''' Both detail grids are reloaded for the newly focused activity.
    ''' </summary>
    Private Sub gvTatigkeit_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvTatigkeit.FocusedRowChanged
        ' myId stays 0 when no row is focused or its ID is null, and that ID reaches both refresh
        ' calls.
        Dim myId As Int32 = 0

        'Overfried above exist some row
        If Not IsNothing(gvTatigkeit.GetFocusedRowCellValue("ID")) AndAlso Not IsDBNull(gvTatigkeit.GetFocusedRowCellValue("ID")) Then
            myId = CInt(gvTatigkeit.GetFocusedRowCellValue("ID"))
        End If

        ' A selection ID of 0 is passed because no detail row needs a particular focus after
        ' switching activities.
        Refresh_Gemarkung(myId, 0)
        Refresh_Quasator(myId, 0)
    End Sub

#End Region

#Region "Libraries For Ribbon"

#Region "InitReportsList"

    ''' <summary>
    ''' Rebuilds the template menu from files named repName_*.repx in the template folder, choosing
    ''' the prefix by the active main tab. The entries are sorted by caption, the first one becomes
    ''' the default, and the menu is shown only when there is a real choice. The same entries are
    ''' then mirrored into the preview popup.
    ''' </summary>
    Private Sub InitReportsList()
        Dim repName As String = "FORDER_LEIST" 'Started order - Instituts
        If xtc.SelectedTabPage.Name = xtpTatigkeitsnachweis.Name Then repName = "FORDER_TATIG" 'Activity report
        ' Existing items are passed to C_Menu.DisposeItems together with their handler before the
        ' links are cleared, because this list is rebuilt after every preview.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf DruckTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()

        'Default reports template
        Dim bmr As String = C_Foerder.GetDefaultReportTemplate(IdFoerderKopf)

        'Get  list of report templates    
        If System.IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim dirInfo As New System.IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            Dim fileList() As System.IO.FileInfo = dirInfo.GetFiles(repName & "_*.repx")
            Dim itemList As New List(Of BarItem)


            ' When no template file matches, one placeholder item with an empty Tag is added.
            ' Because an empty Tag is not an existing file, the preview then calls GenerateReport
            ' with an empty template path.
            If fileList.Length = 0 Then
                Dim item As BarItem = New BarButtonItem(rcVertrag.Manager, colString("1419"), 85)
                item.Name = "bbiR_" & item.Caption
                item.Tag = String.Empty
                AddHandler item.ItemClick, AddressOf DruckTemplate_Changed
                itemList.Add(item)
            Else

                For Each fileInfo As System.IO.FileInfo In fileList

                    ' The caption is the file name without its extension, so FORDER_TATIG_A.repx
                    ' appears as FORDER_TATIG_A, while the Tag keeps the full path used for
                    ' generating the report.
                    Dim item As BarItem = New BarButtonItem(rcVertrag.Manager, System.IO.Path.GetFileNameWithoutExtension(fileInfo.FullName), 85)
                    item.Name = "bbiR_" & item.Caption
                    item.Tag = fileInfo.FullName
                    AddHandler item.ItemClick, AddressOf DruckTemplate_Changed
                    itemList.Add(item)
                Next
            End If

            'Sort the list order by Name asc
            itemList = itemList.OrderBy(Function(pp) pp.Caption).ToList
            bsiRepTemplate.AddItems(itemList.ToArray)
        End If

        'Set Dakt Report Template as defaults
        If bsiRepTemplate.ItemLinks.Count > 0 Then DruckTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)

        ' If the folder is missing, no items exist, so the menu is hidden and no default template
        ' is set.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)

        'Change and set dynamically Popupmenu
        CalneRio.C_Menu.DisposeItems(pmReportPreview.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReportPreview.ItemLinks.Clear()
        ' The handler is removed first so that it is attached at most once, and it is re-added
        ' only when the button itself starts the preview.
        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = String.Empty

        ' Each popup entry copies the caption and Tag of a template item, so a popup click
        ' previews that template file.
        For i = 0 To bsiRepTemplate.ItemLinks.Count - 1
            Dim newItem As New BarButtonItem(rcVertrag.Manager, bsiRepTemplate.ItemLinks(i).Caption, 85)
            newItem.Tag = bsiRepTemplate.ItemLinks(i).Item.Tag
            Dim labelItemUpdated As BarItem = newItem
            AddHandler labelItemUpdated.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReportPreview.ItemLinks.Add(labelItemUpdated)
        Next

        ' With several templates the button becomes a dropdown and the popup entries start the
        ' preview. Otherwise the button starts it, with the single template's path as its Tag, or
        ' an empty Tag when there is none.
        If bsiRepTemplate.ItemLinks.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            'Default Report is ONLYONE --> Set Tag by Report Template FullFileName ("Allow translation Report")
            If bsiRepTemplate.ItemLinks.Count = 1 Then bbiReportPreview.Tag = bsiRepTemplate.ItemLinks(0).Item.Tag
            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If
    End Sub

#End Region

#Region "Druck_Template_Changed"
    ''' <summary>
    ''' Can be called either from a click, where e is set, or directly with a BarItemLink as sender
    ''' and e as Nothing. The sender.Item access is late-bound, so it relies on Option Strict being
    ''' off.
    ''' </summary>
    Private Sub DruckTemplate_Changed(sender As Object, e As ItemClickEventArgs)
        If IsNothing(e) Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If
        'Update tag for report preview
        bbiDruck.Tag = bsiRepTemplate.Tag
    End Sub

#End Region

#Region "bbiRepPreview_ItemClick"

    ''' <summary>
    ''' Runs the custom procedure for the active main tab and skips the preview when it returns
    ''' False or when a different tab is active. It then generates the report, shows it modally, and
    ''' rebuilds the template list.
    ''' </summary>
    Private Sub bbiRepPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim repName As String = ""
        'Add Startup store proc
        If xtc.SelectedTabPage.Name = xtpLeistungskalkulation.Name Then
            If runCustProc("LEISTUNGSKALKULATION", "DRUCK", IdFoerderKopf) = False Then GoTo ExitALine
            repName = "FORDER_LEIST"
        ElseIf xtc.SelectedTabPage.Name = xtpTatigkeitsnachweis.Name Then
            If runCustProc("TATIGKEITSNACHWEIS", "DRUCK", IdFoerderKopf) = False Then GoTo ExitALine
            repName = "FORDER_TATIG"
        Else
            GoTo ExitALine
        End If

        'Create a report using the standart template according to the invoice parameters
        Dim report As New XtraReport()

        ' A Tag that names an existing file is used as the template. Otherwise the preview button
        ' itself passes an empty path, and a popup item passes its Tag text.
        If Not IsNothing(e.Item.Tag) AndAlso System.IO.File.Exists(e.Item.Tag) Then
            report = C_Foerder.GenerateReport(IdFoerderKopf, repName, e.Item.Tag)
        Else
            If e.Item.Name = bbiReportPreview.Name Then
                report = C_Foerder.GenerateReport(IdFoerderKopf, repName, "")
            Else
                report = C_Foerder.GenerateReport(IdFoerderKopf, repName, e.Item.Tag.ToString)
            End If
        End If

        'Show PPV the report
        Dim frmPreview As New F_R_PrintRibb
        'Call PrintReport
        frmPreview.PrintReport(report)
        ' ShowDialog blocks until the preview closes, so the form is disposed and the list is
        ' rebuilt only after the user is done.
        frmPreview.ShowDialog()
        frmPreview.Dispose()

        'Init new list Of Template reports
        InitReportsList()
ExitALine:
    End Sub

#End Region

    ''' <summary>
    ''' Returns True when another FOERDER_KOPF row, with a different ID than the current record, has
    ''' the same number, and returns False for an empty number. The number is quoted with single
    ''' quotes doubled, so A'1 is searched as 'A''1', and CBool turns a count of 0 into False and
    ''' any higher count into True.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        Dim rez As Boolean = False
        If uctNummer.Value <> "" Then
            rez = CBool(C_Data.Table("SELECT COUNT(FOERDER_KOPF.ID) AS POCET" &
                                     " FROM FOERDER_KOPF WHERE FOERDER_KOPF.NUMMER ='" & uctNummer.Value.Replace("'", "''") &
                                     "' AND FOERDER_KOPF.ID <> " & IdFoerderKopf).Rows(0)("POCET"))
        End If

        Return rez
    End Function

#End Region

#Region "Mail Send"

    ''' <summary>
    ''' Shared by both mail buttons, and the background flag is True only for
    ''' bbiVersandMailDruckBckg. Nothing is sent while IdFoerderKopf is 0 or negative.
    ''' </summary>
    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        If IdFoerderKopf > 0 Then
            Dim objVersand As New C_VersandMail(Me)
            Dim isBackground As Boolean = (e.Item Is bbiVersandMailDruckBckg)
            objVersand.AddDataForSend(CStr(IdFoerderKopf), NameOf(F_Foerder), isBackground)
        End If
    End Sub

#End Region

End Class
