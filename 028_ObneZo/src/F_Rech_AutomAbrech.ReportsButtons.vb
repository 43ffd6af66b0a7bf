' Drives the automatic billing form's ribbon: it builds the print-template submenu from the
' recipient category and the template folder, creates, opens, mails and deletes invoices, and
' reloads the recipient grid gvAbr. The chosen template travels from a submenu item through
' DruckTemplate_Changed into the Tag of bsiRepTemplate and of both print buttons. Creating or
' deleting invoices ends with refreshTreeview followed by RefreshGrid, which refocuses the
' affected recipient and reloads the invoices. The recipient list depends on pAction,
' IdT_KatAdress and alReadOnly, and InitReportsList2 must first be called with 0 to fill
' alReportsList before lookups by ID.
Imports WfpSVGImageGallery
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports MidetorSVGImageGallery

Partial Public Class F_Rech_AutomAbrech
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Declarations"

#End Region

#Region "Reports"

    ''' <summary>
    ''' Rebuilds the template submenu for one recipient category and selects one entry. The
    ''' category's own template, if its file exists, is listed first and preselected; otherwise the
    ''' first listed file is chosen.
    ''' </summary>
    Private Sub InitReportsList(ID_T_KAT_ADR As Integer)

        ' Old items are disposed and their click handler is passed along before the links are
        ' cleared, so rebuilding does not keep stale buttons.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf DruckTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()

        Dim template As String = ""


        Dim bolNeedDefaultTemplate As Boolean

        ' The ID is appended after a literal 0, so ID 12 yields "ID = 012", which SQL compares as
        ' 12.
        Dim tb As DataTable = C_Data.Table(
        "SELECT  T_KAT_ADRESS.TEMPLATE_PATH_STANDART AS TEMPLATE_PATH  FROM T_KAT_ADRESS " +
        " WHERE T_KAT_ADRESS.ID = 0" + CStr(ID_T_KAT_ADR))

        If tb.Rows.Count > 0 Then
            If tb.Rows(0)("TEMPLATE_PATH").ToString <> "" Then
                ' A stored path counts only if the file exists; otherwise template stays empty and
                ' the fallback below applies.
                If New IO.FileInfo(tb.Rows(0)("TEMPLATE_PATH").ToString).Exists Then
                    template = tb.Rows(0)("TEMPLATE_PATH").ToString
                End If
            End If
        End If

        tb = Nothing


        '#### Listenermittlung - Reports
        If IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim dInf As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
            ' Only files named RECH_*.repx or RECUST_*.repx are offered. When the folder is
            ' missing, no item is added, not even the category's own template.
            Dim filesRech() As IO.FileInfo = dInf.GetFiles("RECH_*.repx")
            Dim filesRECust() As IO.FileInfo = dInf.GetFiles("RECUST_*.repx")
            Dim fListe As List(Of IO.FileInfo) = filesRech.Union(filesRECust).ToList

            '#### Erstelle Datensätze Reihenfolge nach Erstelldatum
            If template = "" OrElse Not IO.File.Exists(template) Then
                template = ""
                If fListe.Count = 0 Then
                    Dim btn As New DevExpress.XtraBars.BarButtonItem(rcRechWaren.Manager, CStr(ColString("1419")), 85)
                    btn.Name = "bbiR_" + btn.Caption
                    btn.Tag = ""
                    btn.ImageOptions.SvgImage = C_ResIconsSVG.GetImageByName("namemanager")
                    AddHandler btn.ItemClick, AddressOf DruckTemplate_Changed
                    bsiRepTemplate.AddItem(btn)
                End If
            Else
                ' The caption drops the RECH_ and RECUST_ prefixes: "RECH_Standard.repx" becomes
                ' "Standard", while the item name keeps the full stem, "bbiR_RECH_Standard".
                Dim vCaption As String = System.IO.Path.GetFileNameWithoutExtension(template)
                vCaption = Replace(vCaption, "RECUST_", "")
                vCaption = Replace(vCaption, "RECH_", "")
                Dim newFInf As New DevExpress.XtraBars.BarButtonItem(rcRechWaren.Manager, vCaption, 85)
                newFInf.Name = "bbiR_" + System.IO.Path.GetFileNameWithoutExtension(template)
                newFInf.Tag = template
                With newFInf
                    .ImageOptions.SvgImage = C_ResIconsSVG.GetImageByName("namemanager")
                    AddHandler .ItemClick, AddressOf DruckTemplate_Changed
                    bsiRepTemplate.AddItem(newFInf)
                End With
            End If
            For Each vFInf In fListe
                Dim vCaption As String = System.IO.Path.GetFileNameWithoutExtension(vFInf.FullName)
                vCaption = Replace(vCaption, "RECUST_", "")
                vCaption = Replace(vCaption, "RECH_", "")
                ' The category template is already first in the list, so the same file is skipped
                ' here to avoid a duplicate entry.
                If template <> vFInf.FullName Then
                    Dim newFInf As New DevExpress.XtraBars.BarButtonItem(rcRechWaren.Manager, vCaption, 85)
                    newFInf.Name = "bbiR_" + System.IO.Path.GetFileNameWithoutExtension(vFInf.FullName)
                    newFInf.Tag = vFInf.FullName
                    With newFInf
                        .ImageOptions.SvgImage = C_ResIconsSVG.GetImageByName("namemanager")
                        AddHandler .ItemClick, AddressOf DruckTemplate_Changed
                        bsiRepTemplate.AddItem(newFInf)
                    End With
                End If
            Next
        End If


        '### Hole den DefaultTemplate Pfad
        If template <> "" Then
            ' The preselected entry is found by comparing each item's Tag with the full template
            ' path.
            For i = 0 To bsiRepTemplate.ItemLinks.Count - 1
                If bsiRepTemplate.ItemLinks(i).Item.Tag = template Then
                    DruckTemplate_Changed(bsiRepTemplate.ItemLinks(i), Nothing)
                    bolNeedDefaultTemplate = True
                    Exit For
                End If
            Next
        End If

        '#### Rückfall
        If Not bolNeedDefaultTemplate And bsiRepTemplate.ItemLinks.Count > 0 Then
            DruckTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)
        End If

        ' The submenu shows only when there is a real choice; with a single entry it stays hidden,
        ' but that entry is still selected.
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)

    End Sub

    ''' <summary>
    ''' Called with 0, it fills alReportsList with one {ID, template path} pair per category and
    ''' returns an empty string. Called with an ID, it returns that category's path from the list,
    ''' or an empty string if the ID is missing.
    ''' </summary>
    Private Function InitReportsList2(pIdT_KatAdr As Integer) As String
        Dim template As String = ""

        '### alReportsList Aufbau
        '### alReportsList(i)(0) = IdT_KatAbr
        '### alReportsList(i)(1) = Template_Path

        '### Fill alReportsList Array mit allen Templates, die nach ID_Kat_Adr verfügbar sind
        If pIdT_KatAdr = 0 Then

            alReportsList = New ArrayList

            Dim defaultTemplate As String = ""

            If IO.Directory.Exists(C_SharedData.PathPrintTempLates) Then
                Dim dInf As New IO.DirectoryInfo(C_SharedData.PathPrintTempLates)
                Dim files() As IO.FileInfo = dInf.GetFiles("RECH_*.repx")
                If files.Length > 0 Then
                    ' The default is the first RECH_*.repx file in the folder's listing order.
                    ' When the folder or the files are missing it stays empty.
                    defaultTemplate = files(0).FullName
                End If
            End If


            Dim tb As DataTable = C_Data.Table(
            "SELECT  T_KAT_ADRESS.ID,T_KAT_ADRESS.TEMPLATE_PATH_STANDART AS TEMPLATE_PATH  FROM T_KAT_ADRESS")
            For i = 0 To tb.Rows.Count - 1
                Dim templateNeu As String = defaultTemplate

                If tb.Rows(i)("TEMPLATE_PATH").ToString <> "" Then
                    If New IO.FileInfo(tb.Rows(i)("TEMPLATE_PATH").ToString).Exists Then
                        ' A category keeps its own path only if that file exists; otherwise it
                        ' gets the default from above.
                        templateNeu = tb.Rows(i)("TEMPLATE_PATH").ToString
                    End If
                End If
                alReportsList.Add({tb.Rows(i)("ID"), templateNeu})
            Next

            tb = Nothing

        Else
            '### Hole den DefaultTemplate Pfad
            For i = 0 To alReportsList.Count - 1
                ' There is no early exit, so with duplicate IDs the last entry wins.
                If alReportsList(i)(0) = pIdT_KatAdr Then
                    template = alReportsList(i)(1)
                End If
            Next
        End If

        Return template
    End Function

    ''' <summary>
    ''' Handles both real clicks and calls from InitReportsList. Those calls pass a BarItemLink as
    ''' sender with e Nothing, so the item is reached through the late-bound sender.Item.
    ''' </summary>
    Private Sub DruckTemplate_Changed(sender As Object, e As ItemClickEventArgs)

        '### event lokal zusammenbauen
        If e Is Nothing Then
            '### from InicList
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If

        ' Both print buttons get the selected template path in their Tag, so a new selection
        ' replaces it on both at once.
        bbiAusdruck.Tag = bsiRepTemplate.Tag
        bbiAusdruckProbe.Tag = bsiRepTemplate.Tag
    End Sub

