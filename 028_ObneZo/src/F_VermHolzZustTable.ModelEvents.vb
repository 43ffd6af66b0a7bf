' Manages the ribbon menus of this form that pick a column model, a selection model, a combined
' model and a subtotal level for the grid gvIZ, and loads the grid layout and options when a model
' changes. The bar items themselves hold the current state: Name carries the model number and Tag
' the model data. For column models, Tag is the pipe-separated string "model|grouping|subtotal"
' that ConfigModel_Parse splits and ConfigModel_Set spreads onto gvIZ.Tag, bciGruppieren and
' bsiZwischenSumme.Tag. The Show methods open a model dialog and rebuild the menu, then select the
' matching entry or fall back to the first one. The Changed handlers copy the chosen entry into
' the bar item and, while the form is visible, refresh the grid.
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Localization
Imports LanviVo
Imports CyvaTra
Imports MidetorNGgen
Imports LanreTo
Imports CalneRio

Partial Public Class F_VermHolzZustTable
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rebuilds the subtotal submenu with one check item per grid column that has a Tag, checking
    ''' the first N entries where N comes from bsiZwischenSumme.Tag. The caption ends up naming the
    ''' last checked column.
    ''' </summary>
    Private Sub InitZwischenSumme()
        bsiZwischenSumme.Caption = CStr(ColString("1460"))
        ' Detaches the click handler and disposes the old items before the links are cleared, so
        ' rebuilding does not leave stale items behind.
        CalneRio.C_Menu.DisposeItems(bsiZwischenSumme.ItemLinks, AddressOf ZwischenSumme_Changed)

        bsiZwischenSumme.ItemLinks.Clear()
        ' Prefixing "0" turns an empty Tag into 0, meaning nothing is checked; a Tag of 3 gives
        ' "03", which is 3.
        Dim intZwischenSumme As Integer = CInt("0" & bsiZwischenSumme.Tag)
        ' Once one column is not found by C_Gen.GetColumn, this flag stays False, so that column
        ' and every later one are disabled.
        Dim bolEnabled As Boolean = True
        For i As Integer = 0 To gvIZ.Columns.Count - 1
            If gvIZ.Columns(i).Tag IsNot Nothing Then
                ' The column Tag is expected to look like "prefix_N"; the text after the first
                ' underscore is the column number passed to C_Gen.GetColumn.
                Dim intSpalte As Integer = Convert.ToInt32(Mid(CStr(gvIZ.Columns(i).Tag), InStr(CStr(gvIZ.Columns(i).Tag), "_") + 1))
                Dim bciSumme As BarCheckItem
                If C_Gen.GetColumn(C_Gen.TypGen(TypIZ), intSpalte, True, True, "") = "" Then
                    bolEnabled = False
                End If
                bciSumme = New BarCheckItem(rcMain.Manager) With {.Checked = i < intZwischenSumme}
                If bciSumme.Checked Then
                    bsiZwischenSumme.Caption = CStr(ColString("1460") & " - " & gvIZ.Columns(i).Caption)
                End If
                bciSumme.Caption = gvIZ.Columns(i).Caption
                ' The item Tag is the 1-based position that ZwischenSumme_Changed compares against
                ' and stores as the subtotal level.
                bciSumme.Tag = (i + 1).ToString()
                bciSumme.Enabled = bolEnabled
                AddHandler bciSumme.ItemClick, AddressOf ZwischenSumme_Changed
                bsiZwischenSumme.AddItem(bciSumme)
            End If
        Next
    End Sub

    Private Sub ConfigModel_Set(pConfig As String)
        Dim config As (String, Boolean, Integer) = ConfigModel_Parse(pConfig)
        gvIZ.Tag = config.Item1
        bciGruppieren.Checked = config.Item2
        bsiZwischenSumme.Tag = config.Item3
    End Sub

    ''' <summary>
    ''' Splits "model|grouping|subtotal". ReDim Preserve pads the array to three slots so that
    ''' missing parts stay Nothing and keep their defaults. For example, "ABC|0|3" gives ("ABC",
    ''' False, 3), while "ABC" alone gives ("ABC", True, 0). A grouping part that is present but is
    ''' not "1", including an empty one, gives False.
    ''' </summary>
    Private Function ConfigModel_Parse(pConfig As String) As (String, Boolean, Integer)
        Dim arrConfig() As String = Split(pConfig, "|")
        ReDim Preserve arrConfig(2)
        Dim strModel As String = ""
        Dim bolGruppieren As Boolean = True
        Dim intZwischenSumme As Integer = 0
        If Not IsNothing(arrConfig(0)) Then
            strModel = arrConfig(0)
        End If
        If Not IsNothing(arrConfig(1)) Then
            bolGruppieren = arrConfig(1) = "1"
        End If
        If Not IsNothing(arrConfig(2)) Then
            ' The "0" prefix makes an empty subtotal part parse as 0.
            intZwischenSumme = CInt("0" & arrConfig(2))
        End If
        Return (strModel, bolGruppieren, intZwischenSumme)
    End Function

    ''' <summary>
    ''' Makes the subtotal menu behave as a level: every item before the clicked one becomes
    ''' checked, and every item after it becomes unchecked. The clicked item keeps the state its own
    ''' click gave it. For example, clicking item 3 checks items 1 and 2 and clears items 4 and up.
    ''' If item 3 ended up checked, the level is "3"; if the click unchecked it, the level is "2".
    ''' </summary>
    Private Sub ZwischenSumme_Changed(sender As Object, e As ItemClickEventArgs)
        Dim strCaption As String
        For i As Integer = 0 To bsiZwischenSumme.ItemLinks.Count - 1
            If i + 1 <> e.Item.Tag Then
                CType(bsiZwischenSumme.ItemLinks(i).Item, BarCheckItem).Checked = i + 1 < e.Item.Tag
            End If
        Next
        ' Cleared first so that the level is empty when no item is left checked; the loop then
        ' keeps the Tag of the last checked item.
        bsiZwischenSumme.Tag = ""
        strCaption = ""
        For i As Integer = 0 To bsiZwischenSumme.ItemLinks.Count - 1
            If CType(bsiZwischenSumme.ItemLinks(i).Item, BarCheckItem).Checked Then
                strCaption = gvIZ.Columns(i).Caption
                bsiZwischenSumme.Tag = CType(bsiZwischenSumme.ItemLinks(i).Item, BarCheckItem).Tag
            End If
        Next
        bsiZwischenSumme.Caption = CStr(ColString("1460") & IIf(strCaption = "", "", " - " & strCaption))
        ' Records that the subtotal setting was changed.
        bolChange = True
    End Sub

    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
        Model_Changed(sender, e, True)
    End Sub

    ''' <summary>
    ''' When e is Nothing, sender is an item link passed directly by code (for example, the first
    ''' menu entry), so the item is read from sender instead of from the event.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs, bolChangeKombi As Boolean)
        If e Is Nothing Then
            bsiModel_Spalten.Caption = sender.Item.Caption
            bsiModel_Spalten.Tag = sender.Item.Tag
            bsiModel_Spalten.Name = sender.Item.Name
        Else
            bsiModel_Spalten.Caption = e.Item.Caption
            bsiModel_Spalten.Tag = e.Item.Tag
            bsiModel_Spalten.Name = e.Item.Name
        End If
        ' The model data must be applied before loaddx, so that gvIZ.Tag, the grouping state and
        ' the subtotal level match the chosen model.
        ConfigModel_Set(CStr(bsiModel_Spalten.Tag))
        If bolChangeKombi Then
            ' Changing the column model resets the combined model to the first entry of its menu.
            KombiModel_Changed(bsiKombiModell.ItemLinks(0), Nothing)
        End If
        If Me.Visible Then
            ' Columns are cleared before the refresh so that the new model's layout builds the
            ' columns from scratch.
            gvIZ.Columns.Clear()
            RefreshListView()
            loaddx()
        End If
    End Sub

    ''' <summary>
    ''' Applies the saved layout of the current column model to the grid, then sets the filter and
    ''' conditional-formatting options from the grid keys in the ini file.
    ''' </summary>
    Private Sub loaddx()
        Dim bolFormatting As Boolean = C_XML.IniXmlConfigGridKey("ConditionalFormatting", C_SharedData.IniFilePath) = "1"
        gvIZ.FormatConditions.Clear()
        gvIZ.FormatRules.Clear()
        Dim strFilterViewMode As String
        Try
            ' gvIZ.Tag holds the model string from ConfigModel_Set; it is captured here and put
            ' back after the layout load.
            Dim strTag As String = If(IsNothing(gvIZ.Tag), "", gvIZ.Tag.ToString())
            If (New C_DxModel).GridModelLoad(gcIZ, bsiModel_Spalten.Name) Then
                gvIZ.OptionsMenu.EnableColumnMenu = True
                gvIZ.OptionsCustomization.AllowQuickHideColumns = False
                gvIZ.OptionsSelection.MultiSelect = True
                gvIZ.Tag = strTag
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        If C_XML.IniXmlConfigGridKey("FilterDisplayStyle", C_SharedData.IniFilePath) = "Visual" Then
            gvIZ.OptionsView.FilterCriteriaDisplayStyle = DevExpress.XtraEditors.FilterCriteriaDisplayStyle.Visual
        Else
            gvIZ.OptionsView.FilterCriteriaDisplayStyle = DevExpress.XtraEditors.FilterCriteriaDisplayStyle.Text
        End If
        strFilterViewMode = C_XML.IniXmlConfigGridKey("FilterViewMode", C_SharedData.IniFilePath)
        If strFilterViewMode = "VisualAndText" Then
            gvIZ.OptionsFilter.DefaultFilterEditorView = DevExpress.XtraEditors.FilterEditorViewMode.VisualAndText
        ElseIf strFilterViewMode = "Text" Then
            gvIZ.OptionsFilter.DefaultFilterEditorView = DevExpress.XtraEditors.FilterEditorViewMode.Text
        Else
            ' Any FilterViewMode value other than "VisualAndText" or "Text", including a missing
            ' one, falls back to Visual.
            gvIZ.OptionsFilter.DefaultFilterEditorView = DevExpress.XtraEditors.FilterEditorViewMode.Visual
        End If
        gvIZ.OptionsMenu.ShowConditionalFormattingItem = bolFormatting
        gvIZ.OptionsLayout.StoreFormatRules = bolFormatting
        ' Clears the rules again after the layout load, so that rules stored in a layout do not
        ' appear while the feature is switched off.
        If Not bolFormatting Then
            gvIZ.FormatConditions.Clear()
            gvIZ.FormatRules.Clear()
        End If
    End Sub

    Private Sub Selection_Changed(sender As Object, e As ItemClickEventArgs)
        Selection_Changed(sender, e, True, True)
    End Sub

    ''' <summary>
    ''' Works like Model_Changed for the selection menu, but there is no model data to apply. The
    ''' grid is refreshed only when bolRefreshGrid is set and the form is visible.
    ''' </summary>
    Private Sub Selection_Changed(sender As Object, e As ItemClickEventArgs, bolChangeKombi As Boolean, bolRefreshGrid As Boolean)
        If e Is Nothing Then
            bsiModel_Selektion.Caption = sender.Item.Caption
            bsiModel_Selektion.Tag = sender.Item.Tag
            bsiModel_Selektion.Name = sender.Item.Name
        Else
            bsiModel_Selektion.Caption = e.Item.Caption
            bsiModel_Selektion.Tag = e.Item.Tag
            bsiModel_Selektion.Name = e.Item.Name
        End If
        If bolChangeKombi Then
            KombiModel_Changed(bsiKombiModell.ItemLinks(0), Nothing)
        End If
        If bolRefreshGrid And Me.Visible Then
            RefreshListView()
        End If
    End Sub

    ''' <summary>
    ''' Opens the column-model dialog with the current full layout and the "model|grouping|subtotal"
    ''' string, then rebuilds the menu.
    ''' </summary>
    Private Sub Modelle_Show()
        Dim i, intModelAlt As Integer
        Dim intModel As Integer = CInt(IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0))
        intModelAlt = intModel
        Dim stmLayout As Stream = New MemoryStream
        gcIZ.MainView.SaveLayoutToStream(stmLayout, DevExpress.Utils.OptionsLayoutBase.FullLayout)
        Dim frmModels As New F_ModelsDX
        frmModels.Run("VIEW_" & ModelKod, gvIZ.Tag & "|" & IIf(bciGruppieren.Checked, 1, 0) & "|" & bsiZwischenSumme.Tag, intModel, stmLayout, Nothing, 0, 0)
        InitModelle_Spalten("VIEW_" & ModelKod)
        ' Searches by item Name; if no item matches, the loop ends with i equal to Count, which
        ' the next check treats as not found.
        For i = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            If bsiModel_Spalten.ItemLinks(i).Item.Name.ToString() = intModel.ToString() Then
                Exit For
            End If
        Next
        If i = bsiModel_Spalten.ItemLinks.Count Then
            Model_Changed(bsiModel_Spalten.ItemLinks(0), Nothing)
            Exit Sub
        End If
        ' When the dialog leaves the same model number (other than -1), only the bar item's
        ' caption, tag and name are refreshed, and the grid is not reloaded.
        If intModel <> -1 AndAlso intModelAlt = intModel Then
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(i).Item.Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(i).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(i).Item.Name
            Exit Sub
        End If
        Model_Changed(bsiModel_Spalten.ItemLinks(i), Nothing)
    End Sub

    ''' <summary>
    ''' Opens the selection dialog for the current selection model and then selects the resulting
    ''' menu entry in the same way as Modelle_Show. Nothing changes when the dialog returns False.
    ''' </summary>
    Private Sub Selection_Show()
        Dim intSelectionAlt, intSelection As Integer
        Dim strSelection As String
        If IsNumeric(bsiModel_Selektion.Name) Then
            intSelection = CInt(bsiModel_Selektion.Name)
            strSelection = CStr(bsiModel_Selektion.Tag)
        Else
            intSelection = 0
            strSelection = ""
        End If
        intSelectionAlt = intSelection
        Dim frmSelection As New F_Selection
        Dim bolModelSaved As Boolean
        Dim bolResult As Boolean = frmSelection.Run(TypIZ, "SEL_" & ModelKod, intSelection, strSelection)
        bolModelSaved = frmSelection.IsModelSaved
        InitModelle_Selektion("SEL_" & ModelKod, strSelection)
        If bolResult Then
            ' A result with number 0 but some selection text is looked up under the name -1;
            ' otherwise the text is dropped.
            If intSelection = 0 And strSelection <> "" Then
                intSelection = -1
            Else
                strSelection = ""
            End If
            Dim i As Integer
            For i = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                If bsiModel_Selektion.ItemLinks(i).Item.Name.ToString() = intSelection.ToString() Then
                    Exit For
                End If
            Next
            If i = bsiModel_Selektion.ItemLinks.Count Then
                Selection_Changed(bsiModel_Selektion.ItemLinks(0), Nothing)
            ElseIf intSelection <> -1 AndAlso intSelectionAlt = intSelection AndAlso Not bolModelSaved Then
                bsiModel_Selektion.Name = bsiModel_Selektion.ItemLinks(i).Item.Name
                bsiModel_Selektion.Tag = bsiModel_Selektion.ItemLinks(i).Item.Tag
                bsiModel_Selektion.Caption = bsiModel_Selektion.ItemLinks(i).Item.Caption
            Else
                Selection_Changed(bsiModel_Selektion.ItemLinks(i), Nothing)
            End If
        End If
        ' The dialog is disposed whether or not it returned a result.
        frmSelection.Dispose()
    End Sub

    ''' <summary>
    ''' A combined model needs both a saved column model and a saved selection model (numbers above
    ''' 0); otherwise a message is shown and nothing opens.
    ''' </summary>
    Private Sub KombiModelle_Show()
        Dim i, intKombiAlt As Integer
        Dim intKombi As Integer = CInt(IIf(IsNumeric(bsiKombiModell.Name), bsiKombiModell.Name, 0))
        Dim intModel As Integer = CInt(IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0))
        Dim intSelection As Integer = CInt(IIf(IsNumeric(bsiModel_Selektion.Name), bsiModel_Selektion.Name, 0))
        If intModel <= 0 Then
            C_MssgBox.Meldung("IN-GL-22", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If intSelection <= 0 Then
            C_MssgBox.Meldung("FE-GL-52", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        intKombiAlt = intKombi
        Dim stmLayout As Stream = New MemoryStream
        gcIZ.MainView.SaveLayoutToStream(stmLayout, DevExpress.Utils.OptionsLayoutBase.FullLayout)
        Dim frmModels As New F_ModelsDX
        ' The data passed here is "model|subtotal" without a grouping part, together with the
        ' current column-model and selection numbers.
        frmModels.Run("KOMBI_" & ModelKod, gvIZ.Tag & "|" & bsiZwischenSumme.Tag, intKombi, stmLayout, Nothing, intModel, intSelection)
        InitKombiModelle("KOMBI_" & ModelKod)
        For i = 0 To bsiKombiModell.ItemLinks.Count - 1
            If bsiKombiModell.ItemLinks(i).Item.Name.ToString() = intKombi.ToString() Then
                Exit For
            End If
        Next
        If i = bsiKombiModell.ItemLinks.Count Then
            KombiModel_Changed(bsiKombiModell.ItemLinks(0), Nothing)
            Exit Sub
        End If
        If intKombi <> -1 AndAlso intKombiAlt = intKombi Then
            bsiKombiModell.Caption = bsiKombiModell.ItemLinks(i).Item.Caption
            bsiKombiModell.Tag = bsiKombiModell.ItemLinks(i).Item.Tag
            bsiKombiModell.Name = bsiKombiModell.ItemLinks(i).Item.Name
            Exit Sub
        End If
        KombiModel_Changed(bsiKombiModell.ItemLinks(i), Nothing)
    End Sub

    ''' <summary>
    ''' Every export button shares this handler; the clicked item is passed on so that c_grid.Export
    ''' can choose the format.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXML.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToImage.ItemClick, bbiExportToText.ItemClick
        c_grid.Export(gcIZ, gvIZ, e.Item)
    End Sub

    ''' <summary>
    ''' Hides the column-customization and remove-column entries in the column header menu. Together
    ''' with AllowQuickHideColumns = False in loaddx, this means the menu and quick-hide cannot
    ''' remove columns.
    ''' </summary>
    Private Sub gvIZ_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        If e.MenuType = GridMenuType.Column Then
            Dim mnuColumn As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
            For i As Integer = 0 To mnuColumn.Items.Count - 1
                Select Case mnuColumn.Items(i).Tag
                    Case GridStringId.MenuColumnColumnCustomization
                        mnuColumn.Items(i).Visible = False
                    Case GridStringId.MenuColumnRemoveColumn
                        mnuColumn.Items(i).Visible = False
                End Select
            Next
        End If
    End Sub

End Class
