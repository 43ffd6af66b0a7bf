' Pairs an integer ID with an itme1 list that starts empty for each instance.
Namespace test
Public Class kopf1
    Public Property ID As Integer
    Public Property List As New List(Of itme1)
End Class
End Namespace
