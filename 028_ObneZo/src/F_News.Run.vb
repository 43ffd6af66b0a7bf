' Lists the current user's news in a tile grid, switched between read and unread items by a
' navigation bar, and shows the focused item's title, text, date range and HTML body beside it.
' Run loads captions and the saved layout, fills the grid and opens the dialog. RefreshGrid
' reloads the rows from a stored procedure and passes the focused row to RefreshData. Marking an
' item read, from the ribbon button or a tile's context button, inserts a row into NEWS_GELESEN
' and reloads the grid. The Tag of tvNews and the field currentRowHandle link the grid events to
' these steps.
Imports System.IO
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports WfpLocCore
Imports LanviVo
Imports DorlaVex

Partial Public Class F_News
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' The layout is saved on every close path, so the next LoadFormDX in Run restores it.
    ''' </summary>
    Private Sub F_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call C_Position.SaveFormDX(Me)
    End Sub

#Region "Declarations"

#End Region

#Region "Form Methods"

    Public Function Run() As Boolean
        ' -----------------------------------------------------------------------
        ' Form anzeigen und Daten holen
        ' -----------------------------------------------------------------------
        Dim cLs As New Collection

        cLs = C_Loc.LoadColString(0, C_Loc.createFilterList(New Integer() {4633, 4634}))
        Call C_Loc.LoadFormStrings(Me)

        Me.nbiRead.Text = cLs.Item("4633")
        Me.nbiUnread.Text = cLs.Item("4634")

        Call UpdateColors()
        ' News laden
        Call RefreshGrid()
        Call EnableButton()

        Call C_Position.LoadFormDX(Me)

        ' bolRun is reset just before the dialog opens, and Run returns whatever it holds after
        ' the dialog closes.
        Me.bolRun = False

        ' Form anzeigen
        Me.ShowDialog()

        Return Me.bolRun

    End Function

    Private Sub RefreshGrid()
        ' -----------------------------------------------------------------------
        ' News anzeigen
        ' -----------------------------------------------------------------------
        Dim strAction As String = "UNREAD"

        ' When no filter item is selected, the comparison is False and the action stays UNREAD.
        If Me.onbFilter.SelectedItem?.Name = Me.nbiRead.Name Then
            strAction = "READ"
        End If

        Dim strQuery As String = "wfp_NEWS_USER_SEL"

        Dim tbl As DataTable
        Dim pars As SqlParameter() = New SqlParameter() {C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindNVarCh("pACTION", 50, strAction)}

        tbl = C_Data.Table(strQuery, pars)
        ' DATUM_INFO is not returned by the procedure. It is added here and filled for each row
        ' below, because RefreshData reads it.
        tbl.Columns.Add("DATUM_INFO")

        For i = 0 To tbl.Rows.Count - 1
            With tbl.Rows(i)
                ' A DBNull value turns into an empty string, so it counts as missing. With both
                ' dates the text reads "dd.MM.yyyy - dd.MM.yyyy". With only one date, that date
                ' alone is shown. With neither, DATUM is used.
                If .Item("DATUM_VON").ToString <> "" AndAlso .Item("DATUM_BIS").ToString <> "" Then
                    .Item("DATUM_INFO") = String.Format("{0:dd.MM.yyyy} - {1:dd.MM.yyyy}", .Item("DATUM_VON"), .Item("DATUM_BIS"))
                ElseIf .Item("DATUM_VON").ToString <> "" Then
                    .Item("DATUM_INFO") = String.Format("{0:dd.MM.yyyy}", .Item("DATUM_VON"))
                ElseIf .Item("DATUM_BIS").ToString <> "" Then
                    .Item("DATUM_INFO") = String.Format("{0:dd.MM.yyyy}", .Item("DATUM_BIS"))
                Else
                    .Item("DATUM_INFO") = String.Format("{0:dd.MM.yyyy}", .Item("DATUM"))
                End If

            End With
        Next

        ' Link auf tvNews_ContextButtonClick umgehen
        Me.tvNews.Tag = True
        ' While Tag is True, tvNews_FocusedRowChanged skips RefreshData during rebinding. The
        ' detail is then loaded once below for whichever row ends up focused.
        Me.gcNews.DataSource = tbl
        Me.tvNews.Tag = False

        If Me.tvNews.FocusedRowHandle >= 0 Then
            Call RefreshData(Me.tvNews.GetFocusedDataRow())
        Else
            Call RefreshData(Nothing)
        End If

    End Sub

    Private Sub RefreshData(ByVal dr As DataRow)
        ' -----------------------------------------------------------------------
        ' Refresh News
        ' -----------------------------------------------------------------------

        If dr Is Nothing Then
            ' NewRow depends on the DataSource being a DataTable, which RefreshGrid sets before
            ' calling here. The unattached row holds only DBNull, so the labels show just a space
            ' and no HTML is loaded.
            dr = CType(Me.gcNews.DataSource, DataTable).NewRow
        End If

        ' Text Labels ausfüllen
        Me.lcTitel.Text = " " & dr.Item("TITEL").ToString
        Me.lcText.Text = " " & dr.Item("TEXT").ToString
        Me.lcDatum.Text = " " & dr.Item("DATUM_INFO").ToString

        ' The editor is cleared first, so an item without HTML_TEXT does not keep the previous
        ' item's body.
        Me.recNews.Text = ""

        If Not IsDBNull(dr.Item("HTML_TEXT")) Then
            ' HTML_TEXT holds the body as bytes, which are loaded as an HTML document.
            Dim ms As New System.IO.MemoryStream(CType(dr("HTML_TEXT"), Byte()))
            Me.recNews.Document.LoadDocument(ms, DevExpress.XtraRichEdit.DocumentFormat.Html)
        End If

    End Sub

    Private Sub EnableButton()

        ' The actions group, which holds mark-as-read, is shown only while the unread filter is
        ' selected.
        Me.rpgAktionen.Visible = Me.onbFilter.SelectedItem?.Name = Me.nbiUnread.Name

    End Sub

    Private Sub SetNewsRead(ByVal IdItem As Integer)
        ' --------------------------------------------------------------
        ' Markiert eine Neuigkeit als gelesen
        ' --------------------------------------------------------------

        If IdItem > 0 Then
            ' The ID and user ID are integers joined directly into the SQL text. The grid is then
            ' reloaded with the current filter.
            C_Data.ExecuteSQL(" INSERT INTO NEWS_GELESEN (ID_NEWS,  ID_USERS, APP ) " &
                              "  OUTPUT INSERTED.ID " &
                              " VALUES (" & IdItem & "," & C_SharedData.ID_User & ", 'NG' )")
            Call Me.RefreshGrid()
        End If

    End Sub

    Private Sub UpdateColors()

    End Sub

#End Region


#Region "BarItem_ItemClick"

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub

    Private Sub bbiMarkAsRead_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMarkAsRead.ItemClick

        ' A negative handle means no data row has focus, so nothing is marked.
        If Me.tvNews.FocusedRowHandle >= 0 Then
            Dim strValue As String = Me.tvNews.GetDataRow(Me.tvNews.FocusedRowHandle).Item("ID").ToString
            Call SetNewsRead(CInt(strValue))
        End If

    End Sub

#End Region

#Region "gcNews"

    Private Sub tileView_ItemCustomize(sender As Object, e As TileViewItemCustomizeEventArgs) Handles tvNews.ItemCustomize

    End Sub

    Private Sub tvNews_ContextButtonCustomize(sender As Object, e As TileViewContextButtonCustomizeEventArgs) Handles tvNews.ContextButtonCustomize

        Dim bolVisible As Boolean

        ' Context buttons are shown only in the unread view, the same rule that EnableButton uses
        ' for the ribbon group.
        bolVisible = (Me.onbFilter.SelectedItem?.Name = Me.nbiUnread.Name)

        e.Item.Visibility = If(bolVisible, ContextItemVisibility.Visible, ContextItemVisibility.Hidden)
        e.Item.AlignmentOptions.Position = ContextItemPosition.Left
        e.Item.AllowGlyphSkinning = DefaultBoolean.True

    End Sub

    Private Sub tvNews_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles tvNews.FocusedRowChanged

        If Not Me.tvNews.Tag = True Then

            ' Content wechseln
            If e.FocusedRowHandle >= 0 Then
                Call RefreshData(Me.tvNews.GetFocusedDataRow())
            Else
                Call RefreshData(Nothing)
            End If
        End If
    End Sub

    Private Sub onbFilter_ItemClick(sender As Object, e As Navigation.NavigationBarItemEventArgs) Handles onbFilter.ItemClick

        Call EnableButton()
        Call RefreshGrid()

    End Sub


    Private Sub tvNews_ContextButtonClick(ByVal sender As Object, ByVal e As ContextItemClickEventArgs) Handles tvNews.ContextButtonClick

        Dim o = e.DataItem

        ' Mark as Read Contextbutton setzt als Gelesen

        If Me.currentRowHandle >= 0 Then
            Dim strValue As String = Me.tvNews.GetDataRow(Me.currentRowHandle).Item("ID").ToString
            Call SetNewsRead(CInt(strValue))
        End If

    End Sub

    Private Sub tvNews_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tvNews.MouseMove

        ' The handle is reset first, so a pointer outside any tile leaves -1 and a later context
        ' click marks nothing.
        Me.currentRowHandle = -1

        Dim hitInfo As TileViewHitInfo = TryCast(Me.tvNews.CalcHitInfo(e.X, e.Y), TileViewHitInfo)
        If hitInfo IsNot Nothing Then

            Me.currentRowHandle = hitInfo.RowHandle
        End If

    End Sub

#End Region


End Class
