' Loads and switches the saved column, selection and combination models that drive the IZ tree
' view and its grids, and handles export and reset of the main grid. The column model is loaded
' into gvIZ, and also into gvIZ2 when SelFieldID is nonzero; filter and conditional-formatting
' options from the XML config are applied afterwards. Each model dialog follows the same path:
' save the current grid layouts to memory streams, run the dialog, rebuild the ribbon submenu,
' then find the previously active model again. Each submenu item keeps the model ID in its Name
' and mirrors the chosen entry's Caption, Tag and Name.
Imports System.IO
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports LanreTo
Imports CalneRio
Imports DorlaVex
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.Utils
Imports CyvaTra

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub loaddx()
        ' Read before anything is cleared; only the exact config value "1" turns conditional
        ' formatting on, and the flag is applied to both grids at the end.
        Dim bolShowFormatingConditionItem As Boolean = C_XML.IniXmlConfigGridKey("ConditionalFormatting", C_SharedData.IniFilePath) = "1"

        'Remove the conditional formatting rule that is defined in form design.
        gvIZ.FormatConditions.Clear()
        gvIZ.FormatRules.Clear()
        ' Any exception while loading the model is swallowed, so the grids keep their current
        ' layout and the filter settings below are still applied.
        Try
            ' The view Tag is captured before the model load and written back only when the load
            ' succeeds.
            Dim strGridViewTag As String = If(IsNothing(gvIZ.Tag), "", gvIZ.Tag.ToString)
            Dim strGridViewTag2 As String = ""
            Dim bolLoadRes As Boolean
            If SelFieldID = 0 Then
                bolLoadRes = New C_DxModel().GridModelLoad(gcIZ, bsiModel_Spalten.Name)
            Else
                gvIZ2.FormatConditions.Clear()
                gvIZ2.FormatRules.Clear()
                strGridViewTag2 = If(IsNothing(gvIZ2.Tag), "", gvIZ2.Tag.ToString)
                Dim bolGridView2 As Boolean = False
                Dim intModelID As Integer
                ' The ID is parsed as an integer before it is put into the SQL text. MODEL holds a
                ' pipe-separated string whose third part is compared with gvIZ2's Tag, matching
                ' the tree|grid|grid2|subtotal string built in Modelle_Show; for example "a|b|X"
                ' with gvIZ2.Tag "X" includes the second grid.
                If bsiModel_Spalten.Name <> "" AndAlso Integer.TryParse(bsiModel_Spalten.Name, intModelID) Then
                    Dim dt As DataTable = C_Data.Table("SELECT MODEL FROM MODELS WHERE ID = " & intModelID.ToString)
                    If dt.Rows.Count > 0 Then
                        Dim ModelTagTag As String() = Split(dt.Rows(0)("MODEL").ToString, "|")
                        If UBound(ModelTagTag) >= 2 Then
                            bolGridView2 = ModelTagTag(2) = strGridViewTag2
                        End If
                    End If
                    dt = Nothing
                End If
                ' gcIZ2 is passed only when the stored model was saved for the same second-grid
                ' tag; otherwise Nothing is passed and the second grid is not loaded from the
                ' model.
                bolLoadRes = New C_DxModel().GridModelLoad(gcIZ,
                             If(bolGridView2, gcIZ2, Nothing), bsiModel_Spalten.Name, False)
            End If

            If bolLoadRes Then
                gvIZ.OptionsMenu.EnableColumnMenu = True
                gvIZ.OptionsCustomization.AllowQuickHideColumns = False
                gvIZ.OptionsSelection.MultiSelect = True
                gvIZ.Tag = strGridViewTag
                If SelFieldID <> 0 Then
                    gvIZ2.OptionsMenu.EnableColumnMenu = True
                    gvIZ2.OptionsCustomization.AllowQuickHideColumns = False
                    gvIZ2.OptionsSelection.MultiSelect = True
                    gvIZ2.Tag = strGridViewTag2
                End If
            End If
        Catch ex As Exception
        End Try
        ' Any value other than "Visual", including a missing key, gives the text display style.
        Dim bolFilterVisStyle As Boolean = C_XML.IniXmlConfigGridKey("FilterDisplayStyle", C_SharedData.IniFilePath) = "Visual"
        If bolFilterVisStyle Then
            gvIZ.OptionsView.FilterCriteriaDisplayStyle = FilterCriteriaDisplayStyle.Visual
        Else
            gvIZ.OptionsView.FilterCriteriaDisplayStyle = FilterCriteriaDisplayStyle.Text
        End If
        ' An empty or unknown value falls back to the visual filter editor.
        Dim strFilterViewMode As String = C_XML.IniXmlConfigGridKey("FilterViewMode", C_SharedData.IniFilePath)
        If strFilterViewMode = "VisualAndText" Then
            gvIZ.OptionsFilter.DefaultFilterEditorView = FilterEditorViewMode.VisualAndText
        ElseIf strFilterViewMode = "Text" Then
            gvIZ.OptionsFilter.DefaultFilterEditorView = FilterEditorViewMode.Text
        Else
            gvIZ.OptionsFilter.DefaultFilterEditorView = FilterEditorViewMode.Visual
        End If
        ' One flag controls both the formatting menu entry and whether format rules are stored
        ' with the layout.
        gvIZ.OptionsMenu.ShowConditionalFormattingItem = bolShowFormatingConditionItem
        gvIZ.OptionsLayout.StoreFormatRules = bolShowFormatingConditionItem
        If Not bolShowFormatingConditionItem Then
            'Remove the conditional formatting rule that is defined in From Load event.
            gvIZ.FormatConditions.Clear()
            gvIZ.FormatRules.Clear()
        End If
        ' The second grid gets the same filter and formatting settings, but only when it is in
        ' use.
        If SelFieldID <> 0 Then
            If bolFilterVisStyle Then
                gvIZ2.OptionsView.FilterCriteriaDisplayStyle = FilterCriteriaDisplayStyle.Visual
            Else
                gvIZ2.OptionsView.FilterCriteriaDisplayStyle = FilterCriteriaDisplayStyle.Text
            End If
            If strFilterViewMode = "VisualAndText" Then
                gvIZ2.OptionsFilter.DefaultFilterEditorView = FilterEditorViewMode.VisualAndText
            ElseIf strFilterViewMode = "Text" Then
                gvIZ2.OptionsFilter.DefaultFilterEditorView = FilterEditorViewMode.Text
            Else
                gvIZ2.OptionsFilter.DefaultFilterEditorView = FilterEditorViewMode.Visual
            End If
            gvIZ2.OptionsMenu.ShowConditionalFormattingItem = bolShowFormatingConditionItem
            gvIZ2.OptionsLayout.StoreFormatRules = bolShowFormatingConditionItem
            If Not bolShowFormatingConditionItem Then
                'Remove the conditional formatting rule that is defined in From Load event.
                gvIZ2.FormatConditions.Clear()
                gvIZ2.FormatRules.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The ribbon click overload both resets the combination model and refreshes the tree.
    ''' </summary>
    Private Sub Selection_Changed(sender As Object, e As ItemClickEventArgs)
        Selection_Changed(sender, e, True, True)
    End Sub
    Private Sub Selection_Changed(sender As Object, e As ItemClickEventArgs, bolChangeKombi As Boolean, bolRefreshGrid As Boolean)
        ' Internal callers pass an ItemLink as sender and Nothing as e, so sender.Item is resolved
        ' late-bound; both branches copy the same three properties.
        If e Is Nothing Then
            bsiModel_Selektion.Caption = sender.Item.Caption
            bsiModel_Selektion.Tag = sender.Item.Tag
            bsiModel_Selektion.Name = sender.Item.Name
        Else
            bsiModel_Selektion.Caption = e.Item.Caption
            bsiModel_Selektion.Tag = e.Item.Tag
            bsiModel_Selektion.Name = e.Item.Name
        End If
        ' A new selection always switches the combination model to the first entry in its submenu.
        If bolChangeKombi Then KombiModel_Changed(bsiKombiModell.ItemLinks.Item(0), Nothing)
        ' The tree is refreshed only while the form is visible, so calls made before it is shown
        ' change the captions only.
        If bolRefreshGrid And Me.Visible Then RefreshTreeView(True)
    End Sub

    Private Sub Modelle_Show()
        ' A non-numeric Name, such as an empty one, is treated as model 0.
        Dim UserModel_Last As Integer = IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0)
        Dim MainModel_Last As Integer = UserModel_Last
        ' Full layouts of the current grids go to the dialog in memory; the second stream stays
        ' Nothing when SelFieldID is 0.
        Dim oMainStream As Stream = New MemoryStream()
        gcIZ.MainView.SaveLayoutToStream(oMainStream, OptionsLayoutBase.FullLayout)
        Dim oSecStream As Stream = Nothing
        If SelFieldID <> 0 Then
            oSecStream = New MemoryStream()
            gcIZ2.MainView.SaveLayoutToStream(oSecStream, OptionsLayoutBase.FullLayout)
        End If
        ' The tag string puts gvIZ2's Tag third, which is the part loaddx compares against.
        Call New F_ModelsDX().Run("VIEW_" & ModelKod, tlIZ.Tag & "|" & gvIZ.Tag & "|" & gvIZ2.Tag & "|" & bsiZwischenSumme.Tag, UserModel_Last, oMainStream, oSecStream, 0, 0)
        InitModelle_Spalten("VIEW_" & ModelKod)

        Dim Find_Index = 0
        ' Linear search by Name text; for example, with last model 5 and links named "3" and "5",
        ' it stops at index 1, and with no match it ends at Count.
        Do Until Find_Index = bsiModel_Spalten.ItemLinks.Count
            If bsiModel_Spalten.ItemLinks(Find_Index).Item.Name.ToString = UserModel_Last.ToString Then Exit Do
            Find_Index += 1
        Loop
        ' If the previous model no longer exists, the first submenu entry is activated instead.
        If Find_Index = bsiModel_Spalten.ItemLinks.Count Then
            Model_Changed(bsiModel_Spalten.ItemLinks.Item(0), Nothing)
        Else
            ' When the same model is found, only its caption, tag and name are restored, without
            ' calling Model_Changed.
            If UserModel_Last <> -1 AndAlso MainModel_Last = UserModel_Last Then
                bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(Find_Index).Item.Caption
                bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(Find_Index).Item.Tag
                bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(Find_Index).Item.Name
            Else
                Model_Changed(bsiModel_Spalten.ItemLinks(Find_Index), Nothing)
            End If
        End If
    End Sub

    Private Sub Selection_Show()
        Dim SelModel_Last As Integer
        Dim SelModellTag As String
        ' A non-numeric Name means no saved selection model, so ID 0 and an empty tag are sent to
        ' the dialog.
        If IsNumeric(bsiModel_Selektion.Name) Then
            SelModel_Last = bsiModel_Selektion.Name
            SelModellTag = bsiModel_Selektion.Tag
        Else
            SelModel_Last = 0
            SelModellTag = ""
        End If
        Dim SelModel_LastCheck = SelModel_Last
        Dim frmSel As New F_Selection()
        ' IsModelSaved is read right after the dialog returns and before frmSel is disposed.
        Dim Res = frmSel.Run(TypIZ, "SEL_" & ModelKod, SelModel_Last, SelModellTag)
        Dim bolNewModelCheck As Boolean = frmSel.IsModelSaved
        InitModelle_Selektion("SEL_" & ModelKod, SelModellTag)
        If Res Then
            ' An ID of 0 with a non-empty tag is looked up as the link named "-1"; otherwise the
            ' tag is cleared before the search.
            If SelModel_Last = 0 And SelModellTag <> "" Then
                SelModel_Last = -1
            Else
                SelModellTag = ""
            End If
            Dim Find_Index = 0
            Do Until Find_Index = bsiModel_Selektion.ItemLinks.Count
                If bsiModel_Selektion.ItemLinks(Find_Index).Item.Name.ToString = SelModel_Last.ToString Then Exit Do
                Find_Index += 1
            Loop
            ' If no link matches, the first entry becomes the active selection.
            If Find_Index = bsiModel_Selektion.ItemLinks.Count Then
                Selection_Changed(bsiModel_Selektion.ItemLinks.Item(0), Nothing)
            ElseIf SelModel_Last <> -1 AndAlso SelModel_LastCheck = SelModel_Last AndAlso Not bolNewModelCheck Then
                bsiModel_Selektion.Name = bsiModel_Selektion.ItemLinks(Find_Index).Item.Name
                bsiModel_Selektion.Tag = bsiModel_Selektion.ItemLinks(Find_Index).Item.Tag
                bsiModel_Selektion.Caption = bsiModel_Selektion.ItemLinks(Find_Index).Item.Caption
            Else
                Selection_Changed(bsiModel_Selektion.ItemLinks(Find_Index), Nothing)
            End If
        End If

        ' Disposed only after its IsModelSaved state has been read.
        frmSel.Dispose()
    End Sub

    Private Sub KombiModelle_Show()
        Dim KombiModel_Last As Integer = IIf(IsNumeric(bsiKombiModell.Name), bsiKombiModell.Name, 0)
        Dim UserModel_Last As Integer = IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0)
        Dim SelModel_Last As Integer = IIf(IsNumeric(bsiModel_Selektion.Name), bsiModel_Selektion.Name, 0)
        ' A combination model needs both a column model and a selection model with positive IDs;
        ' otherwise a message is shown and no dialog opens.
        If UserModel_Last <= 0 Then
            C_MssgBox.Meldung("IN-GL-22", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        ElseIf SelModel_Last <= 0 Then
            C_MssgBox.Meldung("FE-GL-52", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        Dim KombiModel_LastCheck = KombiModel_Last
        Dim oMainStream As Stream = New MemoryStream()
        gcIZ.MainView.SaveLayoutToStream(oMainStream, OptionsLayoutBase.FullLayout)
        Dim oSecStream As Stream = Nothing
        If SelFieldID <> 0 Then
            oSecStream = New MemoryStream()
            gcIZ2.MainView.SaveLayoutToStream(oSecStream, OptionsLayoutBase.FullLayout)
        End If
        ' Unlike the column dialog, the current column and selection model IDs are passed so the
        ' combination can refer to them.
        Call New F_ModelsDX().Run("KOMBI_" & ModelKod, tlIZ.Tag & "|" & gvIZ.Tag & "|" & gvIZ2.Tag & "|" & bsiZwischenSumme.Tag, KombiModel_Last, oMainStream, oSecStream, UserModel_Last, SelModel_Last)
        InitKombiModelle("KOMBI_" & ModelKod)

        Dim Find_Index = 0
        Do Until Find_Index = bsiKombiModell.ItemLinks.Count
            If bsiKombiModell.ItemLinks(Find_Index).Item.Name.ToString = KombiModel_Last.ToString Then Exit Do
            Find_Index += 1
        Loop
        ' Same re-selection rule as Modelle_Show: fall back to the first entry, restore the
        ' display only for an unchanged ID, otherwise fire KombiModel_Changed.
        If Find_Index = bsiKombiModell.ItemLinks.Count Then
            KombiModel_Changed(bsiKombiModell.ItemLinks.Item(0), Nothing)
        Else
            If KombiModel_Last <> -1 AndAlso KombiModel_LastCheck = KombiModel_Last Then
                bsiKombiModell.Caption = bsiKombiModell.ItemLinks(Find_Index).Item.Caption
                bsiKombiModell.Tag = bsiKombiModell.ItemLinks(Find_Index).Item.Tag
                bsiKombiModell.Name = bsiKombiModell.ItemLinks(Find_Index).Item.Name
            Else
                KombiModel_Changed(bsiKombiModell.ItemLinks(Find_Index), Nothing)
            End If
        End If
    End Sub
    '''<summary>
    '''event bbiTvSpalten_ItemClick occurs upon clicking the button Spalten for changing the cells visible in Iz view
    '''</summary>
    Private Sub bbiTvSpalten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiTreeViewSpalten.ItemClick
        ' tlIZ.Tag holds tree column IDs separated by semicolons, for example "3;7;12" giving 3, 7
        ' and 12; an empty Tag gives an empty list.
        Dim arrTvSpaltenInhalt As New ArrayList()
        Dim arrParm As String() = Split(tlIZ.Tag, ";")
        If arrParm(0) <> "" Then
            For i = 0 To UBound(arrParm)
                arrTvSpaltenInhalt.Add(Convert.ToInt32(arrParm(i)))
            Next
        End If
        Dim frm = New CalneRio.F_ColumnSelect()
        ' The same list object is passed to the dialog and then read back, so the dialog's edits
        ' to it are what gets stored.
        Dim Res = frm.Run(Me.TypIZ, arrTvSpaltenInhalt, cbMain, bbiTreeViewSpalten.Caption, "")
        If Res Then
            tlIZ.Tag = ""
            For i = 0 To arrTvSpaltenInhalt.Count - 1
                ' Rebuilds the Tag from the list, adding a separator only after the first entry,
                ' so [3, 7] becomes "3;7".
                tlIZ.Tag &= IIf(tlIZ.Tag = "", "", ";") & arrTvSpaltenInhalt(i)
            Next
            RefreshTreeView(True)
        End If
        frm.Dispose()
    End Sub
    Private Sub bbiCancel_ItemClick(sender As Object, e As ItemClickEventArgs)

        Me.Close()
    End Sub


    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToImage.ItemClick, bbiExportToText.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXML.ItemClick, bbiExportToXLSX.ItemClick
        ' Only the main grid is exported; the clicked ribbon item is passed along to choose the
        ' format.
        c_grid.Export(Me.gcIZ, Me.gvIZ, e.Item)
    End Sub
    '''<summary>
    '''event bbiResetDXconfig_ItemClick occurs upon clicking the button Zurücksetzen in the Ribbon group Spalten for resetting the devexpress config
    '''</summary>
    Private Sub bbiResetDXconfig_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiResetDXconfig.ItemClick
        ' Only a Yes answer resets; any other answer leaves the grid unchanged.
        Select Case C_MssgBox.Meldung("SI-GL-03", ucMssgBoxTyp.YesNoQuestion, "", "")
            Case MsgBoxResult.Yes
                ' Only gvIZ is reset; gvIZ2 keeps its grouping, filters and sorting.
                Me.gvIZ.ClearGrouping()
                Me.gvIZ.ClearColumnsFilter()
                Me.gvIZ.ClearSorting()
                Me.gvIZ.ClearSelection()
                Me.gvIZ.ClearColumnErrors()
                Me.gvIZ.ClearDocument()

                ' Confirms the reset after all clear calls have run.
                C_MssgBox.Meldung("IN-GL-01", ucMssgBoxTyp.Information, "", "")
        End Select
    End Sub

End Class
