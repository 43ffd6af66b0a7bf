Option Strict Off
Option Explicit On

Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraSplashScreen
Imports LanviVo
Imports DorlaVex
Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data
Imports LanviVo.C_MssgBox
Imports ValvaLia

Partial Public Class C_Delete
#Region "WPV_KOPF"
    ''' <summary>
    ''' Deletes work plan headers after the open-editor check, confirmation and locking. Returns
    ''' True if at least one delete ran without an exception.
    ''' </summary>
    Public Shared Function WPV_KOPF(ByVal IDs As String) As Boolean
        Dim Texte() As String
        Dim SeText As Integer
        WPV_KOPF = False
        Texte = Split(IDs, ",")

        For SeText = 0 To UBound(Texte)
            If c_mdiRun.RunF_WPF_isOpen(Texte(SeText)) Then
                Exit Function
            End If
        Next
        If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo) = vbYes Then
            Dim bGriffBereich As Boolean = True
            For i As Integer = 0 To UBound(Texte)
                ' Locks every ID before any delete. If one lock fails, nothing is deleted.
                If C_Lock.LockOn("ID_WPV", Texte(i)) = False Then
                    bGriffBereich = False
                    Exit For
                End If
            Next

            If bGriffBereich Then
                For i As Integer = 0 To UBound(Texte)
                    C_Data.BeginTransaction()

                    Try
                        C_Data.ExecuteSQL("wfp_WPV_KOPF_DEL", ParBindInt32("ID", Texte(i)), ParBindInt32("ID_USERS", C_SharedData.ID_User))
                        C_Data.Commit()
                        WPV_KOPF = True
                    Catch ex As Exception
                        C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                        C_Data.Rollback()
                    End Try
                Next
            End If

            ' Unlocks all IDs after confirmation, even when locking failed partway.
            For i As Integer = 0 To UBound(Texte)
                C_Lock.LockOff("ID_WPV", Texte(i))
            Next
        End If
    End Function
#End Region

#Region "WPV_PLAN_SORTIMENT"
    ''' <summary>
    ''' Has no open-editor or lock check. Returns False only when the user answers No. After
    ''' confirmation it returns True even if individual deletes failed.
    ''' </summary>
    Public Shared Function WPV_PLAN_SORTIMENT(ByVal IDs As String) As Boolean

        Dim bGriffBereich As Boolean = True
        If bGriffBereich = True Then

            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = vbYes Then
                Dim Texte() As String
                Texte = Split(IDs, ",")

                If bGriffBereich Then
                    For i As Integer = 0 To UBound(Texte)

                        ' Each ID gets its own transaction, so a failure rolls back only that ID
                        ' and the loop continues.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_WPV_PLAN_SORTIMENT_DEL", ParBindInt32("ID", Texte(i)), ParBindInt32("ID_USERS", C_SharedData.ID_User))
                            bGriffBereich = True
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                            C_Data.Rollback()

                        End Try

                    Next
                End If

            Else
                bGriffBereich = False
            End If


        End If
        WPV_PLAN_SORTIMENT = bGriffBereich

    End Function
#End Region

#Region "WPV_PLAN_MATERIAL"
    ''' <summary>
    ''' Same flow as WPV_PLAN_SORTIMENT: False only when the user answers No, otherwise True even if
    ''' deletes failed.
    ''' </summary>
    Public Shared Function WPV_PLAN_MATERIAL(ByVal IDs As String) As Boolean

        Dim bGriffBereich As Boolean = True
        If bGriffBereich = True Then

            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = vbYes Then
                Dim Texte() As String
                Texte = Split(IDs, ",")

                If bGriffBereich Then
                    For i As Integer = 0 To UBound(Texte)
                        C_Data.BeginTransaction()
                        Try

                            C_Data.ExecuteSQL("wfp_WPV_PLAN_MATERIAL_DEL", ParBindInt32("ID", Texte(i)), ParBindInt32("ID_USERS", C_SharedData.ID_User))
                            bGriffBereich = True
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ShowExcl)
                            C_Data.Rollback()
                        End Try

                    Next

                End If

            Else
                bGriffBereich = False
            End If


        End If
        WPV_PLAN_MATERIAL = bGriffBereich

    End Function
#End Region
End Class
