' Binds the gridFiltering component to a GridView, keeping the view's filter from before binding
' so callers can get it back once the component is detached; the ID field is left out of the
' filter fields.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils.Filtering
Imports DevExpress.XtraGrid.Views.Grid


Public Class ucGridFilteringContext

    Private view As GridView = Nothing
    Private activeFilter As CriteriaOperator = Nothing
    Private isValidFilter As Boolean

    ''' <summary>
    ''' Detaches first, then returns the criteria saved in Init.
    ''' </summary>
    Public Function getPrevFilterCriteria() As CriteriaOperator
        '關閉過濾
        OnClose()

        Return activeFilter
    End Function

    Public Function Init(view As GridView) As Boolean
        Me.view = view
        activeFilter = view.ActiveFilterCriteria

        isValidFilter = True

        gridFiltering.Client = view

        ' The criteria was read before Client was set; if the view reports none afterwards, Init
        ' returns False.
        If activeFilter IsNot Nothing AndAlso view.ActiveFilterCriteria Is Nothing Then
            isValidFilter = False
        End If

        gridFiltering.RetrieveFields()

        Return isValidFilter
    End Function

    Public Sub OnClose()
        gridFiltering.Client = Nothing
    End Sub

    Private Sub gridFiltering_FieldRetrieving(sender As Object, e As FilteringUIFieldRetrievingEventArgs) Handles gridFiltering.FieldRetrieving
        If e.PropertyName = "ID" Then
            CType(e, CancelEventArgs).Cancel = True
        End If

    End Sub

End Class
