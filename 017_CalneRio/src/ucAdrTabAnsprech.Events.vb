' Manages a tab of contact persons for an address: a grid lists the contacts, and a group box of
' editors shows the focused one, with toolbar buttons routed to edit, save, cancel, delete,
' export, print, alert, email and close actions. Moving grid focus copies the row's columns into
' the editors. Picking a linked address in the lookup reloads the name, phone, email and remark
' fields from ADR. Grid navigation is tied to the close button's enabled state, which
' EnableButtons and the edit actions control.
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports LanreTo
Imports MidetorNGgen
Imports JaldeRio
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class ucAdrTabAnsprech
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' A negative focused handle (no data row, e.g. an empty grid) clears the whole group box.
    ''' Otherwise every detail editor is filled from the focused row. The buttons are re-enabled in
    ''' both cases.
    ''' </summary>
    Private Sub gvAnsprch_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles gvAnsprch.FocusedRowChanged
        Dim drRow As DataRow = gvAnsprch.GetDataRow(gvAnsprch.FocusedRowHandle)

        If gvAnsprch.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcAnsprech)
        Else
            uchAdrAnspP.ValueID = drRow.Item("ID_ADR_ANSPP").ToString
            uchAdrAnspP.Value = drRow.Item("NUMMER").ToString
            uchAdrAnspP.ValueLong = drRow.Item("KURZBEZEICHNUNG").ToString

            ' A DBNull STANDART is shown as unchecked instead of being passed to the checkbox.
            uccAnsprech_Standart.ValueChecked = IIf(IsDBNull(drRow.Item("STANDART")), False, drRow.Item("STANDART"))
            uctName_Ansp.Value = drRow.Item("NAME").ToString
            uctVorName_Ansp.Value = drRow.Item("VORNAME").ToString
            uctTelefax_Ansp.Value = drRow.Item("TELEFAX").ToString
            uctTelefon_Ansp.Value = drRow.Item("TELEFON").ToString
            uctEmail_Ansp.Value = drRow.Item("EMAIL").ToString
            ucrBemerkung_Ansp.Value = drRow.Item("BEMERKUNG").ToString
            uctMobil_Ansp.Value = drRow.Item("MOBIL").ToString
            uctFunktion.Value = drRow.Item("FUNKTION").ToString
            ' The type lookup needs both its ID and its display text set, as the address lookup
            ' above does.
            uchTyp.ValueID = drRow.Item("ID_T_KAT_ADR_ANSPRECH").ToString
            uchTyp.Value = drRow.Item("T_KAT_ADR_ANSPRECHLANG").ToString
        End If

        drRow = Nothing
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Leaving a row is allowed only while bbiClose is enabled, so when it is disabled the grid
    ''' keeps focus on the record shown in the editors.
    ''' </summary>
    Private Sub gvAnsprch_BeforeLeaveRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles gvAnsprch.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub uchAdrAnspP_ValueChanged() Handles uchAdrAnspP.ValueChanged
        ' The ID is turned into a one-row derived table and LEFT JOINed to ADR, so the result
        ' always has exactly one row and Rows(0) below exists. With no match the columns are null
        ' and ToString gives empty text. Val("0" & ID) maps an empty ID to 0 and "42" to "042",
        ' which is 42.
        Dim dt As DataTable = C_Data.Table(" SELECT  ADR.NAME, ADR.VORNAME,  ADR.TELEFON, ADR.TELEFAX, " _
                                                  & "ADR.MOBIL, ADR.EMAIL, ADR.BEMERKUNG " _
                                                  & "FROM (SELECT " & CLng(Val("0" & uchAdrAnspP.ValueID)) & " AS ID) KOPF " _
                                                  & "LEFT JOIN ADR ON ADR.ID = KOPF.ID")

        ' Only the personal and contact fields are overwritten. Function, type and the default
        ' flag keep their values.
        uctName_Ansp.Value = dt.Rows(0)("NAME").ToString()
        uctVorName_Ansp.Value = dt.Rows(0)("VORNAME").ToString()
        uctTelefax_Ansp.Value = dt.Rows(0)("TELEFAX").ToString()
        uctTelefon_Ansp.Value = dt.Rows(0)("TELEFON").ToString()
        uctEmail_Ansp.Value = dt.Rows(0)("EMAIL").ToString()
        ucrBemerkung_Ansp.Value = dt.Rows(0)("BEMERKUNG").ToString()
        uctMobil_Ansp.Value = dt.Rows(0)("MOBIL").ToString()

        dt = Nothing
    End Sub

    Private Sub uchAdrAnspP_ValuePressCtrl() Handles uchAdrAnspP.ValuePressCtrl

        Using frm As New F_Adresse_Suchen()

            ' The lookup is updated only when the search is confirmed. Using disposes the form
            ' either way.
            If frm.Run(uchAdrAnspP.ValueID, "ADR_HELP", ID_ACL) Then
                uchAdrAnspP.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

    Private Sub uchAdrAnspP_ValueDataSource() Handles uchAdrAnspP.ValueDataSource
        Dim pFrom As String = ""
        Dim pWhere As String = ""
        ' The FROM and WHERE text comes from the ADR_HELP node and ID_ACL, matching the search
        ' form opened on Ctrl, so both show the same set of addresses.
        Call C_Selection.MainFromWhere(NodeTag:="ADR_HELP", pFrom, pWhere, ID_ACL)

        ' ADR.ID stays the first, uncaptioned column. The remaining columns take their captions
        ' from colString, and rows are ordered by number, then short name.
        C_Comm.uchSQL(uchAdrAnspP, String.Format("SELECT ADR.ID" _
                                           & ",ADR.NUMMER AS [{0}]" _
                                           & ",ADR.KURZBEZEICHNUNG AS [{1}]" _
                                           & ",ADR.VORNAME AS [{2}]" _
                                           & ",ADR.NAME AS [{3}]" _
                                           & ",ADR.STRASSE AS [{4}]" _
                                           & ",ADR.PLZ AS [{5}]" _
                                           & ",ADR.ORT AS [{6}]" _
                                           & " FROM " & pFrom & " WHERE " & pWhere & " ORDER BY ADR.NUMMER,ADR.KURZBEZEICHNUNG" _
                                           , colString("1000"), colString("1003"), colString("1006") _
                                           , colString("1007"), colString("1008"), colString("1009"), colString("1010")))

    End Sub

#Region "Action"
    Private Function bbiBearbeitenEnabled() As Boolean
        ' Editing requires an enabled button, a control that is not read-only, and a real focused
        ' data row (handle >= 0).
        Return bbiBearbeiten.Enabled AndAlso Not IsReadOnly AndAlso gvAnsprch.FocusedRowHandle >= 0
    End Function

    ''' <summary>
    ''' Returns True only if the user confirms and the delete procedure runs without an exception.
    ''' Declining returns False with no message. A failure shows the exception text and also returns
    ''' False. The current user's ID is sent along with the row ID.
    ''' </summary>
    Private Function ADR_ANSPRECH(pIdAdrAnsprech As Integer) As Boolean
        Dim fDel As Boolean

        fDel = False
        If C_MssgBox.Meldung("SI-GL-01") = MsgBoxResult.Yes Then
            Try
                C_Data.ExecuteSQL("midetor_ADR_ANSPRECH_DEL" _
                                  , C_Data.ParBindInt32("ID", pIdAdrAnsprech) _
                                  , C_Data.ParBindInt32("ID_USERS", ID_User))


                fDel = True
            Catch ex As Exception
                Call C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.MssgBoxError)
            End Try
        End If

        Return fDel
    End Function

