' Event handlers for a ribbon form that shows a grid of selected columns. Ribbon buttons open the
' model, selection and combination views, a print preview, or popup menus filled from submenu
' links. The OK button reads the visible grid columns, grouping and subtotal settings and compares
' them with the customizing stored for the header record. The column header menus are trimmed, and
' the grid menu gets an entry that opens column selection. The bolChange flag and gvIZ.Tag are
' shared: column selection sets both, and OK reads bolChange to decide whether to write.
Imports System.Collections
Imports CalbeTra
Imports DorlaVex
Imports LanviVo
Imports JalviVia
Imports CalneRio
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraTreeList.Menu
Imports DevExpress.XtraTreeList.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel

Partial Public Class F_VermHolzZustTable
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Hides the best-fit and show-all entries in the tree list column header menu by matching each
    ''' item's Tag against string ids; other menu types are left unchanged.
    ''' </summary>
    Private Sub tlIZ_PopupMenuShowing(sender As Object, e As DevExpress.XtraTreeList.PopupMenuShowingEventArgs)

        If e.Menu.MenuType = TreeListMenuType.Column Then
            Dim menu As TreeListColumnMenu = e.Menu
            For i = 0 To menu.Items.Count - 1
                Dim t As Object = menu.Items(i).Tag
                If t = TreeListStringId.MenuColumnBestFitAllColumns OrElse t = TreeListStringId.MenuColumnBestFit Then
                    menu.Items(i).Visible = False
                ElseIf t = TreeListStringId.MenuColumnShowAllColumns Then
                    menu.Items(i).Visible = False
                End If
            Next
        End If

    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        Modelle_Show()
    End Sub
    Private Sub bbiSelektion_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSelektion.ItemClick
        Selection_Show()
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcIZ, "", 0)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiOK_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOK.ItemClick
        Dim Customizing As String = ""
        Dim AnzeigeSpalten As String = ""
        For i = 0 To gvIZ.VisibleColumns.Count - 1
            ' The column name is the text after the last underscore of the column Tag, so "A_B_12"
            ' gives "12"; a Tag without an underscore is taken whole, because InStrRev returns 0.
            Dim ColName As String = Mid(gvIZ.VisibleColumns(i).Tag, InStrRev(gvIZ.VisibleColumns(i).Tag, "_") + 1)
            ' Joins the names with ";" and no leading separator, for example "3;7;12".
            AnzeigeSpalten = AnzeigeSpalten & If(AnzeigeSpalten = "", "", ";") & ColName
        Next

        ' Only RECH_HDS loads a stored customizing string; for other types it stays empty and is
        ' parsed that way.
        Select Case TypIZ
            Case "RECH_HDS"
                Customizing = C_Data.Table("SELECT CONFIG_HOLZ_CUST FROM RECH_KOPF WHERE ID = " & KopfID).Rows(0).Item(0).ToString()
        End Select

        ' With no visible columns a message is shown, bolChange is reset and the form stays open.
        If AnzeigeSpalten = "" Then
            C_MssgBox.Meldung("FE-GL-51", ucMssgBoxTyp.ucMssgBoxTyp_MsgOk, "", "")
            bolChange = False
            Exit Sub
        End If

        ' UBound is the count minus one, so 13 columns give 12 and are rejected; the limit is 12
        ' columns.
        If UBound(Split(AnzeigeSpalten, ";")) > 11 Then
            bolChange = False
            C_MssgBox.Meldung("FE-GL-98", ucMssgBoxTyp.ucMssgBoxTyp_MsgOk, "", "")
            Exit Sub
        End If

        Dim IsGruppieren As Boolean = bciGruppieren.Checked
        ' An empty or missing Tag means subtotal 0; any other Tag value is converted to Integer.
        Dim Zwischensumme As Integer = If(If(bsiZwischenSumme.Tag, "").ToString = "", 0, bsiZwischenSumme.Tag)

        Dim CustParse = ConfigModel_Parse(Customizing)
        ' Any difference in columns, grouping or subtotal marks a change; a change flagged earlier
        ' by column selection is never cleared here.
        If Not CustParse.Item1 = AnzeigeSpalten OrElse Not CustParse.Item2 = IsGruppieren OrElse Not CustParse.Item3 = Zwischensumme Then
            bolChange = True
        End If

        If bolChange Then
            Select Case TypIZ
                Case "RECH_HDS"
                    ' Stores "columns|grouping|subtotal" with grouping as 1 or 0, for example
                    ' "3;7;12|1|2", and sets IST_HOLZ_CUST to 1.
                    C_Data.ExecuteSQL(String.Format("UPDATE RECH_KOPF SET IST_HOLZ_CUST = 1 ,  CONFIG_HOLZ_CUST = '{0}|{1}|{2}' WHERE ID = ", AnzeigeSpalten, If(IsGruppieren, 1, 0), Zwischensumme) & KopfID)
            End Select
        End If


        ' The form closes whether or not anything was written.
        Me.Close()
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub
    ''' <summary>
    ''' pmModelle is shared by several caption buttons, so its links are cleared before it is
    ''' refilled; they are cleared even when the group is disabled and no popup is shown.
    ''' </summary>
    Private Sub rpgSelektion_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgSelektion.CaptionButtonClick
        pmModelle.ClearLinks()
        If rpgSelektion.Enabled = True Then

            For i = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                pmModelle.ItemLinks.Add(bsiModel_Selektion.ItemLinks.Item(i).Item)
            Next
            pmModelle.ShowPopup(MousePosition)
        End If
    End Sub
    Private Sub rpgKombiModel_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgKombiModel.CaptionButtonClick
        pmModelle.ClearLinks()

        For i = 0 To bsiKombiModell.ItemLinks.Count - 1
            pmModelle.ItemLinks.Add(bsiKombiModell.ItemLinks.Item(i).Item)
        Next
        pmModelle.ShowPopup(MousePosition)

    End Sub
    Private Sub rpgViewn_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgView.CaptionButtonClick
        pmModelle.ClearLinks()

        For i = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            pmModelle.ItemLinks.Add(bsiModel_Spalten.ItemLinks.Item(i).Item)
        Next
        pmModelle.ShowPopup(MousePosition)
    End Sub

    ' --- View 2 ---

