' Run prepares and shows this form as a modal dialog and returns the list alRun after the dialog
' closes. It stores the invoice and order ids in form fields, sets localized column captions on
' tlAK, and fills the order and customer selectors from the database. The customer is filled in
' only when matching, permitted receipt lines exist. A toggle is set from the current user's saved
' setting.
Partial Public Class F_Rech_Waren_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

    Public Function Run(ByVal pIdRechKopf As Integer, pIdAauftragKopf As Integer) As ArrayList
        IdRechKopf = pIdRechKopf
        IdAauftragKopf = pIdAauftragKopf
        ' The explicit column captions below come after this call, so they take effect after
        ' whatever it loads.
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Me.tlAK.Columns("QUELLE").Caption = ColString.Item("1761")
        Me.tlAK.Columns("DATUM").Caption = ColString.Item("315")
        Me.tlAK.Columns("DETAIL").Caption = ColString.Item("610")
        Me.tlAK.Columns("MENGE").Caption = ColString.Item("786")
        Me.tlAK.Columns("EINHEIT").Caption = ColString.Item("344")
        Me.tlAK.Columns("EINH_PREIS").Caption = ColString.Item("724")
        Me.tlAK.Columns("PREIS").Caption = ColString.Item("725")
        Me.tlAK.Columns("KOSTENTRAEGER").Caption = ColString.Item("3235")
        Me.tlAK.Columns("TAETIGKEIT").Caption = ColString.Item("3236")
        Me.tlAK.Columns("AUFTRAG").Caption = ColString.Item("1737")
        Me.tlAK.Columns("BEMERKUNG").Caption = ColString.Item("1646")
        ' Rows(0) assumes the order id exists; if the query returns no rows, reading it throws.
        If IdAauftragKopf <> 0 Then
            Dim daAktTable As DataTable
            daAktTable = DorlaVex.C_Data.Table("SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.ID = " & IdAauftragKopf)
            uchAuftrag_Kopf.ValueID = daAktTable.Rows(0)("ID").ToString
            uchAuftrag_Kopf.Value = daAktTable.Rows(0)("NUMMER").ToString
            uchAuftrag_Kopf.ValueLong = daAktTable.Rows(0)("NAME").ToString
            daAktTable = Nothing
        End If

        ' With no invoice id, the customer is left empty. With an invoice id, the stored order id
        ' is reset to 0 and the order selector is checked again.
        If IdRechKopf = 0 Then
            uchKunde.Value = ""
        Else
            IdAauftragKopf = 0
            uchAuftrag_Kopf.ValueCheck()
            Dim daTable As DataTable
            ' The join keeps only invoices whose address category has IST_AUSGANGSRECHNUNG = 0, so
            ' other invoices return no row and the customer is cleared.
            daTable = DorlaVex.C_Data.Table("SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG FROM RECH_KOPF  INNER JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 0 WHERE RECH_KOPF.ID = " & IdRechKopf)
            If daTable.Rows.Count = 1 Then
                ' The customer is set only if at least one receipt line qualifies. It must not be
                ' marked UNZULASSIG, must be uninvoiced or linked to this invoice's items, and
                ' must pass the ACL filter. It must match the selected order, if any, and the
                ' customer as payer. For example, if all of that customer's lines sit on other
                ' invoices, the count is 0 and the field is cleared.
                If DorlaVex.C_Data.Table("Select BELEGE_KOPF.ID " &
                                           "From BELEGE_KOPF " &
                                           "INNER JOIN BELEGE on BELEGE_KOPF.ID  = BELEGE.ID_BELEGE_KOPF " &
                                           "AND BELEGE.UNZULASSIG = 0 AND BELEGE_KOPF.UNZULASSIG = 0 " &
                                           "INNER JOIN WARENKATALOG  on WARENKATALOG.ID = BELEGE.ID_WARENKATALOG " &
                                           "LEFT JOIN T_MWST ON T_MWST.ID = WARENKATALOG.ID_T_MWST INNER JOIN AUFTRAG_KOPF on AUFTRAG_KOPF.id = BELEGE.ID_AUFTRAG_KOPF " &
                                           "LEFT JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = " & IdRechKopf & " AND RECH_WAREN.ID = BELEGE.ID_RECH_WAREN " &
                                           "where (BELEGE.ID_RECH_WAREN Is NULL OR RECH_WAREN.ID IS NOT NULL)" &
                                           MidetorNGgen.C_Selection.ACL("BELEGE_KOPF", LanviVo.C_SharedData.ID_ACL) &
                                           IIf(uchAuftrag_Kopf.ValueID = "", "", " And BELEGE.ID_AUFTRAG_KOPF = " & uchAuftrag_Kopf.ValueID) &
                                           " And BELEGE_KOPF.ID_ADR_ZAHLUNG = " & daTable.Rows(0)("ID").ToString).Rows.Count = 0 Then
                    uchKunde.Value = ""
                Else
                    uchKunde.ValueID = daTable.Rows(0)("ID").ToString
                    uchKunde.Value = daTable.Rows(0)("NUMMER").ToString
                    uchKunde.ValueLong = daTable.Rows(0)("KURZBEZEICHNUNG").ToString
                End If
            Else
                uchKunde.Value = ""
            End If
            daTable = Nothing
        End If

        ' Rows(0)(0) assumes the current user's row exists. The caption text then follows the
        ' checked state.
        Me.btsi.Checked = DorlaVex.C_Data.Table("SELECT AUFTRAG_UBERNAHME FROM USERS WHERE ID = " & LanviVo.C_SharedData.ID_User).Rows(0)(0)
        Me.btsi.Caption = IIf(btsi.Checked, ColString.Item("2902"), ColString.Item("2901"))


        ' A new list is created on each call, and Run returns it once ShowDialog returns.
        Me.alRun = New ArrayList

        Me.ShowDialog()
        Run = Me.alRun
    End Function

End Class