#End Region

#Region "Button's Click"
    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' PerformClick runs the save handler before the next line. The save button's enabled state
        ' afterwards decides whether the close follows or the control stays open.
        bbiSpeichern.PerformClick()

        If Not bbiSpeichern.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
    End Sub

    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' A subscribed handler takes over closing. Without one, the hosting form, if any, is
        ' closed directly.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            ParentForm?.Close()
        End If
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick
        ' All export items share this handler, and e.Item tells c_grid.Export which format was
        ' chosen.
        c_grid.Export(gcAnsprch, gcAnsprch.MainView, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Call C_PrintXtra.DruckPreview(gc:=gcAnsprch,
                                      Orientation:=1,
                                      Caption:=Text & "      ")
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        ' The alert form is opened for table ADR and the current address, then disposed once
        ' RunInForm returns.
        Dim frm As New F_Alert()
        frm.RunInForm("ADR", IdAdr)
        frm.Dispose()
    End Sub

    Private Sub bbiEmail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmail.ItemClick
        Call C_Adr.RunAdrEmail(IdAdr, AdrTab, gvAnsprch)
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Call C_Adr.RunAdrInfo(IdAdr, AdrTab, gvAnsprch)
    End Sub
#End Region

    Private Function IdAdrText() As String
        Return CStr(IdAdr)
    End Function

    Private Sub SetIdAdrValue(ByVal pValue As Integer)
        ResetData()
    End Sub

    ''' <summary>
    ''' The buttons are re-enabled before the data is reloaded through RefreshData with 0.
    ''' </summary>
    Private Sub ResetData()
        EnableButtons(True)
        RefreshData(0)
    End Sub

End Class
