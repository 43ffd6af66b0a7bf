' Loads one BM_KOPF record into a ribbon form whose docked widget documents each host a user
' control, and keeps those controls in step with the record's lock state. Run takes a record lock
' for modal use, reads the header flags, builds every control and runs it with the record id,
' wires header buttons, then shows the form. The widget view fetches the controls through
' wvBM_QueryControl, so Run must have created them first. Maximizing the Kopf or second text
' document swaps in an editor control, and restoring it reloads the info view. Closing is refused
' while an editor is still editing or the document check fails.
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraBars.Docking
Imports CalneRio
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.ButtonPanel
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports ValvaLia
Imports WfpLocCore
Imports JalviVia
Imports DevExpress.XtraBars
Partial Public Class F_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Methods"

    ''' <summary>
    ''' Entry point for the form; every later handler relies on the id, read-only flag and control
    ''' instances set here.
    ''' </summary>
    Private Sub Run(pIdBM_Kopf As Integer, pReadOnly As Boolean, pModal As Boolean)
        ' A lock is only requested for modal forms showing an existing record; if another session
        ' holds it, the form silently drops to read-only rather than refusing to open.
        If pModal = True AndAlso pIdBM_Kopf > 0 Then
            If Not C_Lock.LockOn("ID_BM_KOPF", pIdBM_Kopf) Then
                pReadOnly = True
            End If
        End If

        IdBM_Kopf = pIdBM_Kopf
        bolReadOnly = pReadOnly

        ' Starts unchanged; handlers set it to True after edits, and FormClosing reports it to the
        ' MDI host.
        bolChange = False

        docKunde.Caption = ColString("1862")
        docKopf.Caption = ColString("1863")
        docHolz.Caption = ColString("1864")
        docZusTextRTF.Caption = ColString("1865")
        docZusTextRTF2.Caption = ColString("1866")
        docPDF.Caption = ColString("390")
        docVertrag.Caption = ColString("602")
        docPolter.Caption = ColString("581")
        docMap.Caption = ColString("2039")
        docEUDR.Caption = ColString("4595")

        ' Only the header button tagged MAP_FLOAT gets the translated caption; other buttons keep
        ' theirs.
        For i As Integer = 0 To docMap.CustomHeaderButtons.Count - 1
            If docMap.CustomHeaderButtons(i).Properties.Tag = "MAP_FLOAT" Then
                docMap.CustomHeaderButtons(i).Properties.Caption = ColString("2040") 'Karte aufblenden
            End If
        Next

        ' Raised while the two checkboxes are filled from the database and lowered right after;
        ' RefreshData brackets the same step the same way.
        bolLoad = True

        Dim dt As DataTable = C_Data.Table(" SELECT DATUM_GESPERRT, DRUCK_NUR_UBERSICH FROM BM_KOPF WHERE BM_KOPF.ID = " & IdBM_Kopf)
        If dt.Rows.Count > 0 Then
            bciGesperrt.Checked = Not IsDBNull(dt.Rows(0)("DATUM_GESPERRT"))
            bciNurUbersicht.Checked = dt.Rows(0)("DRUCK_NUR_UBERSICH")
            EnableButtons()
        End If

        ' MIN over the flagged address categories always returns one row, holding NULL when none
        ' match, so the NULL test is what yields 0 here.
        dt = C_Data.Table("SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1")
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then
            IdT_KatAdress = dt.Rows(0)(0)
        Else
            IdT_KatAdress = 0
        End If

        bolLoad = False

        objKundeBMinfo = New ucKundeBM_info
        objKopfBMinfo = New ucKopfBM_info
        objVertragInfo = New ucVertrag_info
        objHolzBMinfo = New ucHolzBM_info
        objPolter = New ucPolterBM_edit
        objZusTextRTF1Info = New ucZusTextRTF_info
        objZusTextRTF2Info = New ucZusTextRTF_info
        ' The map is handed the polter grid view, so objPolter must be constructed before the map.
        objMap = New ucMapBM(IdBM_Kopf, objPolter.gvPolter)
        objEUDR = New ucEUDRGrid
        objEUDR.Init(IdBM_Kopf, "BM")

        objKundeBMinfo.Run(IdBM_Kopf)
        objKopfBMinfo.Run(IdBM_Kopf)

        ' The contract id is read once here and kept; RefreshData reuses this value instead of
        ' re-reading it.
        dt = C_Data.Table("SELECT ID_VERTRAG_KOPF FROM BM_KOPF WHERE ID = " & IdBM_Kopf)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then
            IdVertragKopf = 0
        Else
            IdVertragKopf = dt.Rows(0)(0)
        End If
        objVertragInfo.Run(IdVertragKopf)

        ' Every editable control gets the same flag: read-only if the caller asked for it, the
        ' lock failed, or the record is marked gesperrt.
        objMap.ShowRibbonBar(False)
        objMap.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)
        objHolzBMinfo.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)
        objPolter.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)
        objZusTextRTF1Info.Run(IdBM_Kopf, "BM_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
        objZusTextRTF2Info.Run(IdBM_Kopf, "BM_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)

        objPDFDocuments = New ucBMDocuments
        objPDFDocuments.LoadDocuments(IdBM_Kopf)
        objPDFDocuments.ShowRibbonBar(False)

        ' Form strings are loaded after all controls exist so their captions are included.
        C_Loc.LoadFormStrings(Me, True)

        Call RefreshCaption()

        Dim A_Action As New C_FormAction(Me)
        A_Action.InitCustomActionMenu()

        InitKundeReportsList()
        InitSpediteurReportList()

        docHolz.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiHIZ, "HIZ"))
        AddHandler docHolz.CustomButtonClick, AddressOf CustomButtonClick

        ' GetSelectedIDs is passed as a callback, so custom ribbon actions always receive this
        ' form's single record id.
        Call A_Action.CustomRibbonAction("BM", AddressOf GetSelectedIDs)
        AddHandler A_Action.ActionAfterAddonExecuted, AddressOf Me.aes

        docZusTextRTF.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt1Delete, "ZUS1TXTDEL"))
        AddHandler docZusTextRTF.CustomButtonClick, AddressOf CustomButtonClick

        docZusTextRTF2.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiZusTxt2Delete, "ZUS2TXTDEL"))
        AddHandler docZusTextRTF2.CustomButtonClick, AddressOf CustomButtonClick

        docEUDR.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiEUDR_New, "EUDR_CREATE"))
        docEUDR.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiEUDR_Add, "EUDR_ADD"))
        docEUDR.CustomHeaderButtons.Add(c_docManager.newCustomHeaderBtn(bbiEUDR_Del, "EUDR_DEL"))
        AddHandler docEUDR.CustomButtonClick, AddressOf CustomButtonClick

        objHolzBMinfo.gvHolz.BestFitColumns()

        ' ShowDialog blocks here until the form closes; Show returns at once.
        If pModal Then
            Call ShowDialog()
        Else
            Call Show()
        End If

    End Sub
    ''' <summary>
    ''' Builds the window title from the record name and decides whether the close-out button is
    ''' offered.
    ''' </summary>
    Private Sub RefreshCaption()
        Dim dt As DataTable

        tgsEldat.Checked = False

        dt = C_Data.Table(" SELECT BM_KOPF.NAME, BM_KOPF.DATUM_FREIGABE, ISNULL(BM_KOPF.IST_ELDAT_ERHALTEN,0) IST_ELDAT_ERHALTEN " &
" FROM BM_KOPF  WHERE BM_KOPF.ID= 0" & IdBM_Kopf)
        If dt.Rows.Count = 0 Then
            Me.Text = ColString("1842")
            bbiAbschliessen.Visibility = BarItemVisibility.Always
        Else
            Me.Text = ColString("1842") & " " & dt.Rows(0)("NAME").ToString
            ' Close-out stays visible until DATUM_FREIGABE is set; with no matching row it is
            ' always visible.
            bbiAbschliessen.Visibility = IIf(IsDBNull(dt.Rows(0)("DATUM_FREIGABE")), BarItemVisibility.Always, BarItemVisibility.Never)
            tgsEldat.Checked = dt.Rows(0)("IST_ELDAT_ERHALTEN")
        End If

    End Sub
    ' After a custom add-on ran, the notice reloads its data, which the add-on may have changed.
    Private Sub aes(ByVal AddonID As Integer)
        RefreshData()
    End Sub

    ''' <summary>
    ''' Re-runs the existing controls against the same ids without recreating them, so it is only
    ''' valid after Run.
    ''' </summary>
    Private Sub RefreshData()
        Dim dt As DataTable

        WaitCursor.Show(Me)

        bolLoad = True

        dt = C_Data.Table(" SELECT DATUM_GESPERRT, DRUCK_NUR_UBERSICH FROM BM_KOPF WHERE BM_KOPF.ID = " & IdBM_Kopf)
        If dt.Rows.Count > 0 Then
            bciGesperrt.Checked = Not IsDBNull(dt.Rows(0)("DATUM_GESPERRT"))
            bciNurUbersicht.Checked = dt.Rows(0)("DRUCK_NUR_UBERSICH")
            EnableButtons()
        End If

        bolLoad = False

        objKundeBMinfo.Run(IdBM_Kopf)
        objKopfBMinfo.Run(IdBM_Kopf)
        objVertragInfo.Run(IdVertragKopf)
        objMap.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)
        objHolzBMinfo.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)
        objPolter.Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked)
        ' The EUDR grid is refreshed with 0 instead of the record id; it keeps the id given to
        ' Init in Run.
        objEUDR.RefreshData(0)
        objZusTextRTF1Info.Run(IdBM_Kopf, "BM_KOPF", 1, bolReadOnly Or bciGesperrt.Checked)
        objZusTextRTF2Info.Run(IdBM_Kopf, "BM_KOPF", 2, bolReadOnly Or bciGesperrt.Checked)
        objPDFDocuments.LoadDocuments(IdBM_Kopf)

        WaitCursor.Close()
    End Sub
    ''' <summary>
    ''' Called whenever the gesperrt state is loaded, so the read-only state of hosted controls
    ''' follows it.
    ''' </summary>
    Private Sub EnableButtons()

        rpgVersandmodul.Visible = C_VersandMail.IsModuleVisible

        ' Mail printing needs a saved record; an id of 0 disables all four mail buttons.
        bbiVersandMailDruckKunde.Enabled = IdBM_Kopf > 0
        bbiVersandMailDruckKundeBckg.Enabled = IdBM_Kopf > 0

        bbiVersandMailDruckSpediter.Enabled = IdBM_Kopf > 0
        bbiVersandMailDruckSpediterBckg.Enabled = IdBM_Kopf > 0

        ' Document controls are only present once the widget view has queried them, hence the
        ' Nothing checks before casting.
        If Not IsNothing(docZusTextRTF.Control) Then
            DirectCast(docZusTextRTF.Control, ucZusTextRTF_info).SetReadOnly(bolReadOnly Or bciGesperrt.Checked)
        End If

        If Not IsNothing(docZusTextRTF2.Control) Then
            DirectCast(docZusTextRTF2.Control, ucZusTextRTF_info).SetReadOnly(bolReadOnly Or bciGesperrt.Checked)
        End If

        If Not IsNothing(docMap.Control) Then
            DirectCast(docMap.Control, ucMapBM).SetReadOnly(bolReadOnly Or bciGesperrt.Checked)
        End If

        bsiRepKundeTemplate.Enabled = Not bciGesperrt.Checked
        bsiRepSpediteurTemplate.Enabled = Not bciGesperrt.Checked

    End Sub
    ''' <summary>
    ''' Always a single id, e.g. record 42 gives "42".
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return CStr(IdBM_Kopf)
    End Function


