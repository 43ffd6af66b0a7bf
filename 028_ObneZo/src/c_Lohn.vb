' Deletes records for a comma-separated list of IDs through the stored procedure
' wfp_ZEIT_KOMM_GEHEN_DEL after a yes/no prompt, giving each ID its own transaction.
Option Explicit On
Option Strict On


Imports DorlaVex.C_Data
Imports LanreTo
Imports CalbeTra
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports Microsoft.Data.SqlClient

Public Class c_Lohn

    Public Shared Function ZEIT_KOMM_GEHEN_DEL(ByVal IDs As String) As Boolean
        Dim ok As Boolean = False
        Dim ar_id() As String = Split(IDs, ",")
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then

            ' A failing ID shows its message, is rolled back, and the loop goes on with the next
            ' one. The result is True once any ID has been deleted, and False when the user
            ' answers No.
            For i As Integer = 0 To UBound(ar_id)
                BeginTransaction()
                Try

                    ExecuteSQL("wfp_ZEIT_KOMM_GEHEN_DEL", ParBindInt32("ID", ar_id(i)))
                    ok = True
                    Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Ok)
                    Rollback()
                End Try
            Next
        End If
        Return ok
    End Function

End Class
