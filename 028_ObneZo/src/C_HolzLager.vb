' Deletes one record by ID after three checks pass in order: no VERTRAG_KOPF row references it, a
' lock on the ID succeeds, and the user confirms. The stored-procedure delete then runs inside a
' transaction.
Imports DorlaVex.C_Data
Imports LanviVo
Imports LanviVo.C_Lock
Imports Microsoft.Data.SqlClient
Imports JalviVia

Public Class C_HolzLager

    ''' <summary>
    ''' Löschen eines Datensatzes
    ''' </summary>
    ''' <param name="pIdItem"></param>
    ''' <returns>Löschen durchgeführt</returns>
    ''' <remarks></remarks>
    Public Shared Function Delete(ByVal pIdItem As Integer) As Boolean
        ' Dependent VERTRAG_KOPF rows abort with message FE-HE-30 before any lock is taken or the
        ' user is asked.
        Dim bolRet As Boolean = True

        'Prüfen ob noch abhängige Datensätze vorhanden sind
        If Table(" SELECT COUNT(VERTRAG_KOPF.ID) FROM  VERTRAG_KOPF WHERE ID_HOLZLAGER =0" & pIdItem).Rows(0)(0) > 0 Then
            'Nicht möglich, Abhängige Sätze vorhanden
            C_MssgBox.Meldung("FE-HE-30", ucMssgBoxTyp.Fehler, "", "")
            Return False
        ElseIf LockOn("ID_HOLZLAGER", pIdItem) = False Then
            Return False
        ElseIf C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Ja_Nein, "", "") <> MsgBoxResult.Yes Then
            Return False
        End If
        If bolRet = True Then
            ' On any exception the text is shown in FE-GL-34, the transaction is rolled back and
            ' False is returned.
            BeginTransaction()

            Try
                ExecuteSQL("wfp_HOLZLAGER_DEL",
                         New SqlParameter() {
                         ParBindInt32("pID", pIdItem)
                        })
                bolRet = True
                Commit()

            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
                Rollback()
                bolRet = False
            End Try

        End If
        Return bolRet
    End Function


End Class
