' Wires ten address lookup fields of this user control to their dropdown queries and search forms,
' and fills some address fields from others. Every lookup is keyed by its own ADR_JALVEVIA_n_HELP
' key and filtered by the organisation ID in uchACLOrg. For the dropdown,
' C_Selection.MainFromWhere supplies FROM and WHERE text, which is joined into a select of ID,
' number and short name and handed to C_Comm.uchSQL. For the search, F_Adresse_Suchen runs with
' the field's current ID, the same key and the organisation, and a successful run sets
' ValuePressCtrlOK. The ValueChanged handlers copy the customer into an empty delivery address and
' a supplier or sub-supplier into an empty pickup address.
Imports MidetorNGgen
Imports LanviVo
Imports CalneRio
Imports WfpNGgen
Partial Public Class ucBRIRIVO_ControlsLSCH
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Each address field follows one pattern. ValueDataSource builds the dropdown query and
    ''' ValuePressCtrl opens the search form. Both handlers must use the same help key (here
    ''' ADR_JALVEVIA_3_HELP) so the list and the search form filter alike.
    ''' </summary>
    Private Sub uchLieferant_ValueDataSource() Handles uchLieferant.ValueDataSource
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        ' Prefixing "0" keeps the conversion working when no organisation is chosen: an empty
        ' ValueID gives CInt("0") = 0, and "12" gives "012" = 12. Any other text in ValueID makes
        ' CInt throw InvalidCastException.
        C_Selection.MainFromWhere("ADR_JALVEVIA_3_HELP", strSQLFrom, strSQLWhere, CInt("0" & uchACLOrg.ValueID))
        ' The query below depends on MainFromWhere having filled both strings. WHERE is added only
        ' when the filter is non-empty, so an empty filter gives "... FROM <from>" with no
        ' dangling keyword.
        C_Comm.uchSQL(uchLieferant, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSQLFrom & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere))
    End Sub
    Private Sub uchLieferant_ValuePressCtrl() Handles uchLieferant.ValuePressCtrl
        Using frmSuchen As New F_Adresse_Suchen
            ' Here the organisation is joined as text, not converted: 0 & "" gives "0" and 0 &
            ' "12" gives "012". The key must stay equal to the one in the matching ValueDataSource
            ' handler.
            If frmSuchen.Run(uchLieferant.ValueID, "ADR_JALVEVIA_3_HELP", 0 & uchACLOrg.ValueID) Then
                ' Runs only when Run returns True. "ID" is the name of the first column selected
                ' by the dropdown query.
                uchLieferant.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

    Private Sub uchSublieferant_ValueDataSource() Handles uchSublieferant.ValueDataSource
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        ' Key 4 belongs to the sub-supplier. The same key is used again in its search handler
        ' below.
        C_Selection.MainFromWhere("ADR_JALVEVIA_4_HELP", strSQLFrom, strSQLWhere, CInt("0" & uchACLOrg.ValueID))
        C_Comm.uchSQL(uchSublieferant, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSQLFrom & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere))
    End Sub

    Private Sub uchSublieferant_ValuePressCtrl() Handles uchSublieferant.ValuePressCtrl
        Using frmSuchen As New F_Adresse_Suchen
            If frmSuchen.Run(uchSublieferant.ValueID, "ADR_JALVEVIA_4_HELP", 0 & uchACLOrg.ValueID) Then
                uchSublieferant.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    Private Sub uchLogistikoordinator_ValueDataSource() Handles uchLogistikoordinator.ValueDataSource
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        ' The logistics coordinator uses key 9 in both its handlers.
        C_Selection.MainFromWhere("ADR_JALVEVIA_9_HELP", strSQLFrom, strSQLWhere, CInt("0" & uchACLOrg.ValueID))
        C_Comm.uchSQL(uchLogistikoordinator, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSQLFrom & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere))
    End Sub
    Private Sub uchLogistikoordinator_ValuePressCtrl() Handles uchLogistikoordinator.ValuePressCtrl
        Using frmSuchen As New F_Adresse_Suchen
            If frmSuchen.Run(uchLogistikoordinator.ValueID, "ADR_JALVEVIA_9_HELP", 0 & uchACLOrg.ValueID) Then
                uchLogistikoordinator.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    ''' <summary>
    ''' This method's name has a doubled "r", but the Handles clause, not the name, binds it to
    ''' uchLogistikansprechpartner.ValueDataSource. Key 10 is shared with the search handler.
    ''' </summary>
    Private Sub uchLogistikansprechpartnerr_ValueDataSource() Handles uchLogistikansprechpartner.ValueDataSource
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        C_Selection.MainFromWhere("ADR_JALVEVIA_10_HELP", strSQLFrom, strSQLWhere, CInt("0" & uchACLOrg.ValueID))
        C_Comm.uchSQL(uchLogistikansprechpartner, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSQLFrom & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere))
    End Sub
    Private Sub uchLogistikansprechpartner_ValuePressCtrl() Handles uchLogistikansprechpartner.ValuePressCtrl
        Using frmSuchen As New F_Adresse_Suchen
            If frmSuchen.Run(uchLogistikansprechpartner.ValueID, "ADR_JALVEVIA_10_HELP", 0 & uchACLOrg.ValueID) Then
                uchLogistikansprechpartner.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    Private Sub uchTransporteur_ValueDataSource() Handles uchTransporteur.ValueDataSource
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        ' The carrier uses key 6.
        C_Selection.MainFromWhere("ADR_JALVEVIA_6_HELP", strSQLFrom, strSQLWhere, CInt("0" & uchACLOrg.ValueID))
        C_Comm.uchSQL(uchTransporteur, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSQLFrom & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere))
    End Sub
    Private Sub uchTransporteur_ValuePressCtrl() Handles uchTransporteur.ValuePressCtrl
        Using frmSuchen As New F_Adresse_Suchen
            If frmSuchen.Run(uchTransporteur.ValueID, "ADR_JALVEVIA_6_HELP", 0 & uchACLOrg.ValueID) Then
                uchTransporteur.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    Private Sub uchLieferadresse_ValueDataSource() Handles uchLieferadresse.ValueDataSource
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        ' The delivery address uses key 12. UchKunde_ValueChanged can also fill this field without
        ' the dropdown.
        C_Selection.MainFromWhere("ADR_JALVEVIA_12_HELP", strSQLFrom, strSQLWhere, CInt("0" & uchACLOrg.ValueID))
        C_Comm.uchSQL(uchLieferadresse, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSQLFrom & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere))
    End Sub
    Private Sub uchLieferadresse_ValuePressCtrl() Handles uchLieferadresse.ValuePressCtrl
        Using frmSuchen As New F_Adresse_Suchen
            If frmSuchen.Run(uchLieferadresse.ValueID, "ADR_JALVEVIA_12_HELP", 0 & uchACLOrg.ValueID) Then
                uchLieferadresse.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    Private Sub uchAbholadresse_ValueDataSource() Handles uchAbholadresse.ValueDataSource
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        ' The pickup address uses key 8. The supplier and sub-supplier ValueChanged handlers can
        ' also fill it.
        C_Selection.MainFromWhere("ADR_JALVEVIA_8_HELP", strSQLFrom, strSQLWhere, CInt("0" & uchACLOrg.ValueID))
        C_Comm.uchSQL(uchAbholadresse, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSQLFrom & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere))
    End Sub
    Private Sub uchAbholadresse_ValuePressCtrl() Handles uchAbholadresse.ValuePressCtrl
        Using frmSuchen As New F_Adresse_Suchen
            If frmSuchen.Run(uchAbholadresse.ValueID, "ADR_JALVEVIA_8_HELP", 0 & uchACLOrg.ValueID) Then
                uchAbholadresse.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

    Private Sub uchFahrer_ValueDataSource() Handles uchFahrer.ValueDataSource
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        ' The driver uses key 7.
        C_Selection.MainFromWhere("ADR_JALVEVIA_7_HELP", strSQLFrom, strSQLWhere, CInt("0" & uchACLOrg.ValueID))
        C_Comm.uchSQL(uchFahrer, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSQLFrom & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere))
    End Sub

    Private Sub uchFahrer_ValuePressCtrl() Handles uchFahrer.ValuePressCtrl
        Using frmSuchen As New F_Adresse_Suchen
            If frmSuchen.Run(uchFahrer.ValueID, "ADR_JALVEVIA_7_HELP", 0 & uchACLOrg.ValueID) Then
                uchFahrer.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    Private Sub uchFrachtZahler_ValueDataSource() Handles uchFrachtZahler.ValueDataSource
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        ' The freight payer uses key 11.
        C_Selection.MainFromWhere("ADR_JALVEVIA_11_HELP", strSQLFrom, strSQLWhere, CInt("0" & uchACLOrg.ValueID))
        C_Comm.uchSQL(uchFrachtZahler, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSQLFrom & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere))
    End Sub

    Private Sub uchFrachtZahler_ValuePressCtrl() Handles uchFrachtZahler.ValuePressCtrl
        Using frmSuchen As New F_Adresse_Suchen
            If frmSuchen.Run(uchFrachtZahler.ValueID, "ADR_JALVEVIA_11_HELP", 0 & uchACLOrg.ValueID) Then
                uchFrachtZahler.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    Private Sub uchAdrErsteller_ValueDataSource() Handles uchAdrErsteller.ValueDataSource
        Dim strSQLFrom As String = ""
        Dim strSQLWhere As String = ""
        ' Key 5 completes the set. Keys 3 to 12 are used, each by exactly one field's pair of
        ' handlers.
        C_Selection.MainFromWhere("ADR_JALVEVIA_5_HELP", strSQLFrom, strSQLWhere, CInt("0" & uchACLOrg.ValueID))
        C_Comm.uchSQL(uchAdrErsteller, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strSQLFrom & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere))
    End Sub

    Private Sub uchAdrErsteller_ValuePressCtrl() Handles uchAdrErsteller.ValuePressCtrl
        Using frmSuchen As New F_Adresse_Suchen
            If frmSuchen.Run(uchAdrErsteller.ValueID, "ADR_JALVEVIA_5_HELP", 0 & uchACLOrg.ValueID) Then
                uchAdrErsteller.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    Private Sub UchKunde_ValueChanged() Handles uchKunde.ValueChanged
        ' Copies only into an empty delivery address. Clearing the customer does nothing, and
        ' changing the customer later keeps the delivery address already set.
        If uchKunde.ValueID <> "" AndAlso uchLieferadresse.ValueID = "" Then
            uchLieferadresse.ValueID = uchKunde.ValueID
            uchLieferadresse.Value = uchKunde.Value
            uchLieferadresse.ValueLong = uchKunde.ValueLong
            ' ValueCheck is called only after ID, Value and ValueLong are all copied, so it runs
            ' on the complete copied entry.
            uchLieferadresse.ValueCheck()
        End If
    End Sub
    ''' <summary>
    ''' This follows the customer rule, but only when the configured pickup address type is 3, the
    ''' same number as the supplier's help key ADR_JALVEVIA_3_HELP.
    ''' </summary>
    Private Sub UchLieferant_ValueChanged() Handles uchLieferant.ValueChanged
        If uchLieferant.ValueID <> "" AndAlso uchAbholadresse.ValueID = "" Then
            ' The configured type is read only after the emptiness checks pass. With type 3, only
            ' this handler fills the pickup address.
            If C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ = 3 Then
                uchAbholadresse.ValueID = uchLieferant.ValueID
                uchAbholadresse.Value = uchLieferant.Value
                uchAbholadresse.ValueLong = uchLieferant.ValueLong
                uchAbholadresse.ValueCheck()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Type 4 matches the sub-supplier's help key ADR_JALVEVIA_4_HELP. For any one type value, only one
    ''' of the supplier and sub-supplier handlers can fill the pickup address. An already filled
    ''' pickup address is kept either way.
    ''' </summary>
    Private Sub UchSublieferant_ValueChanged() Handles uchSublieferant.ValueChanged
        If uchSublieferant.ValueID <> "" AndAlso uchAbholadresse.ValueID = "" Then
            ' With type 4, only this handler fills the pickup address. Both the supplier and the
            ' sub-supplier must be non-empty before anything is copied.
            If C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ = 4 Then
                uchAbholadresse.ValueID = uchSublieferant.ValueID
                uchAbholadresse.Value = uchSublieferant.Value
                uchAbholadresse.ValueLong = uchSublieferant.ValueLong
                uchAbholadresse.ValueCheck()
            End If
        End If
    End Sub
    Private Sub ucnMenge_ValuePressCtrl() Handles ucnMenge.ValuePressCtrl
        ' Ctrl on the quantity field opens the stack edit form instead of an address search,
        ' passing False.
        ShowStapelEditForm(False)
    End Sub

End Class
