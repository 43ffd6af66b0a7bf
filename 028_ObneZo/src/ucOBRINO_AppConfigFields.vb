Imports DorlaVex

''' <summary>
''' One of the two field panels of ucOBRINO_AppConfig (FieldType "DETAIL" or "OVERVIEW"): the
''' fields of a measure that the app shows there, in their order. The tree adds, removes and
''' renames fields; in edit mode the arrows move the selected field. GetRownumber gives a field's
''' position (1, 2, ...) for ROWNUMBER_DETAIL/ROWNUMBER_OVERVIEW, -1 for a field not listed.
''' </summary>
Public Class ucOBRINO_AppConfigFields
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Class FieldItem
        Public Id As Integer
        Public Text As String
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Friend WithEvents gcFields As New DevExpress.XtraEditors.GroupControl With {.Dock = DockStyle.Fill}
    Friend WithEvents lbFields As New ListBox With {.Dock = DockStyle.Fill}
    Friend WithEvents sbUp As New DevExpress.XtraEditors.SimpleButton With {.Text = ChrW(&H25B2), .Dock = DockStyle.Right, .Width = 24}
    Friend WithEvents sbDown As New DevExpress.XtraEditors.SimpleButton With {.Text = ChrW(&H25BC), .Dock = DockStyle.Right, .Width = 24}

    Public Property FieldType As String = ""
    Public Property Id_ObrinoItem As Integer

    Public Sub New()
        gcFields.Controls.Add(lbFields)
        gcFields.Controls.Add(sbDown)
        gcFields.Controls.Add(sbUp)
        Controls.Add(gcFields)
        EnableButtons(True)
    End Sub

    Public Sub Init(pFieldType As String, pCaption As String)
        FieldType = pFieldType
        gcFields.Text = pCaption
    End Sub

    ''' <summary>True is view mode (order fixed), False edit mode.</summary>
    Public Sub EnableButtons(Value As Boolean)
        sbUp.Enabled = Not Value
        sbDown.Enabled = Not Value
    End Sub

    ''' <summary>Loads the stored fields of the measure in their stored order.</summary>
    Public Sub RefreshData()
        lbFields.Items.Clear()
        If FieldType <> "DETAIL" AndAlso FieldType <> "OVERVIEW" Then Return
        Dim dt As DataTable = C_Data.Table("SELECT ID_T_OBRINO_FELDER, BEZEICHNUNG FROM OBRINO_APP_KONFIG_MASSNAHME_FIELDS WHERE ID_OBRINO_APP_KONFIG_MASSNAHME = @ID AND ROWNUMBER_" & FieldType & " IS NOT NULL ORDER BY ROWNUMBER_" & FieldType, {C_Data.ParBindInt32("ID", Id_ObrinoItem)})
        For Each r As DataRow In dt.Rows
            lbFields.Items.Add(New FieldItem With {.Id = CInt(r("ID_T_OBRINO_FELDER")), .Text = r("BEZEICHNUNG").ToString})
        Next
    End Sub

    Public Function GetRownumber(FieldId As Integer) As Integer
        For i As Integer = 0 To lbFields.Items.Count - 1
            If CType(lbFields.Items(i), FieldItem).Id = FieldId Then Return i + 1
        Next
        Return -1
    End Function

    Public Sub AddField(FieldId As Integer, pBezeichnung As String)
        If GetRownumber(FieldId) = -1 Then lbFields.Items.Add(New FieldItem With {.Id = FieldId, .Text = pBezeichnung})
    End Sub

    Public Sub RemoveField(FieldId As Integer)
        Dim i As Integer = GetRownumber(FieldId)
        If i <> -1 Then lbFields.Items.RemoveAt(i - 1)
    End Sub

    ''' <summary>Takes a new label (BEZEICHNUNG) of a listed field; other columns change nothing here.</summary>
    Public Sub ChangeValue(FieldId As Integer, pFieldName As String, pValue As Object)
        Dim i As Integer = GetRownumber(FieldId)
        If i = -1 OrElse pFieldName <> "BEZEICHNUNG" Then Return
        lbFields.Items(i - 1) = New FieldItem With {.Id = FieldId, .Text = If(pValue Is Nothing, "", pValue.ToString)}
    End Sub

    Private Sub MoveSelected(pStep As Integer)
        Dim i As Integer = lbFields.SelectedIndex
        If i < 0 OrElse i + pStep < 0 OrElse i + pStep >= lbFields.Items.Count Then Return
        Dim item As Object = lbFields.Items(i)
        lbFields.Items.RemoveAt(i)
        lbFields.Items.Insert(i + pStep, item)
        lbFields.SelectedIndex = i + pStep
    End Sub

    Private Sub sbUp_Click(sender As Object, e As EventArgs) Handles sbUp.Click
        MoveSelected(-1)
    End Sub

    Private Sub sbDown_Click(sender As Object, e As EventArgs) Handles sbDown.Click
        MoveSelected(1)
    End Sub
End Class
