' A modal dialog for viewing, creating and editing one payment booked against an invoice header.
' Run stores the invoice and payment ids, fills the payment-type lookup and loads either the
' existing payment or the header's payment type, then blocks in ShowDialog. Saving inserts a row
' first when no payment id exists yet, then updates every field on that row. The payment id and
' whether any save happened are handed back to the caller. EnableButtons switches the form between
' a locked view mode and an edit mode.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports LanviVo.C_Comm
Imports LanviVo.C_Position
Imports LanviVo.C_SharedData
Imports JalviVia.C_Layout
Imports CalbeTra.C_String
Imports ValvaLia.C_Focus
Imports DorlaVex.C_Data
Imports MidetorLocCore.C_Loc
Imports LanviVo.C_Layout
Imports CalbeTra
Imports JalviVia.C_Command
Imports LanreTo.C_Comm
Imports CalbeTra.C_Com
Imports DorlaVex

Public Class F_RechZahlung
    Private IdRechKopf As Integer
    Private IdRechZahlung As Integer
    Private bolReadOnly As Boolean
    Private bolChange As Boolean

    ''' <summary>
    ''' Returns bolChange, which is True only if at least one save succeeded while the dialog was
    ''' open. After a new payment is saved, pIdRechZahlungByRef receives its new id. pReadonly only
    ''' keeps the edit button disabled in view mode.
    ''' </summary>
    Public Function Run(pReadonly As Boolean, pIdRechKopf As Integer, ByRef pIdRechZahlungByRef As Integer, pEinzugsdatum As Date, pOffenerBetrag As Double) As Boolean

        IdRechKopf = pIdRechKopf
        IdRechZahlung = pIdRechZahlungByRef
        bolReadOnly = pReadonly

        'Load Form Text
        LoadFormStrings(Me, True)

        'Initialize Menu
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        ValueData()
        RefreshData()

        ' A nonzero id opens in view mode with inputs locked, while zero opens straight in edit
        ' mode so a new payment can be entered.
        EnableButtons(IdRechZahlung <> 0)

        'Restore Position
        LoadFormDX(Me)

        ' For a new payment, the passed collection date and open amount prefill date and amount.
        ' Existing payments keep the values loaded by RefreshData.
        If IdRechZahlung = 0 Then
            ucdZahlDatum.Value = pEinzugsdatum
            ucnBetrag.Value = pOffenerBetrag
        End If

        Call ShowDialog()

        pIdRechZahlungByRef = IdRechZahlung
        Run = bolChange

    End Function

    ''' <summary>
    ''' Value True means view mode: inputs in gcMain are disabled and only edit (unless read-only)
    ''' and close are enabled. False means edit mode: save, save-and-close and cancel are enabled
    ''' and close is disabled.
    ''' </summary>
    Private Sub EnableButtons(Value As Boolean)

        'Input Control
        EnabledGroupBoxDX(Not Value, gcMain)

        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bbiSpeichern.Enabled = Not Value
        bbiSpeichernClose.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value

        If Value Then SetFocus(Me, bbiBearbeiten)

    End Sub

    Private Sub ValueData()

        ' Only types with UNZULASSIG = 0 are offered. The flag FUR_AUSGANGSRECHNUNG must be 1 when
        ' the invoice's T_KAT_ADRESS row has IST_AUSGANGSRECHNUNG = 1, otherwise
        ' FUR_EINGANGSRECHNUNG must be 1. IdRechKopf is concatenated into the SQL, so it must be
        ' set before this runs.
        uchSQL(uchZahlart,
                                "SELECT ID, KURZ, LANG FROM T_ZAHLART WHERE UNZULASSIG = 0 AND " & _
                                "CASE WHEN (SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.ID IN " & _
                                "(SELECT ID_T_KAT_ADRESS FROM RECH_KOPF WHERE ID = " & IdRechKopf & ")) =1 THEN FUR_AUSGANGSRECHNUNG ELSE FUR_EINGANGSRECHNUNG END = 1 " & _
                                " ORDER BY LDNR")

    End Sub

    Private Sub RefreshData()

        Dim dt As DataTable
        Dim dr As DataRow
        ' A new payment preselects the invoice header's payment type. If no RECH_KOPF row matches,
        ' the lookup stays empty.
        If IdRechZahlung = 0 Then
            dt = Table("SELECT ID_T_ZAHLART, T_ZAHLART.KURZ, T_ZAHLART.LANG FROM RECH_KOPF LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = RECH_KOPF.ID_T_ZAHLART WHERE RECH_KOPF.ID =" & IdRechKopf)

            If dt.Rows.Count > 0 Then
                uchZahlart.ValueID = dt.Rows(0)("ID_T_ZAHLART")
                uchZahlart.Value = dt.Rows(0)("KURZ")
                uchZahlart.ValueLong = dt.Rows(0)("LANG")
            End If

            ucdZahlDatum.Focus()
            dt = Nothing
        Else

            dt = Table("midetor_RECH_ZAHLUNG_SEL", {ParBindInt32("ID_RECH_ZAHLUNG", IdRechZahlung)})
            ' The row count is used as the condition, so any nonzero count counts as True.
            If dt.Rows.Count Then
                dr = dt.Rows(0)
                ucdZahlDatum.Value = dr("DATUM_ZAHL")
                ucnBetrag.Value = dr("BETRAG").ToString
                ucrBemerkung.Value = dr("BEMERKUNG").ToString
                uctIBANfrom.Value = dr("IBAN_FROM").ToString
                uctIBANto.Value = dr("IBAN_TO").ToString

                uchZahlart.ValueID = dr("ID_T_ZAHLART").ToString
                uchZahlart.Value = dr("T_ZAHLART_KURZ").ToString
                uchZahlart.ValueLong = dr("T_ZAHLART_LANG").ToString

                uccKorrekturbuchung.ValueChecked = dr("IST_KORREKTURBUCHUNG")

            End If

        End If

    End Sub

    Private Sub F_RechZahlung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Runs on every close path, including cancelling a new payment.
        SaveFormDX(Me)

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        Me.Close()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)
        uchZahlart.Focus()

    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' Cancelling a payment that was never saved just closes the form. For a saved payment, the
        ' form returns to view mode and reloads from the database, discarding the edits.
        If IdRechZahlung = 0 Then
            Me.Close()
        Else
            EnableButtons(True)

            'Load Data
            RefreshData()

            rcRechZahlung.Focus()
        End If

    End Sub


    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Nothing is written unless the required-field check over gcMain passes. If it fails, the
        ' form stays in edit mode.
        If RequiredCheckDX("", gcMain) Then

            If IdRechZahlung = 0 Then
                ' The insert only creates the row with user, invoice and payment type and returns
                ' the new id in its first cell. The update below then fills all fields, so new and
                ' existing payments share one write path.
                IdRechZahlung = Table("midetor_RECH_ZAHLUNG_INS", {ParBindInt32("ID_USERS", ID_User), ParBindInt32("ID_RECH_KOPF", IdRechKopf), ParBindInt32("ID_T_ZAHLART", uchZahlart.ValueID)}).Rows(0)(0)
            End If

            ExecuteFormatSQL("RECH_ZAHLUNG", "ID", IdRechZahlung, _
                             {{"ID_USERS_ANDERUNG", ID_User},
                              {"DATUM_ANDERUNG", "GETDATE()"},
                              {"ID_T_ZAHLART", uchZahlart},
                              {"DATUM_ZAHL", ucdZahlDatum},
                              {"BETRAG", ucnBetrag},
                              {"BEMERKUNG", ucrBemerkung},
                              {"IBAN_FROM", uctIBANfrom},
                              {"IBAN_TO", uctIBANto},
                              {"IST_KORREKTURBUCHUNG", uccKorrekturbuchung}
                                })

            ' Feeds Run's return value and switches back to view mode.
            bolChange = True
            EnableButtons(True)

        End If

    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick

        bbiSpeichern.PerformClick()
        ' bbiClose is enabled only after a successful save, so a failed required-field check
        ' leaves the dialog open in edit mode.
        If bbiClose.Enabled Then bbiClose.PerformClick()

    End Sub

    Private Sub gcMain_Paint(sender As Object, e As PaintEventArgs) Handles gcMain.Paint

    End Sub
End Class
