' Edits a model's preview-row format, a rich-text template that mixes literal text with merge
' fields for selected columns. Run stores the model id, the column id list and the column config.
' It fills the column list, renders the stored format into the editor and shows the form modally.
' RefreshData turns each <<vN>> or <<cN>> token into a MERGEFIELD through AddFields. Saving writes
' the editor text and the column list back to MODELS. EnableButtons switches between view and edit
' mode, and the Save button's Enabled state is the edit flag the other handlers read.
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Commands
Imports MidetorLocCore
Imports CalbeTra
Imports DorlaVex
Imports LanviVo

Partial Public Class F_PreviewRow
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcDx As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' RefreshColumn must run before RefreshData, because the default format and every AddFields
    ''' lookup read lColumns. ShowDialog blocks until the form closes, so the returned bolChange
    ''' reflects any save made while the dialog was open.
    ''' </summary>
    Public Function Run(ByRef pIdModelByRef As Integer, ByVal pColumnsIds As String, ByRef pCB As ModuleConfig) As Boolean
        ID_Model = pIdModelByRef
        strColumnsIds = pColumnsIds
        cbColumns = pCB

        Call C_Loc.LoadFormStrings(Me, True)
        Dim clsFormAction As New C_FormAction(Me)

        Call clsFormAction.InitCustomActionMenu()

        Call RefreshColumn()
        Call RefreshData()
        Call EnableButtons(True)
        Call C_Position.LoadFormDX(Me)
        Call ShowDialog()

        Run = bolChange

    End Function

    ''' <summary>
    ''' pValue True means view mode: Edit and Close are enabled, Save, Cancel and the editor are
    ''' disabled. pValue False gives the reverse. not_editable is always False here, so Edit simply
    ''' follows pValue.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        Dim not_editable As Boolean

        not_editable = False

        Me.bbiBearbeiten.Enabled = Not not_editable And pValue
        Me.bbiSpeichern.Enabled = Not pValue
        Me.bbiAbbrechen.Enabled = Not pValue
        Me.bbiClose.Enabled = pValue

        Me.recRich.Enabled = Me.bbiSpeichern.Enabled
        If pValue Then Call Me.gcMain.Focus()

    End Sub

    Private Sub RefreshColumn()
        Dim strTMP As ArrayList = New ArrayList
        Dim strArray As List(Of String)
        Dim i As Integer

        ' Empty entries are skipped, so "3;7;" yields ids 3 and 7. Ids with no matching config
        ' column are dropped, and the list keeps the order of strColumnsIds.
        strArray = Split(strColumnsIds, ";").ToList

        For i = 0 To strArray.Count - 1
            If strArray(i) <> "" Then
                Dim intColumnID As Integer = CInt(strArray(i))
                Dim col As ModuleConfigColumn = cbColumns.Columns.Select(Function(c) c).Where(Function(c) c.ColumnID = intColumnID).FirstOrDefault
                If col IsNot Nothing Then
                    Call lColumns.Add(New MyList(col.Caption, col.ColumnID, col.Group, col.GroupSuffix))
                End If
            End If
        Next
        strArray = Nothing

        ' The list box holds the same MyList objects, which lbc_MouseDown casts back when
        ' dragging.
        For i = 0 To lColumns.Count - 1
            Call lbcTextbausteine.Items.Add(lColumns.Item(i))
        Next
    End Sub

    Private Sub RefreshData()
        Dim strSQL As String
        Dim strPREVIEWROW_FORMAT As String = ""
        Dim tmp As System.Text.RegularExpressions.MatchCollection
        Dim r As New System.Text.RegularExpressions.Regex("<<(v|c)\d+>>")
        Dim ar As New ArrayList()
        Dim _old_pos As Integer

        Me.recRich.Document.Text = ""

        ' The id is appended after a literal 0, so id 42 gives "=042", which still compares
        ' numerically as 42.
        strSQL = " SELECT PREVIEWROW_FORMAT FROM MODELS  WHERE MODELS.ID =0" & ID_Model
        With DorlaVex.C_Data.Table(strSQL)
            If .Rows.Count > 0 Then strPREVIEWROW_FORMAT = .Rows(0).Item("PREVIEWROW_FORMAT").ToString
        End With

        ' With no stored format, one value token per column is built and joined by ";". For
        ' example, columns 3 and 7 give "<<v3>>;<<v7>>".
        If strPREVIEWROW_FORMAT = "" Then
            For i As Integer = 0 To lColumns.Count - 1
                strPREVIEWROW_FORMAT = strPREVIEWROW_FORMAT & If(strPREVIEWROW_FORMAT = "", "", ";") & "<<v" & lColumns(i).ID & ">>"
            Next
        End If

        ' Each match is stored as a {start, end} pair. For "A <<v3>> B" the token starts at 2 with
        ' length 6, giving {2, 8}.
        tmp = r.Matches(strPREVIEWROW_FORMAT)

        For i As Integer = 0 To tmp.Count - 1
            ar.Add({tmp(i).Index, tmp(i).Length + tmp(i).Index})
        Next

        _old_pos = 0

        ' A format without any tokens is inserted as plain text, because the loop below would not
        ' run.
        If ar.Count = 0 AndAlso strPREVIEWROW_FORMAT <> "" Then
            Call Me.recRich.Document.InsertText(Me.recRich.Document.CaretPosition, strPREVIEWROW_FORMAT)
        End If

        For i As Integer = 0 To ar.Count - 1

            Dim p1 As Object = ar(i)(0)
            Dim p2 As Object = ar(i)(1)

            ' This is the literal text between the previous token's end and this token's start. It
            ' is inserted before the token's field.
            Dim _tmp As String = strPREVIEWROW_FORMAT.Substring(_old_pos, p1 - _old_pos)
            If (_tmp <> "") Then
                Call Me.recRich.Document.InsertText(Me.recRich.Document.CaretPosition, _tmp)
            End If

            ' Stripping the angle brackets leaves, for example, "v3": the first character picks
            ' the type and the rest is the column id. "v" maps to type 1 and "c" maps to type 2.
            Dim _ss As String = Replace(Replace(strPREVIEWROW_FORMAT.Substring(p1, p2 - p1), ">", ""), "<", "")

            Dim typ As String = Strings.Left(_ss, 1)
            Dim _val As String = _ss.Substring(1)

            AddFields(_val, If(typ = "v", 1, 2), Me.recRich.Document.CaretPosition)

            _old_pos = p2
            ' Text after the last token is added only on the final pass; a stored format with
            ' no tokens at all is inserted whole before this loop.
            If i = ar.Count - 1 Then
                Dim _tmp_1 As String = strPREVIEWROW_FORMAT.Substring(p2)
                If (_tmp_1 <> "") Then
                    Call Me.recRich.Document.InsertText(Me.recRich.Document.CaretPosition, _tmp_1)
                End If
            End If
        Next

        ' Shows field results (the <<Caption>> placeholders) instead of the raw MERGEFIELD codes.
        Call Me.recRich.CreateCommand(RichEditCommandId.ShowAllFieldResults).Execute()
    End Sub

    Private Sub AddFields(ByVal pColumnID As Integer, ByVal pTyp As Integer)
        Call AddFields(pColumnID, pTyp, Me.recRich.Document.CaretPosition)
    End Sub

    Private Function AddFields(ByVal pColumnID As Integer, ByVal pTyp As Integer, ByVal pPosition As DevExpress.XtraRichEdit.API.Native.DocumentPosition) As Integer
        Dim f As DevExpress.XtraRichEdit.API.Native.Field

        Dim colItem As MyList = lColumns.Select(Function(c) c).Where(Function(c) c.ID = pColumnID).FirstOrDefault
        If colItem IsNot Nothing Then
            Select Case pTyp
                Case 1
                    f = Me.recRich.Document.Fields.Create(pPosition, "MERGEFIELD v" & colItem.ID)
                    Call Me.recRich.Document.Replace(f.ResultRange, "<<" & colItem.Name & ">>")
                Case 2
                    f = Me.recRich.Document.Fields.Create(pPosition, "MERGEFIELD c" & colItem.ID)
                    Call Me.recRich.Document.Replace(f.ResultRange, "<<@" & colItem.Name & ">>")
                Case Else
                    f = Me.recRich.Document.Fields.Create(pPosition, "MERGEFIELD c" & colItem.ID)
                    Call Me.recRich.Document.Replace(f.ResultRange, "<<@" & colItem.Name & ">>")
                    f = Me.recRich.Document.Fields.Create(pPosition, "MERGEFIELD v" & colItem.ID)
                    Call Me.recRich.Document.Replace(f.ResultRange, "<<" & colItem.Name & ">>")
            End Select
        End If

        Return pPosition.ToInt
    End Function

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim strTMP_PREVIEWROW_FORMAT As String
        Dim strSQL As String

        ' The text is read while merged-data view is on. The view is then switched off and the
        ' editor cleared, and RefreshData below rebuilds it from the saved row.
        Me.recRich.Options.MailMerge.ViewMergedData = True

        strTMP_PREVIEWROW_FORMAT = Me.recRich.Document.Text

        Me.recRich.Options.MailMerge.ViewMergedData = False
        Me.recRich.Document.Text = ""

        Call Me.recRich.CreateCommand(RichEditCommandId.ShowAllFieldResults).Execute()

        ' A value that is blank after trimming is stored as NULL, and single quotes are doubled. A
        ' NULL format makes the next RefreshData build the default token list.
        strSQL = "UPDATE MODELS SET " &
            " MODEL_PREVIEWROW = " & If(Trim(strColumnsIds) = "", "NULL", "'" & Replace(strColumnsIds, "'", "''") & "'") & ", " &
            "PREVIEWROW_FORMAT=" & If(Trim(strTMP_PREVIEWROW_FORMAT) = "", "NULL", "'" & Replace(strTMP_PREVIEWROW_FORMAT, "'", "''") & "'") &
            " WHERE ID=0" & ID_Model

        Call C_Data.ExecuteSQL(strSQL)

        ' This becomes Run's return value.
        bolChange = True

        Call RefreshData()
        Call EnableButtons(True)

    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloading from the database discards every edit made since Edit was pressed.
        Call RefreshData()
        Call EnableButtons(True)

    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Save being enabled means the form is in edit mode. Yes saves and keeps the form open if
        ' it is still in edit mode afterwards. No discards the edits. Cancel aborts the close.
        If Me.bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    Call Me.bbiSpeichern.PerformClick()
                    If Me.bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    Call Me.bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Reached only when the close goes ahead, so the window layout is stored once per actual
        ' close.
        Call C_Position.SaveFormDX(Me)

    End Sub

    Private Sub lbc_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbcTextbausteine.MouseDown
        Dim item As Integer
        Dim clicked As MyList

        ' Dragging is allowed only in edit mode and only on single clicks.
        If Me.lbcTextbausteine.Items.Count = 0 Or Not bbiSpeichern.Enabled Then Return
        If e.Clicks > 1 Then Return

        Me.customDragDropTarget = True
        ' A press on empty list space gives -1. The drag then carries "0", the id of the empty
        ' placeholder.
        item = CType(sender, DevExpress.XtraEditors.ListBoxControl).IndexFromPoint(New Drawing.Point(e.X, e.Y))

        clicked = New MyList("", 0)
        If item <> -1 Then
            clicked = DirectCast(Me.lbcTextbausteine.Items(item), MyList)
            Me.lbcTextbausteine.SelectedIndex = item
        Else
            clicked = New MyList("", 0)
            Me.lbcTextbausteine.SelectedIndex = -1
        End If

        ' DoDragDrop blocks until the drop ends, so customDragDropTarget stays True exactly for
        ' the duration of the drag. The dragged data is the column id as a string.
        Me.DoDragDrop(CStr(clicked.ID), DragDropEffects.Copy)

        Me.customDragDropTarget = False
    End Sub


End Class
