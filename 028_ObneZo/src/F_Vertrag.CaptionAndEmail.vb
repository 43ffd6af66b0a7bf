' Handles the contract form's widget documents being maximized into full-size edit controls and
' restored to their info panels. It also sets the window caption, sends contract e-mails, opens
' the customer address and partner dialogs, and switches the lock and approval check items. Each
' Maximized handler collapses the ribbon, shows page headers and disables dragging, and each
' Restored handler reverses all three, so the pairs have to stay symmetric. On restore the edit
' control is consulted: while it is still editing the user is warned; after a change, RefreshBci,
' EnableButtons and an info-panel reload run; and while IdVertragKopf is 0 the form closes. The
' shared state includes IdVertragKopf, typKat and the read-only inputs bolReadOnly, bciGesperrt
' and bciRahmenVertrag.Tag, plus bolLoad, which mutes the check-item handlers while they revert
' themselves.
Imports System.Text
Imports CalbeTra.C_Utilities
Imports CalbeTra.C_MailChecking
Imports System.Data.SqlClient
Imports DorlaVex.C_Data
Imports LanviVo.C_SharedData
Imports LanviVo.C_Position
Imports LanviVo.C_MssgBox
Imports CalneRio.c_mdiRun
Imports CalneRio
Imports DevExpress.Skins.XtraForm.FormPainter

