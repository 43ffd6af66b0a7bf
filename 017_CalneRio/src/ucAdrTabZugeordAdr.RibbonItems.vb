' Routes the ribbon buttons of this address tab control to its edit, save, cancel and delete
' actions and to helpers that export, print, mail or show info for the grid gcZuadr and the
' current IdAdr. Save-and-close chains two button clicks. Closing goes through the
' OnButtonCloseClick event when someone handles it. After a save or a cancel, the buttons are
' re-enabled and the data is reloaded.
Imports LanviVo
Imports DorlaVex

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils.Menu
Imports JalviVia
Imports DorlaVex.C_Data
Imports LanviVo.C_MssgBox

Partial Public Class ucAdrTabZugeordAdr
    Inherits XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Returns True only when the user answers Yes and the delete command runs without an
    ''' exception. A No answer or a failure leaves it False. The current user's ID is sent along
    ''' with the record ID.
    ''' </summary>
    Private Function ADR_ANSPRECH(pIdAdrAnsprech As Integer) As Boolean
        Dim bResult As Boolean = False
        If Meldung("SI-GL-01", ucMssgBoxTyp.JaNein, "", "") = MsgBoxResult.Yes Then
            Try
                ExecuteSQL("midetor_ADR_ANSPRECH_DEL", _
                           {ParBindInt32("ID", pIdAdrAnsprech), _
                            ParBindInt32("ID_USERS", C_SharedData.ID_User)})
                bResult = True
            Catch ex As Exception
                ' The exception text is placed inside the braces of the message code, on its own
                ' line, so the user sees the cause.
                Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Fehler, "", "")
            End Try
        End If

        Return bResult
    End Function

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' The save goes through the button so that its own handler runs. The control is closed
        ' only if bbiSpeichern is disabled afterwards; otherwise it stays open.
        bbiSpeichern.PerformClick()
        If Not bbiSpeichern.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' OnButtonCloseClickEvent is the event's backing field and is Nothing when no handler is
        ' attached. In that case the hosting form is closed directly, and nothing happens if there
        ' is no parent form.
        If OnButtonCloseClickEvent Is Nothing Then
            ParentForm?.Close()
        Else
            RaiseEvent OnButtonCloseClick()
        End If
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
        bbiExportToText.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick,
        bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick,
        bbiExportToPDF.ItemClick
        ' All seven export buttons share this handler. The clicked item is passed on, and it is
        ' the only thing that differs between them.
        c_grid.Export(Me.gcZuadr, CType(Me.gcZuadr.MainView, GridView), e.Item)
    End Sub


    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(Me.gcZuadr, Me.Text + "      ", 1)
    End Sub


    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        With New F_Alert
            .RunInForm("ADR", Me.IdAdr)
            .Dispose()
        End With
    End Sub

    Private Sub bbiEmail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmail.ItemClick
        C_Adr.RunAdrEmail(Me.IdAdr, Me.AdrTab, Me.gvZuadr)
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(Me.IdAdr, Me.AdrTab, Me.gvZuadr)
    End Sub

    Private Function GetIdAdrText() As String
        Return CStr(IdAdr)
    End Function

    Private Sub AfterSave(pIdItem As Integer)
        AfterCancelEdit()
    End Sub

    Private Sub AfterCancelEdit()
        EnableButtons(True)
        RefreshData(0)
    End Sub

End Class
