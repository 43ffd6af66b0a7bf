' Handles the ribbon's New, Delete, Cancel, export and print-preview actions for the contract
' form, branching each time on the name of the selected page of xtcWpv (header, Planung, Nachweis
' or Dokumente). New clears or presets the input controls of the current page; only on the
' Dokumente page does it write at once, inserting the chosen file as a new document row. Delete
' asks for confirmation, calls a per-page stored procedure, refocuses a neighbouring grid row and
' stamps the header's sub-data change date through WPV_changed. Cancel reloads the current page by
' calling the same focus handlers the grids use, and gvPlanung_FocusedRowChanged copies the
' focused planning row into the detail controls. Id_Wpv, the three grids and EnableButtons are the
' state these handlers share.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports LanviVo
Imports CalbeTra
Imports WfpCommGlMath
Imports ValvaLia
Imports DorlaVex
Imports GalleZa
Imports LanreTo
Imports JaldeRio
Imports CylaRa
Imports ObneZoServices
Imports System.Data.Common
Imports JalviVia
Imports WfpCommGlFrmCore
Imports ZenroRa
Imports WfpNGcReportControl
Imports WfpNGgen
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports WfpCommGlJson
Imports WfpFrmCore
Imports System.Text.Json.Serialization
Imports System.IO
Imports GMap.NET

