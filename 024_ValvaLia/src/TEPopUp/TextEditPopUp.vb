Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Namespace TEPopUp
''' <summary>
''' A text edit holding mail addresses as items separated by ";". The addresses of its data source
''' (column DisplayMember) are offered while typing; an item is removed with RemoveItem.
''' </summary>
Public Class TextEditPopUp
    Inherits TextEdit

    Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
        Return New RepositoryItemTextEditPopUp
    End Function

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public Shadows ReadOnly Property Properties As RepositoryItemTextEditPopUp
        Get
            Return MyBase.Properties
        End Get
    End Property

    Public Property DataSource As Object
        Get
            Return Properties.DataSource
        End Get
        Set(value As Object)
            Properties.DataSource = value
            FillSuggestions()
        End Set
    End Property

    Public Property DisplayMember As String
        Get
            Return Properties.DisplayMember
        End Get
        Set(value As String)
            Properties.DisplayMember = value
            FillSuggestions()
        End Set
    End Property

    ''' <summary>The addresses in the text, in order, without empty entries.</summary>
    Public ReadOnly Property Items As List(Of String)
        Get
            Return Split(Text, ";").Select(Function(s) s.Trim).Where(Function(s) s <> "").ToList
        End Get
    End Property

    ''' <summary>Removes every occurrence of the address from the text.</summary>
    Public Sub RemoveItem(ByVal mail As String)
        Dim lst As List(Of String) = Items
        lst.RemoveAll(Function(s) String.Equals(s, mail.Trim, StringComparison.OrdinalIgnoreCase))
        Text = String.Join(";", lst)
        SelectionStart = Text.Length
    End Sub

    Private Sub FillSuggestions()
        Dim dt As DataTable = TryCast(Properties.DataSource, DataTable)
        Me.AutoCompleteCustomSource.Clear()
        If dt Is Nothing OrElse String.IsNullOrEmpty(Properties.DisplayMember) OrElse Not dt.Columns.Contains(Properties.DisplayMember) Then Return
        For Each dr As DataRow In dt.Rows
            If dr(Properties.DisplayMember).ToString <> "" Then Me.AutoCompleteCustomSource.Add(dr(Properties.DisplayMember).ToString)
        Next
    End Sub
End Class

''' <summary>The settings of TextEditPopUp: its address list.</summary>
Public Class RepositoryItemTextEditPopUp
    Inherits RepositoryItemTextEdit
    Public Property DataSource As Object
    Public Property DisplayMember As String
End Class
End Namespace
