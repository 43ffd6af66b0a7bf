' A user control that lists the notes of one task as tiles and lets the user add, edit and delete
' them. LoadData stores the task id, fetches the notes through C_AufgabeNG.LoadNotizen, binds them
' to the grid and refocuses a given note. Each successful add, edit or delete reloads through
' LoadData and then raises NotizenChanged. The stored task id is shared state: while it is zero or
' less, adding is disabled and no empty-state hint is drawn. Tile text is shortened only for
' display, so the bound items keep the full note.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Tile
Imports LanviVo
Imports CalneRio

Public Class ucAufgabeNGNotizen
    Inherits XtraUserControl

    ''' <summary>
    ''' Raised only after a successful add, edit or delete, and only once the list has been
    ''' reloaded, so handlers already see the new state.
    ''' </summary>
    Public Event NotizenChanged(ByVal sender As Object, ByVal e As EventArgs)

#Region "Texte$"
    Private _txtCount As String = "Notizen$"
    Private _txtNew As String = "Neue Notiz$"
    Private _txtEdit As String = "Notiz bearbeiten$"
    Private _txtNotiz As String = "Notiz$"
    Private _txtEmpty As String = "Noch keine Notizen – + klicken$"
#End Region

#Region "Konstanten$"
    ''' <summary>
    ''' Length limit handed to the input dialog; unlike the two tile limits below, it restricts what
    ''' can be entered, not just what is shown.
    ''' </summary>
    Private Const MAX_LENGTH As Integer = 2000
    Private Const MAX_TILE_TEXT As Integer = 500      ' DB-Text in Kachel
    Private Const MAX_TILE_LINES As Integer = 8      ' max Zeilen in Kachel
#End Region

#Region "_fields"
    Private _idAufgabe As Integer = 0
    Private _items As List(Of AufgabeNGNotizItem) = New List(Of AufgabeNGNotizItem)
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        If Not Me.DesignMode Then
            ' Icons aus Ressource$
            btnAdd.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage("actions_add")
            ' First throws when no context button has this name, so these names must match the
            ' designer and the Select Case in tvMain_ContextButtonClick.
            GetContextButton("cbEdit").ImageOptionsCollection.ItemNormal.SvgImage = C_AufgabeNGImages.GetImage("actions_edit")
            GetContextButton("cbDelete").ImageOptionsCollection.ItemNormal.SvgImage = C_AufgabeNGImages.GetImage("actions_trash")

            ' Farben wie im Aufgaben-Listview: via DXSkinColors
            lblCount.Appearance.ForeColor = DXSkinColors.ForeColors.DisabledText    ' ControlTextDisabled im Grid
            tvMain.TileTemplate(0).Appearance.Normal.ForeColor = DXSkinColors.ForeColors.DisabledText ' HeadColDisable
            tvMain.TileTemplate(0).Appearance.Normal.Options.UseForeColor = True
        End If
    End Sub

    Private Function GetContextButton(ByVal pName As String) As ContextButton
        Return CType(tvMain.ContextButtons.Cast(Of ContextItem).First(Function(x) x.Name = pName), ContextButton)
    End Function

#Region "Laden$"
    ''' <summary>
    ''' When no loaded note has the id pFocusId, which is the usual case for the default 0, the
    ''' focus is left where the grid puts it.
    ''' </summary>
    Public Sub LoadData(ByVal pIdAufgabe As Integer, Optional ByVal pFocusId As Integer = 0)
        _idAufgabe = pIdAufgabe
        _items = C_AufgabeNG.LoadNotizen(pIdAufgabe)

        gcMain.DataSource = _items
        lblCount.Text = String.Format("{0} {1}", _items.Count, _txtCount)

        ' Mirrors the guard at the start of AddNotiz.
        btnAdd.Enabled = (_idAufgabe > 0)

        ' Aktiven Satz selektieren (nach Add/Edit)
        Dim idx = _items.FindIndex(Function(x) x.Id = pFocusId)
        ' FindIndex gives a list position, and GetRowHandle turns it into the view's row handle
        ' before focusing.
        If idx >= 0 Then tvMain.FocusedRowHandle = tvMain.GetRowHandle(idx)
    End Sub

    Private ReadOnly Property FocusedItem() As AufgabeNGNotizItem
        Get
            Return TryCast(tvMain.GetFocusedRow(), AufgabeNGNotizItem)
        End Get
    End Property
#End Region

#Region "Kachel-Text auf max. 500 begrenzen$"
    Private Sub tvMain_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles tvMain.CustomColumnDisplayText
        If e.Column IsNot colNotiz OrElse e.Value Is Nothing Then Return

        Dim txt As String = e.Value.ToString()

        ' max. 8 Zeilen – auf CRLF$ (Windows) UND LF$ (Unix) prüfen
        Dim lines() As String = txt.Split(New String() {Constants.vbCrLf, vbLf}, StringSplitOptions.None)
        Dim lineCut As Boolean = False
        If lines.Length > MAX_TILE_LINES Then
            ' Example: a 10-line note gives 10 parts, and the first 8 are joined again with CRLF.
            txt = String.Join(Constants.vbCrLf, lines.Take(MAX_TILE_LINES))
            lineCut = True
        End If

        ' max. 500 Zeichen in der Kachel
        Dim charCut As Boolean = txt.Length > MAX_TILE_TEXT
        ' Applied after the line cut, so few but long lines are still limited: 3 lines of 300
        ' characters (904 with two CRLF) are cut to 500.
        If charCut Then
            txt = txt.Substring(0, MAX_TILE_TEXT)
        End If

        ' A cut text loses trailing blanks and gets " …" appended; an uncut text is shown exactly
        ' as the line checks left it.
        e.DisplayText = If(lineCut OrElse charCut, txt.TrimEnd() & " …", txt)
    End Sub
