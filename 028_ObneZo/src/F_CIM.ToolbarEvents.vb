' Handles the ribbon buttons and grid events of the CIM header form: entering edit mode, saving,
' cancelling, closing, reconciling and undoing matches, opening linked documents and moving rail
' entries between the Inland, Ausland, Binnen and Empty sub-controls. They share state through
' IdCIM_Kopf (0 until the first save inserts the header), bolChange (passed to the MDI parent on
' close), bolReadonly and bolModal. A save that returns early skips EnableButtons(True), so
' bbiSpeichern stays enabled. The closing handler and save-and-close treat that enabled button as
' a save that did not finish. Sub-controls get the header id before they save.
Imports LanviVo
Imports LanviVo.C_Comm
Imports LanviVo.C_Layout
Imports DorlaVex.C_Data
Imports MidetorNGgen.C_Selection
Imports CalneRio
Imports CalbeTra
Imports JalviVia
Imports WfpNGgen.C_Selection

Partial Class F_CIM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    ''' <summary>
    ''' Fills the fifth related-table lookup. It lists entries not flagged UNZULASSIG whose type is
    ''' configured in EINST_REL_POS for module 'CIM', position 5, narrowed by the ACL clause for the
    ''' chosen organisation and sorted by LDNR. The "0" prefix turns an empty ValueID into "0" and
    ''' leaves numbers numeric, so "12" becomes "012".
    ''' </summary>
    Private Sub uchRelTableForder5_ValueDataSource() Handles uchRelTable5.ValueDataSource
        uchSQL(Me.uchRelTable5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG " & ", T_RELTABLE.BESCHREIBUNG " & ", ISNULL(T_RELTABLE.STANDART,0) _STANDART " & " FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'CIM' AND POS = 5) " & ACL("T_RELTABLE", "0" & Me.uchAclOrg.ValueID) & " ORDER BY T_RELTABLE.LDNR")
    End Sub
    ''' <summary>
    ''' Enters edit mode. Focus goes to the number field when it is still empty, which is the case
    ''' for a new record, and otherwise to the next field.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        If uctCIMNummer.Value = "" Then
            uctCIMNummer.Focus()
        Else
            uchBereitsmeldungNr.Focus()
        End If
    End Sub
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim IDcim_Kopf_ As Integer = Me.IdCIM_Kopf
        ' The active tab decides what is saved: the header tab writes the header and sub-controls,
        ' and the marketing tab writes marketing data. On any other tab only the reconciliation
        ' procedure and the refresh below run.
        Dim Page = xtcCIM.SelectedTabPage.Name
        If Page = xtpKopf.Name Then
            ' Any failed check returns before EnableButtons(True), so the form stays in edit mode
            ' with bbiSpeichern enabled.
            If LanviVo.C_Layout.RequiredCheckDX("", Me.gcKopf) = False OrElse LanviVo.C_Layout.RequiredCheckDX("", Me.gcKopfFrei) = False Then
                Return
            End If
            ' The sub-controls are checked in the order Inland, Ausland, Binnen. The first one
            ' that fails has its tab selected so the user sees the problem, and nothing is
            ' written.
            If ucCIM_Inland.CheckData = False Then
                Me.xtcEVU.SelectedTabPage = xtpBahnInland
                Exit Sub
            End If
            If ucCIM_Ausland.CheckData = False Then
                Me.xtcEVU.SelectedTabPage = xtpBahnAusland
                Exit Sub
            End If
            If ucCIM_Binnen.CheckData = False Then
                Me.xtcEVU.SelectedTabPage = xtpBahnBinnen
                Exit Sub
            End If
            ' A new header is inserted first through the stored procedure, whose first result cell
            ' is the new id. Every sub-control and the EUDR control get that id before anything
            ' below writes rows that reference it.
            If Me.IdCIM_Kopf = 0 Then
                IdCIM_Kopf = Table("midetor_CIM_KOPF_INS", {ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                ParBindInt32("pID_USERS", C_SharedData.ID_User),
                ParBindNVarCh("pNUMMER", 10, uctCIMNummer.Value)}).Rows(0)(0)
                ucCIM_Inland.Id_Kopf = IdCIM_Kopf
                ucCIM_Ausland.Id_Kopf = IdCIM_Kopf
                ucCIM_Binnen.Id_Kopf = IdCIM_Kopf
                ucCIM_Empty.Id_Kopf = IdCIM_Kopf
                ucEudrData.ModuleId = IdCIM_Kopf
            End If

            ' Updates the CIM_KOPF row whose ID is the header id. Each pair names a column and
            ' either a fixed value or the editor control whose value is written.
            ExecuteFormatSQL("CIM_KOPF", "ID", IdCIM_Kopf,
              {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
               {"DATUM_ANDERUNG", "GETDATE()"},
               {"NUMMER", Me.uctCIMNummer},
               {"DATUM_AUSSTELLUNG", Me.ucdAusstellungsdatum},
               {"ID_T_TRANSPORTMITTEL", Me.uchTransportmittel},
               {"ID_VERTRAG_KOPF", Me.uchVertragKV},
               {"ID_ACL_ORG", Me.uchAclOrg},
               {"TRANSPORTMITTEL_NR", Me.uctTransportmittelNr},
               {"GV_ID", Me.uctGVID},
               {"NHM_NR", Me.uctNHM},
               {"VERSAND_NR", Me.uctVersandNr},
               {"BEMERKUNG", Me.ucrBemerkung},
               {"ID_BEREITSMELDUNG", Me.uchBereitsmeldungNr},
               {"ID_ANNAHMESCHEIN", Me.uchAnnahmescheinNr}
               })
            ' The free fields live in a separate row keyed by ID_CIM_KOPF rather than by ID.
            ExecuteFormatSQL("CIM_KOPF_FREE", "ID_CIM_KOPF", IdCIM_Kopf,
              {{"FREIDATUM1", Me.ucdFreiDatum1},
               {"FREIDATUM2", Me.ucdFreiDatum2},
               {"FREIDATUM3", Me.ucdFreiDatum3},
               {"FREIDATUM4", Me.ucdFreiDatum4},
               {"FREIDATUM5", Me.ucdFreiDatum5},
               {"FREITEXT1", Me.uctFreiText1},
               {"FREITEXT2", Me.uctFreiText2},
               {"FREITEXT3", Me.uctFreiText3},
               {"FREITEXT4", Me.uctFreiText4},
               {"FREITEXT5", Me.uctFreiText5},
               {"FREINUM1", Me.ucnFreiNum1},
               {"FREINUM2", Me.ucnFreiNum2},
               {"FREINUM3", Me.ucnFreiNum3},
               {"FREINUM4", Me.ucnFreiNum4},
               {"FREINUM5", Me.ucnFreiNum5},
               {"ID_T_RELTABLE1", Me.uchRelTable1},
               {"ID_T_RELTABLE2", Me.uchRelTable2},
               {"ID_T_RELTABLE3", Me.uchRelTable3},
               {"ID_T_RELTABLE4", Me.uchRelTable4},
               {"ID_T_RELTABLE5", Me.uchRelTable5}
               })
            ' Sub-controls save only after the header row exists and is up to date. The marketing
            ' update then runs with "KOPF" for this path.
            ucCIM_Empty.SaveData()
            ucCIM_Inland.SaveData()
            ucCIM_Ausland.SaveData()
            ucCIM_Binnen.SaveData()
            SoltaRo.C_CIMComm.UpdateCIMVermarktung(Me.IdCIM_Kopf, "KOPF")
        ElseIf Page = xtpVermarktung.Name Then
            ' Marketing is saved and the update runs with "VERM". If the user confirms SI-GL-21,
            ' the form reloads, each rail sub-control re-runs VertragEvu_Changed(False) and then
            ' saves again.
            Save_Vermarktung()
            SoltaRo.C_CIMComm.UpdateCIMVermarktung(Me.IdCIM_Kopf, "VERM")
            If C_MssgBox.Meldung("SI-GL-21", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
                Me.RefreshData()
                ucCIM_Inland.VertragEvu_Changed(False)
                ucCIM_Ausland.VertragEvu_Changed(False)
                ucCIM_Binnen.VertragEvu_Changed(False)


                ucCIM_Inland.SaveData()
                ucCIM_Ausland.SaveData()
                ucCIM_Binnen.SaveData()
            End If
        End If
        ' Runs after either tab-specific save, or alone on other tabs, with the header id, current
        ' user and ACL.
        Table("cust_midetor_CIM_KOPF_ABGLEICH_UPD", {ParBindInt32("pID_CIM_KOPF", Me.IdCIM_Kopf),
                                                        ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                        ParBindInt32("pID_ACL", C_SharedData.ID_ACL)})

        ' Reloads from the database, records that the parent must refresh, and leaves edit mode,
        ' which ends the enabled-save state the closing logic checks.
        RefreshData()
        bolChange = True
        EnableButtons(True)
    End Sub
    ''' <summary>
    ''' An enabled save button means unsaved edits. On Yes the form saves, and if the button is
    ''' still enabled the save stopped early, so closing is cancelled. On No an existing record is
    ''' reverted, while a new unsaved one is simply dropped. Cancel keeps the form open.
    ''' </summary>
    Private Sub F_TransAuft_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    If IdCIM_Kopf <> 0 Then
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' Grid layouts are stored and the sub-controls are closed on every close that gets this
        ' far. A non-modal form also releases its record lock, unless it was read-only, and
        ' reports bolChange and the id to the MDI parent.
        C_Position.SaveFormDX(Me, {Me.gcHAB, Me.gcStatus, Me.gcLFS, Me.ucEudrData.Grid})
        ucCIM_Inland.Close()
        ucCIM_Ausland.Close()
        ucCIM_Binnen.Close()
        If bolModal = False Then
            If bolReadonly = False Then C_Lock.LockOff("ID_CIM_KOPF", IdCIM_Kopf)
            c_mdi.MDIFormClose(MyBase.Handle, bolChange, IdCIM_Kopf)
        End If
    End Sub
    ''' <summary>
    ''' A header that was never saved has nothing to reload, so the form leaves edit mode first and
    ''' then closes. This way the closing handler does not ask again. Otherwise the data is reloaded
    ''' and edits are discarded.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        If IdCIM_Kopf = 0 Then
            EnableButtons(True)
            bbiClose.PerformClick()
            Exit Sub
        End If
        RefreshData()
        EnableButtons(True)
    End Sub
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the delivery-note matching dialog modally. Only a confirmed result refreshes the form
    ''' and the LFS grid and marks the form as changed.
    ''' </summary>
    Private Sub bbiAbgleichLfs_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbgleichLfs.ItemClick
        Dim frm As New F_CIM_AbgleichLfs
        Dim Ok As Boolean = frm.RunModal(IdCIM_Kopf)
        frm.Dispose()
        If Ok Then
            RefreshData()
            RefreshGrid_LFS()
            bolChange = True
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the delivery-note matching, but it refreshes the HAB grid.
    ''' </summary>
    Private Sub bbiAbgleich_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbgleich.ItemClick
        Dim frm As New F_CIM_Abgleich
        Dim Ok As Boolean = frm.RunModal(IdCIM_Kopf)
        frm.Dispose()
        If Ok Then
            RefreshData()
            RefreshGrid_Hab()
            bolChange = True
        End If
    End Sub
    ''' <summary>
    ''' Undoes a match for the focused row of the active tab. HAB rows go through
    ''' C_CIM.AbgliechZuruck and refresh only if it returns True. LFS rows are detached directly by
    ''' clearing ID_CIM_KOPF on the detail row.
    ''' </summary>
    Private Sub bbiAbgliechZuruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbgliechZuruck.ItemClick
        Dim Page = xtcCIM.SelectedTabPage.Name
        If Page = xtpHAB.Name Then
            If gvHAB.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Information)
                Return
            End If
            ' Prefixing "0" lets a null ID become 0 instead of failing conversion, for example ""
            ' gives 0 and "57" gives "057", which is 57.
            Dim Id As Integer = "0" & gvHAB.GetDataRow(gvHAB.FocusedRowHandle)("ID").ToString
            If C_CIM.AbgliechZuruck(IdCIM_Kopf, Id) Then
                bolChange = True
                RefreshData()
            End If
        ElseIf Page = xtpLFS.Name Then
            If gvLFS.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Information)
                Return
            End If
            Dim Id As Integer = "0" & gvLFS.GetDataRow(gvLFS.FocusedRowHandle)("ID").ToString
            ExecuteSQL("UPDATE LIEFERSCHEIN_DETAIL SET ID_CIM_KOPF = NULL WHERE LIEFERSCHEIN_DETAIL.ID =" & Id)
            bolChange = True
            Me.RefreshData()
        End If
    End Sub
    Private Sub bbiHabOpen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHabOpen.ItemClick
        If gvHAB.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Information)
            Return
        End If
        ' A null ID_HAB_KOPF becomes 0 through the "0" prefix, so no form is opened for rows
        ' without a linked HAB.
        Dim ID_Hab As Integer = "0" & gvHAB.GetDataRow(gvHAB.FocusedRowHandle)("ID_HAB_KOPF").ToString
        If ID_Hab > 0 Then
            c_hab.OpenHabForm(Me, ID_Hab)
        End If
    End Sub
    ''' <summary>
    ''' Shared by two buttons. The clicked item decides whether sending runs in the background.
    ''' Nothing happens before the header has been saved.
    ''' </summary>
    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        If IdCIM_Kopf > 0 Then
            Dim C As New C_VersandMail(Me)
            Dim Backg As Boolean = (e.Item Is bbiVersandMailDruckBckg)
            C.AddDataForSend(IdCIM_Kopf, "F_CIM", Backg)
        End If
    End Sub
    ''' <summary>
    ''' On the header tab the PDF comes from the newest status entry, meaning the highest
    ''' CIM_STATUS.ID, that has a PDF. On the status tab it comes straight from the focused row. Any
    ''' other tab leaves Pdf as Nothing and shows the message.
    ''' </summary>
    Private Sub bbiPDFfrachtbrief_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPDFfrachtbrief.ItemClick
        Dim Pdf As Byte() = Nothing
        Dim FileName As String = ""
        If xtcCIM.SelectedTabPage.Name = xtpKopf.Name Then
            Dim DT As DataTable = Table("SELECT FB_frachtbriefe.FILE_PDF, FB_frachtbriefe.FILE_NAME_PDF " &
" FROM CIM_KOPF INNER JOIN CIM_STATUS ON CIM_STATUS.ID_CIM_KOPF = CIM_KOPF.ID INNER JOIN FB_frachtbriefe ON FB_frachtbriefe.ID = CIM_STATUS.ID_FB_frachtbriefe " &
"WHERE FB_frachtbriefe.FILE_PDF IS NOT NULL AND CIM_KOPF.ID = 0" & IdCIM_Kopf & " ORDER BY CIM_STATUS.ID DESC")
            If DT.Rows.Count > 0 Then
                FileName = DT.Rows(0).Item("FILE_NAME_PDF").ToString
                Pdf = DT.Rows(0).Item("FILE_PDF")
            End If
            DT = Nothing
        ElseIf xtcCIM.SelectedTabPage.Name = xtpStatus.Name Then
            If gvStatus.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Information)
                Return
            End If
            FileName = gvStatus.GetDataRow(gvStatus.FocusedRowHandle)("FILE_NAME_PDF").ToString
            ' Assigning DBNull to a byte array would fail, so the PDF is taken only when the
            ' column holds data.
            If IsDBNull(gvStatus.GetDataRow(gvStatus.FocusedRowHandle)("FILE_PDF")) = False Then
                Pdf = gvStatus.GetDataRow(gvStatus.FocusedRowHandle)("FILE_PDF")
            End If
        End If
        If Pdf Is Nothing Then
            C_MssgBox.ucMssgBox("Kein eFrachtbrief importiert", ucMssgBoxTyp.Information)
            Return
        Else
            Dim fPdf As New F_ViewerPdf
            fPdf.Run(Pdf, FileName)
            fPdf.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the PDF handler, but on the status tab it looks the XML up by the row's
    ''' ID_FB_FRACHTBRIEFE. A missing id becomes "0" through the prefix, matches no row and leads to
    ''' the message.
    ''' </summary>
    Private Sub bbiXMLfrachtbrief_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiXMLfrachtbrief.ItemClick
        Dim Xml As Byte() = Nothing
        Dim FileName As String = ""
        If xtcCIM.SelectedTabPage.Name = xtpKopf.Name Then
            Dim DT As DataTable = Table("SELECT FB_frachtbriefe.FILE_XML, FB_frachtbriefe.FILE_NAME_XML " &
" FROM CIM_KOPF INNER JOIN CIM_STATUS ON CIM_STATUS.ID_CIM_KOPF = CIM_KOPF.ID INNER JOIN FB_frachtbriefe ON FB_frachtbriefe.ID = CIM_STATUS.ID_FB_frachtbriefe " &
"WHERE FB_frachtbriefe.FILE_XML IS NOT NULL AND CIM_KOPF.ID = 0" & IdCIM_Kopf & " ORDER BY CIM_STATUS.ID DESC")
            If DT.Rows.Count > 0 Then
                FileName = DT.Rows(0).Item("FILE_NAME_XML").ToString
                Xml = DT.Rows(0).Item("FILE_XML")
            End If
            DT = Nothing
        ElseIf xtcCIM.SelectedTabPage.Name = xtpStatus.Name Then
            If gvStatus.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Information)
                Return
            End If
            Dim DT_ As DataTable = Table("SELECT FB_frachtbriefe.FILE_XML, FB_frachtbriefe.FILE_NAME_XML " &
  " FROM FB_frachtbriefe WHERE FB_frachtbriefe.FILE_XML IS NOT NULL AND FB_frachtbriefe.ID = 0" & gvStatus.GetDataRow(gvStatus.FocusedRowHandle)("ID_FB_FRACHTBRIEFE").ToString)
            If DT_.Rows.Count > 0 Then
                FileName = DT_.Rows(0).Item("FILE_NAME_XML").ToString
                Xml = DT_.Rows(0).Item("FILE_XML")
            End If
            DT_ = Nothing
        End If
        If Xml Is Nothing Then
            C_MssgBox.ucMssgBox("Kein Frachtbrief importiert", ucMssgBoxTyp.Information)
            Return
        End If
        ' The XML is written under its stored file name in the temp folder, replacing any older
        ' file, and opened from there. Write or open errors are shown with the path and exception
        ' text instead of being thrown.
        Dim FullPath As String = IO.Path.Combine(C_SharedData.WindowsTempPath, FileName)
        Try
            If IO.File.Exists(FullPath) Then
                IO.File.Delete(FullPath)
            End If
            Using FStream As New IO.FileStream(FullPath, IO.FileMode.Create, IO.FileAccess.Write)
                FStream.Write(Xml, 0, Xml.Length)
            End Using
            C_PrintXtra.OpenFile(FullPath)
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GL-66{" & FullPath & "}{" & vbCrLf & ex.ToString & "}", ucMssgBoxTyp.Information)
        End Try
    End Sub
    ''' <summary>
    ''' A new record that may be edited enters edit mode as soon as the form appears.
    ''' </summary>
    Private Sub F_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If IdCIM_Kopf = 0 AndAlso bbiBearbeiten.Enabled Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Offers the PDF and XML actions as a radial menu, but only while the PDF button is visible.
    ''' The screen mouse position is converted to grid coordinates so that clicks on headers or
    ''' empty space are ignored.
    ''' </summary>
    Private Sub gvStatus_DoubleClick(sender As Object, e As EventArgs) Handles gvStatus.DoubleClick
        If bbiPDFfrachtbrief.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                Dim radialMenu1 As New DevExpress.XtraBars.Ribbon.RadialMenu()
                radialMenu1.Ribbon = rcTA
                radialMenu1.AddItem(bbiPDFfrachtbrief)
                radialMenu1.AddItem(bbiXMLfrachtbrief)
                radialMenu1.ShowPopup(MousePosition, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the delivery note of the double-clicked row. Rows whose ID_LIEFERSCHEIN is empty
    ''' convert to 0 and are skipped.
    ''' </summary>
    Private Sub gvLFS_DoubleClick(sender As Object, e As EventArgs) Handles gvLFS.DoubleClick
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
        Dim pt As Point = view.GridControl.PointToClient(MousePosition)
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(pt)
        If info.InRow Then
            If gvLFS.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Information)
                Return
            End If
            Dim ID_Lfs As Integer = "0" & gvLFS.GetDataRow(gvLFS.FocusedRowHandle)("ID_LIEFERSCHEIN").ToString
            If ID_Lfs > 0 Then
                c_mdiRun.RunF_BRIRIVO_LSCH(Me, ID_Lfs, "LIEFERSCHEIN")
            End If
        End If
    End Sub
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim frm As New CalneRio.F_DetailInfo
        frm.Run(IdCIM_Kopf, "CIM_KOPF")
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Closes only when the save finished, which leaves bbiSpeichern disabled. A failed validation
    ''' keeps the form open for correction.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = False Then
            bbiClose.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Adds an entry to the sub-control of the active EVU tab. The Empty tab has no case here, so
    ''' adding does nothing there.
    ''' </summary>
    Private Sub bbiBahnAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBahnAdd.ItemClick
        Dim name As String = Me.xtcEVU.SelectedTabPage.Name
        Select Case name
            Case xtpBahnInland.Name
                ucCIM_Inland.Bahn_Add()
            Case xtpBahnAusland.Name
                ucCIM_Ausland.Bahn_Add()
            Case xtpBahnBinnen.Name
                ucCIM_Binnen.Bahn_Add()
        End Select

    End Sub
    Private Sub bbiBahnDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBahnDel.ItemClick
        Dim name As String = Me.xtcEVU.SelectedTabPage.Name
        Select Case name
            Case xtpBahnInland.Name
                ucCIM_Inland.Bahn_Delete()
            Case xtpBahnAusland.Name
                ucCIM_Ausland.Bahn_Delete()
            Case xtpBahnBinnen.Name
                ucCIM_Binnen.Bahn_Delete()
            Case xtpBahnEmpty.Name
                ucCIM_Empty.Bahn_Delete()
        End Select
    End Sub
    ''' <summary>
    ''' Moves the selected entry out of the Empty sub-control. The user picks a permitted category,
    ''' and the first sub-control whose Id_BahnKat equals it receives the entry and gets its tab
    ''' selected. The entry is removed from Empty only after such a move. An unmatched category
    ''' returns before the removal and before the button update. Cancelling the picker still updates
    ''' the buttons.
    ''' </summary>
    Private Sub bbiBahnMove_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBahnMove.ItemClick
        Dim ID_Bahn As Integer = ucCIM_Empty.GetSelectedBahnID
        If ID_Bahn = 0 Then
            Return
        End If
        Dim SQL As String = " SELECT T_BAHN_KAT.ID, isnull(T_BAHN_KAT.LANG,T_BAHN_KAT.KURZ) LANG " &
                            "FROM T_KAT_ADRESS  " &
                            " INNER JOIN T_BAHN_KAT ON T_BAHN_KAT.ID =T_KAT_ADRESS.ID_T_BAHN_KAT " &
                            " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0) =0 "
        Dim ID_KAT As Integer = 0
        If C_Position.GridHelp(Me, ColString("3585"), ID_KAT, SQL) Then
            Select Case ID_KAT
                Case ucCIM_Inland.Id_BahnKat
                    ucCIM_Inland.Bahn_Move(ID_Bahn)
                    Me.xtcEVU.SelectedTabPage = xtpBahnInland
                Case ucCIM_Ausland.Id_BahnKat
                    ucCIM_Ausland.Bahn_Move(ID_Bahn)
                    Me.xtcEVU.SelectedTabPage = xtpBahnAusland
                Case ucCIM_Binnen.Id_BahnKat
                    ucCIM_Binnen.Bahn_Move(ID_Bahn)
                    Me.xtcEVU.SelectedTabPage = xtpBahnBinnen
                Case Else
                    Return
            End Select
            ucCIM_Empty.Bahn_DeleteByID(ID_Bahn)
        End If
        Me.VisibleButton_EVU()
    End Sub
    ''' <summary>
    ''' Links an EUDR entry only once the header has an id to relate it to.
    ''' </summary>
    Private Sub bbiEUDR_Add_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        If IdCIM_Kopf = 0 Then
            Return
        End If
        Me.ucEudrData.RelationEUDR_Add()
    End Sub
    Private Sub bbiEUDR_Del_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        Me.ucEudrData.RelationEUDR_Remove()
    End Sub
    ''' <summary>
    ''' Read-only forms only get message FE-G1-25. Otherwise a new EUDR entry is created and linked,
    ''' but only for a saved header.
    ''' </summary>
    Private Sub bbiEUDR_New_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEUDR_New.ItemClick
        If bolReadonly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Information)
            Exit Sub
        End If
        If IdCIM_Kopf <> 0 Then
            Me.ucEudrData.RelationEUDR_CreateAdd()
        End If
    End Sub

End Class