Partial Public Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' Buttons are switched off first. Every page except Dokumente leaves them off when this
        ' handler returns, so they stay off until another handler turns them back on.
        EnableButtons(False)
        ' Marks the New action in the button's Tag. The branches below for the header, Planung and
        ' Nachweis pages only clear or preset controls and write nothing to the database.
        bbiNeu.Tag = "NEW"
        Dim tag = xtcWpv.SelectedTabPage.Name
        If tag = xtpWpvKopf.Name Then
            uchWaldbesitzer.Focus()
        ElseIf tag = xtpWpvPlanung.Name Then
            ' Passes False to EnablePlanungField, the same call the focus handler makes before it
            ' loads a row, so a new planning entry starts in the state of a row without sorts.
            EnablePlanungField(False)
            ucnMengeIst.Value = ""
            ucnMengePlan.Value = ""
            uctAusfuehrung.Value = ""
            uctOrtname.Value = ""
            uctBeschreibung.Value = ""
            ucdDatumErledigt.Value = ""
            ucdDatumPlan.Value = ""
            ucnHektar.Value = ""
            uchEinheit.ValueID = ""
            uchEinheit.Value = ""
            uchEinheit.ValueLong = ""
            uchNutzungsart.ValueID = ""
            uchNutzungsart.Value = ""
            uchNutzungsart.ValueLong = ""
            uchMassnahme.ValueID = ""
            uchMassnahme.Value = ""
            uchMassnahme.ValueLong = ""
            uchEinschlagsart.ValueID = ""
            uchEinschlagsart.Value = ""
            uchEinschlagsart.ValueLong = ""
            uchHaGr.ValueID = ""
            uchHaGr.Value = ""
            uchHaGr.ValueLong = ""
            uchHsGr.ValueID = ""
            uchHsGr.Value = ""
            uchHsGr.ValueLong = ""
            uctFreiText1.Value = ""
            uctFreiText2.Value = ""
            uctFreiText3.Value = ""
            ucnFreiNum1.Value = ""
            ucnFreiNum2.Value = ""
            ucnFreiNum3.Value = ""
            uccFreiBit1.ValueChecked = False
            uccFreiBit2.ValueChecked = False
            uccFreiBit3.ValueChecked = False
            uchRelTable1.Value = ""
            uchRelTable2.Value = ""
            uchRelTable3.Value = ""
            uccJahrWiederkehr.ValueChecked = False
            ' Planning sub-grids are reloaded with ID 0, which is what the focus handler also
            ' passes when no planning row is focused.
            RefreshPlanGemarkung(0, 0)
            RefreshPlanQuasator(0, 0)
            RefreshPlanSortiment(0)
            RefreshPlanMaterial(0)
            uchMassnahme.Focus()
        ElseIf tag = xtpWpvNachweis.Name Then
            ' Invoice and service dates default to today's date with the time part cut off. All
            ' other proof fields are emptied.
            ucdDatum_Rech.Value = Now.Date
            uctNummer_Rech.Value = ""
            ucdDatum_Leist.Value = Now.Date
            uchMass.Value = ""
            ucRTFBemerkung.Value = ""
            ucnEinNahmen.Value = ""
            ucnAusGaben.Value = ""
            ucdDatum_Rech.Focus()
            ucnMenge.Value = ""
            uchME_Nach.ValueID = ""
            uchME_Nach.Value = ""
            uchME_Nach.ValueLong = ""
            uchHaGr_Nach.ValueID = ""
            uchHaGr_Nach.Value = ""
            uchHaGr_Nach.ValueLong = ""
            uchHsGr_Nach.ValueID = ""
            uchHsGr_Nach.Value = ""
            uchHsGr_Nach.ValueLong = ""
            RefreshNachweisGemarkung(0, 0)
            RefreshNachweisQuasator(0, 0)
        ElseIf tag = xtpWpvDokumente.Name Then
            ' On the Dokumente page, New stores the file at once. Closing the dialog without OK
            ' inserts nothing but still re-enables the buttons below.
            If ofdDatei.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim file = New FileInfo(Me.ofdDatei.FileName)
                Dim Array() As Byte = {}
                Using FileStream As New FileStream(ofdDatei.FileName, FileMode.Open, FileAccess.Read)
                    ' ReDim to Length - 1 sizes the array to exactly the file length. A 0-byte
                    ' file gives ReDim Array(-1), an empty array. CInt throws OverflowException
                    ' for files longer than Int32.MaxValue bytes.
                    ReDim Array(CInt(FileStream.Length) - 1)
                    Call FileStream.ReadExactly(Array, 0, FileStream.Length)
                End Using
                ' DATUM and DATUM_ANDERUNG both take the server's GETDATE(). The current user is
                ' written as creator and as last editor, and the row is tied to Id_Wpv. File name
                ' and content go in as parameters, the content as varbinary.
                C_Data.ExecuteSQL("INSERT INTO WPV_DOKUMENTE ( DATUM_ANDERUNG, DATUM,ID_USERS,ID_USERS_ANDERUNG,  ID_WPV_KOPF, DOKUMENT, DOKUMENT_FILE) VALUES(GETDATE(),GETDATE()," & C_SharedData.ID_User &
                                  "," & C_SharedData.ID_User & "," & Me.Id_Wpv & ", @DOKUMENT, @DOKUMENT_FILE)",
                                  New Microsoft.Data.SqlClient.SqlParameter("@DOKUMENT", file.Name.ToString),
                                  C_Data.ParBindVarBinary("DOKUMENT_FILE", Array))

                ' 0 is passed as the row to focus, where the delete branches pass the ID of the
                ' row that follows the deleted one.
                RefreshDokumente(0)

            End If
            ' This call sits inside the Dokumente branch only, so the other pages leave the
            ' buttons disabled.
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim ID As Integer
        Dim tag = xtcWpv.SelectedTabPage.Name
        If tag = xtpWpvPlanung.Name Then
            ' The ID is read before the confirmation, from the focused row of the planning grid.
            ID = CInt(gvPlanung.GetDataRow(gvPlanung.FocusedRowHandle).Item("ID").ToString)
            ' Any answer other than Yes leaves the handler before WPV_changed, so nothing is
            ' touched.
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.bbsJaNein) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
            Try

                ' Planung deletes in the database first and only then removes the grid row.
                ' Nachweis and Dokumente below do it the other way round.
                C_Data.ExecuteSQL("wfp_WPV_PLAN_DEL", C_Data.ParBindInt32("ID", ID), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))

                gvPlanung.GetFocusedDataRow.Delete()
                ' DoEvents lets the grid move its focus after the row is removed, so
                ' FocusedRowHandle below points at the row that now holds focus.
                Application.DoEvents()
                Dim row As DataRow
                row = gvPlanung.GetDataRow(gvPlanung.FocusedRowHandle)
                ' A negative handle means no data row is focused, for example after the last row
                ' was deleted. RefreshPlanung then gets 0.
                If gvPlanung.FocusedRowHandle < 0 Then
                    ID = 0
                Else
                    ID = row.Item("ID").ToString
                End If
                row = Nothing
                RefreshPlanung(ID)
                EnableButtons(True)
            Catch ex As Exception
                ' The message key gets the exception text in braces. 16 is the value of
                ' MsgBoxStyle.Critical.
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf, ex.Message & "}", 16)
            End Try
        ElseIf tag = xtpWpvNachweis.Name Then
            ID = CInt(gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle).Item("ID").ToString)
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.bbsJaNein) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
            Try
                ' focus keeps the ID of the row that takes focus after the delete, and stays 0
                ' when no data row is left or its ID is empty.
                Dim focus As Integer = 0
                gvNachweis.GetFocusedDataRow.Delete()
                Application.DoEvents()
                If gvNachweis.FocusedRowHandle >= 0 Then
                    Dim row As DataRow
                    row = gvNachweis.GetDataRow(gvNachweis.FocusedRowHandle)
                    If row.Item("ID").ToString = "" Then
                        focus = 0
                    Else
                        focus = row.Item("ID").ToString
                    End If
                    row = Nothing
                End If
                ' The stored procedure gets both the row ID and the current user.
                C_Data.ExecuteSQL("wfp_WPV_NACHWEIS_DEL", C_Data.ParBindInt32("ID", ID), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                RefreshNachweis(focus)
                EnableButtons(True)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf, ex.Message & "}", 16)
            End Try
        ElseIf tag = xtpWpvDokumente.Name Then
            ID = CInt(gvDokumente.GetDataRow(gvDokumente.FocusedRowHandle).Item("ID").ToString)
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.bbsJaNein) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
            Try
                Dim focus As Integer = 0
                gvDokumente.GetFocusedDataRow.Delete()
                Application.DoEvents()
                If gvDokumente.FocusedRowHandle >= 0 Then
                    Dim row As DataRow
                    row = gvDokumente.GetDataRow(gvDokumente.FocusedRowHandle)
                    If row.Item("ID").ToString = "" Then
                        focus = 0
                    Else
                        focus = row.Item("ID").ToString
                    End If
                    row = Nothing
                End If
                C_Data.ExecuteSQL("wfp_WPV_DOKUMENTE_DEL",
                                  C_Data.ParBindInt32("ID", ID), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                ' Loops backwards so that removing an entry does not shift the indexes still to be
                ' visited. Each entry whose element 2 equals the deleted document ID is dropped
                ' from alOpenFile.
                For i As Integer = alOpenFile.Count - 1 To 0 Step -1
                    If alOpenFile(i)(2) = ID Then
                        alOpenFile.Remove(alOpenFile(i))
                    End If
                Next

                RefreshDokumente(focus)
                EnableButtons(True)
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf, ex.Message & "}", 16)
            End Try
        End If
        ' Runs for every page once the delete was confirmed, including the header page, where no
        ' branch matches, and also after a caught error.
        WPV_changed()

    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' With Id_Wpv 0 there is no contract record to reload, so Cancel closes the form instead.
        If Id_Wpv = 0 Then
            EnableButtons(True)
            Me.Close()
            Exit Sub
        End If

        Dim tag = xtcWpv.SelectedTabPage.Name
        If tag = xtpWpvKopf.Name Then
            RefreshKopf()
        ElseIf tag = xtpWpvPlanung.Name Then
            ' The focus handlers are called directly with Nothing arguments.
            ' gvPlanung_FocusedRowChanged does not use them and refills the controls from the
            ' focused row. The Dokumente page has nothing to reload.
            gvPlanung_FocusedRowChanged(Nothing, Nothing)
        ElseIf tag = xtpWpvNachweis.Name Then
            gvNachweis_FocusedRowChanged(Nothing, Nothing)
        End If

        EnableButtons(True)
    End Sub

