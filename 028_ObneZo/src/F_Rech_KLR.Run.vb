' Shows a modal editor for the RECH_KLR lines of one RECH_KOPF record: a grid lists the lines, and
' the group box gcMainRech holds editors for the focused line. The form works in two modes. In
' browse mode, EnableButtons(True) locks the editors, and focusing a row copies its columns into
' them. In edit mode, EnableButtons(False) unlocks them, New or Edit puts a flag in bbiNeu.Tag,
' and Save writes the values through C_Layout.ExecuteFormatSQL before reloading the grid. The
' fields IdRechKopf, bolReadonly and bolChange are shared across the form. bbiSpeichern.Enabled
' and bbiClose.Enabled serve as the markers for the current mode.
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio

Imports System.Data.SqlTypes

Partial Public Class F_Rech_KLR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns True only if a save ran while the dialog was open. IdRechKopf must be set before
    ''' RefreshGrid, because the grid query filters on it.
    ''' </summary>
    Public Function Run(pIdRechKopf As Integer, pReadonly As Boolean) As Boolean
        bolReadonly = pReadonly
        Me.IdRechKopf = pIdRechKopf
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim objAction As New C_FormAction(Me)
        objAction.InitCustomActionMenu()
        Call ValueData()
        ' Passing 0 loads the grid without trying to refocus any particular line.
        Call RefreshGrid(0)
        Call EnableButtons(True)
        LanviVo.C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcRechKLR})
        ' Reset just before ShowDialog, so the result reflects only saves made by the user.
        bolChange = False
        Me.ShowDialog()

        Return bolChange
    End Function

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode. The editor group box is enabled
    ''' only while editing.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMainRech)
        bbiNeu.Enabled = (Not bolReadonly) And pValue
        ' Edit is allowed only when the form is not read-only, it is in browse mode, a data row is
        ' focused, its ID is not empty and UNZULASSIG is not set. The ID can be empty because the
        ' grid query LEFT JOINs from RECH_KOPF, so a header with no lines still yields one row
        ' whose line columns are DBNull, and DBNull.ToString gives "". Because AndAlso
        ' short-circuits, the cell reads are skipped when no row is focused.
        bbiBearbeiten.Enabled = ((Not bolReadonly) And pValue) And (gvRechKLR.FocusedRowHandle >= 0) AndAlso (gvRechKLR.GetFocusedRowCellValue("ID").ToString <> "") AndAlso (Not gvRechKLR.GetFocusedRowCellValue("UNZULASSIG"))
        bbiLoschen.Enabled = bbiBearbeiten.Enabled

        ' Save, Save-and-close and Cancel are available only in edit mode. Close is available only
        ' in browse mode, and BeforeLeaveRow reuses that flag.
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue

        bbiAbbrechen.Enabled = Not pValue
        bbiClose.Enabled = pValue

        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the current header and then refocuses the line whose ID is pSelID.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        ' The STRINGS join on a fixed ID supplies the STATUS text, which is shown only for rows
        ' with UNZULASSIG = 1. The WHERE clause appends the ID after a literal 0. For example, 42
        ' gives "RECH_KOPF.ID = 042", which SQL reads as 42, and 0 gives "= 00".
        Dim strSQL As String = "SELECT ISNULL(T_KAT_ADRESS.IST_AUSGANGSRECHNUNG, 0) AS IST_AUSGANGSRECHNUNG,RECH_KLR.ID,RECH_KLR.UNZULASSIG,CASE WHEN RECH_KLR.UNZULASSIG = 1 " _
        & "THEN STRINGS.STRING_FIX_DE ELSE '' END AS STATUS, RECH_KLR.ID_AUFTRAG_KOPF,AUFTRAG_KOPF.NUMMER AS AUFTRAG_KOPFNUMMER,AUFTRAG_KOPF.NAME AS AUFTRAG_KOPFNAME," _
        & "RECH_KLR.ID_MASCHINENBUCH,MASCHINENBUCH.NUMMER AS MASCHINENBUCH_NUMMER,MASCHINENBUCH.NAME AS MASCHINENBUCH_NAME,RECH_KLR.ID_T_KLR_KOSTENTRAEGER" _
        & ",T_KLR_KOSTENTRAEGER.NUMMER AS T_KLR_KOSTENTRAEGER_NUMMER,T_KLR_KOSTENTRAEGER.LANG AS T_KLR_KOSTENTRAEGER_LANG,RECH_KLR.ID_T_KLR_TAETIGKEIT,T_KLR_TAETIGKEIT.NUMMER AS T_KLR_TAETIGKEIT_NUMMER" _
        & ",T_KLR_TAETIGKEIT.LANG AS T_KLR_TAETIGKEIT_LANG ,RECH_KLR.ID_T_KLR_KOSTENART,T_KLR_KOSTENART.NUMMER AS T_KLR_KOSTENART_NUMMER,T_KLR_KOSTENART.LANG AS T_KLR_KOSTENART_LANG " _
        & ",RECH_KLR.ID_T_KLR_PROJEKT,T_KLR_PROJEKT.NUMMER AS T_KLR_PROJEKT_NUMMER,T_KLR_PROJEKT.LANG AS T_KLR_PROJEKT_LANG ,RECH_KLR.ID_T_KLR_ERLOESGRUPPE,T_KLR_ERLOESGRUPPE.NUMMER" _
        & " AS T_KLR_ERLOESGRUPPE_NUMMER,T_KLR_ERLOESGRUPPE.LANG AS T_KLR_ERLOESGRUPPE_LANG ,RECH_KLR.ID_T_KLR_BETRIEBSNR,T_KLR_BETRIEBSNR.NUMMER AS T_KLR_BETRIEBSNR_NUMMER,T_KLR_BETRIEBSNR.LANG" _
        & " AS T_KLR_BETRIEBSNR_LANG ,RECH_KLR.ID_T_KLR_ERLOSART,T_KLR_ERLOSART.NUMMER AS T_KLR_ERLOSART_NUMMER,T_KLR_ERLOSART.LANG AS T_KLR_ERLOSART_LANG ,RECH_KLR.KOSTEN,RECH_KLR.ERLOSE" _
        & ",RECH_KLR.MENGE,RECH_KLR.ID_T_ME, T_ME.KURZ T_ME_KURZ, T_ME.LANG T_ME_LANG, RECH_KLR.KUBATUR,RECH_KLR.BEMERKUNG" _
        & " FROM RECH_KOPF " _
        & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" _
        & " LEFT JOIN RECH_KLR ON RECH_KLR.ID_RECH_KOPF = RECH_KOPF.ID" _
        & " LEFT JOIN AUFTRAG_KOPF ON  AUFTRAG_KOPF.ID = RECH_KLR.ID_AUFTRAG_KOPF" _
        & " LEFT JOIN MASCHINENBUCH ON  MASCHINENBUCH.ID = RECH_KLR.ID_MASCHINENBUCH" _
        & " LEFT JOIN T_KLR_KOSTENTRAEGER ON  T_KLR_KOSTENTRAEGER.ID = RECH_KLR.ID_T_KLR_KOSTENTRAEGER" _
        & " LEFT JOIN T_KLR_TAETIGKEIT ON  T_KLR_TAETIGKEIT.ID = RECH_KLR.ID_T_KLR_TAETIGKEIT" _
        & " LEFT JOIN T_KLR_KOSTENART ON  T_KLR_KOSTENART.ID = RECH_KLR.ID_T_KLR_KOSTENART" _
        & " LEFT JOIN T_KLR_PROJEKT ON  T_KLR_PROJEKT.ID = RECH_KLR.ID_T_KLR_PROJEKT" _
        & " LEFT JOIN T_KLR_ERLOESGRUPPE ON  T_KLR_ERLOESGRUPPE.ID = RECH_KLR.ID_T_KLR_ERLOESGRUPPE" _
        & " LEFT JOIN T_KLR_ERLOSART ON  T_KLR_ERLOSART.ID = RECH_KLR.ID_T_KLR_ERLOSART" _
        & " LEFT JOIN T_KLR_BETRIEBSNR ON  T_KLR_BETRIEBSNR.ID = RECH_KLR.ID_T_KLR_BETRIEBSNR" _
        & " LEFT JOIN T_ME ON  T_ME.ID = RECH_KLR.ID_T_ME" _
        & " LEFT JOIN STRINGS ON STRINGS.ID = 1699 " _
        & "WHERE RECH_KOPF.ID = 0" & IdRechKopf

        gcRechKLR.DataSource = C_Data.Table(strSQL)

        With gvRechKLR
            ' Every column not named below is hidden, including all ID and most NUMMER columns.
            ' Most captions come from the matching editor's caption, so the grid and the editors
            ' show the same labels. A new visible column needs its own Case.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
#Region "Common"
                    Case "STATUS"
                        .Columns(i).Caption = ColString.Item("951")
#End Region
#Region "RechKLR"
                    Case "AUFTRAG_KOPFNAME"
                        .Columns(i).Caption = uchAuftrag_Kopf.ValueCaption
                    Case "MASCHINENBUCH_NAME"
                        .Columns(i).Caption = uchMaschine.ValueCaption
                    Case "MASCHINENBUCH_NUMMER"
                        ' The machine number column combines the machine caption with localized
                        ' string 721.
                        .Columns(i).Caption = uchMaschine.ValueCaption & " " & ColString.Item("721")
                    Case "T_KLR_KOSTENTRAEGER_LANG"
                        .Columns(i).Caption = uchKostenTraeger.ValueCaption
                    Case "T_KLR_TAETIGKEIT_LANG"
                        .Columns(i).Caption = uchTaetigKeit.ValueCaption
                    Case "T_KLR_KOSTENART_LANG"
                        .Columns(i).Caption = uchKostenArt.ValueCaption
                    Case "T_KLR_PROJEKT_LANG"
                        .Columns(i).Caption = uchProjekt.ValueCaption
                    Case "T_KLR_ERLOESGRUPPE_LANG"
                        .Columns(i).Caption = uchErloesGruppe.ValueCaption
                    Case "T_KLR_BETRIEBSNR_LANG"
                        .Columns(i).Caption = uchBetriebsNr.ValueCaption
                    Case "T_KLR_ERLOSART_LANG"
                        .Columns(i).Caption = uchErlosArt.ValueCaption
                    Case "MENGE"
                        .Columns(i).Caption = ucnMenge.ValueCaption
                    Case "T_ME_KURZ"
                        .Columns(i).Caption = uchME.ValueCaption
                    Case "KUBATUR"
                        .Columns(i).Caption = ucnKubatur.ValueCaption

#End Region


#Region "All Else"
                    Case Else
                        .Columns(i).Visible = False
#End Region
                End Select
            Next
        End With

        ' The ID is matched by its display text. rowhandle is still 0 when it is passed in, so the
        ' search starts at the first row. When nothing matches, the result is Integer.MinValue
        ' (the grid's invalid row handle) and the focus is left unchanged.
        If pSelID <> 0 Then
            Dim rowhandle As Integer = gvRechKLR.LocateByDisplayText(rowhandle, gvRechKLR.Columns("ID"), pSelID)
            If rowhandle <> Integer.MinValue Then
                ' Setting the focus raises FocusedRowChanged, which fills the editors for that
                ' line.
                gvRechKLR.FocusedRowHandle = rowhandle
                gvRechKLR.MakeRowVisible(rowhandle, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the choice lists for cost type, revenue type and unit. Each query keeps only entries
    ''' whose UNZULASSIG is 0 or NULL, and cost type and revenue type also return the STANDART flag
    ''' as _STANDART.
    ''' </summary>
    Private Sub ValueData()
        Dim strSQL As String
        strSQL = "SELECT T_KLR_KOSTENART.ID, T_KLR_KOSTENART.NUMMER,T_KLR_KOSTENART.LANG, ISNULL(T_KLR_KOSTENART.STANDART,0) _STANDART " _
                   & " From T_KLR_KOSTENART WHERE  ISNULL(T_KLR_KOSTENART.UNZULASSIG,0) = 0 " _
                   & " ORDER BY T_KLR_KOSTENART.LDNR, T_KLR_KOSTENART.NUMMER  "
        Call C_Comm.uchSQL(uchKostenArt, strSQL)

        Call C_Comm.uchSQL(uchErlosArt, "SELECT T_KLR_ERLOSART.ID, T_KLR_ERLOSART.NUMMER,T_KLR_ERLOSART.LANG " _
                                            & ",ISNULL(T_KLR_ERLOSART.STANDART,0) _STANDART FROM T_KLR_ERLOSART WHERE ISNULL(T_KLR_ERLOSART.UNZULASSIG,0)=0 ORDER BY T_KLR_ERLOSART.LDNR")

        ' Unit choices are limited to rows with HOLZ = 1.
        Call C_Comm.uchSQL(uchME, "SELECT T_ME.ID, T_ME.KURZ, T_ME.LANG " _
                            & " FROM T_ME " _
                            & "WHERE ISNULL(T_ME.UNZULASSIG, 0)=0 And ISNULL(T_ME.HOLZ,0)=1 " _
                            & "ORDER BY T_ME.LDNR")

    End Sub

    ''' <summary>
    ''' Copies the focused line into the editors. A negative handle, meaning no data row is focused,
    ''' clears all the editors instead. Cancel also calls this handler directly with Nothing
    ''' arguments to throw away unsaved input.
    ''' </summary>
    Private Sub gvRechKLR_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvRechKLR.FocusedRowChanged
        If gvRechKLR.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMainRech)
        Else
            Dim row As DataRow = gvRechKLR.GetDataRow(gvRechKLR.FocusedRowHandle)

            ' Each lookup editor gets three values from the joined columns: the ID, the number as
            ' its value, and the long text.
            uchAuftrag_Kopf.ValueID = row.Item("ID_AUFTRAG_KOPF").ToString
            uchAuftrag_Kopf.Value = row.Item("AUFTRAG_KOPFNUMMER").ToString
            uchAuftrag_Kopf.ValueLong = row.Item("AUFTRAG_KOPFNAME").ToString

            uchMaschine.ValueID = row.Item("ID_MASCHINENBUCH").ToString
            uchMaschine.Value = row.Item("MASCHINENBUCH_NUMMER").ToString
            uchMaschine.ValueLong = row.Item("MASCHINENBUCH_NAME").ToString

            uchKostenTraeger.ValueID = row.Item("ID_T_KLR_KOSTENTRAEGER").ToString
            uchKostenTraeger.Value = row.Item("T_KLR_KOSTENTRAEGER_NUMMER").ToString
            uchKostenTraeger.ValueLong = row.Item("T_KLR_KOSTENTRAEGER_LANG").ToString

            uchTaetigKeit.ValueID = row.Item("ID_T_KLR_TAETIGKEIT").ToString
            uchTaetigKeit.Value = row.Item("T_KLR_TAETIGKEIT_NUMMER").ToString
            uchTaetigKeit.ValueLong = row.Item("T_KLR_TAETIGKEIT_LANG").ToString

            uchKostenArt.ValueID = row.Item("ID_T_KLR_KOSTENART").ToString
            uchKostenArt.Value = row.Item("T_KLR_KOSTENART_NUMMER").ToString
            uchKostenArt.ValueLong = row.Item("T_KLR_KOSTENART_LANG").ToString

            uchProjekt.ValueID = row.Item("ID_T_KLR_PROJEKT").ToString
            uchProjekt.Value = row.Item("T_KLR_PROJEKT_NUMMER").ToString
            uchProjekt.ValueLong = row.Item("T_KLR_PROJEKT_LANG").ToString

            uchErloesGruppe.ValueID = row.Item("ID_T_KLR_ERLOESGRUPPE").ToString
            uchErloesGruppe.Value = row.Item("T_KLR_ERLOESGRUPPE_NUMMER").ToString
            uchErloesGruppe.ValueLong = row.Item("T_KLR_ERLOESGRUPPE_LANG").ToString

            uchBetriebsNr.ValueID = row.Item("ID_T_KLR_BETRIEBSNR").ToString
            uchBetriebsNr.Value = row.Item("T_KLR_BETRIEBSNR_NUMMER").ToString
            uchBetriebsNr.ValueLong = row.Item("T_KLR_BETRIEBSNR_LANG").ToString

            uchErlosArt.ValueID = row.Item("ID_T_KLR_ERLOSART").ToString
            uchErlosArt.Value = row.Item("T_KLR_ERLOSART_NUMMER").ToString
            uchErlosArt.ValueLong = row.Item("T_KLR_ERLOSART_LANG").ToString


            ' IST_AUSGANGSRECHNUNG comes from ISNULL(...,0), so it is never DBNull. When it is
            ' set, the revenue editor can be edited and the cost editor is locked. Otherwise it is
            ' the other way round.
            If row.Item("IST_AUSGANGSRECHNUNG") Then
                ucnErlos.ValueLock = False
                ucnKostenArt.ValueLock = True
            Else
                ucnErlos.ValueLock = True
                ucnKostenArt.ValueLock = False
            End If

            ' ucnKostenArt holds the KOSTEN amount, not a cost type.
            ucnKostenArt.Value = row.Item("KOSTEN").ToString
            ucnErlos.Value = row.Item("ERLOSE").ToString
            ucnMenge.Value = row.Item("MENGE").ToString
            ucnKubatur.Value = row.Item("KUBATUR").ToString

            uchME.ValueID = row.Item("ID_T_ME").ToString
            uchME.Value = row.Item("T_ME_KURZ").ToString
            uchME.ValueLong = row.Item("T_ME_LANG").ToString

            ucrBemerkungKLR.Value = row.Item("BEMERKUNG").ToString
            row = Nothing
        End If
        ' Any change of focus returns the form to browse mode and re-evaluates Edit and Delete for
        ' the new row.
        Call EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Enters edit mode for an insert. The "NEW" tag makes Save use ID 0 and also write the creator
    ''' and header columns.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Call EnableButtons(False)
        bbiNeu.Tag = "NEW"

        uchAuftrag_Kopf.Value = ""
        uchMaschine.Value = ""
        uchKostenTraeger.Value = ""
        uchTaetigKeit.Value = ""
        uchKostenArt.Value = ""
        uchProjekt.Value = ""
        uchErloesGruppe.Value = ""
        uchBetriebsNr.Value = ""
        uchErlosArt.Value = ""

        ucnKostenArt.Value = ""
        ucnErlos.Value = ""
        ucnMenge.Value = ""
        ucnKubatur.Value = ""

        uchME.ValueID = ""
        uchME.Value = ""
        uchME.ValueLong = ""
        ucrBemerkungKLR.Value = ""


        uchAuftrag_Kopf.Focus()
    End Sub

    ''' <summary>
    ''' Enters edit mode on the focused line's current values. The empty tag makes Save update the
    ''' focused row's ID.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
        bbiNeu.Tag = ""
        uchAuftrag_Kopf.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' If required fields are missing, this returns while still in edit mode. FormClosing
        ' checks for exactly that state to detect a failed save.
        If Not C_Layout.RequiredCheckDX("", gcMainRech) Then Exit Sub


        Dim ITId As Integer = 0
        ' For an update, the ID is taken from the focused row. Row focus cannot move while
        ' editing, so it is still the row that was being edited.
        If bbiNeu.Tag <> "NEW" Then ITId = gvRechKLR.GetFocusedRowCellValue("ID")

        ' Each pair is a column name plus a control or a value. For an update, the first two pairs
        ' get an empty column name, so the creator user and RECH_KOPF link are named only for a
        ' new row.
        Dim row As Object(,) = New Object(,) {
            {IIf(bbiNeu.Tag = "NEW", "ID_USERS", ""), C_SharedData.ID_User},
            {IIf(bbiNeu.Tag = "NEW", "ID_RECH_KOPF", ""), IdRechKopf},
            {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
            {"DATUM_ANDERUNG", "GETDATE()"},
            {"ID_AUFTRAG_KOPF", uchAuftrag_Kopf},
            {"ID_MASCHINENBUCH", uchMaschine},
            {"ID_T_KLR_KOSTENTRAEGER", uchKostenTraeger},
            {"ID_T_KLR_TAETIGKEIT", uchTaetigKeit},
            {"ID_T_KLR_KOSTENART", uchKostenArt},
            {"ID_T_KLR_PROJEKT", uchProjekt},
            {"ID_T_KLR_ERLOESGRUPPE", uchErloesGruppe},
            {"ID_T_KLR_BETRIEBSNR", uchBetriebsNr},
            {"ID_T_KLR_ERLOSART", uchErlosArt},
            {"KOSTEN", ucnKostenArt},
            {"ERLOSE", ucnErlos},
            {"MENGE", ucnMenge},
            {"KUBATUR", ucnKubatur},
            {"ID_T_ME", uchME},
            {"BEMERKUNG", ucrBemerkungKLR.Value}
        }
        C_Layout.ExecuteFormatSQL("RECH_KLR", "ID", ITId, row)

        EnableButtons(True)
        ' After an update the edited line is refocused. After an insert ITId is still 0, so no
        ' line is reselected.
        RefreshGrid(ITId)

        ' Makes Run return True.
        bolChange = True

        Call ValvaLia.C_Focus.SetFocus(Me, bbiNeu)
    End Sub

    Private Sub gvRechKLR_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvRechKLR.BeforeLeaveRow
        ' Blocks leaving the row while editing, because bbiClose is enabled only in browse mode.
        e.Allow = bbiClose.Enabled
    End Sub

#Region "Form Close"
    ''' <summary>
    ''' If the form is still in edit mode, asks whether to save before closing.
    ''' </summary>
    Private Sub F_Rech_KLR_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Speicherfrage
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    Call bbiSpeichern.PerformClick()

                    ' A save that failed its required-field check leaves the form in edit mode, so
                    ' the close is cancelled and the input is kept.
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' No discards the input, and the close goes ahead.
                    Call bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' The grid layout is saved only when the close actually proceeds.
        LanviVo.C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcRechKLR})
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Calling the focus handler directly reloads the focused line's stored values over the
        ' typed input, or clears the editors when no row is focused. EnableButtons then returns
        ' the form to browse mode.
        gvRechKLR_FocusedRowChanged(Nothing, Nothing)
        Call EnableButtons(True)
    End Sub
#End Region

End Class