#End Region

#Region "Erfassen / Bearbeiten / Löschen$"
    ''' <summary>
    ''' Callers read the entered text back from pNotiz when the result is True.
    ''' </summary>
    Private Function ShowInput(ByVal pCaption As String, ByRef pNotiz As String) As Boolean
        Using lFrm As New F_InputBoxRtf
            Return lFrm.Run(pCaption, _txtNotiz, MAX_LENGTH, pNotiz)
        End Using
    End Function

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        AddNotiz()
    End Sub

    Private Sub AddNotiz()
        If _idAufgabe <= 0 Then Return
        Dim lNotiz As String = ""
        If Not ShowInput(_txtNew, lNotiz) Then Return
        ' A new note that is empty or only whitespace is dropped without a message; EditNotiz has
        ' no such check.
        If String.IsNullOrWhiteSpace(lNotiz) Then Return

        Dim lErrText As String = ""
        Dim lNewId As Integer = C_AufgabeNG.AddNotiz(_idAufgabe, lNotiz, lErrText)
        ' A returned id of 0 marks failure; otherwise the new id makes LoadData focus the new
        ' tile.
        If lNewId = 0 Then
            ShowError(lErrText)
        Else
            LoadData(_idAufgabe, lNewId)
            RaiseEvent NotizenChanged(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub EditNotiz(ByVal pItem As AufgabeNGNotizItem)
        If pItem Is Nothing Then Return
        Dim lNotiz As String = pItem.Notiz
        If Not ShowInput(_txtEdit, lNotiz) Then Return

        Dim lErrText As String = ""
        If C_AufgabeNG.UpdateNotiz(pItem, lNotiz, lErrText) Then
            LoadData(_idAufgabe, pItem.Id)
            RaiseEvent NotizenChanged(Me, EventArgs.Empty)
        Else
            ShowError(lErrText)
        End If
    End Sub

    Private Sub DeleteNotiz(ByVal pItem As AufgabeNGNotizItem)
        If pItem Is Nothing Then Return
        ' Deletion goes ahead only when the confirmation message box returns Yes.
        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then Return

        Dim lErrText As String = ""
        If C_AufgabeNG.DeleteNotiz(pItem, lErrText) Then
            ' Focus id 0, since the deleted note is no longer in the list.
            LoadData(_idAufgabe, 0)
            RaiseEvent NotizenChanged(Me, EventArgs.Empty)
        Else
            ShowError(lErrText, "FE-GL-34")
        End If
    End Sub

    ''' <summary>
    ''' The error text goes in braces after a line break following the message code; with empty
    ''' error text nothing is shown at all.
    ''' </summary>
    Private Shared Sub ShowError(ByVal pErrText As String, Optional ByVal pMeldung As String = "FE-G1-14")
        If pErrText <> "" Then C_MssgBox.Meldung(pMeldung & "{" & vbNewLine & pErrText & "}", ucMssgBoxTyp.Critical, "", "")
    End Sub
#End Region

#Region "Kontextmenü$"
    Private Sub tvMain_ContextButtonClick(sender As Object, e As ContextItemClickEventArgs) Handles tvMain.ContextButtonClick
        ' Clicks that do not come from a tile are ignored; a Nothing row is caught by the Nothing
        ' checks in EditNotiz and DeleteNotiz.
        Dim lTile = TryCast(e.DataItem, TileViewItem)
        If lTile Is Nothing Then Return
        Dim lItem = TryCast(tvMain.GetRow(lTile.RowHandle), AufgabeNGNotizItem)

        Select Case e.Item.Name
            Case "cbEdit" : EditNotiz(lItem)
            Case "cbDelete" : DeleteNotiz(lItem)
        End Select
    End Sub

    Private Sub tvMain_ContextButtonCustomize(sender As Object, e As TileViewContextButtonCustomizeEventArgs) Handles tvMain.ContextButtonCustomize
        ' Negative row handles have no data row behind them, so their edit and delete buttons are
        ' hidden.
        If e.RowHandle < 0 Then
            e.Item.Visibility = ContextItemVisibility.Hidden
        End If
    End Sub

    Private Sub tvMain_ItemDoubleClick(sender As Object, e As TileViewItemClickEventArgs) Handles tvMain.ItemDoubleClick
        EditNotiz(TryCast(tvMain.GetRow(e.Item.RowHandle), AufgabeNGNotizItem))
    End Sub
#End Region

#Region "Tastatur$"
    Private Sub gcMain_KeyDown(sender As Object, e As KeyEventArgs) Handles gcMain.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter and Delete act on the focused tile, and the key counts as handled even
                ' when no tile is focused.
                EditNotiz(FocusedItem) : e.Handled = True
            Case Keys.Delete
                DeleteNotiz(FocusedItem) : e.Handled = True
        End Select
    End Sub
#End Region

#Region "Leer-State$"
    Private Sub tvMain_CustomDrawEmptyForeground(sender As Object, e As CustomDrawEventArgs) Handles tvMain.CustomDrawEmptyForeground
        ' Without a task the default empty drawing stays; with a task and no notes the hint is
        ' drawn centered on one line, and Handled suppresses the default drawing.
        If _idAufgabe <= 0 Then Return

        e.Appearance.ForeColor = DXSkinColors.ForeColors.DisabledText    ' ControlTextDisabled im Grid
        e.Appearance.TextOptions.HAlignment = HorzAlignment.Center
        e.Appearance.TextOptions.VAlignment = VertAlignment.Center
        e.Appearance.TextOptions.WordWrap = WordWrap.NoWrap
        e.Appearance.DrawString(e.Cache, _txtEmpty, e.Bounds)
        e.Handled = True
    End Sub
#End Region

End Class
