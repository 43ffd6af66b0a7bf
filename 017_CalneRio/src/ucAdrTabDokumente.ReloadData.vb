' Reacts to a change of IdAdr by reloading, which enables the buttons again and then calls
' RefreshData with 0.
Option Strict On

Imports DevExpress.XtraPdfViewer
Imports MidetorNGgen
Imports JaldeRio

Partial Public Class ucAdrTabDokumente
Inherits DevExpress.XtraEditors.XtraUserControl
Implements IAdrTabControls


    ''' <summary>
    ''' Gives IdAdr as text through CStr.
    ''' </summary>
    Private Function GetIdAdrText() As String
        Return CStr(IdAdr)
    End Function

    Private Sub OnIdAdrChanged(value As Integer)
        ReloadData()
    End Sub

    Private Sub ReloadData()
        EnableButtons(True)
        RefreshData(0)
    End Sub

End Class