#End Region

#Region "Ereignisse"

    Private Sub F_BM_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' AndAlso binds tighter than OrElse, so each line is its own null-check-and-cast pair; any
        ' maximized editor still editing cancels the close.
        If Not IsNothing(docKopf.MaximizedControl) AndAlso DirectCast(docKopf.MaximizedControl, ucKopfBM_edit).IsEditing OrElse
            Not IsNothing(docZusTextRTF.MaximizedControl) AndAlso DirectCast(docZusTextRTF.MaximizedControl, ucZusTextRTF_edit).IsEditing OrElse
            Not IsNothing(docZusTextRTF2.MaximizedControl) AndAlso DirectCast(docZusTextRTF2.MaximizedControl, ucZusTextRTF_edit).IsEditing OrElse
            Not IsNothing(docVertrag.MaximizedControl) AndAlso DirectCast(docVertrag.MaximizedControl, ucVertragKopf_edit).IsEditing Then
            e.Cancel = True
            Exit Sub
        End If

        ' A failed document check also keeps the form open, before any layout is saved or the lock
        ' released.
        If c_BM.CheckDokument(IdBM_Kopf) = False Then
            e.Cancel = True
            Exit Sub
        End If
        ' Set unconditionally here, so the MDI host is told of a change on every completed close.
        bolChange = True

        ' Persists grid layouts for the polter and EUDR grids, then releases the lock even when
        ' this form never acquired it.
        Call C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {objPolter.gcPolter, objEUDR.Grid})
        Call C_Lock.LockOff("ID_BM_KOPF", IdBM_Kopf)
        Call c_mdi.MDIFormClose(Me.Handle, bolChange, IdBM_Kopf)

    End Sub

    ''' <summary>
    ''' Hands out the instances built in Run by document tag; an unknown tag leaves e.Control unset.
    ''' </summary>
    Private Sub wvBM_QueryControl(sender As System.Object, e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs) Handles wvBM.QueryControl

        Select Case e.Document.Tag
            Case "KUNDE"
                e.Control = objKundeBMinfo
            Case "KOPF"
                e.Control = objKopfBMinfo
            Case "VERTRAG"
                e.Control = objVertragInfo
            Case "HOLZ"
                e.Control = objHolzBMinfo
            Case "POLTER"
                e.Control = objPolter
            Case "PDF"
                e.Control = objPDFDocuments
            Case "ZUSTEXT_RTF1"
                e.Control = objZusTextRTF1Info
            Case "ZUSTEXT_RTF2"
                e.Control = objZusTextRTF2Info
            Case "MAP"
                e.Control = objMap
            Case "EUDR"
                e.Control = objEUDR
        End Select

    End Sub

    ''' <summary>
    ''' The editor is created on the first maximize only and reused afterwards, so an edit in
    ''' progress survives a restore attempt.
    ''' </summary>
    Private Sub docKopf_Maximized(sender As System.Object, e As System.EventArgs) Handles docKopf.Maximized
        Dim bolEditMode As Boolean
        Dim A_Doc As Document

        A_Doc = sender
        If A_Doc.MaximizedControl Is Nothing Then
            A_Doc.MaximizedControl = New ucKopfBM_edit()
        End If
        A_Doc = Nothing

        If DirectCast(TryCast(sender, Document).MaximizedControl, ucKopfBM_edit).IsEditing Then
            bolEditMode = True
        End If

        ' Layout updates are suspended while the editor loads so the document redraws once.
        Me.docKopf.BeginUpdate()

        DirectCast(TryCast(sender, Document).MaximizedControl, ucKopfBM_edit).Run(IdBM_Kopf, bolReadOnly Or bciGesperrt.Checked, bolEditMode, False)

        CType(sender, Document).MaximizedControl.PerformLayout()
        docKopf.EndUpdate()

        ' The ribbon is collapsed while a document is maximized; the matching Restored handler
        ' undoes this and re-enables dragging.
        rcBM.Minimized = True
        rcBM.ShowPageHeadersMode = Ribbon.ShowPageHeadersMode.Show

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False

    End Sub

    Private Sub docKopf_Restored(sender As System.Object, e As System.EventArgs) Handles docKopf.Restored
        Dim uc As ucKopfBM_edit

        uc = DirectCast(TryCast(sender, Document).MaximizedControl, ucKopfBM_edit)
        ' Restoring while the editor is still editing shows message FE-GL-30 and posts a system
        ' command to the document's host window.
        If uc.IsEditing Then
            C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Information, "", "")
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docKopf.Control.Parent.Handle, &HF030)
        Else
            ' Only a changed editor triggers a reload of the info view and of the wood list, whose
            ' data depend on the header.
            If uc.IsChanged Then
                DirectCast(TryCast(sender, Document).Control, ucKopfBM_info).Run(IdBM_Kopf)
                bolChange = True
                objHolzBMinfo.Run(IdBM_Kopf, (bolReadOnly Or bciGesperrt.Checked))
            End If
        End If
        uc = Nothing

        rcBM.Minimized = False
        rcBM.ShowPageHeadersMode = Ribbon.ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True
    End Sub

    ''' <summary>
    ''' Same lazy-editor pattern as docKopf_Maximized, for additional text number 2.
    ''' </summary>
    Private Sub docZusTextRTF2_Maximized(sender As System.Object, e As System.EventArgs) Handles docZusTextRTF2.Maximized

        Dim bolEditMode As Boolean, A_Doc As Document

        A_Doc = sender
        If A_Doc.MaximizedControl Is Nothing Then
            A_Doc.MaximizedControl = New ucZusTextRTF_edit()
        End If
        A_Doc = Nothing

        If DirectCast(TryCast(sender, Document).MaximizedControl, ucZusTextRTF_edit).IsEditing Then
            bolEditMode = True
        End If

        DirectCast(TryCast(sender, Document).MaximizedControl, ucZusTextRTF_edit).Run(IdBM_Kopf, "BM_KOPF", 2, (bolReadOnly Or bciGesperrt.Checked), bolEditMode)
        rcBM.Minimized = True
        rcBM.ShowPageHeadersMode = Ribbon.ShowPageHeadersMode.Show

        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.False

    End Sub

    Private Sub docZusTextRTF2_Restored(sender As System.Object, e As System.EventArgs) Handles docZusTextRTF2.Restored
        Dim uc As ucZusTextRTF_edit

        uc = DirectCast(TryCast(sender, Document).MaximizedControl, ucZusTextRTF_edit)
        If uc.IsEditing Then
            C_MssgBox.Meldung("FE-GL-30", ucMssgBoxTyp.Information, "", "")
            DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me, docZusTextRTF2.Control.Parent.Handle, &HF030)
        Else
            ' Only a changed text triggers a reload of the compact text view and marks the form as
            ' changed.
            If uc.bolChange Then
                DirectCast(TryCast(sender, Document).Control, ucZusTextRTF_info).Run(IdBM_Kopf, "BM_KOPF", 2, (bolReadOnly Or bciGesperrt.Checked))
                bolChange = True
            End If
        End If
        uc = Nothing

        rcBM.Minimized = False
        rcBM.ShowPageHeadersMode = Ribbon.ShowPageHeadersMode.Default
        sender.Properties.AllowDragging = DevExpress.Utils.DefaultBoolean.True

    End Sub

    ''' <summary>
    ''' Shared by all document header buttons; each tag forwards to a ribbon item's PerformClick, so
    ''' header and ribbon run the same code.
    ''' </summary>
    Private Sub CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.ButtonEventArgs)
        Select Case e.Button.Properties.Tag
            Case "KUNDE"
                bbiKundeChange.PerformClick()
            Case "HIZ"
                bbiHIZ.PerformClick()
            Case "VERTRAG"
                bbiVertragChange.PerformClick()
            Case "ZUS1TXTDEL"
                bbiZusTxt1Delete.PerformClick()
            Case "ZUS2TXTDEL"
                bbiZusTxt2Delete.PerformClick()
            Case "EUDR_DEL"
                bbiEUDR_Del.PerformClick()
            Case "EUDR_ADD"
                bbiEUDR_Add.PerformClick()
            Case "EUDR_CREATE"
                bbiEUDR_New.PerformClick()
        End Select

    End Sub

    Private Sub bbiInfo_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick

        ' The detail form is disposed right after Run returns, so Run must finish all work with it
        ' before returning.
        Dim F As New F_DetailInfo()
        Call F.Run(CStr(IdBM_Kopf), "BM_KOPF")
        F.Dispose()

    End Sub

    ''' <summary>
    ''' Closing here goes through FormClosing, so the same editing and document checks apply as with
    ''' the window's close box.
    ''' </summary>
    Private Sub bbiClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Call Me.Close()
    End Sub

#End Region


End Class
