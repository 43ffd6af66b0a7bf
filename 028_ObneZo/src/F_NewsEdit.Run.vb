' Edits news entries in a modal dialog: Run loads the lookups and the NEWS list into a grid, shows
' the form and reports whether anything was saved. EnableButtons switches the form between browse
' mode and edit mode. Focusing a grid row copies its fields, HTML body and checked targets into
' the editors, and leaving that row is blocked while editing. DataSave validates the editors,
' writes the NEWS row, stores the rich-text body as HTML bytes and syncs NEWS_TARGETS with the
' checked list, then reloads the grid on the saved ID. Entries in the category whose TYP is
' UPD_INFO skip the text and target checks and are refused by SendNotification.
Imports DevExpress.AIIntegration
Imports DevExpress.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Import.Html
Imports DevExpress.XtraRichEdit.Import.Rtf
Imports DevExpress.XtraRichEdit.Mouse
Imports System.ComponentModel
Imports System.IO
Imports System.Linq.Expressions
Imports System.Net.Mime.MediaTypeNames
Imports System.Web
Imports Utilities
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports WfpLocCore
Imports ObneZo.C_News
Imports CalneRio

Partial Public Class F_NewsEdit
     Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents bbiSend As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Its Enabled state always copies bbiSpeichern's in EnableButtons, so it is usable only in
    ''' edit mode.
    ''' </summary>
    Friend WithEvents bbiSpeichernSend As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Hidden unconditionally by Run before the form is shown.
    ''' </summary>
    Friend WithEvents bbiTest As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Plain-text editor whose Value is written to NEWS.TEXT; its ValueCaption also heads the TEXT
    ''' grid column.
    ''' </summary>
    Friend WithEvents ucrText As ObraBex.ucRTF
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Shows the dialog modally and returns bolChange, which only DataSave sets, so the caller
    ''' learns whether at least one save happened; pReadOnly blocks new, edit and delete for the
    ''' whole session.
    ''' </summary>
    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        C_Loc.LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()
        bbiTest.Visibility = BarItemVisibility.Never
        Dim dt As DataTable
        ' Only the first row with TYP UPD_INFO is used; if none exists, IdTNewsKatUpdate keeps its
        ' prior value and the update-info special cases match only that value.
        dt = DorlaVex.C_Data.Table("select ID from T_NEWS_KAT where TYP ='UPD_INFO'")
        If dt.Rows.Count > 0 Then
            IdTNewsKatUpdate = dt.Rows(0)("ID")
        End If
        dt = Nothing
        ' Must be created before EnableButtons, which calls gvMem.SetValue.
        gvMem = New JalviVia.C_GridView_Menu(gvNews)
        ValueData()
        ' Passing 0 loads the grid without focusing any particular news ID.
        RefreshData(0)
        EnableButtons(True)
        ' Column widths are best-fitted only when LoadFormDX returns False.
        If C_Position.LoadFormDX(Me, {gcNews}) = False Then
            gvNews.BestFitColumns()
        End If
        Me.ShowDialog()
        Return bolChange
    End Function

    Private Sub F_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means an edit is pending, so the user is asked whether to save,
        ' discard or stay.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' DataSave calls EnableButtons(True) only on success, so Save still being
                    ' enabled means validation failed and the close is cancelled to keep the
                    ' edits.
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' These run before SaveFormDX, so whatever it saves sees the view without the user's
        ' filters.
        Me.gvNews.ClearColumnsFilter()
        Me.gvNews.FindFilterText = ""
        C_Position.SaveFormDX(Me, {gcNews})
    End Sub
    ''' <summary>
    ''' Value True is browse mode (grid usable, editors locked); False is edit mode (editors open,
    ''' grid navigation and closing disabled).
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (Value), gcForm)
        bbiNeu.Enabled = (Not (bolReadOnly)) And (Value)
        ' Edit and delete also need a focused data row; a negative handle means no row or a
        ' non-data row.
        bbiBearbeiten.Enabled = (Not (bolReadOnly)) And (Value) And (gvNews.FocusedRowHandle >= 0)
        bbiSpeichern.Enabled = (Not (Value))
        bbiSpeichernSend.Enabled = bbiSpeichern.Enabled
        bbiAbbrechen.Enabled = (Not (Value))
        bbiLoschen.Enabled = (Not (bolReadOnly)) And (Value) And (gvNews.FocusedRowHandle >= 0)

        bbiSend.Enabled = bbiBearbeiten.Enabled
        ' bbiClose.Enabled doubles as the browse-mode flag that gv_BeforeLeaveRow reads to allow
        ' or block row changes.
        bbiClose.Enabled = (Value)

        clbTarget.ReadOnly = Value
        recNews.ReadOnly = Value
        gvMem.SetValue(Value)
        If Value Then
            gvNews.Focus()
        End If
    End Sub
    Private Sub ValueData()
        ' Targets marked UNZULASSIG are excluded, so a stored link to such a target has no list
        ' item and stays unchecked when the row is shown.
        clbTarget.DataSource = DorlaVex.C_Data.Table("SELECT ID, isnull(LANG,KURZ) LANG " &
                                " FROM T_NEWS_TARGETS" &
                                " WHERE ISNULL(UNZULASSIG,0) = 0" &
                                " ORDER BY LDNR")
        clbTarget.DisplayMember = "LANG"
        clbTarget.ValueMember = "ID"

        C_Comm.uchSQL(uchKategorie, "SELECT ID, KURZ, LANG, isnull(STANDART,0) _STANDART " &
                      " FROM T_NEWS_KAT" &
                      " WHERE ISNULL(UNZULASSIG,0) = 0" &
                      " ORDER BY LDNR")
        C_Comm.uchSQL(uchLanguage, C_Uni.SQL_Language())
    End Sub
    Private Sub RefreshData(ByVal pSelID As Integer)
        Dim sql As String
        ' HTML_TEXT and TEXT are fetched with the list so focusing a row fills the editors without
        ' a second NEWS query.
        sql = "SELECT NEWS.ID , NEWS.TITEL   ,NEWS.ID_T_NEWS_KAT,T_NEWS_KAT.KURZ T_NEWS_KAT_KURZ, T_NEWS_KAT.LANG T_NEWS_KAT_LANG " &
          " ,NEWS.DATUM_VON, NEWS.DATUM_BIS  ,NEWS.LANGUAGE  ,NEWS.UNZULASSIG  ,NEWS.HTML_TEXT  ,NEWS.TEXT " &
          " FROM NEWS " &
          " LEFT JOIN T_NEWS_KAT ON T_NEWS_KAT.ID = NEWS.ID_T_NEWS_KAT " &
          " ORDER BY NEWS.ID "

        gcNews.DataSource = C_Data.Table(sql)
        With gvNews
            ' Grid headers take their captions from the matching editors; every other column,
            ' including the ID columns, is hidden.
            For iCol = 0 To .Columns.Count - 1
                Select Case gvNews.Columns(iCol).FieldName
                    Case "TITEL"
                        gvNews.Columns(iCol).Caption = uctTitel.ValueCaption
                    Case "T_NEWS_KAT_KURZ"
                        gvNews.Columns(iCol).Caption = uchKategorie.ValueCaption
                    Case "DATUM_VON"
                        gvNews.Columns(iCol).Caption = ucdDatumVon.ValueCaption
                    Case "DATUM_BIS"
                        gvNews.Columns(iCol).Caption = ucdDatumBis.ValueCaption
                    Case "LANGUAGE"
                        gvNews.Columns(iCol).Caption = uchLanguage.ValueCaption
                    Case "UNZULASSIG"
                        gvNews.Columns(iCol).Caption = uccUnzulassig.ValueCaption
                    Case "TEXT"
                        gvNews.Columns(iCol).Caption = ucrText.ValueCaption
                    Case "HTML_TEXT"
                        gvNews.Columns(iCol).Visible = False
                    Case Else
                        gvNews.Columns(iCol).Visible = False
                        If gvNews.Columns(iCol).FieldName.StartsWith("ID") Then
                            gvNews.Columns(iCol).OptionsColumn.ShowInCustomizationForm = False
                        End If
                End Select
            Next
        End With

        gvNews.ClearGrouping()

        ' Forces the columns to exist before the ID column is searched below.
        gcNews.ForceInitialize()
        gvNews.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelID = 0 Then Exit Sub

        Dim rowHandle As Integer
        ' rowHandle is still 0 here, so the search starts at the first row; Integer.MinValue comes
        ' back when the ID is not found.
        rowHandle = gvNews.LocateByDisplayText(rowHandle, gvNews.Columns("ID"), pSelID)
        If rowHandle <> Integer.MinValue Then
            ' Refocusing the same handle raises no FocusedRowChanged, so the handler is called
            ' directly to reload the editors from the refreshed data.
            If gvNews.FocusedRowHandle = rowHandle Then
                grid_FocusedRowChanged(Nothing, Nothing)
            Else
                gvNews.FocusedRowHandle = rowHandle
            End If
        End If
    End Sub
    Private Function DataSave() As Integer
        ' On a failed check the function returns 0 without calling EnableButtons, so the form
        ' stays in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcControls) = False Then Return Nothing
        Dim bolUpdateMeldung As Boolean
        ' Prefixing "0" turns an empty ValueID into 0 and leaves e.g. "7" as 7, so the comparison
        ' never fails on an empty selection.
        bolUpdateMeldung = ((CInt("0" & uchKategorie.ValueID) = IdTNewsKatUpdate))
        If bolUpdateMeldung = False Then
            ' Outside the update-info category, a body is required in either the plain-text or the
            ' rich-text editor, and at least one target must be checked.
            If (ucrText.Value = "") And (recNews.Text = "") Then
                C_MssgBox.Meldung("FE-GL-49{" & ColString("4233") & "/" & ucrText.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
                ucrText.Focus()
                Return False
            End If
            Dim bolAx As Boolean = False
            For i As Integer = 0 To clbTarget.ItemCount - 1
                If clbTarget.GetItemChecked(i) = True Then
                    bolAx = True
                    Exit For
                End If
            Next
            If bolAx = False Then
                C_MssgBox.Meldung("FE-GL-49{" & gcTarget.Text & "}", ucMssgBoxTyp.Critical, "", "")
                clbTarget.Focus()
                Return False
            End If
        End If

        Dim iId As Integer = 0
        ' bbiNeu_ItemClick sets the Tag to "NEW" and bbiBearbeiten_ItemClick clears it, so iId
        ' stays 0 for a new entry and otherwise takes the focused row's ID; row changes are
        ' blocked while editing, so that is the row being edited.
        If bbiNeu.Tag <> "NEW" Then
            iId = gvNews.GetDataRow(gvNews.FocusedRowHandle).Item("ID").ToString
        End If
        Dim ID As String = CStr(iId)
        ' When iId is 0, the creation columns (ACL, creating user, creation date) get their names;
        ' when editing, their names are empty, and only the change user/date and editor values are
        ' named.
        LanviVo.C_Layout.ExecuteFormatSQL("NEWS", "ID", ID,
                                  {{If(iId = Nothing, "ID_ACL", ""), LanviVo.C_SharedData.ID_ACL},
                                   {If(iId = Nothing, "ID_USERS", ""), LanviVo.C_SharedData.ID_User},
                                   {If(iId = Nothing, "DATUM", ""), "GETDATE()"},
                                   {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
                                   {"DATUM_ANDERUNG", "GETDATE()"},
                                   {"TITEL", uctTitel},
                                   {"TEXT", ucrText},
                                    {"ID_T_NEWS_KAT", uchKategorie},
                                    {"LANGUAGE", uchLanguage.Value},
                                    {"DATUM_VON", ucdDatumVon},
                                    {"DATUM_BIS", ucdDatumBis},
                                    {"UNZULASSIG", uccUnzulassig}})
        ' The HTML and target statements below use iId, so it is re-read from ID after the call.
        iId = CInt(ID)

        Dim stream As New MemoryStream()
        recNews.Document.SaveDocument(stream, DevExpress.XtraRichEdit.DocumentFormat.Html)
        Dim sql As String = "UPDATE NEWS SET HTML_TEXT = @p_ric "
        ' The leading "0" makes e.g. iId 42 produce "WHERE ID = 042", which SQL reads as 42.
        sql &= " WHERE ID = 0" & iId
        ' For the update-info category, Nothing is bound instead of the rich editor's HTML bytes.
        C_Data.ExecuteSQL(sql, C_Data.ParBindVarBinary("@p_ric", If(bolUpdateMeldung, Nothing, (stream.ToArray()))))

        sql = ""
        For ix As Integer = 0 To clbTarget.ItemCount - 1
            If clbTarget.GetItemChecked(ix) = True Then
                ' Builds one derived row per checked target, e.g. iId 42 with targets 3 and 5
                ' gives "SELECT 42 ID_NEWS, 3 ID_T_NEWS_TARGETS UNION ALL SELECT 42 ID_NEWS, 5
                ' ID_T_NEWS_TARGETS".
                sql = sql &
                    If(sql = "", "", " UNION ALL ") &
                    " SELECT " & iId & " ID_NEWS , " & " " & clbTarget.GetItemValue(ix) &
                    " ID_T_NEWS_TARGETS " & " "
            End If
        Next

        If sql = "" Then
            ' With nothing checked (possible only in the update-info category), all target links
            ' of this entry are removed.
            sql = " DELETE FROM NEWS_TARGETS WHERE  ID_NEWS=0" & iId
        Else
            ' The CTE limits the merge target to this entry's links, so WHEN NOT MATCHED BY SOURCE
            ' deletes only its unchecked targets and never other entries' rows; checked targets
            ' not yet linked are inserted.
            sql = " WITH T AS ( SELECT  ID_NEWS , ID_T_NEWS_TARGETS FROM NEWS_TARGETS WHERE ID_NEWS=0" & iId & " ) " &
                " MERGE T AS target" &
                " USING ( " & sql & " ) AS Source " &
                "  ON (target.ID_NEWS = Source.ID_NEWS AND target.ID_T_NEWS_TARGETS = Source.ID_T_NEWS_TARGETS ) " &
                " WHEN NOT MATCHED BY target THEN " &
                " INSERT ( " &
                " ID_NEWS , ID_T_NEWS_TARGETS " &
                ") VALUES ( " &
                " ID_NEWS , ID_T_NEWS_TARGETS " &
                " ) " &
                " WHEN NOT MATCHED BY Source " &
                " THEN " &
                "  DELETE; "
        End If
        C_Data.ExecuteSQL(sql)

        bolChange = True

        EnableButtons(True)
        ' Reloads the grid and refocuses the saved entry, which also reloads the editors through
        ' grid_FocusedRowChanged.
        RefreshData(iId)

        Return iId
    End Function
    ''' <summary>
    ''' pIDs is a comma-separated ID list; each ID is deleted through wfp_NEWS_DEL in its own
    ''' transaction, so a failure rolls back and reports only that ID and the loop goes on; the
    ''' result is False only when the user declines the prompt.
    ''' </summary>
    Private Function DataDelete(ByVal pIDs As String) As Boolean
        DataDelete = True

        Dim x() As String
        Dim i As Integer

        If DataDelete = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                x = Split(pIDs, ",")

                If DataDelete Then
                    For i = 0 To UBound(x)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.Table("wfp_NEWS_DEL",
                                                             {C_Data.ParBindInt32("ID", x(i))}
                                                            )

                            DataDelete = True
                            C_Data.Commit()
                        Catch OleDbEx As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & OleDbEx.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                        End Try
                    Next i
                End If
            Else
                DataDelete = False
            End If
        End If
    End Function

    Private Function SendNotification(IdNews As Integer) As Boolean
        ' Update-info entries are refused with a message instead of being passed to
        ' C_News.SendNotification.
        If (CInt("0" & uchKategorie.ValueID) = IdTNewsKatUpdate) Then
            C_MssgBox.Meldung("FE-GL-37{" & uchKategorie.Value & "}", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        Return C_News.SendNotification(IdNews)
    End Function
#Region "- - - Events - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -"
#Region "- - - Form- und Gridevents - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - "
    Private Sub grid_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvNews.FocusedRowChanged
        ' Editors and target checks are cleared first so nothing from the previous row remains
        ' when a field is NULL or the row has no HTML body.
        recNews.Text = ""
        ucrText.Value = ""
        For ix As Integer = 0 To clbTarget.ItemCount - 1
            clbTarget.SetItemChecked(ix, False)
        Next
        Dim dr As DataRow = gvNews.GetDataRow(gvNews.FocusedRowHandle)
        ' A negative handle (no row or a group row) clears the edit group instead of reading dr.
        If gvNews.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcForm)
            recNews.Text = ""
        Else
            Dim q As MyList

            With dr
                uctTitel.Value = .Item("TITEL").ToString
                ucrText.Value = .Item("TEXT").ToString

                ucdDatumVon.Value = .Item("DATUM_VON")
                ucdDatumBis.Value = .Item("DATUM_BIS")

                q = C_Uni.getLanguagebyKey(.Item("LANGUAGE").ToString)

                If Not q Is Nothing Then
                    uchLanguage.ValueID = q.ID
                    uchLanguage.Value = q.Name
                    uchLanguage.ValueLong = q.Tag
                Else
                    uchLanguage.ValueID = ""
                    uchLanguage.Value = ""
                    uchLanguage.ValueLong = ""
                End If

                uchKategorie.ValueID = .Item("ID_T_NEWS_KAT").ToString
                uchKategorie.Value = .Item("T_NEWS_KAT_KURZ").ToString
                uchKategorie.ValueLong = .Item("T_NEWS_KAT_LANG").ToString
                uccUnzulassig.ValueChecked = .Item("UNZULASSIG")
                If IsDBNull(.Item("HTML_TEXT")) = False Then
                    Dim stream As New MemoryStream(CType(.Item("HTML_TEXT"), Byte()))
                    recNews.Document.LoadDocument(stream, DevExpress.XtraRichEdit.DocumentFormat.Html)
                End If

                ' Targets are matched to list items by ID; a stored target missing from clbTarget
                ' (e.g. marked UNZULASSIG) is silently left out.
                Dim oDS As DataTable = C_Data.Table("SELECT  ID_T_NEWS_TARGETS" &
                                                        " FROM NEWS_TARGETS" &
                                                        " WHERE ID_NEWS=0" & .Item("ID").ToString)
                For Idx As Integer = 0 To oDS.Rows.Count - 1
                    For iSV As Integer = 0 To clbTarget.ItemCount - 1
                        If DirectCast(clbTarget.GetItem(iSV), DataRowView).Row.Item("ID") = oDS.Rows(Idx).Item("ID_T_NEWS_TARGETS") Then
                            clbTarget.SetItemChecked(iSV, True)
                            Exit For
                        End If
                    Next
                Next
                oDS = Nothing
            End With
        End If
        dr = Nothing

        ' Any row change ends edit mode, so focusing another row discards unsaved edits.
        EnableButtons(True)

        OnKategorieValueChanged()
    End Sub
    Private Sub gv_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvNews.BeforeLeaveRow
        ' Row changes are allowed only in browse mode, which keeps the editors bound to the row
        ' being edited.
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub grid_DoubleClick(sender As Object, e As EventArgs) Handles gvNews.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = DirectCast(sender, GridView)
            Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
            ' Hit-testing restricts the double-click to data rows, so clicks on headers or empty
            ' grid space do not start editing.
            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub
    Private Sub grid_RowCountChanged(sender As Object, e As EventArgs) Handles gvNews.RowCountChanged
        ' Reloads the editors after the grid's row count changes, but only while the focused
        ' handle still maps to a data row.
        If Not IsNothing(gvNews.GetDataRow(sender.FocusedRowHandle)) Then
            grid_FocusedRowChanged(gvNews, Nothing)
        End If
    End Sub
#End Region
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ' Only gcControls is cleared; the body editors and target checks are reset separately
        ' below.
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcControls)

        ucrText.Value = ""
        For ix As Integer = 0 To clbTarget.ItemCount - 1
            clbTarget.SetItemChecked(ix, False)
        Next
        recNews.Text = ""

        ' Pre-fills category and language with their defaults, so a new entry starts with the
        ' standard category.
        uchKategorie.ValueFillDefault()
        uchLanguage.ValueFillDefault()

        OnKategorieValueChanged()
        uctTitel.Focus()
    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""

        OnKategorieValueChanged()
        uctTitel.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        DataSave()
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
#End Region
End Class
