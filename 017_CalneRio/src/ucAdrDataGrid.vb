' Shows a DataTable as a DevExpress grid view inside a docking widget document. It works like the
' card-view control but without per-column formats or empty-column hiding. RefreshData trims the
' table to the ID column plus columns marked "Visible", binds it, and keeps ID out of both the
' grid and the column chooser. getFocusedID reads the ID of the focused row back out.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Public Class ucAdrDataGrid

    Private _Caption As String
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Caption() As String
        Get
            Return (_Caption)
        End Get
        Set(ByVal value As String)
            _Caption = value
            ' This only works when the control sits in a WidgetContainer whose Document is a
            ' BaseDocument.
            CType(CType(Me.Parent, Docking2010.Views.Widget.WidgetContainer).Document, Docking2010.Views.BaseDocument).Caption = value
        End Set
    End Property

    Private _Visible As Boolean
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property VisibleDoc() As Boolean
        Get
            Return (_Visible)
        End Get
        Set(ByVal value As Boolean)
            _Visible = value
        End Set
    End Property


    Public Function getFocusedID() As Integer
        Dim Ret As Integer

        ' A negative handle means no data row is focused, for example an empty grid or a group
        ' row.
        If gvMain.FocusedRowHandle < 0 Then
            Return 0
        End If

        Dim dr As DataRow = gvMain.GetDataRow(gvMain.FocusedRowHandle)
        If dr Is Nothing Then
            Return 0
        End If

        If dr.Table.Columns.Contains("ID") Then
            ' An empty or DBNull ID becomes "0" and therefore 0. For example, an ID of 7 becomes
            ' "07" and then 7.
            Ret = ("0" & dr("ID").ToString)
        Else
            Ret = 0
        End If

        Return (Ret)
    End Function


    Public Sub New(ByRef dt As DataTable)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        RefreshData(dt, 0)

    End Sub

    Public Sub RefreshData(ByVal dt As DataTable, ByVal IdItem As Integer)
        ' Removing columns in reverse keeps the indexes of unvisited columns stable. The caller's
        ' table is changed in place.
        For i = dt.Columns.Count - 1 To 0 Step -1
            If dt.Columns(i).ColumnName <> "ID" Then
                If Not dt.Columns(i).ExtendedProperties.Contains("Visible") Then
                    'verstecke Spalten, welche nicht gemappt werden müssen und im Cardview trotzdem angezeigt werden
                    dt.Columns.Remove(dt.Columns(i))
                End If
            End If
        Next

        gcMain.DataSource = dt

        For i = 0 To gvMain.Columns.Count - 1
            If gvMain.Columns(i).FieldName = "ID" Then
                gvMain.Columns(i).Visible = False
                ' ID stays bound so it can be used for lookups, but the user cannot show it again
                ' through the customization form.
                gvMain.Columns(i).OptionsColumn.ShowInCustomizationForm = False
            End If
        Next

        If IdItem <> 0 AndAlso gvMain.Columns("ID") IsNot Nothing Then
            'auf den aktuellen Workarea setzen
            Dim rowHandle As Integer
            ' The search starts from handle 0 and compares display text. Integer.MinValue marks no
            ' match, and in that case focus does not move.
            rowHandle = gvMain.LocateByDisplayText(rowHandle, gvMain.Columns("ID"), IdItem)
            If rowHandle <> Integer.MinValue Then
                gvMain.FocusedRowHandle = rowHandle
            End If
        End If
    End Sub

End Class
