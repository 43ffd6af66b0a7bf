' Runs a post-import add-on over a set of item IDs, and keeps a list of table, field and value
' entries with at most one value per table and field. An ImportType subclass collects the IDs and
' supplies the add-on id. The ImportType overload passes both to the main routine, which writes
' the IDs to ADDON_SELECTED_IDS for the current user and ACL. It then either starts an external
' program or calls the stored procedure cust_midetor_OBNEZO_AfterImport. Results are returned as
' 0, 1 or -1.
Imports System.IO
Imports Microsoft.Data.SqlClient
Imports System.Data.Common
Imports DorlaVex
Imports LanviVo
Imports MidetorLocCore

Partial Public Class C_Imp
    ''' <summary>
    ''' Replaces any entry with the same tbl and Fld, then appends the new one at the end. Example:
    ''' with {"T","F","1"} stored, UpdSQL("T","F","2") leaves only {"T","F","2"}.
    ''' </summary>
    Private Sub UpdSQL(ByVal tbl As String, ByVal Fld As String, ByVal Value As String)
        Dim i As Integer
        For i = 0 To alSQL.Count - 1
            If alSQL(i)(0) = tbl Then
                If alSQL(i)(1) = Fld Then
                    alSQL.Remove(alSQL(i))
                    ' The loop bound was fixed before Remove shifted the items, so leaving here
                    ' keeps later indexes in range.
                    Exit For
                End If

            End If
        Next
        alSQL.Add(New String() {tbl, Fld, Value})
    End Sub


End Class

Public Class C_ImportType


    ''' <summary>
    ''' Passes the instance's live ID list, not a copy.
    ''' </summary>
    Public Shared Function RunCustomImportAddOn(ByVal importType As ImportType) As Integer
        Return RunCustomImportAddOn(importType.AddOnId, importType.Ids_List)
    End Function


    ''' <summary>
    ''' Returns 0 when there are no IDs, 1 on success or when nothing is done, and -1 on failure.
    ''' </summary>
    Public Shared Function RunCustomImportAddOn(ByVal id_addon As Integer, ByVal lIDs As List(Of Integer)) As Integer
        RunCustomImportAddOn = 0
        Dim bUseEXE = False

        Dim f As String = System.IO.Path.Combine(Application.StartupPath, "OBNEZO_AfterImport.exe")
        If Not File.Exists(f) Then
            bUseEXE = False
        End If

        ' The empty-list check comes first, so 0 is returned even for an invalid add-on id.
        If lIDs.Count = 0 Then
            Return 0
        End If
        If id_addon <= 0 Then
            Return 1
        End If
        ' Clears earlier selections for this user, ACL and add-on before inserting one row per ID.
        C_Data.ExecuteSQL("DELETE FROM ADDON_SELECTED_IDS  WHERE ID_USERS = " & C_SharedData.ID_User & " AND ID_ACL=0" & C_SharedData.ID_ACL & " AND ID_ADDON=0" & CStr(id_addon))
        For i = 0 To lIDs.Count - 1
            C_Data.ExecuteSQL("INSERT INTO ADDON_SELECTED_IDS (ID_USERS,ID_ACL,ID_ADDON,ID_SELECTED ) VALUES  (" & C_SharedData.ID_User & ", " & C_SharedData.ID_ACL & ", " & id_addon & "," & lIDs(i) & " ) ")
        Next
        If bUseEXE Then
            Dim strPA As String
            ' The placeholder string is expanded by C_Comm.SpecialStrUpd, and the add-on id is
            ' appended as the last argument.
            strPA = C_Comm.SpecialStrUpd("&conn &ini &al &user " & CStr(id_addon))
            Try
                Dim p As New Process
                p.StartInfo.FileName = f
                p.StartInfo.Arguments = strPA
                p.StartInfo.UseShellExecute = False
                p.StartInfo.RedirectStandardOutput = True
                p.Start()
                ' Blocks until the program exits, so the caller resumes only after the add-on
                ' finishes.
                p.WaitForExit()
                p.Close()
            Catch ex As Exception
                Dim cLoc As Collection = C_Loc.LoadColString(0, "1237", "")
                C_MssgBox.Meldung("FE-GL-96{" & vbCrLf & f & vbCrLf & "}{" & IIf(strPA <> "", cLoc("1237") & vbCrLf & strPA & vbCrLf, "") & "}{" & vbCrLf & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.ucError, "", "")
                Return -1
            End Try
        Else

            Dim dt As DataTable = Nothing
            Try
                Dim strAL As String = "cust_midetor_OBNEZO_AfterImport"
                Dim sqlParam() As Microsoft.Data.SqlClient.SqlParameter = New SqlParameter() {
                  C_Data.ParBindInt32("ID_ADDON", id_addon),
                  C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                  C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)}
                dt = C_Data.Table(strAL, sqlParam)


                ' Column 0 holds the message and column 1 the status. A missing row or fewer than
                ' two columns counts as success with no message.
                If dt.Rows.Count = 0 Then Return 1
                If dt.Columns.Count < 2 Then Return 1
                Dim type = dt.Rows(0)(1).ToString

                Dim msg As String = If(Trim(dt.Rows(0)(0).ToString) = "", "leer sp ( cust_midetor_OBNEZO_AfterImport  )", dt.Rows(0)(0).ToString)

                ' Status "1" shows the message and then returns 1. Status "2" returns -1. Any
                ' other status returns 1 without showing anything.
                Select Case type
                    Case "1" ' ok status
                        C_MssgBox.ucMssgBox(msg, ucMssgBoxTyp.ucInformation, "", "")

                    Case "2"
                        C_MssgBox.ucMssgBox(msg, ucMssgBoxTyp.ucError, "", "")
                        Return -1
                End Select
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-96{" & vbCrLf & "cust_midetor_OBNEZO_AfterImport" & vbCrLf & "}{" & " Addoin ID:" & id_addon & "}{" & vbCrLf & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.ucError, "", "")
                Return -1
            End Try
        End If
        Return 1
    End Function

End Class

Public MustInherit Class ImportType

    Private ReadOnly _lIds As New List(Of Integer)

    ''' <summary>
    ''' Returns the internal list itself, so changes made by callers affect this instance.
    ''' </summary>
    Public ReadOnly Property Ids_List As List(Of Integer)
        Get
            Return _lIds
        End Get
    End Property

    Public Sub AddIds_List(ByVal ID_Item As Integer)
        _lIds.Add(ID_Item)
    End Sub

    Public Sub ClearIds_List()
        _lIds.Clear()
    End Sub

    ''' <summary>
    ''' If the value is 0 or less, RunCustomImportAddOn returns 1 without writing anything, provided
    ''' there are IDs.
    ''' </summary>
    Public MustOverride ReadOnly Property AddOnId As Integer



End Class