#End Region

#Region "ValueData und Daten holen"

    Private Sub ValueData()

    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Creates billing records for the focused recipient, or for each selected recipient,
    ''' optionally using the model chosen in bsiModelle.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim idKatAdr As Integer
        Dim bolAngelegt As Boolean = False

        '#### Modell aufbauen
        Dim alModel As New ArrayList

        ' bsiModelle.Name holds a model ID. Empty or "0" means no model, and alModel stays empty.
        If bsiModelle.Name <> "" AndAlso bsiModelle.Name <> "0" Then

            ' The stored model is a semicolon list: "A;B;" gives the parts "A", "B" and an empty
            ' string.
            Dim stModel() As String = Split(C_Data.Table("SELECT MODEL FROM MODELS WHERE ID = " & CLng(bsiModelle.Name)).Rows(0)(0).ToString, ";")

            For i = 0 To UBound(stModel)
                alModel.Add(stModel(i))
            Next

        End If

        ' With several rows selected, rows are created silently and no message is shown on
        ' failure.
        If gvAbr.SelectedRowsCount > 1 Then

            Dim selRows() As Integer = gvAbr.GetSelectedRows
            Dim bolOK As Boolean
            For i = 0 To UBound(selRows)
                idKatAdr = gvAbr.GetRowCellValue(selRows(i), "ID")
                bolOK = True

                '### Readonly ?
                If gvAbr.GetRowCellValue(selRows(i), "BOLD").ToString <> "0" Then

                    ' bolOK starts True and is overwritten by the second value of the matching
                    ' alReadOnly entry. Only entries whose value is False get billed; with no
                    ' matching entry the row is skipped.
                    For u = 0 To alReadOnly.Count - 1
                        If alReadOnly(u)(0).ToString = idKatAdr.ToString Then
                            bolOK = alReadOnly(u)(1)
                        End If
                    Next

                    If Not bolOK Then
                        If C_Rech.NewAbrechnung(Me, idKatAdr, IdRechKopfAus, btsiWB.Checked, alModel) Then
                            bolAngelegt = True
                        End If
                    End If

                End If

            Next

        Else

            '#### Neu Anlegen
            If gvAbr.FocusedRowHandle >= 0 Then
                ' A single focused recipient with nothing to bill gets a critical message instead
                ' of an attempt.
                If gvAbr.GetFocusedRowCellValue("BOLD").ToString = "0" Then
                    C_MssgBox.Meldung("FE-GL-97", ucMssgBoxTyp.Critical, "", "")
                Else
                    idKatAdr = gvAbr.GetFocusedRowCellValue("ID")
                    If C_Rech.NewAbrechnung(Me, idKatAdr, IdRechKopfAus, btsiWB.Checked, alModel) Then
                        bolAngelegt = True
                    Else
                        C_MssgBox.Meldung("FE-HV-08", ucMssgBoxTyp.Information, "", "")
                    End If
                End If
            End If
        End If

        If bolAngelegt Then
            WaitCursor.Show(Me)
            ' The recipients are reloaded because BOLD can change once items are invoiced. The
            ' recipient in idKatAdr (with several rows, the last selected one) is refocused.
            refreshTreeview(idKatAdr)
            RefreshGrid()
            bolChange = True
            WaitCursor.Close()
            BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Opens the focused invoice in the invoice form. The form key is "RECHFA_" plus the TYP of the
    ''' focused recipient category.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        If gvMain.FocusedRowHandle >= 0 AndAlso gvAbr.FocusedRowHandle >= 0 Then
            c_mdiRun.RunF_Rech(Me, gvMain.GetFocusedRowCellValue("ID"), "RECHFA_" & C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = " & gvAbr.GetFocusedRowCellValue("ID")).Rows(0)(0).ToString)
        End If
    End Sub

    Private Sub bbiOpenRech_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOpenRech.ItemClick
        If gvMain.FocusedRowHandle >= 0 AndAlso gvAbr.FocusedRowHandle >= 0 Then
            ' The form key is "RECHFA_" plus the recipient's TYP, as in bbiBearbeiten.
            c_mdiRun.RunF_Rech(Me, gvMain.GetFocusedRowCellValue("ID"), "RECHFA_" & C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID = " & gvAbr.GetFocusedRowCellValue("ID")).Rows(0)(0).ToString)
        End If
    End Sub

    Private Sub bbiOpenAdr_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOpenAdr.ItemClick
        If gvMain.FocusedRowHandle < 0 Then Exit Sub
        ' Looks up the invoice's customer address and opens it only when a row exists and the ID
        ' is not NULL.
        Dim dt As DataTable = C_Data.Table("SELECT ID_ADR_KU FROM RECH_KOPF WHERE ID = " & CInt(gvMain.GetFocusedRowCellValue("ID")))
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then CalneRio.c_mdiRun.RunF_Adr(Me, CInt(dt.Rows(0)(0)), "")
    End Sub

    Private Sub bbiOpenVertrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOpenVertrag.ItemClick
        If gvMain.FocusedRowHandle < 0 Then Exit Sub
        ' The contract form type comes from the contract's category TYP, e.g. "HOLZVERTRAGE_K".
        Dim dt As DataTable = C_Data.Table("SELECT VERTRAG_KOPF.ID, T_KAT_ADRESS.TYP FROM RECH_KOPF INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE RECH_KOPF.ID = " & CInt(gvMain.GetFocusedRowCellValue("ID")))
        ' The inner joins return no row for an invoice without a contract, so nothing opens in
        ' that case.
        If dt.Rows.Count > 0 Then c_mdiRun.RunF_Vertrag(Me, CInt(dt.Rows(0)("ID")), "HOLZVERTRAGE_" & dt.Rows(0)("TYP").ToString)
    End Sub

    ''' <summary>
    ''' One handler serves both mail buttons. The background variant is detected by comparing the
    ''' clicked item with bbiVersandMailDruckBckg and passed on as a flag.
    ''' </summary>
    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        Dim strIDs As String = getSelectedIDs()
        If strIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        Call New C_VersandMail(Me).AddDataForSend(strIDs, "F_Rech", e.Item Is bbiVersandMailDruckBckg)
    End Sub

    Private Sub gvAbr_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gvAbr.SelectionChanged
        ' With several billing lists selected the invoice grid shows all of them; a single one is
        ' handled by gvAbr_FocusedRowChanged.
        If gvAbr.SelectedRowsCount > 1 Then RefreshGrid()
        EnableButtons()
    End Sub

    Private Sub bbiAlleKreise_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlleKreise.ItemClick
        ' Selecting all rows goes through gvAbr_SelectionChanged, which reloads the invoice grid
        ' when more than one row ends up selected.
        gvAbr.SelectAll()
    End Sub

    Private Sub btsiWB_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btsiWB.ItemClick
        ' The switch changes the invoice query (forest owner column), so the grid is reloaded.
        RefreshGrid()
    End Sub

    Private Sub gvRechWaren_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvMain.BeforeLeaveRow
        ' Leaving an invoice row is allowed only while the close button is enabled, so both are
        ' blocked by the same state.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_Rech_AutomAbrech_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The grid layout is stored on every close, whatever the reason.
        C_Position.SaveFormDX(Me, gcMain)
    End Sub

    ''' <summary>
    ''' Deletes the invoices checked in AUSWAHL. Closed ones are held back while cancellation
    ''' (bbiStorno) is available.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The pending cell edit is committed first, so a just-ticked AUSWAHL checkbox is counted.
        gvMain.CloseEditor()

        If gvMain.FocusedRowHandle >= 0 AndAlso gvAbr.FocusedRowHandle >= 0 Then

            Dim idKatAdr As Integer = gvAbr.GetFocusedRowCellValue("ID")

            Dim alRows As New ArrayList
            Dim cntStornoAbg = 0
            For i = 0 To gvMain.RowCount - 1
                If CBool(gvMain.GetRowCellValue(i, "AUSWAHL")) Then
                    Dim id As Integer = CInt(gvMain.GetRowCellValue(i, "ID"))
                    ' If any checked invoice is open in its own form, the whole action stops
                    ' without a message and nothing is deleted.
                    If c_mdiRun.RunF_Rech_isOpen(id) Then
                        Exit Sub
                    Else

                        ' When bbiStorno is hidden, closed invoices are not held back but go on
                        ' the delete list like the others.
                        If CBool(gvMain.GetRowCellValue(i, "ABGESCHLOSSEN")) AndAlso bbiStorno.Visibility = BarItemVisibility.Always Then
                            cntStornoAbg += 1
                        Else
                            alRows.Add(gvMain.GetRowCellValue(i, "ID"))
                        End If
                    End If
                End If
            Next

            ' Example: three checked, one closed with cancellation available gives two to delete
            ' and one held back. That case asks SI-HV-01 and deletes the two. Only closed ones
            ' gives FE-HV-09, none gives FE-GL-01, and only open ones asks SI-GL-01.
            If alRows.Count + cntStornoAbg = 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                Exit Sub

            ElseIf cntStornoAbg > 0 Then
                If alRows.Count = 0 Then
                    C_MssgBox.Meldung("FE-HV-09", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                Else
                    If C_MssgBox.Meldung("SI-HV-01", ucMssgBoxTyp.QuestionYesNo, "", "") <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If
            Else
                If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.QuestionYesNo, "", "") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            Dim delEntry As Boolean = False

            ' Each invoice is deleted on its own, and one success is enough to reload the
            ' recipient tree and the invoice grid.
            For i = 0 To alRows.Count - 1
                If C_Rech.delete(Me, CStr(alRows(i)), False) Then
                    delEntry = True
                End If
            Next

            If delEntry Then
                refreshTreeview(idKatAdr)
                RefreshGrid()
                bolChange = True
            End If

        End If

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcMain, Me.Text, 1)
    End Sub

#End Region

#Region "Export"

    ''' <summary>
    ''' The caption button of the export group shows the export popup at the mouse position.
    ''' </summary>
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' The clicked item is passed on, so one handler serves all seven export formats.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXlS.ItemClick, bbiExportToRTF.ItemClick
        c_grid.Export(gcMain, gvMain, e.Item)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        Select Case e.MenuType

            ' In the footer summary menu every item is hidden.
            Case GridMenuType.Summary

                '### Footer
                With CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewFooterMenu)
                    For i = 0 To .Items.Count - 1
                        .Items(i).Visible = False
                    Next
                End With

            ' The column menu keeps only sort ascending, sort descending, format conditions and
            ' remove column.
            Case GridMenuType.Column

                '### Spalten
                With CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                    For i = 0 To .Items.Count - 1
                        Select Case .Items(i).Tag
                            Case GridStringId.MenuColumnSortAscending, GridStringId.MenuColumnSortDescending, GridStringId.MenuColumnFormatCondition
                                .Items(i).Visible = True
                            Case GridStringId.MenuColumnRemoveColumn
                                .Items(i).Visible = True
                            Case Else
                                .Items(i).Visible = False
                        End Select
                    Next
                End With
        End Select
    End Sub

#End Region

#Region "Treeview refresh"

    ''' <summary>
    ''' Reloads the recipient grid and then focuses and selects the row with ID pSelID, if that row
    ''' is found.
    ''' </summary>
    Private Sub refreshTreeview(pSelID As Integer)
        '### Neuer Datensatz, alle MUSS neu geladen werden, dass er sauber angehängt wird, den Wirt müssen wir neu eintragen
        Dim strSQL As String

        ' In print mode only the current category is listed, with BOLD fixed at 1, and it is
        ' always the row focused afterwards.
        If pAction = "DRUCK" Then
            strSQL = "SELECT T_KAT_ADRESS.ID,ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_RECH,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ) AS LANG,(CASE WHEN 1=2 THEN 0 ELSE 1 END) AS BOLD FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID = " & IdT_KatAdress
            pSelID = IdT_KatAdress
        Else

            Dim strReadonly As String = ""

            For i = 0 To alReadOnly.Count - 1
                ' The read-only IDs become a comma list, so IDs 3 and 7 give "3,7" and the filter
                ' "T_KAT_ADRESS.ID IN (3,7)". An empty list turns into "1=2", and no recipient is
                ' listed.
                strReadonly = strReadonly & IIf(strReadonly = "", "", ",") & alReadOnly(i)(0)
            Next

            ' BOLD is 1 when #AUTOMAT_ABRECH holds at least one HAB with data for this category
            ' that is not on an uncancelled invoice. Its HAB type must match the type assigned to
            ' the head, or the category must allow an empty type and have no assignment. The query
            ' relies on the temp table existing in the session where it runs.
            strSQL = "SELECT T_KAT_ADRESS.ID,ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_RECH,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ) AS LANG,(CASE WHEN B.ID_ADR IS NULL THEN 0 ELSE 1 END) AS BOLD" &
            " FROM T_KAT_ADRESS" &
            " LEFT JOIN (SELECT HAB_RECH_DATA.ID_T_KAT_ADRESS,MAX(HAB_RECH_DATA.ID_ADR) AS ID_ADR FROM #AUTOMAT_ABRECH" &
            " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #AUTOMAT_ABRECH.ID" &
            " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS" &
            " INNER JOIN HAB ON HAB.ID = HAB_RECH_DATA.ID_HAB" &
            " LEFT JOIN HAB_KOPF_KAT_ADRESS_HABART ON HAB_KOPF_KAT_ADRESS_HABART.ID_HAB_KOPF = HAB.ID_HAB_KOPF AND" &
            " HAB_KOPF_KAT_ADRESS_HABART.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS" &
            " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB,RECH_KOPF.ID_T_KAT_ADRESS FROM RECH_KOPF" &
            " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
            " INNER JOIN #AUTOMAT_ABRECH ON #AUTOMAT_ABRECH.ID = RECH_HOLZ_HAB.ID_HAB" &
            " WHERE RECH_KOPF.DATUM_STORNO IS NULL) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB AND R.ID_T_KAT_ADRESS = HAB_RECH_DATA.ID_T_KAT_ADRESS" &
            " WHERE R.ID_HAB IS NULL AND ((T_KAT_ADRESS.IST_LEER_HABART = 1 AND HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART IS NULL)" &
            " OR HAB_KOPF_KAT_ADRESS_HABART.ID_T_HABART = HAB.ID_T_HABART)" &
            " GROUP BY HAB_RECH_DATA.ID_T_KAT_ADRESS) B ON B.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID" &
            " WHERE T_KAT_ADRESS.UNZULASSIG=0 And T_KAT_ADRESS.IST_RECHNUNG = 1" &
            IIf(IdT_KatAdress = 0, "", " And T_KAT_ADRESS.ID = " & CStr(IdT_KatAdress)) &
            " AND " & IIf(strReadonly = "", "1=2", "T_KAT_ADRESS.ID IN (" & strReadonly & ")") &
            " ORDER BY T_KAT_ADRESS.LDNR"

        End If


        gcAbr.DataSource = C_Data.Table(strSQL)

        With gvAbr
            ' Only the LANG column stays visible. ID and BOLD stay in the data for lookups and
            ' checks.
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "LANG"
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.AllowMove = False
                End Select
            Next
        End With

        If pSelID <> 0 Then
            Dim rowID As Integer
            ' The search starts at row handle 0 and matches the display text of the ID column.
            ' Integer.MinValue means no row was found, and the focus is then left unchanged.
            rowID = gvAbr.LocateByDisplayText(rowID, gvAbr.Columns("ID"), pSelID)
            If rowID <> Integer.MinValue Then
                ' The selection is cleared before the row is selected, so afterwards exactly that
                ' recipient is selected, even after a multi-selection.
                gvAbr.ClearSelection()
                gvAbr.FocusedRowHandle = rowID   '### Setzt den Focus auf eine neue Zeile
                gvAbr.MakeRowVisible(rowID, False)
                gvAbr.SelectRow(rowID)
            End If
        End If

    End Sub

#End Region

End Class
