Imports System.Collections.Generic

Public Class ModuleConfig

#Region "Properties"

    Private _listColumns As List(Of ModuleConfigColumn)

    Private _nodeTag As String = ""

#End Region

    Public Sub New()
        _listColumns = New List(Of ModuleConfigColumn)
    End Sub

    Public Sub AddColumn(ByVal pItem As ModuleConfigColumn)

        _listColumns.Add(pItem.Clone)

    End Sub

    Public Property ModuleTag As String
        Set
            _nodeTag = Value

        End Set
        Get
            Return _nodeTag
        End Get
    End Property
    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return _listColumns.Count = 0
        End Get
    End Property
    Public ReadOnly Property Columns As List(Of ModuleConfigColumn)
        Get
            Return _listColumns
        End Get
    End Property

    Public Sub Clear()
        _listColumns = New List(Of ModuleConfigColumn)
        _nodeTag = ""
    End Sub

    ''' <summary>
    ''' Searches for a column with the specified column_id and returns the corresponding caption.
    ''' If no column is found with the given id, an empty string is returned.
    ''' </summary>
    ''' <param name="pColID"></param>
    ''' <returns></returns>
    Public Function GetCaptionByColId(ByVal pColID As Integer) As String

        If _listColumns.Count = 0 Then
            Return ""
        End If

        Dim result = _listColumns.
                        Select(Function(_col) _col). _
                        Where(Function(w) w.ColumnID = pColID).FirstOrDefault

        If result IsNot Nothing Then
            Return result.Caption
        End If

        Return ""

    End Function

    ''' <summary>
    ''' Written from its caller (028 ucHtmlPreview, contract quantities and prices): a stored selection
    ''' ("colId|kind|values;..." as c_vertrag.IsQuickSelection reads it) as text, each entry as
    ''' "caption: values" with the caption of its column (kind 4 from, 5 to); an unknown column keeps its id.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal pSelection As String) As String
        Get
            Dim parts As New List(Of String)
            For Each entry As String In If(pSelection, "").Split(";"c)
                If entry.Trim() = "" Then Continue For
                Dim f() As String = entry.Split("|"c)
                Dim colId As Integer
                Dim caption As String = If(Integer.TryParse(f(0), colId), GetCaptionByColId(colId), "")
                If caption = "" Then caption = f(0)
                Dim kind As String = If(f.Length > 1, f(1), "")
                Dim values As String = If(f.Length > 2, f(2), kind)
                parts.Add(caption & ": " & If(kind = "4" AndAlso f.Length > 2, ">= ", If(kind = "5" AndAlso f.Length > 2, "<= ", "")) & values)
            Next
            Return String.Join("; ", parts)
        End Get
    End Property

    Public Overrides Function ToString() As String

        Return ModuleTag & String.Format(" - [Columns: {0}]", Columns.Count)

    End Function

End Class
