' Handles the date range pickers (Von/Bis) and the column and selection model menus of the form.
' FormatDatePicker sets up an editor for an interval code; each edit of Von or Bis runs
' CheckDatumBIS or CheckDatumVON to keep Bis from falling before Von, with the editor's Tag used
' as a flag so the two handlers do not trigger each other. SetTransportDatumLieferung then widens
' the range to whole weeks, working weeks or months and hands it to ucTa. The model menus are
' filled from stored procedure rows, and choosing one stores its pipe-separated Tag on the
' submenu. When the form is visible, the tree and both grids are then reloaded. Modelle_Show
' passes the current grid layouts to the model manager, then rebuilds the menu and selects the
' model again.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout.Utils
Imports CalbeTra
Imports CalbeTra.c_format
Imports Data = DorlaVex.C_Data

Partial Public Class F_BRIRIVO_TA_Assistant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Datum-Einstellung"

    ''' <summary>
    ''' pTyp picks the display: "WW" and "AW" keep UseMaskAsDisplayFormat False so the custom
    ''' DateWeekFormatter in DisplayFormat is shown, "MM" switches to a year view with mask "Y", and
    ''' any other code uses the day mask "d" as display.
    ''' </summary>
    Private Sub FormatDatePicker(pTyp As String, pDateField As BarEditItem, pIsDateVon As Boolean)
        Dim sREF As RepositoryItemDateEdit = pDateField.Edit
        'vistaClendar for Control
        sREF.VistaCalendarViewStyle = VistaCalendarViewStyle.Default
        sREF.Mask.UseMaskAsDisplayFormat = False
        sREF.Mask.EditMask = "d"
        sREF.ShowWeekNumbers = True

        If pTyp = "WW" Then
            sREF.DisplayFormat.Format = New DateWeekFormatter
            sREF.DisplayFormat.FormatType = FormatType.Custom
            sREF.DisplayFormat.FormatString = "yyyy-ww"
        ElseIf pTyp = "AW" Then
            sREF.DisplayFormat.Format = New DateWeekFormatter
            sREF.DisplayFormat.FormatType = FormatType.Custom
            sREF.DisplayFormat.FormatString = "yyyy-aw"
        ElseIf pTyp = "MM" Then
            sREF.Mask.EditMask = "Y"
            sREF.Mask.UseMaskAsDisplayFormat = True
            sREF.VistaCalendarViewStyle = VistaCalendarViewStyle.YearView

        Else
            sREF.Mask.EditMask = "d"
            sREF.Mask.UseMaskAsDisplayFormat = True
            sREF.VistaCalendarViewStyle = VistaCalendarViewStyle.Default
        End If
        ' Only the Von picker gets a start value; for AssistentType "BM" it starts seven days
        ' ahead, otherwise today, the same default CheckDatumBIS uses when Von is empty.
        If pIsDateVon Then
            If AssistentType = "BM" Then
                pDateField.EditValue = Now.AddDays(7)
            Else
                pDateField.EditValue = Now
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps Bis at or after Von. Setting beiDatumBis.Tag to True first makes
    ''' beiDatumBis_EditValueChanged skip CheckDatumVON while Bis is written here, so the handlers
    ''' do not bounce back and forth.
    ''' </summary>
    Private Sub CheckDatumBIS()

        Dim mDatumVon As Date = If(beiDatumVon.EditValue Is Nothing, If(AssistentType = "BM", Now.AddDays(7), Now), beiDatumVon.EditValue)
        Dim mDateVonFirstDay As Date = GetFirstDayOfWeek(mDatumVon)
        beiDatumBis.Tag = True
        ' Week modes compare the week starts returned by GetFirstDayOfWeek, so a Bis earlier in
        ' the same week as Von is accepted. Example WW, not BM: Bis empty or in an earlier week,
        ' so Bis becomes Von's week start plus 7, one week later; for BM the offset is 0, so Bis
        ' is Von's own week start.
        If bsiDatumInterval.Tag = "WW" Then
            Dim mDayOffset = If(AssistentType = "BM", 0, 7)
            If beiDatumBis.EditValue Is Nothing Then
                beiDatumBis.EditValue = mDateVonFirstDay.AddDays(mDayOffset)
            ElseIf GetFirstDayOfWeek(beiDatumBis.EditValue) < mDateVonFirstDay Then
                beiDatumBis.EditValue = mDateVonFirstDay.AddDays(mDayOffset)
            End If
        ElseIf bsiDatumInterval.Tag = "AW" Then
            ' Working-week mode uses an offset of 5 days instead of 7 from Von's week start, and
            ' again 0 for BM.
            Dim mDayOffset = If(AssistentType = "BM", 0, 5)
            If beiDatumBis.EditValue Is Nothing Then
                beiDatumBis.EditValue = mDateVonFirstDay.AddDays(mDayOffset)
            ElseIf GetFirstDayOfWeek(beiDatumBis.EditValue) < mDateVonFirstDay Then
                beiDatumBis.EditValue = mDateVonFirstDay.AddDays(mDayOffset)
            End If
        Else
            ' Day and month modes compare the full dates; a missing or earlier Bis is set equal to
            ' Von.
            If beiDatumBis.EditValue Is Nothing OrElse CDate(beiDatumBis.EditValue) < mDatumVon Then beiDatumBis.EditValue = mDatumVon
        End If
        beiDatumBis.Tag = False
    End Sub
    ''' <summary>
    ''' Mirror of CheckDatumBIS: keeps Von at or before Bis, with beiDatumVon.Tag as the flag that
    ''' keeps beiDatumVon_EditValueChanged from calling back.
    ''' </summary>
    Private Sub CheckDatumVON()
        ' An empty Bis is refilled from Von the same way CheckDatumBIS does it.
        If beiDatumBis.EditValue Is Nothing Then
            CheckDatumBIS()
            Exit Sub
        End If
        beiDatumVon.Tag = True
        Dim mDatumBis As Date = CDate(beiDatumBis.EditValue)
        Dim mDateBISFirstDay As Date = GetFirstDayOfWeek(beiDatumBis.EditValue)
        ' Example WW: Von empty and Bis on a Friday, so Von becomes the week start of the date
        ' seven days earlier, the week before Bis. If Von lies in a later week than Bis, it is
        ' moved to Bis's week start minus 7.
        If bsiDatumInterval.Tag = "WW" Then
            If beiDatumVon.EditValue Is Nothing Then
                beiDatumVon.EditValue = GetFirstDayOfWeek(mDatumBis.AddDays(-7))
            ElseIf GetFirstDayOfWeek(beiDatumVon.EditValue) > mDateBISFirstDay Then
                beiDatumVon.EditValue = mDateBISFirstDay.AddDays(-7)
            End If
        ElseIf bsiDatumInterval.Tag = "AW" Then
            If beiDatumVon.EditValue Is Nothing Then
                beiDatumVon.EditValue = GetFirstDayOfWeek(mDatumBis.AddDays(-5))
            ElseIf GetFirstDayOfWeek(beiDatumVon.EditValue) > mDateBISFirstDay Then
                beiDatumVon.EditValue = mDateBISFirstDay.AddDays(-5)
            End If
        Else
            ' Day and month modes: a missing Von, or one after Bis, is set equal to Bis.
            If beiDatumVon.EditValue Is Nothing OrElse CDate(beiDatumVon.EditValue) > mDatumBis Then beiDatumVon.EditValue = mDatumBis
        End If
        beiDatumVon.Tag = False
    End Sub

    ''' <summary>
    ''' The range check runs only for edits not made by CheckDatumVON; the delivery range is
    ''' recalculated after every change, including those made by the check methods.
    ''' </summary>
    Private Sub beiDatumVon_EditValueChanged(sender As Object, e As EventArgs) Handles beiDatumVon.EditValueChanged
        If beiDatumVon.Tag = False Then
            CheckDatumBIS()
        End If
        SetTransportDatumLieferung()
    End Sub

    Private Sub beiDatumBis_EditValueChanged(sender As Object, e As EventArgs) Handles beiDatumBis.EditValueChanged
        If beiDatumBis.Tag = False Then
            CheckDatumVON()
        End If
        SetTransportDatumLieferung()
    End Sub


    ''' <summary>
    ''' Clears the ucTa delivery range when no interval code is set or the interval item is hidden.
    ''' Otherwise it widens Von and Bis to full periods of the active code and stores them.
    ''' </summary>
    Private Sub SetTransportDatumLieferung()
        If bsiDatumInterval.Tag = "" Or bsiDatumInterval.Visibility = BarItemVisibility.Never Then
            ucTa.DatumLieferVon = Nothing
            ucTa.DatumLieferBis = Nothing
        Else
            Dim mDateVon As Date = beiDatumVon.EditValue
            Dim mDateBis As Date = beiDatumBis.EditValue
            If bsiDatumInterval.Tag = "WW" Then
                mDateVon = GetFirstDayOfWeek(mDateVon)
                mDateBis = GetLastDayOfWeek(mDateBis)
            ElseIf bsiDatumInterval.Tag = "AW" Then
                mDateVon = GetFirstDayOfWeek(mDateVon)
                mDateBis = GetLastDayOfWorkingWeek(mDateBis)
            ElseIf bsiDatumInterval.Tag = "D" Then
                'Nutzt das mDateVon und mDateBis so wie sie sind 
            Else
                ' Any code other than WW, AW and D is treated as months. Example: Von 14 March and
                ' Bis 2 April give 1 March to the last day of April, DaysInMonth supplying 30.
                mDateVon = New DateTime(mDateVon.Year, mDateVon.Month, 1)
                mDateBis = New DateTime(mDateBis.Year, mDateBis.Month, DateTime.DaysInMonth(mDateBis.Year, mDateBis.Month))
            End If

            ' Von is cut to midnight; Bis becomes the next day minus one minute, so 30 April turns
            ' into 30 April 23:59.
            ucTa.DatumLieferVon = New DateTime(mDateVon.Year, mDateVon.Month, mDateVon.Day, 0, 0, 0)
            ucTa.DatumLieferBis = New DateTime(mDateBis.Year, mDateBis.Month, mDateBis.Day).AddDays(1).AddMinutes(-1)
        End If
    End Sub

    ''' <summary>
    ''' The range is recalculated first so that ucTa.SetAbfuhrdatum works with the values now shown
    ''' in the pickers.
    ''' </summary>
    Private Sub bbiAbfuhrDatumSetzen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbfuhrDatumSetzen.ItemClick
        SetTransportDatumLieferung()
        ucTa.SetAbfuhrdatum()
    End Sub


