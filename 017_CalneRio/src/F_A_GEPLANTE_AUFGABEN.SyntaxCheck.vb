' Validates a scheduled task's SQL by running it inside a database transaction that is rolled back
' afterwards, once empty text and certain database-level commands have been rejected. Whether the
' editor text or the stored command for the focused grid row is tested depends on whether
' bbiSpeichern is enabled. The file also handles the ribbon buttons for the service event log and
' service info, and refreshes the detail view after rows are added or removed.
Imports cComm = LanviVo
Imports cData = DorlaVex.C_Data
Imports DevExpress.XtraBars.Ribbon
Imports System.ServiceProcess

Partial Public Class F_A_GEPLANTE_AUFGABEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Function CheckSyntax(ShowMsgbox As Boolean) As Boolean
        ' When nothing is being edited (save disabled), the focused row must have a stored ID to
        ' read a command from. And does not short-circuit, so both sides are always evaluated.
        If Not bbiSpeichern.Enabled And IsDBNull(gvGepAufgaben.GetRowCellValue(gvGepAufgaben.FocusedRowHandle, "ID")) = True Then
            cComm.C_MssgBox.Meldung("FE-GL-01",
                                    LanviVo.ucMssgBoxTyp.Exclamation,
                                    "",
                                    "")
            Return False
        End If

        'SQL Statement ist null
        If ucrSQL.Value = "" Then
            cComm.C_MssgBox.Meldung("FE-G1-12",
                                    LanviVo.ucMssgBoxTyp.Exclamation,
                                    "",
                                    "")
            Return False
        End If

        ' The filter is checked against the editor text even when the stored command is the one
        ' executed below.
        If AllowedTransactionCommand(ucrSQL.Value) Then

            cData.BeginTransaction()

            Dim bolResult As Boolean = True

            Try
                ' With save enabled the unsaved editor text is executed; otherwise the stored
                ' SQL_COMMAND for the focused ID is read and executed. If that lookup returns no
                ' row, Rows(0) throws and the catch reports it.
                If bbiSpeichern.Enabled Then
                    cData.Table(ucrSQL.Value)
                Else
                    cData.Table(cData.Table("SELECT SQL_COMMAND FROM GEPLANTE_AUFGABEN WHERE ID = " & Me.gvGepAufgaben.GetFocusedRowCellValue("ID")).Rows(0)(0).ToString)
                End If

                If ShowMsgbox Then
                    cComm.C_MssgBox.Meldung("IN-GL-44",
                                        LanviVo.ucMssgBoxTyp.Information,
                                        "",
                                        "")
                End If


            Catch ex As Exception
                cComm.C_MssgBox.Meldung("FE-G1-08{" & vbNewLine & vbNewLine & ex.Message & "}",
                                                    LanviVo.ucMssgBoxTyp.Exclamation,
                                                    "",
                                                    "")
                bolResult = False
            End Try

            ' Rolling back discards any changes the tested statement made, on success and failure
            ' alike.
            cData.Rollback()
            Return bolResult
        Else
            cComm.C_MssgBox.Meldung("FE-G1-13{" & bbiAbfragePrufen.Caption & "}",
                                    LanviVo.ucMssgBoxTyp.Exclamation,
                                    "",
                                    "")
            Return False
        End If

    End Function

    ''' <summary>
    ''' Matches are case-insensitive substrings anywhere in the text, e.g. "alter database x"
    ''' becomes "ALTER DATABASE X" and is rejected; any text matching none of the phrases is
    ''' allowed.
    ''' </summary>
    Private Function AllowedTransactionCommand(ByVal strCMD As String) As Boolean

        If strCMD.ToUpper.Contains("BACKUP DATABASE") = True Then
            Return False
        ElseIf strCMD.ToUpper.Contains("ALTER DATABASE") Then
            Return False
        ElseIf strCMD.ToUpper.Contains("ALTER FULLTEXT CATALOG") Then
            Return False
        ElseIf strCMD.ToUpper.Contains("ALTER FULLTEXT INDEX") Then
            Return False
        ElseIf strCMD.ToUpper.Contains("CREATE DATABASE") Then
            Return False
        ElseIf strCMD.ToUpper.Contains("CREATE FULLTEXT CATALOG ") Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub bbiShowEvents_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiShowEvents.ItemClick

        If bolServiceExist Then
            ' The log viewer is given the service name to show its events and is disposed once Run
            ' returns.
            Dim X As New F_A_GEPLANTE_AUFGABEN_LOG
            X.Run(ServiceName)
            X.Dispose()

        Else
            ' When no service exists, the service info button's caption serves as the message
            ' text.
            cComm.C_MssgBox.ucMssgBox(bbiServiceInfo.Caption,
                                        LanviVo.ucMssgBoxTyp.Exclamation,
                                        "",
                                        "")
        End If
    End Sub

    Private Sub bbiServiceInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiServiceInfo.ItemClick

        RefreshServiceInfo(True)

    End Sub

    Private Sub gvGepAufgaben_RowCountChanged(sender As Object, e As EventArgs) Handles gvGepAufgaben.RowCountChanged

        'refresh after insert or delete 
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvGepAufgaben_FocusedRowChanged(Me.gvGepAufgaben, Nothing)
    End Sub

End Class
