' Partial form logic for a Beleg and its position grid. RefreshGrid reloads the positions of the
' current header (IdBelegeKopf) through a stored procedure, labels the columns from the captions
' of the matching edit controls, reselects a row by ID and then calls Saldo. Moving the grid focus
' copies the focused row into those edit controls. ValueData fills the lookup controls from SQL.
' The New, New-and-Copy and Edit buttons switch the form into edit mode through
' EnableButtons(False) and leave bbiNeu.Tag as "NEW" or "" to mark insert versus update. Editing a
' position is refused once it is linked to an invoice.
Imports JalviVia
Imports C_Layout = JalviVia.C_Layout
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPdfViewer
Imports LanviVo
Imports DorlaVex
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient

Partial Public Class F_Belege
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the grid for the header IdBelegeKopf, which must be set before the call. SelID is
    ''' the ID of the row to focus afterwards; 0 skips the reselection.
    ''' </summary>
    Private Sub RefreshGrid(SelID As Integer)
        Dim IndRow As Integer
        gcBelegKLR.DataSource = C_Data.Table("midetor_BELEGE_SEL", {C_Data.ParBindInt32("ID_KOPF", IdBelegeKopf)})

        With gvBelegKLR
            ' Every known field takes its caption from the edit control that shows the same value,
            ' so grid headers and field labels always match. The number column of each pair gets
            ' the control caption plus a space and ColString("2483"). For example, a caption
            ' "Projekt" becomes "Projekt " followed by that text.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "STATUS"
                        .Columns(i).Caption = ColString("951")
                    Case "AUFTRAG_KOPFNUMMER"
                        .Columns(i).Caption = $"{uchAuftrag_Kopf.ValueCaption} " & ColString("2483")
                    Case "AUFTRAG_KOPFNAME"
                        .Columns(i).Caption = uchAuftrag_Kopf.ValueCaption
                    Case "MASCHINENBUCHNUMMER"
                        .Columns(i).Caption = $"{uchMaschinenbuch.ValueCaption} " & ColString("2483")
                    Case "MASCHINENBUCHNAME"
                        .Columns(i).Caption = uchMaschinenbuch.ValueCaption
                    Case "MENGE"
                        .Columns(i).Caption = ucnMenge.ValueCaption
                        ' MENGE, KOSTEN and ERLOSE are the only columns that get a numeric editor,
                        ' formatted with two decimals.
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "T_ME_KURZ"
                        .Columns(i).Caption = uchEinheit.ValueCaption
                    Case "T_KLR_KOSTENTRAEGER_NUMMER"
                        .Columns(i).Caption = $"{uchKostenTraeger.ValueCaption} " & ColString("2483")
                    Case "T_KLR_KOSTENTRAEGER_LANG"
                        .Columns(i).Caption = uchKostenTraeger.ValueCaption
                    Case "T_KLR_TAETIGKEIT_NUMMER"
                        .Columns(i).Caption = $"{uchTaetigKeit.ValueCaption} " & ColString("2483")
                    Case "T_KLR_TAETIGKEIT_LANG"
                        .Columns(i).Caption = uchTaetigKeit.ValueCaption
                    Case "T_KLR_KOSTENART_NUMMER"
                        .Columns(i).Caption = $"{uchKostenArt.ValueCaption} " & ColString("2483")
                    Case "T_KLR_KOSTENART_LANG"
                        .Columns(i).Caption = uchKostenArt.ValueCaption
                    Case "T_KLR_PROJEKT_NUMMER"
                        .Columns(i).Caption = $"{uchProjekt.ValueCaption} " & ColString("2483")
                    Case "T_KLR_PROJEKT_LANG"
                        .Columns(i).Caption = uchProjekt.ValueCaption
                    Case "T_KLR_ERLOESGRUPPE_NUMMER"
                        .Columns(i).Caption = $"{uchErloesGruppe.ValueCaption} " & ColString("2483")
                    Case "T_KLR_ERLOESGRUPPE_LANG"
                        .Columns(i).Caption = uchErloesGruppe.ValueCaption
                    Case "T_KLR_BETRIEBSNR_NUMMER"
                        .Columns(i).Caption = $"{uchBetriebsNr.ValueCaption} " & ColString("2483")
                    Case "T_KLR_BETRIEBSNR_LANG"
                        .Columns(i).Caption = uchBetriebsNr.ValueCaption
                    ' The OBRINO pair is the other way round from the others: KOPFNAME carries the
                    ' suffixed caption and KOPFBEMERKUNG the plain one. This matches
                    ' FocusedRowChanged, which puts KOPFNAME into Value and KOPFBEMERKUNG into
                    ' ValueLong.
                    Case "OBRINO_KOPFBEMERKUNG"
                        .Columns(i).Caption = uchObrinoMassnahme.ValueCaption
                    Case "OBRINO_KOPFNAME"
                        .Columns(i).Caption = $"{uchObrinoMassnahme.ValueCaption} " & ColString("2483")
                    Case "T_KLR_ERLOSART_NUMMER"
                        .Columns(i).Caption = $"{uchErlosArt.ValueCaption} " & ColString("2483")
                    Case "T_KLR_ERLOSART_LANG"
                        .Columns(i).Caption = uchErlosArt.ValueCaption
                    Case "WARENKATALOG_NUMMER"
                        .Columns(i).Caption = $"{uchWarenkatalog.ValueCaption} " & ColString("2483")
                    Case "WARENKATALOG_LANG"
                        .Columns(i).Caption = uchWarenkatalog.ValueCaption
                    Case "KOSTEN"
                        .Columns(i).Caption = ucnKostenArt.ValueCaption
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "ERLOSE"
                        .Columns(i).Caption = ucnErlos.ValueCaption
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "T_MWST_KURZ"
                        .Columns(i).Caption = uchMWST.ValueCaption
                    ' Any field not listed here, including the ID columns, is hidden and left out
                    ' of the customization form, so the user cannot show it again. The column
                    ' still exists, which is why the ID search below can use it.
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next i
        End With
        gvBelegKLR.ClearGrouping()
        ' Forces the grid to build its rows now, so that LocateByDisplayText below can find the
        ' row.
        gcBelegKLR.ForceInitialize()
        gvBelegKLR.OptionsSelection.EnableAppearanceFocusedCell = False
        If SelID <> 0 Then
            ' IndRow is still 0 here, so the search starts at the first row handle and compares
            ' the displayed ID text with SelID. When nothing matches, the call returns the invalid
            ' row handle, which equals Integer.MinValue.
            IndRow = gvBelegKLR.LocateByDisplayText(IndRow, gvBelegKLR.Columns("ID"), SelID)
            If IndRow <> Integer.MinValue Then
                gvBelegKLR.FocusedRowHandle = IndRow
                gvBelegKLR.MakeRowVisible(IndRow) ' Make the row focused visible (scrolling if necessary)
            End If
        End If
        ' Saldo runs after every reload, whether or not a row was reselected.
        Saldo()
    End Sub

    ''' <summary>
    ''' Loads the item lists of the lookup controls. Most queries skip rows whose UNZULASSIG is set,
    ''' with NULL counted as 0, and sort by LDNR. The payment partner query instead lists the
    ''' addresses joined through AUFTRAG_ADR_ARB, sorted by number.
    ''' </summary>
    Private Sub ValueData()
        Dim xStr As String
        C_Comm.uchSQL(uchZahlart, "SELECT T_ZAHLART.ID, T_ZAHLART.NUMMER,T_ZAHLART.LANG  " &
                      "FROM T_ZAHLART " &
                      "WHERE ISNULL(T_ZAHLART.UNZULASSIG,0)=0 " &
                      "ORDER BY T_ZAHLART.LDNR")
        xStr = "SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG As KURZ FROM AUFTRAG_ADR_ARB INNER JOIN ADR On ADR.ID = AUFTRAG_ADR_ARB.ID_ADR ORDER BY ADR.NUMMER"
        C_Comm.uchSQL(uchAdrZahlungsPartner, xStr)

        ' ISNULL turns a missing STANDART into 0 and returns it as the extra column _STANDART. The
        ' Erlösart query below does the same.
        xStr = "SELECT T_KLR_KOSTENART.ID, T_KLR_KOSTENART.NUMMER,T_KLR_KOSTENART.LANG, ISNULL(T_KLR_KOSTENART.STANDART,0) _STANDART " &
               " From T_KLR_KOSTENART WHERE  ISNULL(T_KLR_KOSTENART.UNZULASSIG,0) = 0 " &
               " ORDER BY T_KLR_KOSTENART.LDNR, T_KLR_KOSTENART.NUMMER  "
        C_Comm.uchSQL(uchKostenArt, xStr)

        C_Comm.uchSQL(uchErlosArt, "SELECT T_KLR_ERLOSART.ID, T_KLR_ERLOSART.NUMMER,T_KLR_ERLOSART.LANG " &
                                           ",ISNULL(T_KLR_ERLOSART.STANDART,0) _STANDART " &
                                   "FROM T_KLR_ERLOSART " &
                                   "WHERE ISNULL(T_KLR_ERLOSART.UNZULASSIG,0)=0 " &
                                   "ORDER BY T_KLR_ERLOSART.LDNR")
        C_Comm.uchSQL(uchMWST, "SELECT T_MWST.ID, T_MWST.KURZ, T_MWST.LANG " &
                               "FROM T_MWST " &
                               "WHERE ISNULL(T_MWST.UNZULASSIG,0) = 0 " &
                               "ORDER BY LDNR")
        ' The unit list returns only ID and KURZ, with no long text, just as the grid shows only
        ' T_ME_KURZ.
        C_Comm.uchSQL(uchEinheit, "SELECT T_ME.ID,T_ME.KURZ FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0) = 0 ORDER BY LDNR")
    End Sub

    ''' <summary>
    ''' A negative focused handle means no data row is focused, and then every control in
    ''' gcMainBeleg is cleared. Otherwise each lookup gets its ID, number and long text from the
    ''' focused row. These column names must match what midetor_BELEGE_SEL returns, because
    ''' DataRow.Item throws on an unknown name.
    ''' </summary>
    Private Sub gvBelegKLR_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvBelegKLR.FocusedRowChanged
        Dim r As DataRow
        If gvBelegKLR.FocusedRowHandle < 0 Then
            C_Layout.ClearGroupBoxControlsValue(gcMainBeleg)
        Else
            r = gvBelegKLR.GetDataRow(gvBelegKLR.FocusedRowHandle)

            uchAuftrag_Kopf.ValueID = r.Item("ID_AUFTRAG_KOPF").ToString
            uchAuftrag_Kopf.Value = r.Item("AUFTRAG_KOPFNUMMER").ToString
            uchAuftrag_Kopf.ValueLong = r.Item("AUFTRAG_KOPFNAME").ToString
            uchMaschinenbuch.ValueID = r.Item("ID_MASCHINENBUCH").ToString
            uchMaschinenbuch.Value = r.Item("MASCHINENBUCHNUMMER").ToString
            uchMaschinenbuch.ValueLong = r.Item("MASCHINENBUCHNAME").ToString
            ' Writes an empty string when MENGE is DBNull. The ToString calls around it also give
            ' "" for DBNull, so a missing value shows as empty either way.
            ucnMenge.Value = CStr(IIf(IsDBNull(r.Item("MENGE")), "", r.Item("MENGE")))
            uchEinheit.ValueID = r.Item("ID_T_ME").ToString
            uchEinheit.Value = r.Item("T_ME_KURZ").ToString
            uchKostenTraeger.ValueID = r.Item("ID_T_KLR_KOSTENTRAEGER").ToString
            uchKostenTraeger.Value = r.Item("T_KLR_KOSTENTRAEGER_NUMMER").ToString
            uchKostenTraeger.ValueLong = r.Item("T_KLR_KOSTENTRAEGER_LANG").ToString
            uchTaetigKeit.ValueID = r.Item("ID_T_KLR_TAETIGKEIT").ToString
            uchTaetigKeit.Value = r.Item("T_KLR_TAETIGKEIT_NUMMER").ToString
            uchTaetigKeit.ValueLong = r.Item("T_KLR_TAETIGKEIT_LANG").ToString
            uchKostenArt.ValueID = r.Item("ID_T_KLR_KOSTENART").ToString
            uchKostenArt.Value = r.Item("T_KLR_KOSTENART_NUMMER").ToString
            uchKostenArt.ValueLong = r.Item("T_KLR_KOSTENART_LANG").ToString
            uchProjekt.ValueID = r.Item("ID_T_KLR_PROJEKT").ToString
            uchProjekt.Value = r.Item("T_KLR_PROJEKT_NUMMER").ToString
            uchProjekt.ValueLong = r.Item("T_KLR_PROJEKT_LANG").ToString
            uchErloesGruppe.ValueID = r.Item("ID_T_KLR_ERLOESGRUPPE").ToString
            uchErloesGruppe.Value = r.Item("T_KLR_ERLOESGRUPPE_NUMMER").ToString
            uchErloesGruppe.ValueLong = r.Item("T_KLR_ERLOESGRUPPE_LANG").ToString
            uchBetriebsNr.ValueID = r.Item("ID_T_KLR_BETRIEBSNR").ToString
            uchBetriebsNr.Value = r.Item("T_KLR_BETRIEBSNR_NUMMER").ToString
            uchBetriebsNr.ValueLong = r.Item("T_KLR_BETRIEBSNR_LANG").ToString
            uchObrinoMassnahme.ValueID = r.Item("ID_OBRINO_KOPF").ToString
            uchObrinoMassnahme.Value = r.Item("OBRINO_KOPFNAME").ToString
            uchObrinoMassnahme.ValueLong = r.Item("OBRINO_KOPFBEMERKUNG").ToString
            uchErlosArt.ValueID = r.Item("ID_T_KLR_ERLOSART").ToString
            uchErlosArt.Value = r.Item("T_KLR_ERLOSART_NUMMER").ToString
            uchErlosArt.ValueLong = r.Item("T_KLR_ERLOSART_LANG").ToString
            uchWarenkatalog.ValueID = r.Item("ID_WARENKATALOG").ToString
            uchWarenkatalog.Value = r.Item("WARENKATALOG_NUMMER").ToString
            uchWarenkatalog.ValueLong = r.Item("WARENKATALOG_LANG").ToString
            ucnKostenArt.Value = r.Item("KOSTEN").ToString
            ucnErlos.Value = r.Item("ERLOSE").ToString
            uchMWST.Value = r.Item("T_MWST_KURZ").ToString
            uchMWST.ValueLong = r.Item("T_MWST_LANG").ToString
            uchMWST.ValueID = r.Item("ID_T_MWST").ToString

            ' The quantity is locked while no Warenkatalog entry is set. CalcKosteErlos runs only
            ' after all fields are filled, so it works on the new row's values.
            ucnMenge.ValueLock = uchWarenkatalog.Value = ""
            CalcKosteErlos()

            ucrBemerkungKLR.Value = r.Item("BEMERKUNG").ToString

            ' The number field stays locked unless bolNew is set.
            uctNummer.ValueLock = Not bolNew

            r = Nothing
        End If
        ' Runs for both branches, including the cleared state with no focused row.
        EnableButtons(True)
    End Sub

    Private Sub xtcKopf_Click(sender As Object, e As EventArgs) Handles xtcKopf.Click
        ' EnableButtons receives False while saving is enabled and True while it is not.
        EnableButtons(Not bbiSpeichern.Enabled)
    End Sub

    ''' <summary>
    ''' Unlike bbiNeu, this keeps the values of the focused position in the fields as a template for
    ''' the new one. The "NEW" tag marks the later save as an insert.
    ''' </summary>
    Private Sub bbiNeuUndKopie_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeuUndKopie.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        uchAuftrag_Kopf.Focus()
    End Sub

    ''' <summary>
    ''' Starts an empty new position. The tag "NEW" marks insert mode, and all lookup and amount
    ''' fields are blanked before the cost and revenue calculation runs.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ucdBuchungsDatum.Value = ""
        uchAuftrag_Kopf.ValueID = ""
        uchAuftrag_Kopf.Value = ""
        uchAuftrag_Kopf.ValueLong = ""
        uchMaschinenbuch.ValueID = ""
        uchMaschinenbuch.Value = ""
        uchMaschinenbuch.ValueLong = ""
        ucnMenge.Value = ""
        uchEinheit.Value = ""
        uchKostenTraeger.ValueID = ""
        uchKostenTraeger.Value = ""
        uchKostenTraeger.ValueLong = ""
        uchTaetigKeit.ValueID = ""
        uchTaetigKeit.Value = ""
        uchTaetigKeit.ValueLong = ""
        uchKostenArt.ValueID = ""
        uchKostenArt.Value = ""
        uchKostenArt.ValueLong = ""
        uchErlosArt.ValueID = ""
        uchErlosArt.Value = ""
        uchErlosArt.ValueLong = ""
        uchProjekt.ValueID = ""
        uchProjekt.Value = ""
        uchProjekt.ValueLong = ""
        uchErloesGruppe.ValueID = ""
        uchErloesGruppe.Value = ""
        uchErloesGruppe.ValueLong = ""
        uchBetriebsNr.ValueID = ""
        uchBetriebsNr.Value = ""
        uchBetriebsNr.ValueLong = ""
        uchObrinoMassnahme.Value = ""
        uchWarenkatalog.ValueID = ""
        uchWarenkatalog.Value = ""
        uchWarenkatalog.ValueLong = ""
        ucnKostenArt.Value = ""
        ucnErlos.Value = ""
        uchMWST.Value = ""
        ' The calculation runs on the emptied fields.
        CalcKosteErlos()
        ' Warenkatalog was just cleared, so both locks evaluate to True: quantity and unit stay
        ' locked until a catalogue entry is chosen.
        ucnMenge.ValueLock = uchWarenkatalog.Value = ""
        uchEinheit.ValueLock = uchWarenkatalog.Value = ""
        uchAuftrag_Kopf.Focus()
    End Sub

    ''' <summary>
    ''' An empty tag marks update mode. On the header tab, editing starts at the number field; on
    ''' the KLR tab, the focused position is first checked for an invoice.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        bbiNeu.Tag = ""
        Select Case xtcMain.SelectedTabPage.Name
            Case xtpBeleg.Name
                EnableButtons(False)
                uctNummer.Focus()
            Case xtpKLR.Name
                '  Kontrolle, ob die Position bereits Abgerechnet wurde

                Dim tmp As DataTable
                ' With no focused position nothing happens, and the buttons stay as they are.
                If gvBelegKLR.FocusedRowHandle < 0 Then Exit Sub
                ' The WHERE clause on RECH_KOPF.ID keeps only positions whose RECH_WAREN link
                ' leads to an existing invoice header. A row in the result therefore means this
                ' position is already invoiced.
                tmp = C_Data.Table("SELECT BELEGE_KOPF.NUMMER , RECH_KOPF.NUMMER AS RK_NUMMER , RECH_KOPF.DATUM_RECH
                                        FROM BELEGE_KOPF
                                            LEFT JOIN BELEGE ON BELEGE.ID_BELEGE_KOPF = BELEGE_KOPF.ID
                                            LEFT JOIN RECH_WAREN ON RECH_WAREN.ID = BELEGE.ID_RECH_WAREN
                                            LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF
                                        WHERE  RECH_KOPF.ID IS NOT NULL AND BELEGE.ID = " & gvBelegKLR.GetDataRow(gvBelegKLR.FocusedRowHandle)("ID").ToString)

                If tmp.Rows.Count > 0 Then
                    ' The message key takes the invoice number and date in braces as placeholders.
                    ' Leaving here skips EnableButtons(False), so the form does not enter edit
                    ' mode.
                    C_MssgBox.Meldung("FE-BE-04{" & tmp.Rows(0).Item("RK_NUMMER") & "}{" & tmp.Rows(0).Item("DATUM_RECH") & "}", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                End If
                tmp = Nothing

                ' Only positions that are not yet invoiced reach this point. Editing starts at the
                ' Auftrag field.
                EnableButtons(False)
                uchAuftrag_Kopf.Focus()
        End Select
    End Sub
End Class