#End Region


#Region "Modelle laden"

    ''' <summary>
    ''' Rebuilds the column model menu. The old items are disposed with their Model_Changed handler
    ''' before the links are cleared. The first entry opens model management and has an empty Tag
    ''' and Name 0; each row from midetor_MODELS_REL_SEL for the user, ACL and relation adds a
    ''' button whose Tag holds the MODEL string and whose Name holds the row ID.
    ''' </summary>
    Private Sub InitModelle_Spalten(strRelation As String)
        CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf Model_Changed)

        bsiModel_Spalten.ItemLinks.Clear()

        'Bearbeiten --------------------------------------
        Dim rsButton As New BarButtonItem(rcMain.Manager, ColString("214")) 'Modellverwaltung
        AddHandler rsButton.ItemClick, AddressOf Model_Changed
        rsButton.Tag = ""
        rsButton.Name = 0
        bsiModel_Spalten.AddItem(rsButton)

        'andere Modelle -------------------
        Dim dtRes As DataTable
        Dim SQL = "midetor_MODELS_REL_SEL"
        Dim myPara() As Microsoft.Data.SqlClient.SqlParameter = {Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User),
                                                  Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                                                  Data.ParBindNVarCh("RELATION", 70, strRelation)}
        dtRes = Data.Table(SQL, myPara)
        For i As Integer = 0 To dtRes.Rows.Count - 1
            rsButton = New BarButtonItem(rcMain.Manager, dtRes.Rows(i)("NAME").ToString)
            AddHandler rsButton.ItemClick, AddressOf Model_Changed
            rsButton.Tag = dtRes.Rows(i)("MODEL").ToString
            rsButton.Name = dtRes.Rows(i)("ID").ToString
            bsiModel_Spalten.AddItem(rsButton)
        Next
        dtRes = Nothing
    End Sub
    ''' <summary>
    ''' Same menu build as InitModelle_Spalten, wired to Selection_Changed. A non-empty
    ''' SelektionWhere adds a preset entry with Name "-1" whose Tag is that text.
    ''' </summary>
    Private Sub InitModelle_Selektion(strRelation As String, SelektionWhere As String)

        CalneRio.C_Menu.DisposeItems(bsiModel_Selektion.ItemLinks, AddressOf Selection_Changed)

        bsiModel_Selektion.ItemLinks.Clear()
        Dim rsButton As New BarButtonItem(rcMain.Manager, ColString("215")) 'Modellverwaltung
        AddHandler rsButton.ItemClick, AddressOf Selection_Changed
        rsButton.Tag = ""
        rsButton.Name = 0
        bsiModel_Selektion.AddItem(rsButton)

        If SelektionWhere <> "" Then
            rsButton = New BarButtonItem(rcMain.Manager, ColString("1277")) 'Preset: Fehlende Amalgame
            AddHandler rsButton.ItemClick, AddressOf Selection_Changed
            rsButton.Tag = SelektionWhere
            rsButton.Name = "-1"
            bsiModel_Selektion.AddItem(rsButton)
        End If

        'andere Modelle -------------------
        Dim dtRes As DataTable
        Dim SQL = "midetor_MODELS_REL_SEL"
        Dim myPara() As Microsoft.Data.SqlClient.SqlParameter = {Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User),
                                                  Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL),
                                                  Data.ParBindNVarCh("RELATION", 70, strRelation)}
        dtRes = Data.Table(SQL, myPara)
        For i As Integer = 0 To dtRes.Rows.Count - 1
            rsButton = New BarButtonItem(rcMain.Manager, dtRes.Rows(i)("NAME").ToString)
            AddHandler rsButton.ItemClick, AddressOf Selection_Changed
            rsButton.Tag = dtRes.Rows(i)("MODEL").ToString
            rsButton.Name = dtRes.Rows(i)("ID").ToString
            bsiModel_Selektion.AddItem(rsButton)
        Next
        dtRes = Nothing
    End Sub
    ''' <summary>
    ''' Works both for a menu click, where e carries the item, and for direct calls with a
    ''' BarItemLink as sender and e Nothing. The chosen caption, Tag and Name are copied onto
    ''' bsiModel_Spalten, which is where the rest of the form reads the current model from.
    ''' </summary>
    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)

        If e Is Nothing Then
            bsiModel_Spalten.Caption = sender.Item.Caption
            bsiModel_Spalten.Tag = sender.Item.Tag
            bsiModel_Spalten.Name = sender.Item.Name
        Else
            bsiModel_Spalten.Caption = e.Item.Caption
            bsiModel_Spalten.Tag = e.Item.Tag
            bsiModel_Spalten.Name = e.Item.Name
        End If

        Dim Props() As String = Split(bsiModel_Spalten.Tag, "|")
        ' ReDim Preserve pads the split to four entries so missing parts are Nothing. Example: Tag
        ' "A|B" gives {"A","B",Nothing,Nothing}, and the delivery interval becomes 0.
        ReDim Preserve Props(3)

        tlIZ.Tag = Props(0) 'CLASS-ASS
        gvData.Tag = Props(1) ' col11|col31|col-11
        Dim mLieferInterval As Integer = If(Props(2) Is Nothing, 0, Props(2))
        ' Props(2) is matched against the Name of each interval item; the first match is applied
        ' through LieferInterval_Changed, the same entry point a click on that item uses.
        For i As Integer = 0 To bsiDatumInterval.ItemLinks.Count - 1
            If bsiDatumInterval.ItemLinks(i).Item.Name = mLieferInterval Then
                LieferInterval_Changed(bsiDatumInterval.ItemLinks(i), Nothing)
                Exit For
            End If
        Next
        ' Calls made while the form is hidden only store the model; the tree and grids load later.
        If Me.Visible Then
            RefreshTreeView()
            loaddx()
        End If
    End Sub

    ''' <summary>
    ''' The same model is applied to the main grid, passed as the first GridModelLoad argument, and
    ''' to the ucTa transport grid, passed as the second.
    ''' </summary>
    Private Sub loaddx()
        loaddxGrid(gcData, True)
        loaddxGrid(ucTa.gcTransAuft, False)
    End Sub

    ''' <summary>
    ''' The ini key ConditionalFormatting must be "1" to show the formatting menu and store format
    ''' rules; existing rules are cleared before the model layout loads.
    ''' </summary>
    Private Sub loaddxGrid(gcMain As DevExpress.XtraGrid.GridControl, isMain As Boolean)
        Dim myMainView As GridView = gcMain.MainView

        Dim ConditionalFormatting = (CyvaTra.C_XML.IniXmlConfigGridKey("ConditionalFormatting", LanviVo.C_SharedData.IniFilePath) = "1")
        myMainView.OptionsMenu.ShowConditionalFormattingItem = ConditionalFormatting
        myMainView.OptionsLayout.StoreFormatRules = ConditionalFormatting 'bei True werden die Einstellungen diese Views im Standard-Layout gespeichert
        myMainView.FormatConditions.Clear()
        myMainView.FormatRules.Clear()

        Try
            ' The view Tag is saved and restored after a successful load, keeping the column
            ' string Model_Changed put there.
            Dim myOV As String = If(IsNothing(myMainView.Tag), "", myMainView.Tag.ToString)
            Dim myGMC As New LanreTo.C_DxModel
            If myGMC.GridModelLoad(If(isMain, gcMain, Nothing), If(isMain, Nothing, gcMain), bsiModel_Spalten.Name, False) Then
                myMainView.OptionsMenu.EnableColumnMenu = True
                myMainView.OptionsCustomization.AllowQuickHideColumns = False
                myMainView.OptionsSelection.MultiSelect = True
                myMainView.Tag = myOV
            End If
        Catch ex As Exception

        End Try

        ' Set again after loading because the loaded layout can overwrite these options.
        myMainView.OptionsMenu.ShowConditionalFormattingItem = ConditionalFormatting
        myMainView.OptionsLayout.StoreFormatRules = ConditionalFormatting 'bei True werden die Einstellungen diese Views im Standard-Layout gespeichert

        If CyvaTra.C_XML.IniXmlConfigGridKey("FilterDisplayStyle", LanviVo.C_SharedData.IniFilePath) = "Visual" Then
            myMainView.OptionsView.FilterCriteriaDisplayStyle = FilterCriteriaDisplayStyle.Visual
        Else
            myMainView.OptionsView.FilterCriteriaDisplayStyle = FilterCriteriaDisplayStyle.Text
        End If

        ' Any FilterViewMode other than "VisualAndText" or "Text" falls back to the visual editor.
        Dim FilterMode = CyvaTra.C_XML.IniXmlConfigGridKey("FilterViewMode", LanviVo.C_SharedData.IniFilePath)
        If FilterMode = "VisualAndText" Then
            myMainView.OptionsFilter.DefaultFilterEditorView = FilterEditorViewMode.VisualAndText
        ElseIf FilterMode = "Text" Then
            myMainView.OptionsFilter.DefaultFilterEditorView = FilterEditorViewMode.Text
        Else
            myMainView.OptionsFilter.DefaultFilterEditorView = FilterEditorViewMode.Visual
        End If

    End Sub

    ''' <summary>
    ''' Like Model_Changed for the selection menu, but only the tree is refreshed, and only while
    ''' the form is visible.
    ''' </summary>
    Private Sub Selection_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiModel_Selektion.Caption = sender.Item.Caption
            bsiModel_Selektion.Tag = sender.Item.Tag
            bsiModel_Selektion.Name = sender.Item.Name
        Else
            bsiModel_Selektion.Caption = e.Item.Caption
            bsiModel_Selektion.Tag = e.Item.Tag
            bsiModel_Selektion.Name = e.Item.Name
        End If

        If Me.Visible Then
            RefreshTreeView()
        End If
    End Sub
    ''' <summary>
    ''' A non-numeric model Name counts as 0. Both grid layouts are saved to memory streams and
    ''' passed with the key VIEW_{TypIZ}_{AssistentType} and the string "tree|grid|interval", the
    ''' same order Model_Changed splits.
    ''' </summary>
    Private Sub Modelle_Show()
        Dim IzID As Int32 = IIf(IsNumeric(bsiModel_Spalten.Name), bsiModel_Spalten.Name, 0)
        Dim selIndexOriginal As Integer
        selIndexOriginal = IzID
        'Save Forms View To Stream
        Dim GridStream As Stream = New MemoryStream
        gcData.MainView.SaveLayoutToStream(GridStream, OptionsLayoutBase.FullLayout)
        Dim GridStreamBRIRIVOHead As Stream = New MemoryStream
        ucTa.gvTransAuft.SaveLayoutToStream(GridStreamBRIRIVOHead, OptionsLayoutBase.FullLayout)
        Dim myModels As New CalneRio.F_ModelsDX
        myModels.Run($"VIEW_{TypIZ}_{AssistentType}",
                   tlIZ.Tag & "|" & gvData.Tag & "|" & bsiDatumInterval.Name, IzID, GridStream, GridStreamBRIRIVOHead, 0, 0)
        'Neu laden
        InitModelle_Spalten($"VIEW_{TypIZ}_{AssistentType}")

        Dim i As Int32 = 0
        ' Linear search by ID; i ends equal to Count when no item matches.
        While i <= bsiModel_Spalten.ItemLinks.Count - 1
            If bsiModel_Spalten.ItemLinks(i).Item.Name.ToString = IzID.ToString Then Exit While
            i += 1
        End While
        ' If the previous model is no longer in the menu, the first entry, the management item, is
        ' applied.
        If i = bsiModel_Spalten.ItemLinks.Count Then
            Model_Changed(bsiModel_Spalten.ItemLinks(0), Nothing)
            Exit Sub
        End If

        ' Apart from the -1 case, a model found again only has its caption, Tag and Name
        ' refreshed, without reloading tree or grids.
        If Not IzID = -1 AndAlso selIndexOriginal = IzID Then
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(i).Item.Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(i).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(i).Item.Name
        Else
            Model_Changed(bsiModel_Spalten.ItemLinks(i), Nothing)
        End If

    End Sub

#End Region
End Class