#Region "SpalteSelektion"

    ''' <summary>
    ''' Column ids are read after the first underscore of each Tag, and that part must convert to an
    ''' integer.
    ''' </summary>
    Private Sub bbiLv2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLvSpaltenAusgewahlte.ItemClick
        If bolReadOnly Then Exit Sub

        Dim aryData As New ArrayList
        For i As Integer = 0 To gvIZ.VisibleColumns.Count - 1
            aryData.Add(Convert.ToInt32(Mid(gvIZ.VisibleColumns(i).Tag, InStr(gvIZ.VisibleColumns(i).Tag, "_") + 1)))
        Next

        Dim f As New CalneRio.F_ColumnSelect
        ' When the dialog returns True, the list is written to gvIZ.Tag as ids joined by ";", and
        ' the grid columns are cleared before the view and subtotals are rebuilt.
        If f.Run(TypIZ, aryData, cbMain, bbiLvSpaltenAusgewahlte.Caption, "") Then
            bolChange = True
            gvIZ.Tag = ""
            For i As Integer = 0 To aryData.Count - 1
                gvIZ.Tag = gvIZ.Tag & IIf(gvIZ.Tag = "", "", ";") & aryData(i)
            Next

            gvIZ.Columns.Clear()
            RefreshListView()
            InitZwischenSumme()
        End If
        ' The dialog is disposed whether it was confirmed or cancelled.
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Hides the customization, best-fit, remove and clear-sorting entries in the grid column menu.
    ''' LastIndx keeps the index of the last hidden item other than customization.
    ''' </summary>
    Private Sub gvIZ2_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvIZ.PopupMenuShowing
        If e.MenuType = GridMenuType.Column Then
            Dim menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)

            Dim LastIndx As Integer

            For i = 0 To menu.Items.Count - 1
                Dim t As Object = menu.Items(i).Tag
                If t = GridStringId.MenuColumnColumnCustomization Then
                    menu.Items(i).Visible = False
                ElseIf t = GridStringId.MenuColumnBestFit Then
                    menu.Items(i).Visible = False
                    LastIndx = i
                ElseIf t = GridStringId.MenuColumnBestFitAllColumns OrElse t = GridStringId.MenuColumnRemoveColumn OrElse t = GridStringId.MenuColumnClearSorting Then
                    menu.Items(i).Visible = False
                    LastIndx = i
                End If
            Next

            ' A new item is inserted at that index with the hidden item's caption and image, and
            ' it triggers the column selection button. If clear sorting sits last at index 5, the
            ' new entry takes index 5 and the hidden item moves to 6. If no such item is found,
            ' LastIndx stays 0.
            e.Menu.Items.Insert(LastIndx, New DXMenuItem(menu.Items(LastIndx).Caption, AddressOf bbiLvSpaltenAusgewahlte.PerformClick, menu.Items(LastIndx).Image))

        End If
    End Sub

#End Region

    ' --- VIEW 3 ---
    Private Sub bbiKombiModel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKombiModel.ItemClick
        KombiModelle_Show()
    End Sub

    Private Sub bciGruppieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciGruppieren.ItemClick
        ' Toggling grouping redraws the list with the new setting.
        RefreshListView()
    End Sub

    Private Sub gvIZ_CustomDrawFilterPanel(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomDrawObjectEventArgs) Handles gvIZ.CustomDrawFilterPanel
        ' The filter panel text is drawn in the active skin's warning color.
        e.Appearance.ForeColor = DevExpress.Skins.CommonColors.GetWarningColor(UserLookAndFeel.Default.ActiveLookAndFeel)
    End Sub

End Class