#Region "Print and Export functions"

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick
        ' New, empty grid objects are the fallback when the header page is selected. Export then
        ' gets an empty grid instead of Nothing.
        Dim gcTB As New DevExpress.XtraGrid.GridControl
        Dim gvTb As New DevExpress.XtraGrid.Views.Grid.GridView
        Dim tag = xtcWpv.SelectedTabPage.Name
        If tag = xtpWpvPlanung.Name Then
            gcTB = gcPlanung
            gvTb = gvPlanung
        ElseIf tag = xtpWpvNachweis.Name Then
            gcTB = gcNachweis
            gvTb = gvNachweis
        ElseIf tag = xtpWpvDokumente.Name Then
            gcTB = gcDokumente
            gvTb = gvDokumente
        End If
        C_grid.Export(gcTB, gvTb, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Dim gcTB As New DevExpress.XtraGrid.GridControl
        Dim tag = xtcWpv.SelectedTabPage.Name
        If tag = xtpWpvPlanung.Name Then
            gcTB = gcPlanung
        ElseIf tag = xtpWpvNachweis.Name Then
            gcTB = gcNachweis
        ElseIf tag = xtpWpvDokumente.Name Then
            gcTB = gcDokumente
        End If
        ' The preview title is the form caption, six spaces and the caption of the selected page.
        C_PrintXtra.DruckPreview(gcTB, Me.Text + "      " + xtcWpv.SelectedTabPage.Text, 1)
    End Sub

#End Region

    ''' <summary>
    ''' Returns exactly what C_Delete.WPV_KOPF returns for the IDs string.
    ''' </summary>
    Public Shared Function Delete(IDs As String) As Boolean
        If C_Delete.WPV_KOPF(IDs) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub WPV_changed()
        ' The leading 0 is joined to the ID as text. Id_Wpv 42 gives "WHERE ID = 042", which SQL
        ' Server reads as 42. Id_Wpv 0 gives "00", which is 0.
        C_Data.ExecuteSQL(" UPDATE WPV_KOPF SET " &
                          " DATUM_ANDERUNG_SUBDATA  = GETDATE() " &
                          " WHERE ID = 0" & Id_Wpv)
    End Sub

    Private Sub RefreshCaption()
        Me.Text = ColString.Item("333")
        Dim s As String
        ' Builds the text as label ": " then " (" short - long ")". For example, owner values A1
        ' and Meier give "… (A1 - Meier)".
        s = ColString.Item("22") & ": " & " (" & uchWaldbesitzer.Value & " - " & uchWaldbesitzer.ValueLong & ")"
        Me.Text = Me.Text + " " + s

    End Sub

    Private Sub SetRibbonCaption()
        ' The caption of the actions group follows the inner table page. An inner page not listed
        ' here leaves the caption unchanged. Any outer page other than Nachweis or Planung gets
        ' item 998.
        Dim tag = xtcWpv.SelectedTabPage.Name
        If tag = xtpWpvNachweis.Name Then
            Dim s = xtcLNWTables.SelectedTabPage.Name
            If s = xtpLNWGem.Name Then
                rpgAktionenTables.Text = ColString.Item("998")
                Exit Sub
            End If
            If s = xtpLNWWO.Name Then
                rpgAktionenTables.Text = ColString.Item("326")
                Exit Sub
            End If
        ElseIf tag = xtpWpvPlanung.Name Then
            Dim s = xtcPlanungTables.SelectedTabPage.Name
            If s = xtpPlanGem.Name Then
                rpgAktionenTables.Text = ColString.Item("998")
                Exit Sub
            End If
            If s = xtpPlanWO.Name Then
                rpgAktionenTables.Text = ColString.Item("326")
                Exit Sub
            End If
            If s = xtpPlanMaterial.Name Then
                rpgAktionenTables.Text = ColString.Item("1778")
                Exit Sub
            End If
            If s = xtpPlanSort.Name Then
                rpgAktionenTables.Text = ColString.Item("1777")
                Exit Sub
            End If
        Else
            rpgAktionenTables.Text = ColString.Item("998")
            Exit Sub
        End If
    End Sub

    Private Sub uchWaldbesitzer_ClientSizeChanged(sender As Object, e As EventArgs) Handles uchWaldbesitzer.ClientSizeChanged

    End Sub

    Private Sub uchWaldbesitzer_Leave() Handles uchWaldbesitzer.Leave
        ' An empty contract number is filled with the owner's short value when the owner field is
        ' left. A number already there is kept.
        If uctNummer.Value = "" Then
            uctNummer.Value = uchWaldbesitzer.Value
        End If
    End Sub

    Private Sub uchGemerkung_Leave()
    End Sub

    Private Sub Quasator_Leave()
    End Sub

    Private Sub gvPlanung_EndSorting(sender As Object, e As EventArgs) Handles gvPlanung.EndSorting
    End Sub

    Private Sub gvPlanung_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvPlanung.FocusedRowChanged
        ' Starts disabled and is switched on below only for a focused row whose ANZAHL_SORTE is
        ' above 0.
        EnablePlanungField(False)

        Dim row = gvPlanung.GetDataRow(gvPlanung.FocusedRowHandle)

        ' A negative handle means no data row is focused (empty grid, or a group row), and every
        ' detail control is cleared.
        If gvPlanung.FocusedRowHandle < 0 Then
            ucdDatumErledigt.Value = ""
            ucdDatumPlan.Value = ""
            ucnMengeIst.Value = ""
            ucnMengePlan.Value = ""
            uctAusfuehrung.Value = ""
            uctOrtname.Value = ""
            uctBeschreibung.Value = ""
            uchEinheit.ValueID = ""
            uchEinheit.Value = ""
            uchEinheit.ValueLong = ""
            uchNutzungsart.ValueID = ""
            uchNutzungsart.Value = ""
            uchNutzungsart.ValueLong = ""
            uchEinschlagsart.ValueID = ""
            uchEinschlagsart.Value = ""
            uchEinschlagsart.ValueLong = ""
            uchMassnahme.ValueID = ""
            uchMassnahme.Value = ""
            uchMassnahme.ValueLong = ""
            uchHaGr.ValueID = ""
            uchHaGr.Value = ""
            uchHaGr.ValueLong = ""
            uchHsGr.ValueID = ""
            uchHsGr.Value = ""
            uchHsGr.ValueLong = ""
            ucnHektar.Value = ""
            uccJahrWiederkehr.ValueChecked = False

            uctFreiText1.Value = ""
            uctFreiText2.Value = ""
            uctFreiText3.Value = ""
            ucnFreiNum1.Value = ""
            ucnFreiNum2.Value = ""
            ucnFreiNum3.Value = ""
            uccFreiBit1.ValueChecked = False
            uccFreiBit2.ValueChecked = False
            uccFreiBit3.ValueChecked = False
            uchRelTable1.Value = ""
            uchRelTable2.Value = ""
            uchRelTable3.Value = ""
            RefreshPlanGemarkung(0, 0)
            RefreshPlanQuasator(0, 0)
            RefreshPlanMaterial(0)
            RefreshPlanSortiment(0)
        Else
            EnablePlanungField(If(row("ANZAHL_SORTE") > 0, True, False))

            ucnMengeIst.Value = row("MENGE_IST").ToString
            ucnMengePlan.Value = row("MENGE_PLAN").ToString
            uctAusfuehrung.Value = row("AUSFUEHRUNG").ToString
            uctOrtname.Value = row("ORTSNAME").ToString
            uctBeschreibung.Value = row("BESCHREIBUNG").ToString
            ' DBNull turns into an empty string through ToString, so a missing date clears the
            ' date control instead of being assigned.
            If row("DATUM_ERLEDIGT").ToString <> "" Then
                ucdDatumErledigt.Value = row("DATUM_ERLEDIGT")
            Else
                ucdDatumErledigt.Value = ""
            End If
            If row("DATUM_PLAN").ToString <> "" Then
                ucdDatumPlan.Value = row("DATUM_PLAN")
            Else
                ucdDatumPlan.Value = ""
            End If
            ucnHektar.Value = row("HEKTAR").ToString
            uchEinheit.ValueID = row("ID_T_ME").ToString
            uchEinheit.Value = row("ME_KURZ").ToString
            uchEinheit.ValueLong = row("ME_LANG").ToString
            uchNutzungsart.ValueID = row("ID_T_NA").ToString
            uchNutzungsart.Value = row("NA_KURZ").ToString
            uchNutzungsart.ValueLong = row("NA_LANG").ToString
            uchMassnahme.ValueID = row("ID_T_MASSNAHME").ToString
            uchMassnahme.Value = row("MASSNAHME_KURZ").ToString
            uchMassnahme.ValueLong = row("MASSNAHME_LANG").ToString
            uchEinschlagsart.ValueID = row("ID_T_EINSCHLAGSART").ToString
            uchEinschlagsart.Value = row("EINSCHLAGSART_KURZ").ToString
            uchEinschlagsart.ValueLong = row("EINSCHLAGSART_LANG").ToString
            uchHaGr.ValueID = row("ID_TSM_HAG_WPV").ToString
            uchHaGr.Value = row("HAG_KURZ").ToString
            uchHaGr.ValueLong = row("HAG_LANG").ToString
            uchHsGr.ValueID = row("ID_TSM_HSG_WPV").ToString
            uchHsGr.Value = row("HSG_KURZ").ToString
            uchHsGr.ValueLong = row("HSG_LANG").ToString
            uccJahrWiederkehr.ValueChecked = row("JAHR_WIEDERKEHR")

            uctFreiText1.Value = row("FREITEXT1").ToString
            uctFreiText2.Value = row("FREITEXT2").ToString
            uctFreiText3.Value = row("FREITEXT3").ToString
            ucnFreiNum1.Value = row("FREINUM1").ToString
            ucnFreiNum2.Value = row("FREINUM2").ToString
            ucnFreiNum3.Value = row("FREINUM3").ToString
            ' Free bit columns can be DBNull. They then show as unchecked instead of being
            ' converted.
            uccFreiBit1.ValueChecked = If(IsDBNull(row("FREIBIT1")), False, row("FREIBIT1"))
            uccFreiBit2.ValueChecked = If(IsDBNull(row("FREIBIT2")), False, row("FREIBIT2"))
            uccFreiBit3.ValueChecked = If(IsDBNull(row("FREIBIT3")), False, row("FREIBIT3"))
            uchRelTable1.ValueID = row("T_RELTABLE1_ID").ToString
            uchRelTable1.Value = row("T_RELTABLE1_KURZ").ToString
            uchRelTable1.ValueLong = row("T_RELTABLE1_LANG").ToString
            uchRelTable2.ValueID = row("T_RELTABLE2_ID").ToString
            uchRelTable2.Value = row("T_RELTABLE2_KURZ").ToString
            uchRelTable2.ValueLong = row("T_RELTABLE2_LANG").ToString
            uchRelTable3.ValueID = row("T_RELTABLE3_ID").ToString
            uchRelTable3.Value = row("T_RELTABLE3_KURZ").ToString
            uchRelTable3.ValueLong = row("T_RELTABLE3_LANG").ToString
            ' Each planning sub-grid is reloaded for the ID of the focused planning row.
            RefreshPlanGemarkung(CInt(row("ID").ToString), 0)
            RefreshPlanQuasator(CInt(row("ID").ToString), 0)
            RefreshPlanMaterial(CInt(row("ID").ToString))
            RefreshPlanSortiment(CInt(row("ID").ToString))
        End If
        row = Nothing
        ' Runs for both the empty and the filled case, which is why Cancel on the Planung page
        ' re-enables the buttons.
        EnableButtons(True)

    End Sub

    Private Sub gv_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvPlanung.BeforeLeaveRow
        ' Moving to another planning row is allowed only while bbiClose is enabled, so row
        ' navigation follows the enabled state of the buttons.
        e.Allow = bbiClose.Enabled
    End Sub


    Private Sub uchQuasator_ValueChanged()
        ' On the Planung page this returns early. On the other pages the handler does nothing
        ' either.
        Dim tag = xtcWpv.SelectedTabPage.Name
        If tag = xtpWpvPlanung.Name Then
            Return
        End If
    End Sub

    Private Sub uchQuasator_ValuePressCtrl()
    End Sub

    Private Sub uchGemarkung_ValueChanged()
    End Sub

    Private Sub uchGemarkung_ValuePressCtrl()
    End Sub


End Class