Partial Public Class F_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Runs when the deposit document leaves its maximized state. It decides from the edit
    ''' control's state whether to warn, refresh the form or close it, then restores the ribbon and
    ''' saves the edit control's layout.
    ''' </summary>
    Private Sub docAbschlag_Restored(sender As Object, e As EventArgs) Handles docAbschlag.Restored
        Dim usSus As ucVertragAbschlag_edit

        ' The document must already carry a ucVertragAbschlag_edit as MaximizedControl, or
        ' DirectCast throws InvalidCastException.
        usSus = DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragAbschlag_edit)

        If usSus.IsEditing Then
            '{0}{2}Bitte beenden Sie die Eingabe
            Meldung("FE-GL-30")
            ' After the warning, system command &HF030 is posted to the host window of the
            ' document's control.
            PostSysCommand(Me, docAbschlag.Control.Parent.Handle, &HF030)
        ElseIf usSus.bolChange Then
            ' This edit control reports changes through its bolChange member, whereas the quantity
            ' and price editors expose IsChanged.
            RefreshBci()
            EnableButtons()
            ' After a save, the small info panel reloads read-only when the form is read-only, the
            ' contract is locked, or the framework contract is disabled.
            DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucVertragAbschlag_info).Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE")
            bolChange = True
        ElseIf IdVertragKopf = 0 Then
            ' When IdVertragKopf is still 0 and nothing was edited or changed, the whole form
            ' closes instead of returning to the document view.
            Close()
        End If

        usSus = Nothing
        ' These lines run in every branch, including the still-editing branch and after Close.
        rcVertrag.Minimized = False
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        ' sender is Object, so maximizedcontrol and Properties are resolved late-bound at run
        ' time.
        SaveUctDX(sender.maximizedcontrol)
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True

    End Sub

    Private Sub docEUDR_Maximized(sender As Object, e As EventArgs) Handles docEUDR.Maximized
        ' Maximizing any document collapses the ribbon and locks dragging; docEUDR_Restored undoes
        ' exactly these three settings.
        rcVertrag.Minimized = True
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub docEUDR_Restored(sender As Object, e As EventArgs) Handles docEUDR.Restored
        rcVertrag.Minimized = False
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    Private Sub docMengen_Maximized(sender As Object, e As EventArgs) Handles docMengen.Maximized
        Dim usc As ucVertragMengen_edit

        With DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)
            ' The edit control is created on the first maximize only and then reused. Its name
            ' ends with typKat, so each category gets a distinct control name.
            If .MaximizedControl Is Nothing Then
                .MaximizedControl = New ucVertragMengen_edit With {
                    .Name = "ucVertragMengen_edit_" & typKat
                }
            End If
        End With

        usc = DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragMengen_edit)

        Dim editing As Boolean = usc.IsEditing

        ' The editor opens read-only when the form is read-only, the contract is locked, or the
        ' framework contract item is tagged "DISABLE". Any one of these is enough.
        usc.Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", False, typKat)

        rcVertrag.Minimized = True
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        ' Columns are best-fitted only when LoadUctDX returns False for the control.
        If LoadUctDX(sender.maximizedcontrol) = False Then
            usc.gvMengen.BestFitColumns()
        End If

        usc = Nothing
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub
    Private Sub docMengen_Restored(sender As Object, e As EventArgs) Handles docMengen.Restored
        Dim usc As ucVertragMengen_edit
        usc = DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragMengen_edit)

        If usc.IsEditing Then
            '{0}{2}Bitte beenden Sie die Eingabe
            Meldung("FE-GL-30")
            PostSysCommand(Me, docMengen.Control.Parent.Handle, &HF030)
        ElseIf usc.IsChanged Then
            RefreshBci()
            EnableButtons()
            DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucVertragMengen_info).Run(IdVertragKopf)
            bolChange = True
        ElseIf IdVertragKopf = 0 Then
            Close()
        End If
        usc = Nothing

        rcVertrag.Minimized = False
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        SaveUctDX(sender.maximizedcontrol)
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    Private Sub docPreis_Maximized(sender As Object, e As EventArgs) Handles docPreis.Maximized
        Dim blEditing As Boolean

        With DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)
            If .MaximizedControl Is Nothing Then
                ' c_vertrag.GetPreisEditControl chooses the price editor for this contract and
                ' category; every later cast treats it as ucBaseVertragPreis_Edit.
                .MaximizedControl = c_vertrag.GetPreisEditControl(IdVertragKopf, typKat)
            End If
        End With

        ' IsEditing is read before Run, so the value reflects the state left over from the
        ' previous maximize.
        If DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucBaseVertragPreis_Edit).IsEditing Then
            blEditing = True
        End If
        DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucBaseVertragPreis_Edit).Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE", False, typKat)

        rcVertrag.Minimized = True
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

        ' When no edit was pending, the visibility of the date-to columns is copied from the small
        ' price grid objPreisInfo into the editor. docPreis_Restored copies it back, so a user's
        ' column choice survives switching views.
        If blEditing = False Then
            If c_vertrag.IsBahnVertrag(IdVertragKopf) Then
                ' For a Bahn contract the control must be a ucVertragPreisBahn_edit, and otherwise
                ' a ucVertragPreis_edit. Any other type makes DirectCast throw.
                Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender.MaximizedControl, ucVertragPreisBahn_edit).gvPreis
                Dim ug As DevExpress.XtraGrid.GridControl = gv.GridControl
                gv.Columns("DATUM_GUELTIG_BIS").Visible = objPreisInfo.gvPreise.Columns("DATUM_GUELTIG_BIS").Visible
                gv.BestFitColumns()
            Else
                Dim gv As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView = DirectCast(sender.MaximizedControl, ucVertragPreis_edit).gvPreis
                Dim ug As DevExpress.XtraGrid.GridControl = gv.GridControl
                DirectCast(gv.Columns("HAB_DATEBIS"), DevExpress.XtraGrid.Columns.GridColumn).Visible = objPreisInfo.gvPreise.Columns("HAB_DATEBIS").Visible
                DirectCast(gv.Columns("POLTER_DATEBIS"), DevExpress.XtraGrid.Columns.GridColumn).Visible = objPreisInfo.gvPreise.Columns("POLTER_DATEBIS").Visible
                DirectCast(gv.Columns("LOS_DATEBIS"), DevExpress.XtraGrid.Columns.GridColumn).Visible = objPreisInfo.gvPreise.Columns("LOS_DATEBIS").Visible
                gv.BestFitColumns()
            End If


        End If

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub docPreis_Restored(sender As Object, e As EventArgs) Handles docPreis.Restored
        Dim objPr As ucVertragPreis_info
        Dim usc As ucBaseVertragPreis_Edit
        Dim bolEditing As Boolean = False

        ' Same decision order as the other Restored handlers. Here bolEditing also records the
        ' warning branch so the column copy below is skipped.
        usc = DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucBaseVertragPreis_Edit)

        If usc.IsEditing Then
            '{0}{2}Bitte beenden Sie die Eingabe
            Meldung("FE-GL-30")
            PostSysCommand(Me, docPreis.Control.Parent.Handle, &HF030)
            bolEditing = True
        ElseIf usc.IsChanged Then
            RefreshBci()
            EnableButtons()
            objPr = DirectCast(DirectCast(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucVertragPreis_info)
            ' Reloads the info panel from the database for the current contract, then refits its
            ' columns to the new data.
            objPr.Run(IdVertragKopf)
            objPr.gvPreise.BestFitColumns()
            bolChange = True
        ElseIf IdVertragKopf = 0 Then
            Close()
        End If
        usc = Nothing

        If bolEditing = False Then
            If c_vertrag.IsBahnVertrag(IdVertragKopf) Then
                Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender.MaximizedControl, ucVertragPreisBahn_edit).gvPreis
                Dim ug As DevExpress.XtraGrid.GridControl = gv.GridControl
                ' Reverse of the copy in docPreis_Maximized: the editor grid's column visibility
                ' now drives the info grid.
                objPreisInfo.gvPreise.Columns("DATUM_GUELTIG_BIS").Visible = gv.Columns("DATUM_GUELTIG_BIS").Visible
                gv = Nothing
            Else
                Dim gv As DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView = DirectCast(sender.MaximizedControl, ucVertragPreis_edit).gvPreis
                Dim ug As DevExpress.XtraGrid.GridControl = gv.GridControl
                objPreisInfo.gvPreise.Columns("HAB_DATEBIS").Visible = DirectCast(gv.Columns("HAB_DATEBIS"), DevExpress.XtraGrid.Columns.GridColumn).Visible
                objPreisInfo.gvPreise.Columns("POLTER_DATEBIS").Visible = DirectCast(gv.Columns("POLTER_DATEBIS"), DevExpress.XtraGrid.Columns.GridColumn).Visible
                objPreisInfo.gvPreise.Columns("LOS_DATEBIS").Visible = DirectCast(gv.Columns("LOS_DATEBIS"), DevExpress.XtraGrid.Columns.GridColumn).Visible
                gv = Nothing
            End If
        End If

        rcVertrag.Minimized = False
        rcVertrag.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    Private Sub RefreshCaption()
        ' Captions are first reset to their plain texts, so a repeated call does not append a
        ' second signer bracket.
        Me.Text = ColString("787")
        docARTIKEL.Caption = ColString("839")
        bciUnterschrift.Caption = ColString("2172")
        bciUnterschrift2.Caption = ColString("3324")

        ' Display name falls back from BEZEICHNUNG_VERTRAG to LANG to KURZ of the address category
        ' matching typKat. The id is appended after a literal 0, so for IdVertragKopf 57 the
        ' condition reads ID= 057, which SQL Server compares as 57.
        With DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.NUMMER,ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_VERTRAG,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ) AS LANG , U1.KURZ U1_KURZ , U2.KURZ U2_KURZ  FROM VERTRAG_KOPF LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.TYP='" & Replace(typKat, "'", "''") & "' LEFT JOIN USERS U1 ON U1.ID = VERTRAG_KOPF.ID_USERS_UNTERSCHRIFT  LEFT JOIN USERS U2 ON U2.ID = VERTRAG_KOPF.ID_USERS_UNTERSCHRIFT_2  WHERE VERTRAG_KOPF.ID= 0" & IdVertragKopf)
            If .rows.count > 0 Then
                Me.Text = .Rows(0)("LANG").ToString & " " & .Rows(0)("NUMMER").ToString
                ' When a signer is stored, that user's short name is added to the caption in
                ' brackets, for example " [AB]". Without a matching row the captions keep their
                ' plain texts.
                If .Rows(0)("U1_KURZ").ToString <> "" Then bciUnterschrift.Caption &= String.Format(" [{0}]", .Rows(0)("U1_KURZ").ToString)
                If .Rows(0)("U2_KURZ").ToString <> "" Then bciUnterschrift2.Caption &= String.Format(" [{0}]", .Rows(0)("U2_KURZ").ToString)
            End If
        End With

    End Sub


    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim F_Info As New CalneRio.F_DetailInfo
        ' The detail-info form is disposed as soon as Run returns.
        F_Info.Run(IdVertragKopf, "VERTRAG_KOPF")
        F_Info.Dispose()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiKundeAdr_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKundeAdr.ItemClick
        If IdVertragKopf <> 0 Then
            Dim dt As DataTable
            Dim idAdrKu As Integer

            dt = DorlaVex.C_Data.Table("SELECT ID_ADR_KU FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & IdVertragKopf)
            If dt.Rows.Count > 0 Then
                ' A NULL customer id leaves idAdrKu at 0. In that case, and when no contract row
                ' exists, the address form is not opened.
                If Not IsDBNull(dt.Rows(0)(0)) Then idAdrKu = dt.Rows(0)(0)
            End If
            dt = Nothing
            If idAdrKu <> 0 Then
                ' The address form receives "ADR_" followed by the contract category.
                RunF_Adr(Me, idAdrKu, "ADR_" & typKat)
            End If
        End If
    End Sub

    Private Sub bbiEmail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmail.ItemClick
        Email(False)
    End Sub

    Private Sub bbiEmailVertrag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailVertrag.ItemClick
        Email(True)
    End Sub

    Private Sub Email(pAttachment As Boolean)
        Dim strMailBody As New StringBuilder, strMail As String, strError As String, bytData As Byte(), strTxt As String
        Dim idAdrKu As String, strDokument As String, strTable As String
        Dim dt As DataTable

        strMailBody.ToString()
        strMail = ""
        strError = ""
        strDokument = ""
        ' One row supplies the document file name, the customer e-mail, the customer address id
        ' and the category type used to pick the mail template.
        dt = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.DOKUMENT,ADR.EMAIL,VERTRAG_KOPF.ID_ADR_KU, T_KAT_ADRESS.TYP  FROM VERTRAG_KOPF LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID =  VERTRAG_KOPF.ID_T_KAT_ADRESS " _
                        & " WHERE VERTRAG_KOPF.ID = " & IdVertragKopf)
        If dt.Rows.Count > 0 Then
            strDokument = dt.Rows(0)("DOKUMENT").ToString
            ' ValidEmailAddress returns the address to use and reports problems through strError.
            strMail = ValidEmailAddress(dt.Rows(0)("EMAIL").ToString, strError)
            idAdrKu = dt.Rows(0)("ID_ADR_KU").ToString
            strTable = "HOLZVERTRAGE_" & dt.Rows(0)("TYP").ToString
        End If
        dt = Nothing
        ' These messages only inform. Execution continues and the mail dialog still opens with
        ' whatever address was returned.
        If strError <> "" Then
            Meldung(String.Format("FE-AD-04{{{0}}}", strError))
        ElseIf strMail = "" Then
            Meldung("FE-AD-05")
        End If
        ' A missing document name is reported, but the attachment path below still runs when
        ' pAttachment is True.
        If strDokument = "" And pAttachment = True Then
            'Kein Kaufvertrag vorhanden!
            Meldung("FE-VT-05")
        End If

        If pAttachment Then
            pAttachment = False
            ' With no stored file content, bytData is Nothing and the code falls through to the
            ' plain customer mail without an attachment.
            bytData = DorlaVex.C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM VERTRAG_KOPF WHERE ID = " & IdVertragKopf)
            If Not bytData Is Nothing Then
                Dim wpath As String
                wpath = WindowsTempPath
                If wpath = "" Or System.IO.Directory.Exists(wpath) = False Then
                    '{0}{2}glTempPath existiert nicht: {1}
                    Meldung(String.Format("FE-GL-47{{{0}}}", wpath))
                    Exit Sub
                End If
                ' A trailing backslash is removed so the joined path has exactly one separator.
                ' For example, a temp path ending in "\Temp\" and document "V1.pdf" become
                ' "...\Temp\V1.pdf".
                If Microsoft.VisualBasic.Right(wpath, 1) = "\" Then wpath = wpath.Substring(0, wpath.Length - 1)

                Dim strPath As String

                strPath = wpath & "\" & strDokument
                Try

                    ' Any earlier copy with the same name is deleted, and FileMode.Create then
                    ' writes the stored bytes afresh.
                    If System.IO.File.Exists(strPath) Then System.IO.File.Delete(strPath)

                    Using oFileStream As System.IO.FileStream = New System.IO.FileStream(strPath, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                        oFileStream.Write(bytData, 0, bytData.Length)
                    End Using
                    strDokument = strPath
                    pAttachment = True
                Catch ex As Exception
                    ' If writing fails, the error is shown and strDokument keeps the bare file
                    ' name, which is then passed to the mail.
                    ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & strPath.ToString & vbCrLf & vbCrLf & ex.Message)
                End Try

                ' With an attachment, the template key ends in "_EMAIL". The plain mail below uses
                ' "_EMAIL_KUNDE", each prefixed with "HOLZVERTRAGE_" and the category type.
                Dim MailU As c_eMail = New c_eMail(idAdrKu, strTable & "_EMAIL")
                MailU.ShowEmail(strDokument, strMail)
                Return
            End If
        End If
        Dim Mail As c_eMail = New c_eMail(idAdrKu, strTable & "_EMAIL_KUNDE")
        Mail.ShowEmail("", strMail)
    End Sub

    Private Sub bbiKunde_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKunde.ItemClick
        ' Changing the partner is refused for a read-only form or a disabled framework contract,
        ' and is checked before the lock state.
        If bolReadOnly OrElse bciRahmenVertrag.Tag = "DISABLE" Then
            '{0}{2}Vertrag ist im Status abgeschlossen!
            Meldung("FE-HV-05")
            Return
        End If
        If bciGesperrt.Checked Then
            '{0}{2}Sie haben den Dokument-Status [Gesperrt]!
            Meldung("FE-HV-03")
            Return
        End If
        ' After the partner dialog, the bar items, buttons, customer panel and certificate panel
        ' are reloaded.
        c_vertrag.ShowPartner("", IdVertragKopf, typKat, 0)
        RefreshBci()
        EnableButtons()

        objKunde.Run(IdVertragKopf)
        objZertInfo.Run(IdVertragKopf)


    End Sub

    Private Sub bciGesperrt_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciGesperrt.CheckedChanged
        Dim strSQL As String

        ' bolLoad is set while the check state is reverted in code, so the event raised by that
        ' revert returns here at once.
        If bolLoad Then Return

        ' When the GESPERRT permission check fails, the check item is flipped back and nothing is
        ' written.
        If CustPrufungVERTRAG_FREIGABE("GESPERRT") = False Then
            bolLoad = True
            bciGesperrt.Checked = Not bciGesperrt.Checked
            bolLoad = False
            Return
        End If

        If bciGesperrt.Checked Then
            ' Locking stores the current user and the server time, and unlocking clears both
            ' columns.
            strSQL = "UPDATE VERTRAG_KOPF SET ID_USERS_GESPERRT = " & ID_User & ",DATUM_GESPERRT = GETDATE() WHERE VERTRAG_KOPF.ID = " & IdVertragKopf
        Else
            strSQL = "UPDATE VERTRAG_KOPF SET ID_USERS_GESPERRT = NULL,DATUM_GESPERRT = NULL WHERE VERTRAG_KOPF.ID = " & IdVertragKopf
        End If
        DorlaVex.C_Data.ExecuteSQL(strSQL)

        ' The deposit panel is reloaded because the lock state feeds its read-only flag.
        objAbschlagInfo.Run(IdVertragKopf, bolReadOnly Or bciGesperrt.Checked Or bciRahmenVertrag.Tag = "DISABLE")
        EnableButtons()
    End Sub

    Private Sub bciFreigaben_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFreigaben.CheckedChanged
        If bolLoad Then Return

        ' Approval must pass the signature check, then the FREIGABE permission check. Either
        ' failure reverts the check item under bolLoad.
        If CheckUnterschriften("FREIGABE") = False Then
            bolLoad = True
            bciFreigaben.Checked = Not bciFreigaben.Checked
            bolLoad = False
            Return
        End If

        If CustPrufungVERTRAG_FREIGABE("FREIGABE") = False Then
            bolLoad = True
            bciFreigaben.Checked = Not bciFreigaben.Checked
            bolLoad = False
            Return
        End If

        If bciFreigaben.Checked Then
            ' The incoterm check applies only when approving. A failure reverts the check item,
            ' and nothing is written.
            If CheckIncoterm() Then
                DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_USERS_FREIGABE = " & ID_User & ", DATUM_FREIGABE = GETDATE() WHERE ID = " & IdVertragKopf)
            Else
                bolLoad = True
                bciFreigaben.Checked = Not bciFreigaben.Checked
                bolLoad = False
                Return
            End If
        Else
            ' Withdrawing approval clears the approving user and date without the incoterm check.
            DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_KOPF SET ID_USERS_FREIGABE = NULL, DATUM_FREIGABE = NULL WHERE ID = " & IdVertragKopf)
        End If

    End Sub

End Class
