' Shows a DataTable as a DevExpress card view inside a docking widget document. The constructor
' and RefreshData cut the table down to the ID column plus columns that carry a "Visible" extended
' property, and bind it to the grid control. They then apply per-column formats and editors, and
' hide columns that hold no data. Callers read the focused record back through getFocusedID, and
' RefreshData can refocus a card by its ID after reloading. The Caption setter passes its text to
' the hosting widget document, so the control must be parented by a WidgetContainer whose Document
' is a BaseDocument.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Card

Public Class ucAdrCardView

    Private _Caption As String
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            ' The cast fails if Parent is not a WidgetContainer, so Caption may only be set once
            ' the control is hosted.
            CType(CType(Me.Parent, Docking2010.Views.Widget.WidgetContainer).Document, Docking2010.Views.BaseDocument).Caption = _Caption
        End Set
    End Property

    Private _Visible As Boolean
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property VisibleDoc() As Boolean
        Get
            Return _Visible
        End Get
        Set(ByVal value As Boolean)
            _Visible = value
        End Set
    End Property

    Public Sub New(ByRef dt As DataTable)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        RefreshData(dt, 0)

    End Sub

    Public Sub RefreshData(ByVal dt As DataTable, ByVal IdItem As Integer)
        ' The loop runs backwards so that removing a column does not shift the indexes of columns
        ' not yet visited. The columns are removed from the caller's table itself, not from a
        ' copy.
        For i = dt.Columns.Count - 1 To 0 Step -1
            If dt.Columns(i).ColumnName <> "ID" Then
                If Not dt.Columns(i).ExtendedProperties.Contains("Visible") Then
                    'verstecke Spalten, welche nicht gemappt werden müssen und im Cardview trotzdem angezeigt werden
                    dt.Columns.Remove(dt.Columns(i))
                End If
            End If
        Next

        gc.DataSource = dt

        For i = 0 To cv.Columns.Count - 1
            Dim fieldname As String = cv.Columns(i).FieldName

            Dim hasVals As Boolean = False

            ' This relies on every card-view column having a table column of the same name.
            With dt.Columns(fieldname).ExtendedProperties
                If .Contains("FormatString") Then
                    ' Only "G" (general date and time) and "P2" (percent with two decimals) are
                    ' applied. Any other format string is ignored.
                    Select Case .Item("FormatString")
                        Case "G"
                            cv.Columns(fieldname).DisplayFormat.FormatType = FormatType.DateTime
                            cv.Columns(fieldname).DisplayFormat.FormatString = "G"
                        Case "P2"
                            cv.Columns(fieldname).DisplayFormat.FormatType = FormatType.Numeric
                            cv.Columns(fieldname).DisplayFormat.FormatString = .Item("FormatString")
                    End Select
                End If

                If .Contains("Repository") Then
                    ' The stored value is assigned as the column's in-place editor.
                    cv.Columns(fieldname).ColumnEdit = .Item("Repository")
                End If
            End With

            If cv.Columns(fieldname).ColumnType.Name = "Boolean" Then
                For j = 0 To dt.Rows.Count - 1
                    ' The empty-string test skips DBNull values, whose ToString is empty, before
                    ' CBool runs. A Boolean column counts as filled only if some row is True.
                    If dt.Rows(j)(fieldname).ToString <> "" AndAlso CBool(dt.Rows(j)(fieldname)) = True Then
                        hasVals = True
                        Exit For
                    End If
                Next
            Else
                For j = 0 To dt.Rows.Count - 1
                    If dt.Rows(j)(fieldname).ToString <> "" Then
                        hasVals = True
                        Exit For
                    End If
                Next
            End If


            ' ID is always hidden. Any other column is shown only if at least one row has a value,
            ' so an all-empty column disappears from the cards.
            cv.Columns(fieldname).Visible = If(fieldname = "ID", False, hasVals)

        Next

        If IdItem <> 0 AndAlso cv.Columns("ID") IsNot Nothing Then
            'auf den aktuellen Workarea setzen
            Dim rowHandle As Integer
            ' The search starts at row handle 0, the default Integer value, and matches the ID's
            ' display text. Integer.MinValue means no row matched, and focus is then left
            ' unchanged.
            rowHandle = cv.LocateByDisplayText(rowHandle, cv.Columns("ID"), IdItem)
            If rowHandle <> Integer.MinValue Then
                cv.FocusedRowHandle = rowHandle
            End If
        End If
    End Sub


    Public Function getFocusedID() As Integer
        Dim Ret As Integer

        If cv.FocusedRowHandle < 0 Then
            Return 0
        End If

        Dim dr As DataRow = cv.GetDataRow(cv.FocusedRowHandle)
        If dr Is Nothing Then
            Return 0
        End If

        If dr.Table.Columns.Contains("ID") Then
            ' Prefixing "0" turns an empty or DBNull ID into "0" before the implicit Integer
            ' conversion. For example, an ID of 42 becomes "042" and then 42.
            Ret = ("0" & dr("ID").ToString)
        Else
            Ret = 0
        End If

        Return (Ret)
    End Function


    Private Function getDocumentCaption(ActualIndex As Integer)
        If Not Caption Is Nothing Then
            If cv.DataRowCount <= 1 Then
                getDocumentCaption = Caption
            Else
                ' For example, Caption "Adresse", index 2 and 5 rows give "Adresse  [2 von 5]".
                ' With one row or none, the index part is left off.
                getDocumentCaption = Caption + "  " + "[" + CStr(ActualIndex) + " von " + CStr(cv.DataRowCount) + "]"
            End If
        Else
            getDocumentCaption = ""
        End If
    End Function

    Private Sub cv_CustomDrawCardCaption(sender As Object, e As DevExpress.XtraGrid.Views.Card.CardCaptionCustomDrawEventArgs) Handles cv.CustomDrawCardCaption
        ' RowHandle is zero-based, so the first card reads "Datensatz [1 von n]".
        e.CardCaption = "Datensatz " + "[" + CStr(e.RowHandle + 1) + " von " + CStr(cv.DataRowCount) + "]"
        ' Drawing a card also focuses it, so the focused row, and with it getFocusedID, follows
        ' the card that was drawn last.
        cv.FocusedRowHandle = e.RowHandle
    End Sub

End Class
