' Builds, picks and applies combined models on the main ribbon form; each one pairs a column
' (view) model with a selection model. InitKombiModelle fills the bsiKombiModell submenu from a
' stored procedure. KombiModel_Changed copies a clicked entry onto the submenu and applies both
' parts through Selection_Changed and Model_Changed. KombiModelle_Show opens the model dialog and
' rebuilds the menu afterwards. State travels in item strings: Name holds the combined model ID
' and Tag holds "viewId|selId". loaddx applies the current column model to gvMain and sets
' preview, filter and formatting options from the grid config file.
Imports Microsoft.Data.SqlClient
Imports DevExpress.AIIntegration
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports LanreTo
Imports CalneRio
Imports MidetorNGgen
Imports JaldeRio
Imports MidetorNGrep
Imports CyvaTra

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "KombiModel"
    ''' <summary>
    ''' Rebuilds the submenu for one relation key. A key of the form "KOMBI_HAB_KOMBI_&lt;id&gt;"
    ''' limits the list to that single combined model, queried under the relation "KOMBI_HAB".
    ''' </summary>
    Private Sub InitKombiModelle(strRelation As String)
        Dim bbiItem As BarButtonItem
        Dim KombiModelldef As Integer = 0
        ' The prefix "KOMBI_HAB_KOMBI_" has 16 characters, so Substring(16) returns the ID after
        ' it; for "KOMBI_HAB_KOMBI_42" the result is 42. The string constant is converted to an
        ' Integer by implicit conversion.
        Const Length_HAB_KOMBI As String = "16"

        If strRelation.Contains("KOMBI_HAB_KOMBI_") Then
            KombiModelldef = strRelation.Substring(Length_HAB_KOMBI)
            strRelation = "KOMBI_HAB"
        End If

        ' Old items are disposed and their KombiModel_Changed handler removed before the links are
        ' cleared, so repeated rebuilds do not keep stale items wired to the handler.
        CalneRio.C_Menu.DisposeItems(bsiKombiModell.ItemLinks, AddressOf KombiModel_Changed)

        bsiKombiModell.ItemLinks.Clear()
        'erste Zeile steht für Reset der Modelsteuerung
        bbiItem = New BarButtonItem(rcMain.Manager, ColString("214"))
        AddHandler bbiItem.ItemClick, AddressOf KombiModel_Changed
        bbiItem.Tag = ""
        bbiItem.Name = 0
        bsiKombiModell.AddItem(bbiItem)
        Dim strSelect = "midetor_MODELS_KOMBI_REL_SEL"
        Dim aPDef(2) As SqlParameter
        aPDef(0) = C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User)
        aPDef(1) = C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)
        aPDef(2) = C_Data.ParBindNVarCh("RELATION", 50, strRelation)
        Dim dt As DataTable = C_Data.Table(strSelect, aPDef)
        ' With no requested ID every row becomes an item; otherwise only the row whose ID matches
        ' is added, so the menu holds the reset entry plus at most the matching rows.
        For i As Integer = 0 To dt.Rows.Count - 1
            If KombiModelldef = 0 Then
                ' Global models get the prefix "G: " in their caption.
                bbiItem = New BarButtonItem(rcMain.Manager, IIf(dt.Rows(i).Item("GLOBAL_MODEL").ToString = "1", "G: ", "") & dt.Rows(i).Item("NAME").ToString)
                AddHandler bbiItem.ItemClick, AddressOf KombiModel_Changed
                ' Tag stores "viewId|selId", which KombiModel_Changed splits to locate the column
                ' and selection models.
                bbiItem.Tag = dt.Rows(i).Item("ID_MODELS_VIEW").ToString & "|" & dt.Rows(i).Item("ID_MODELS_SEL").ToString
                bbiItem.Name = dt.Rows(i).Item("ID").ToString
                bbiItem.ImageOptions.SvgImage = bsiKombiModell.ImageOptions.SvgImage
                bsiKombiModell.AddItem(bbiItem)
            ElseIf dt.Rows(i).Item("ID").ToString = KombiModelldef Then
                bbiItem = New BarButtonItem(rcMain.Manager, IIf(dt.Rows(i).Item("GLOBAL_MODEL").ToString = "1", "G: ", "") & dt.Rows(i).Item("NAME").ToString)
                AddHandler bbiItem.ItemClick, AddressOf KombiModel_Changed
                bbiItem.Tag = dt.Rows(i).Item("ID_MODELS_VIEW").ToString & "|" & dt.Rows(i).Item("ID_MODELS_SEL").ToString
                bbiItem.Name = dt.Rows(i).Item("ID").ToString
                bbiItem.ImageOptions.SvgImage = bsiKombiModell.ImageOptions.SvgImage
                bsiKombiModell.AddItem(bbiItem)
            End If

        Next
        dt = Nothing

    End Sub
    ''' <summary>
    ''' Called by a menu click or directly with a BarItemLink and no event args; sender.Item is
    ''' late-bound in the second case.
    ''' </summary>
    Private Sub KombiModel_Changed(sender As Object, e As ItemClickEventArgs)

        If e Is Nothing Then
            bsiKombiModell.Caption = sender.Item.Caption
            bsiKombiModell.Tag = sender.Item.Tag
            bsiKombiModell.Name = sender.Item.Name

        Else

            bsiKombiModell.Caption = e.Item.Caption
            bsiKombiModell.Tag = e.Item.Tag
            bsiKombiModell.Name = e.Item.Name
        End If
        ' The ID is forced through Val and CLng, so only a number reaches the SQL text; Name "12"
        ' gives "=012", and a non-numeric Name gives "=00".
        Dim Kombidt As DataTable = C_Data.Table("SELECT MODELS_SEL.NAME SEL_NAME, MODELS_SEL.MODEL AS SEL_MODEL, MODELS_VIEW.NAME VIEW_NAME, MODELS_VIEW.MODEL AS VIEW_MODEL " &
                    "  FROM MODELS_KOMBI " &
                    "  LEFT JOIN MODELS  MODELS_SEL ON MODELS_SEL.ID = MODELS_KOMBI.ID_MODELS_SEL " &
                    "  LEFT JOIN MODELS  MODELS_VIEW ON MODELS_VIEW.ID = MODELS_KOMBI.ID_MODELS_VIEW " &
                    " WHERE MODELS_KOMBI.ID =0" & CLng(Val(bsiKombiModell.Name)))

        ' When no combined model row is found, only the submenu's caption, Tag and Name change;
        ' the column and selection models stay as they were.
        If Kombidt.Rows.Count > 0 Then
            Dim arrSplit() As String = Split(bsiKombiModell.Tag, "|")

            bsiModel_Spalten.Caption = Kombidt.Rows(0).Item("VIEW_NAME").ToString
            bsiModel_Spalten.Tag = Kombidt.Rows(0).Item("VIEW_MODEL").ToString
            ' Name of each submenu receives the model ID from the Tag, while its Tag receives the
            ' model content from the query.
            bsiModel_Spalten.Name = CType(arrSplit(0), String)

            bsiModel_Selektion.Caption = Kombidt.Rows(0).Item("SEL_NAME").ToString
            bsiModel_Selektion.Tag = Kombidt.Rows(0).Item("SEL_MODEL").ToString
            bsiModel_Selektion.Name = CType(arrSplit(1), String)

            ' The selection model is applied only if an item with that ID still exists in the
            ' selection submenu; otherwise it is skipped silently.
            If arrSplit(1) <> "" Then
                'Prüfung ob Model_Selktion noch vorhanden ist
                Dim i As Integer = 0
                For i = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                    If bsiModel_Selektion.ItemLinks(i).Item.Name.ToString = arrSplit(1) Then
                        Selection_Changed(bsiModel_Selektion.ItemLinks(i), Nothing, False, False)
                        Exit For
                    End If

                Next

            End If
            ' The column model is applied after the selection model, also only when its item still
            ' exists.
            If arrSplit(0) <> "" Then
                'Prüfung ob Model_Spalten noch vorhanden ist

                Dim i As Integer = 0
                For i = 0 To bsiModel_Spalten.ItemLinks.Count - 1
                    If bsiModel_Spalten.ItemLinks(i).Item.Name.ToString = arrSplit(0) Then
                        Model_Changed(bsiModel_Spalten.ItemLinks(i), Nothing, False)
                        Exit For
                    End If

                Next
            End If
        End If


    End Sub

    Private Sub bbiKombiModel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiKombiModel.ItemClick
        KombiModelle_Show()
    End Sub

    Private Sub KombiModelle_Show()
        Dim i As Integer
        ' IIf evaluates both branches; the numeric check decides which value is used, and a
        ' non-numeric Name yields 0.
        Dim ModellIdMain As Integer = IIf(IsNumeric(bsiKombiModell.Name), bsiKombiModell.Name, 0)
        Dim ModellIdListe As Integer = IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0)

        Dim ModellIdSel As Integer = IIf(IsNumeric(bsiModel_Selektion.Name), bsiModel_Selektion.Name, 0)

        ' A combined model can only be edited when both a column model and a selection model are
        ' active.
        If ModellIdListe <= 0 Then
            C_MssgBox.Meldung("IN-GL-22", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        If ModellIdSel <= 0 Then
            C_MssgBox.Meldung("FE-GL-52", ucMssgBoxTyp.Critical, "", "")

            Exit Sub
        End If

        ' Keeps the ID from before the dialog; ModellIdMain differs from it afterwards only if Run
        ' changed it.
        Dim actModellId As Integer = ModellIdMain
        Dim currLayout As System.IO.Stream = New System.IO.MemoryStream
        gcLV.MainView.SaveLayoutToStream(currLayout, OptionsLayoutBase.FullLayout)
        Dim strColumns As String = ""

        For i = 0 To gvMain.Columns.Count - 1
            If gvMain.Columns(i).Visible Then

                ' Column Tags carry the column ID after the first "_": a Tag "C_17" gives 17, and
                ' visible columns are joined as "17;23;5".
                strColumns &= IIf(strColumns = "", "", ";") & Convert.ToInt32(Mid(gvMain.Columns(i).Tag, InStr(gvMain.Columns(i).Tag, "_") + 1))
            End If
        Next
        Dim f As New CalneRio.F_ModelsDX

        ' The current layout is passed only when at least one column is visible; the dialog is
        ' disposed right after Run returns.
        f.Run("KOMBI_" & tlSelNodeKey, strColumns, ModellIdMain _
              , IIf(strColumns = "", Nothing, currLayout), Nothing _
              , ModellIdListe, ModellIdSel)

        f.Dispose()


        InitKombiModelle("KOMBI_" & tlSelNodeKey)
        ' When no item matches, the loop ends with i equal to the link count; with 3 links and no
        ' match, i is 3.
        For i = 0 To bsiKombiModell.ItemLinks.Count - 1
            If bsiKombiModell.ItemLinks(i).Item.Name.ToString = ModellIdMain.ToString Then
                Exit For

            End If
        Next


        ' The previous combined model no longer exists, so the reset entry at index 0 is applied.
        If i = bsiKombiModell.ItemLinks.Count Then
            KombiModel_Changed(bsiKombiModell.ItemLinks(0), Nothing)
            Exit Sub
        End If

        ' Same ID as before: only caption, Tag and Name are refreshed, without reapplying the
        ' models; a changed ID, or -1, applies the entry in full.
        If Not ModellIdMain = -1 AndAlso actModellId = ModellIdMain Then
            bsiKombiModell.Caption = bsiKombiModell.ItemLinks(i).Item.Caption
            bsiKombiModell.Tag = bsiKombiModell.ItemLinks(i).Item.Tag
            bsiKombiModell.Name = bsiKombiModell.ItemLinks(i).Item.Name

        Else
            KombiModel_Changed(bsiKombiModell.ItemLinks(i), Nothing)

        End If
    End Sub

    ''' <summary>
    ''' Returns an empty MyList when the model has no row; loaddx shows the preview only when the
    ''' Tag of the result is not empty.
    ''' </summary>
    Private Function LoadPreviewRowModel(ModelId As String) As MyList

        Dim rMyList As New MyList("", 0)

        ' The ID goes through Val and CLng in the same way as in KombiModel_Changed, so only a
        ' number reaches the SQL text.
        Dim dt As DataTable = C_Data.Table("SELECT MODEL_PREVIEWROW, PREVIEWROW_FORMAT FROM MODELS WHERE ID =0" & CLng(Val(ModelId)))
        If dt.Rows.Count > 0 Then
            rMyList = New MyList(dt.Rows(0).Item("PREVIEWROW_FORMAT").ToString, "0" & ModelId, dt.Rows(0).Item("MODEL_PREVIEWROW").ToString)
        End If
        dt = Nothing
        Return rMyList

    End Function

    Private Sub loaddx()

        ' MultiSelect is saved because the model load below can change it; the value is restored
        ' after the preview setup.
        Dim mltGrid As Boolean = gvMain.OptionsSelection.MultiSelect
        ' Conditional formatting is enabled only when the grid config key holds "1".
        Dim FormatRules As Boolean = C_XML.IniXmlConfigGridKey("ConditionalFormatting", C_SharedData.IniFilePath) = "1"
        gvMain.OptionsMenu.ShowConditionalFormattingItem = FormatRules
        gvMain.OptionsLayout.StoreFormatRules = FormatRules
        gvMain.FormatConditions.Clear()
        gvMain.FormatRules.Clear()
        gvMain.OptionsView.ShowPreview = False
        Dim selstr As String = ""
        For i As Integer = 0 To gvMain.Columns.Count - 1
            selstr &= "," & Mid(gvMain.Columns(i).Tag, InStr(gvMain.Columns(i).Tag, "_") + 1)
        Next

        Try
            Dim oC_DxModel As New C_DxModel
            ' Loads the column model whose ID is held in bsiModel_Spalten.Name into the grid.
            oC_DxModel.GridModelLoad(gcLV, bsiModel_Spalten.Name)

            Dim selstring As String = ""
            For i As Integer = 0 To gvMain.Columns.Count - 1
                selstring &= "," & Mid(gvMain.Columns(i).Tag, InStr(gvMain.Columns(i).Tag, "_") + 1)
            Next



            ' For each grid column, finds the cbMain column with the same ID and copies its
            ' caption and format; a grid column without a match keeps its settings.
            For c As Integer = gvMain.Columns.Count - 1 To 0 Step -1
                Dim c_ID As Integer = Mid(gvMain.Columns(c).Tag, InStr(gvMain.Columns(c).Tag, "_") + 1)

                For i As Integer = 0 To cbMain.Columns.Count - 1
                    If c_ID = cbMain.Columns(i).ColumnID Then
                        ' Name "0" means no column model is active, so every movable column is
                        ' made visible.
                        If bsiModel_Spalten.Name = "0" And gvMain.Columns(c).OptionsColumn.AllowMove Then

                            gvMain.Columns(c).Visible = True

                        End If

                        gvMain.Columns(c).OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains

                        gvMain.Columns(c).Caption = cbMain.Columns(i).Caption

                        Dim strFormat As String = ""


                        ' strFormat is the format string handed to GetColumn and then applied to
                        ' the column.
                        C_Gen.GetColumn(C_Gen.TypGen(tlSelNodeKey), c_ID, False, False, strFormat)
                        ' Progress bar columns keep their editor and are not formatted.
                        If gvMain.Columns(c).ColumnEdit IsNot Nothing AndAlso gvMain.Columns(c).ColumnEdit.GetType().Name = "RepositoryItemProgressBar" Then
                            Exit For
                        End If
                        C_GridDX.gvColumnFormat(gvMain.Columns(c), strFormat)
                        Exit For
                    End If

                Next

            Next
            gvMain.OptionsCustomization.AllowQuickHideColumns = False
        Catch ex As Exception
            ' Any failure while loading or mapping falls back to ResetModel; the preview and
            ' filter settings below still run.
            ResetModel()
        End Try
        bbiPreviewSpalten.Tag = LoadPreviewRowModel(bsiModel_Spalten.Name)
        If CType(bbiPreviewSpalten.Tag, MyList).Tag <> "" Then
            ' The preview is bound to the ID field, and OnPreviewColumnChanged fills its content.
            gvMain.PreviewFieldName = "ID"
            gvMain.OptionsView.ShowPreview = True
            gvMain.OptionsView.AutoCalcPreviewLineCount = True

            OnPreviewColumnChanged()
        End If


        gvMain.OptionsSelection.MultiSelect = mltGrid

        If C_XML.IniXmlConfigGridKey("FilterDisplayStyle", C_SharedData.IniFilePath) = "Visual" Then
            gvMain.OptionsView.FilterCriteriaDisplayStyle = DevExpress.XtraEditors.FilterCriteriaDisplayStyle.Visual
        Else
            gvMain.OptionsView.FilterCriteriaDisplayStyle = DevExpress.XtraEditors.FilterCriteriaDisplayStyle.Default
        End If

        ' Any value other than "VisualAndText" or "Text" selects the visual filter editor.
        Dim fViewMode As String = C_XML.IniXmlConfigGridKey("FilterViewMode", C_SharedData.IniFilePath)
        If fViewMode = "VisualAndText" Then
            gvMain.OptionsFilter.DefaultFilterEditorView = DevExpress.XtraEditors.FilterEditorViewMode.VisualAndText
        ElseIf fViewMode = "Text" Then
            gvMain.OptionsFilter.DefaultFilterEditorView = DevExpress.XtraEditors.FilterEditorViewMode.Text
        Else
            gvMain.OptionsFilter.DefaultFilterEditorView = DevExpress.XtraEditors.FilterEditorViewMode.Visual
        End If

        ' The formatting options are set again after the model load, and when the setting is off
        ' the rules are cleared, so a loaded layout cannot leave rules active.
        gvMain.OptionsMenu.ShowConditionalFormattingItem = FormatRules
        gvMain.OptionsLayout.StoreFormatRules = FormatRules
        If Not FormatRules Then
            gvMain.FormatConditions.Clear()
            gvMain.FormatRules.Clear()
        End If
    End Sub


#End Region


End Class
