' Handles the ribbon buttons, check items and docking-widget events of the F_BM form for the
' record held in IdBM_Kopf. Maximizing a widget collapses the ribbon to its page headers and
' allows dragging; restoring reverses both, and some widgets also toggle their own ribbon bar or
' create an editor control the first time they are maximized. Editing actions check bolReadOnly
' and the bciGesperrt lock, then call c_BM helpers or run SQL against BM_KOPF, and afterwards
' re-run the info widgets (objHolzBMinfo, objKundeBMinfo, objVertragInfo and others) so the
' display matches the database. The bolLoad flag makes the check-item handlers skip their work
' while the code sets Checked itself.
Imports System
Imports System.IO

Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports Microsoft.Data.SqlClient
Imports Newtonsoft.Json
Imports DorlaVex.C_Data
Imports LanviVo.C_MssgBox
Imports CalneRio.c_mdiRun
Imports LanviVo
Imports DevExpress.XtraEditors

Partial Public Class F_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Methoden Form/Daten"

#Region "Methoden Docking allgemein"

    ''' <summary>
    ''' Maximized and Restored handlers come in pairs: maximize minimizes the ribbon and shows its
    ''' page headers, and restore undoes both, so the two must stay symmetric or the ribbon remains
    ''' collapsed after a restore.
    ''' </summary>
    Private Sub docKunde_Maximized(sender As Object, e As EventArgs) Handles docKunde.Maximized
        rcBM.Minimized = True
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

        ' sender is typed Object, so Properties is resolved by late binding at run time; dragging
        ' is allowed only while the widget is maximized.
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    Private Sub docKunde_Restored(sender As Object, e As EventArgs) Handles docKunde.Restored
        rcBM.Minimized = False
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub docPdf_Maximized(sender As Object, e As EventArgs) Handles docPDF.Maximized
        rcBM.Minimized = True
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        ' The PDF widget's hosted Control must be a ucBMDocuments, otherwise the cast throws
        ' InvalidCastException; its own ribbon bar is shown only while the widget is maximized.
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucBMDocuments).ShowRibbonBar(True)

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    Private Sub docPdf_Restored(sender As Object, e As EventArgs) Handles docPDF.Restored
        rcBM.Minimized = False
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucBMDocuments).ShowRibbonBar(False)

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    Private Sub docMap_Maximized(sender As Object, e As EventArgs) Handles docMap.Maximized
        rcBM.Minimized = True
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show
        ' Same pattern as the PDF widget, but the hosted control must be a ucMapBM.
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucMapBM).ShowRibbonBar(True)

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    Private Sub docMap_Restored(sender As Object, e As EventArgs) Handles docMap.Restored
        rcBM.Minimized = False
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide


        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control, ucMapBM).ShowRibbonBar(False)

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

#End Region

#Region "Methoden bbi"

    ''' <summary>
    ''' The three email buttons differ only in the first flag and the role string passed to
    ''' c_BM.Email; this one passes False and an empty role, while the tgsEldat toggle state is
    ''' passed through unchanged.
    ''' </summary>
    Private Sub bbiEmail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmail.ItemClick
        c_BM.Email(False, tgsEldat.Checked, IdBM_Kopf, "")
    End Sub

    ''' <summary>
    ''' Wired to bbiEmailKunde; passes True with the role string KUNDE.
    ''' </summary>
    Private Sub bbiEmailRechnung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailKunde.ItemClick
        c_BM.Email(True, tgsEldat.Checked, IdBM_Kopf, "KUNDE")
    End Sub

    Private Sub bbiEmailSpediteur_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailSpediteur.ItemClick
        c_BM.Email(True, tgsEldat.Checked, IdBM_Kopf, "SPEDITEUR")
    End Sub

    ''' <summary>
    ''' Order matters here: read-only and lock checks, then a guard against wood already linked to
    ''' invoices, then the address picker; only when the picked address ID differs from the previous
    ''' one are the caption, customer info, contract choice and contract info refreshed.
    ''' </summary>
    Private Sub bbiKundeChange_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKundeChange.ItemClick

        Dim intNew As Integer

        ' Both guards show a stop message and leave before any data is touched; the same pair also
        ' guards the contract and wood-entry buttons.
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Stopp, "", "")
            Exit Sub
        End If

        If bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Stopp, "", "")
            Exit Sub
        End If

        ' 27.05.2022: Wenn bereits Hölzer erfasst sind, dann kann der Kunde nicht mehr geändert werden
        If CInt(Table("SELECT COUNT(BM_HAB.ID) CNT " _
                    & " FROM BM_HAB " _
                    & " inner join RECH_HOLZ_HAB on RECH_HOLZ_HAB.ID_HAB = BM_HAB.ID_HAB " _
                    & " INNER JOIN RECH_KOPF ON RECH_KOPF.ID= RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.ID_T_KAT_ADRESS = " & IdT_KatAdress _
                    & " WHERE BM_HAB.ID_BM_KOPF = 0" & IdBM_Kopf).Rows(0).Item(0)) > 0 Then
            ' Reached when at least one BM_HAB row of this record is linked through RECH_HOLZ_HAB
            ' to a RECH_KOPF for address IdT_KatAdress; the button caption is placed in braces
            ' into the message code. The literal 0 prefix turns ID 123 into 0123, which SQL reads
            ' as the number 123.
            C_MssgBox.Meldung("FE-BM-06{" & bbiKundeChange.Caption & "}", ucMssgBoxTyp.Stopp, "", "")
            Exit Sub
        End If

        ' The current customer is read before the picker runs so that an unchanged selection can
        ' be detected by comparing the two IDs.
        Dim intKundeID As Integer = c_BM.GetAdrKundeID(IdBM_Kopf)

        intNew = c_BM.AuswahlAdr(bolReadOnly, IdBM_Kopf, "")

        If intKundeID = intNew Then
            Exit Sub
        End If

        'Kundeninfomation anzeigen
        RefreshCaption()
        objKundeBMinfo.Run(IdBM_Kopf)

        ' --------------------- Vertrag auswählen ---------------------------
        If intNew > 0 Then

            ' Only reached for a positive new address ID; for 0 or below the contract picker is
            ' skipped, but IdVertragKopf is still re-read from the record below.
            c_BM.AuswahlVertrag(Me, IdBM_Kopf, "")
        End If

        'Vertrinfo anzeigen
        IdVertragKopf = c_BM.GetVertragID(IdBM_Kopf)
        ' IdVertragKopf is form-level state that docVertrag_Maximized also uses, so it is updated
        ' before the contract info is re-run.
        objVertragInfo.Run(IdVertragKopf)
        ' -------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Same guards as the customer change; after a successful contract pick, the record's delivery
    ''' type, HAB type and contact person are copied from the contract and the info widgets are
    ''' refreshed.
    ''' </summary>
    Private Sub bbiVertrag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVertragChange.ItemClick

        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Stopp, "", "")
            Exit Sub
        End If

        If bciGesperrt.Checked Then
            C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Stopp, "", "")
            Exit Sub
        End If

        ' 27.05.2022: Wenn bereits Hölzer erfasst sind, dann kann der Vertrag nicht mehr geändert werden
        If CInt(Table("SELECT COUNT(BM_HAB.ID) CNT " _
                    & " FROM BM_HAB " _
                    & " inner join RECH_HOLZ_HAB on RECH_HOLZ_HAB.ID_HAB = BM_HAB.ID_HAB " _
                    & " INNER JOIN RECH_KOPF ON RECH_KOPF.ID= RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.ID_T_KAT_ADRESS = " & IdT_KatAdress _
                    & " WHERE BM_HAB.ID_BM_KOPF = 0" & IdBM_Kopf).Rows(0).Item(0)) > 0 Then
            C_MssgBox.Meldung("FE-BM-06{" & bbiVertragChange.Caption & "}", ucMssgBoxTyp.Stopp, "", "")
            Exit Sub
        End If

        ' Everything below runs only when AuswahlVertrag returns True; this is the only call shown
        ' with the fourth argument set to True.
        If c_BM.AuswahlVertrag(Me, IdBM_Kopf, "", True) Then
            Dim dtVertr As DataTable = Table("SELECT ID_VERTRAG_KOPF FROM BM_KOPF WHERE ID = " & IdBM_Kopf)
            ' A missing row or a NULL column maps to 0, which is then passed as the contract ID to
            ' the info widget.
            If dtVertr.Rows.Count = 0 OrElse IsDBNull(dtVertr.Rows(0).Item(0)) Then
                IdVertragKopf = 0
            Else
                IdVertragKopf = dtVertr.Rows(0).Item(0)
            End If
            dtVertr = Nothing

            ' Because of the LEFT JOIN, a record without a contract still matches, and its three
            ' columns are set to NULL from the missing VERTRAG_KOPF row.
            ExecuteSQL("UPDATE BM_KOPF SET BM_KOPF.ID_T_LIEFERART = VERTRAG_KOPF.ID_T_LIEFERART," _
                       & "BM_KOPF.ID_T_HABART = VERTRAG_KOPF.ID_T_HABART, " _
                       & "BM_KOPF.ID_ADR_ANSPP = VERTRAG_KOPF.ID_ADR_ANSPP_WB " _
                       & "FROM BM_KOPF " _
                       & "LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BM_KOPF.ID_VERTRAG_KOPF " _
                       & "WHERE BM_KOPF.ID = " & IdBM_Kopf)
            'Vertrinfo anzeigen
            objVertragInfo.Run(IdVertragKopf)

            ' Wood info is re-run with the combined read-only and lock state as its second
            ' argument.
            objHolzBMinfo.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)

        End If
    End Sub

    ''' <summary>
    ''' Opens the customer address form; nothing happens for record ID 0, or when ID_ADR_KU is
    ''' missing or NULL, since intID then stays 0.
    ''' </summary>
    Private Sub bbiKundeAdr_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKundeAdr.ItemClick

        If IdBM_Kopf <> 0 Then
            Dim intID As Integer = 0
            Dim dtADR As DataTable
            dtADR = Table("SELECT ID_ADR_KU FROM BM_KOPF WHERE BM_KOPF.ID = " & IdBM_Kopf)
            If dtADR.Rows.Count > 0 AndAlso Not IsDBNull(dtADR.Rows(0).Item(0)) Then
                intID = dtADR.Rows(0).Item(0)
            End If
            dtADR.Dispose()
            If intID <> 0 Then
                RunF_Adr(Me, intID, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens F_IZ_Ribb in MDI mode for the BM_HDS context; only when it returns True are the HAB
    ''' invoice data saved and the contract updated, but all info widgets are refreshed either way.
    ''' </summary>
    Private Sub bbiHIZ_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHIZ.ItemClick

        If IdBM_Kopf <> 0 Then

            If bolReadOnly Then
                C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Stopp, "", "")
                Exit Sub
            End If

            If bciGesperrt.Checked Then
                C_MssgBox.Meldung("FE-HV-03", ucMssgBoxTyp.Stopp, "", "")
                Exit Sub
            End If

            Dim F As New F_IZ_Ribb
            If F.RunMDI("BM_HDS", IdBM_Kopf, False, "") Then
                ' SaveHAB_RECH_DATA runs before UpdateVertrag; bbiAbschliessen_ItemClick also
                ' calls SaveHAB_RECH_DATA, after its reports.
                c_BM.SaveHAB_RECH_DATA(IdBM_Kopf)
                c_BM.UpdateVertrag(Me, IdBM_Kopf)

            End If
            ' Dispose sits outside the If, so the dialog is released whether it returned True or
            ' False.
            F.Dispose()

            ' Unlike the polter and map widgets below, the wood info here receives only
            ' bolReadOnly, not the lock state.
            objHolzBMinfo.Run(IdBM_Kopf, bolReadOnly)
            objPolter.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)
            objMap.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)

            ' ---------------- Info aktualisieren ---------------
            objKundeBMinfo.Run(IdBM_Kopf)
            objKopfBMinfo.Run(IdBM_Kopf)

            ' Same lookup as in bbiVertrag_ItemClick: a missing row or NULL value yields contract
            ' ID 0.
            Dim dtVertr As DataTable = Table("SELECT ID_VERTRAG_KOPF FROM BM_KOPF WHERE ID = " & IdBM_Kopf)
            If dtVertr.Rows.Count = 0 OrElse IsDBNull(dtVertr.Rows(0).Item(0)) Then
                IdVertragKopf = 0
            Else
                IdVertragKopf = dtVertr.Rows(0).Item(0)
            End If
            objVertragInfo.Run(IdVertragKopf)
            ' ---------------------------------------------------
        End If
    End Sub

    ''' <summary>
    ''' The edit control is created on the first maximize and kept as MaximizedControl, so its state
    ''' persists between maximize cycles; its current IsEditing value is passed back into Run as the
    ''' last argument.
    ''' </summary>
    Private Sub docZusTextRTF_Maximized(sender As Object, e As EventArgs) Handles docZusTextRTF.Maximized
        Dim bolEdit As Boolean
        Dim Doc As DevExpress.XtraBars.Docking2010.Views.Widget.Document = CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)

        If Doc.MaximizedControl Is Nothing Then
            Doc.MaximizedControl = New ucZusTextRTF_edit
        End If
        Doc = Nothing

        If CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit).IsEditing Then
            bolEdit = True
        End If

        ' Loads the text for table BM_KOPF with the numeric argument 1; the fourth argument
        ' combines the read-only and lock states.
        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit).Run(IdBM_Kopf, "BM_KOPF", 1, bolReadOnly Or bciGesperrt.Checked, bolEdit)

        rcBM.Minimized = True
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    ''' <summary>
    ''' A restore is refused while the editor is still editing: a stop message is shown and system
    ''' command 61488 is posted to the widget's parent window, yet the ribbon is still reset below.
    ''' </summary>
    Private Sub docZusTextRTF_Restored(sender As Object, e As EventArgs) Handles docZusTextRTF.Restored
        ' Relies on docZusTextRTF_Maximized having run first; if MaximizedControl is still
        ' Nothing, ucEdit is Nothing and reading IsEditing throws NullReferenceException.
        Dim ucEdit As ucZusTextRTF_edit = CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucZusTextRTF_edit)

        If ucEdit.IsEditing Then
            C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Stopp, "", "")
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docZusTextRTF.Control.Parent.Handle, 61488)
        Else
            ' Only when the editor reports a change is the smaller info control reloaded and the
            ' form's bolChange flag raised.
            If ucEdit.bolChange Then
                CType((CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).Control), ucZusTextRTF_info).Run(IdBM_Kopf, "BM_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
                bolChange = True
            End If
        End If
        ucEdit = Nothing

        rcBM.Minimized = False
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False
    End Sub

    ''' <summary>
    ''' Uses the same lazy creation as the text widget; the contract editor always runs with the
    ''' form's current IdVertragKopf, so that field must be up to date before maximizing.
    ''' CStr(False) passes the string "False".
    ''' </summary>
    Private Sub docVertrag_Maximized(sender As Object, e As EventArgs) Handles docVertrag.Maximized
        Dim Doc As DevExpress.XtraBars.Docking2010.Views.Widget.Document = CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document)

        If Doc.MaximizedControl Is Nothing Then
            Doc.MaximizedControl = New ucVertragKopf_edit
        End If
        Doc = Nothing


        CType(CType(sender, DevExpress.XtraBars.Docking2010.Views.Widget.Document).MaximizedControl, ucVertragKopf_edit).Run(IdVertragKopf, True, False, CStr(False), 0)

        rcBM.Minimized = True
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Show

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True

    End Sub

    Private Sub docVertrag_Restored(sender As Object, e As EventArgs) Handles docVertrag.Restored
        rcBM.Minimized = False
        rcBM.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.Hide

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False

    End Sub


#End Region

#Region "Methoden bci"

    ''' <summary>
    ''' While bolLoad is True nothing is written and the buttons are not re-enabled; otherwise the
    ''' overview-only flag is saved for the record.
    ''' </summary>
    Private Sub bciNurUbersicht_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bciNurUbersicht.CheckedChanged

        If Not bolLoad Then
            c_BM.SetBitUbersichtskarte(IdBM_Kopf, bciNurUbersicht.Checked)
            EnableButtons()
        End If
    End Sub

    ''' <summary>
    ''' Locking is saved directly. Unlocking first runs cust_midetor_BM_KOPF_GESPERRT_PRUEF with
    ''' record, user and ACL IDs, and the first row's MSG_TYPE decides: INFO shows the text and
    ''' continues, FEHLER shows it and re-checks the item, SICHER asks and re-checks unless the
    ''' answer is Yes, and any other type or an empty result continues to the save.
    ''' </summary>
    Private Sub bciGesperrt_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bciGesperrt.CheckedChanged
        Dim bolMess As Boolean

        If Not bolLoad Then

            ' 31.01.2024: Wenn bolReadOnly ist, dann können wir keine Aktionen durchführen
            If bolReadOnly Then
                ' The toggle is reverted under bolLoad so that, if setting Checked raises
                ' CheckedChanged again, the nested call skips all work.
                bolLoad = True
                bciGesperrt.Checked = Not bciGesperrt.Checked
                bolLoad = False

                C_MssgBox.Meldung("FE-G1-25")
                Exit Sub
            End If

            If bciGesperrt.Checked = False Then

                Dim dtMsg As DataTable

                Dim strSQL As String = "cust_midetor_BM_KOPF_GESPERRT_PRUEF"
                Dim Params() As SqlParameter = New SqlParameter() {
                    DorlaVex.C_Data.ParBindInt32("pID_BM_KOPF", IdBM_Kopf),
                    DorlaVex.C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                    DorlaVex.C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)
                }

                ' Only the first returned row is read; any further rows are ignored.
                dtMsg = DorlaVex.C_Data.Table(strSQL, Params)

                If dtMsg.Rows.Count > 0 Then
                    Select Case CType(dtMsg.Rows(0).Item("MSG_TYPE").ToString, String)
                        Case "INFO"
                            C_MssgBox.ucMssgBox(dtMsg.Rows(0).Item("MSG_TEXT").ToString, ucMssgBoxTyp.Info)
                        Case "FEHLER"
                            C_MssgBox.ucMssgBox(dtMsg.Rows(0).Item("MSG_TEXT").ToString, ucMssgBoxTyp.Stopp)
                            bolLoad = True
                            bciGesperrt.Checked = True
                            bolLoad = False
                            Exit Sub

                        Case "SICHER"
                            If C_MssgBox.ucMssgBox(dtMsg.Rows(0).Item("MSG_TEXT").ToString, ucMssgBoxTyp.Sicher) _
                                <> DialogResult.Yes Then
                                bolLoad = True
                                bciGesperrt.Checked = True
                                bolLoad = False

                                Exit Sub
                            End If

                    End Select

                End If


            End If

            ' Reached for locking, for unlocking with no message row or an unlisted type, and for
            ' INFO or a confirmed SICHER.
            c_BM.SetBitGesperrt(IdBM_Kopf, bciGesperrt.Checked)

        End If
        ' Runs whenever the handler is not left early, including while bolLoad is True, unlike in
        ' bciNurUbersicht_CheckedChanged.
        EnableButtons()
    End Sub

#End Region

#Region "Methoden Drucke"


    ''' <summary>
    ''' Reprints the customer and carrier reports without closing the record: it refreshes wood,
    ''' caption and header info, prints each report, then reloads the PDF document list.
    ''' </summary>
    Private Sub nurDrucken()
        Dim bolKunde As Boolean
        Dim bolSpediteur As Boolean
        Dim strPrinter As String
        Dim strEmpfänger As String

        'Hölzer aktualisieren
        objHolzBMinfo.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)

        RefreshCaption()
        objKopfBMinfo.Run(IdBM_Kopf)

        ' ----------------- Kundeninfos drucken -------------------------------------
        strPrinter = ""

        strEmpfänger = ""
        ' The button Tag may hold a file path; it is passed to ReportAktualize only when a file
        ' exists there, otherwise the three-argument overload runs.
        If bbiDruckKunde.Tag <> "" Then
            Dim fiDruck As New System.IO.FileInfo(bbiDruckKunde.Tag)
            If fiDruck.Exists Then
                strEmpfänger = bbiDruckKunde.Tag
            End If
        End If
        If strEmpfänger <> "" Then

            strPrinter = c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Kunde, strEmpfänger)
        Else
            strPrinter = c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Kunde)
        End If

        ' A non-empty return from ReportAktualize counts as a successful customer print.
        If strPrinter <> "" Then
            bolKunde = True
        End If
        ' ---------------------------------------------------------------------------

        ' ----------------- Spediteur Discounting  ----------------------------------
        strPrinter = ""
        strEmpfänger = ""
        If bbiDruckSpediteur.Tag <> "" Then
            Dim fiDruck As New System.IO.FileInfo(bbiDruckSpediteur.Tag)
            If fiDruck.Exists Then
                strEmpfänger = bbiDruckSpediteur.Tag
            End If
        End If

        If strEmpfänger <> "" Then
            strPrinter = c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Spediteur, strEmpfänger)
        Else
            strPrinter = c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Spediteur)
        End If
        ' The carrier result counts only if the customer print already succeeded.
        If bolKunde Then
            If strPrinter <> "" Then
                bolSpediteur = True
            End If
        Else
            bolSpediteur = False
        End If

        ' ---------------------------------------------------------------------------

        'Dokumente aktualisieren
        objPDFDocuments.LoadDocuments(IdBM_Kopf)

    End Sub

    ''' <summary>
    ''' Closes the record through c_BM.SetAbschliessen and, only if that returns True, repeats the
    ''' print sequence of nurDrucken, locks the record when both reports returned a printer, saves
    ''' the HAB invoice data and reloads the documents.
    ''' </summary>
    Private Sub bbiAbschliessen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiAbschliessen.ItemClick
        Dim bolKunde As Boolean
        Dim strPrinter As String
        Dim strEmpfänger As String

        If c_BM.SetAbschliessen(IdBM_Kopf) Then

            'Hölzer aktualisieren
            objHolzBMinfo.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)

            RefreshCaption()
            objKopfBMinfo.Run(IdBM_Kopf)

            ' ----------------- Kundeninfos drucken -------------------------------------
            strPrinter = ""

            strEmpfänger = ""
            If bbiDruckKunde.Tag <> "" Then
                Dim fiDruck As New System.IO.FileInfo(bbiDruckKunde.Tag)
                If fiDruck.Exists Then
                    strEmpfänger = bbiDruckKunde.Tag
                End If
            End If
            If strEmpfänger <> "" Then

                strPrinter = c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Kunde, strEmpfänger)
            Else
                strPrinter = c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Kunde)
            End If

            If strPrinter <> "" Then
                bolKunde = True
            End If
            ' ---------------------------------------------------------------------------

            ' ----------------- Spediteur Discounting  ----------------------------------
            strPrinter = ""
            strEmpfänger = ""
            If bbiDruckSpediteur.Tag <> "" Then
                Dim fiDruck As New System.IO.FileInfo(bbiDruckSpediteur.Tag)
                If fiDruck.Exists Then
                    strEmpfänger = bbiDruckSpediteur.Tag
                End If
            End If

            If strEmpfänger <> "" Then
                strPrinter = c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Spediteur, strEmpfänger)
            Else
                strPrinter = c_BM.ReportAktualize(Me, IdBM_Kopf, c_BM.ReportTyp.Spediteur)
            End If

            If bolKunde = True AndAlso strPrinter <> "" Then
                ' bolLoad is not set here, so if CheckedChanged is raised, the lock is saved
                ' through bciGesperrt_CheckedChanged.
                bciGesperrt.Checked = True
            End If
            ' ---------------------------------------------------------------------------

            'Kopie für HÄB abspeichern 
            c_BM.SaveHAB_RECH_DATA(IdBM_Kopf)

            'Dokumente aktualisieren
            objPDFDocuments.LoadDocuments(IdBM_Kopf)

        End If

    End Sub

    ''' <summary>
    ''' The clicked item's Tag supplies the report path, with Nothing or empty mapped to an empty
    ''' string; when a report is produced it is previewed in F_R_PrintRibb, then the carrier report
    ''' list is rebuilt.
    ''' </summary>
    Private Sub bbiRepSpediteurPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim strReportPfad As String = ""
        Dim xtraRep As DevExpress.XtraReports.UI.XtraReport = Nothing

        If Not (e.Item.Tag Is Nothing) Then
            If Not e.Item.Tag.ToString = "" Then
                strReportPfad = e.Item.Tag.ToString
            End If
        End If

        xtraRep = c_BM.GenerateReportSpediteur(IdBM_Kopf, strReportPfad)

        If Not xtraRep Is Nothing Then
            Dim F As New MidetorNGrep.F_R_PrintRibb
            F.PrintReport(xtraRep)
            ' ShowDialog blocks until the preview closes, so the list rebuild below runs only
            ' afterwards.
            F.ShowDialog()
            F.Dispose()

            InitSpediteurReportList()
        End If

    End Sub
    ''' <summary>
    ''' Mirrors the carrier preview for the customer report and rebuilds the customer report list
    ''' afterwards.
    ''' </summary>
    Private Sub bbiRepKundePreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim xtraRep As DevExpress.XtraReports.UI.XtraReport = Nothing
        Dim strReportPfad As String = ""

        If Not (e.Item.Tag Is Nothing) Then
            If Not e.Item.Tag.ToString = "" Then
                strReportPfad = e.Item.Tag.ToString
            End If
        End If

        xtraRep = c_BM.GenerateReportKunde(IdBM_Kopf, strReportPfad)

        If Not xtraRep Is Nothing Then
            Dim F As New MidetorNGrep.F_R_PrintRibb
            F.PrintReport(xtraRep)
            F.ShowDialog()
            F.Dispose()

            InitKundeReportsList()
        End If

    End Sub

#End Region


#End Region

End Class
