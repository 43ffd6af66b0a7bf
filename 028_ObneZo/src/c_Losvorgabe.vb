' Deletes one LOS_VORGABE row by ID inside a transaction. Any failure, including a non-numeric ID
' rejected by Long.Parse, shows an error message, rolls back and returns False.
Option Explicit On
Imports LanviVo
Imports DorlaVex
Public Class C_Losvorgabe
    Public Shared Function Delete(ByVal ID_Item As String) As Boolean
        Dim blnRetVal As Boolean = False
        C_Data.BeginTransaction()
        Try
            C_Data.ExecuteSQL("DELETE FROM LOS_VORGABE WHERE ID = " & Long.Parse(ID_Item).ToString)
            C_Data.Commit()
            blnRetVal = True
        Catch exept As Exception
            C_MssgBox.Meldung("FE-GL-34{" & Chr(13) & Chr(10) & exept.Message & "}", ucMssgBoxTyp.Error, "", "")
            C_Data.Rollback()
        End Try
        Return blnRetVal
    End Function
End Class
