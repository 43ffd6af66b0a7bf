' Provides the address pickers and linked-order buttons for a transport-order user control. Each
' address field has two handlers. The ValueDataSource handler builds its drop-down query from
' MainFromWhere, using a numbered ADR_JALVEVIA help key and the organisation chosen in uchACLOrg.
' The ValuePressCtrl handler opens F_Adresse_Suchen with that same key and organisation. Two
' ValueChanged handlers may copy the supplier or sub-supplier into an empty pickup address,
' depending on Get_Abholadresse_Typ. Two buttons open the original or sub transport order in a
' modal form and reload this control afterwards.
Imports CalneRio
Imports LanviVo.C_Comm
Imports MidetorNGgen.C_Selection
Imports WfpNGgen.C_Selection


Partial Public Class ucBRIRIVO_ControlsTA
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Builds the sub-supplier drop-down. sTable and sWhere start empty and are read only after
    ''' MainFromWhere has taken them together with help key 4.
    ''' </summary>
    Private Sub uchSublieferant_ValueDataSource() Handles uchSublieferant.ValueDataSource
        Dim sTable As String = ""
        Dim sWhere As String = ""

        ' Prefixing "0" means an unset organisation is passed as "0" rather than an empty string.
        ' A set one keeps its value, so ID 12 is sent as "012".
        MainFromWhere("ADR_JALVEVIA_4_HELP", sTable, sWhere, "0" & uchACLOrg.ValueID)
        ' If MainFromWhere leaves sWhere empty, no WHERE clause is appended and every row of
        ' sTable is listed. Each handler in this class selects the same three ADR columns, ID,
        ' NUMMER and KURZBEZEICHNUNG, so the pickers stay interchangeable.
        uchSQL(uchSublieferant, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sTable & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub

    Private Sub uchSublieferant_ValuePressCtrl() Handles uchSublieferant.ValuePressCtrl
        Using F As New F_Adresse_Suchen
            ' The help key and organisation match the ValueDataSource handler above, so the search
            ' dialog and the drop-down list use the same address set. Each address field below
            ' follows this pattern with its own ADR_JALVEVIA key. ValuePressCtrlOK is set only when Run
            ' returns True.
            If F.Run(uchSublieferant.ValueID, "ADR_JALVEVIA_4_HELP", "0" & uchACLOrg.ValueID) Then uchSublieferant.ValuePressCtrlOK = "ID"
        End Using
    End Sub


    ''' <summary>
    ''' Pickup-address list under help key 8. Besides manual selection, this field can be filled
    ''' automatically by the two ValueChanged handlers further down.
    ''' </summary>
    Private Sub uchAbholadresse_ValueDataSource() Handles uchAbholadresse.ValueDataSource
        Dim sTable As String = ""
        Dim sWhere As String = ""

        MainFromWhere("ADR_JALVEVIA_8_HELP", sTable, sWhere, "0" & uchACLOrg.ValueID)
        uchSQL(uchAbholadresse, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sTable & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub
    Private Sub uchAbholadresse_ValuePressCtrl() Handles uchAbholadresse.ValuePressCtrl
        Using F As New F_Adresse_Suchen
            If F.Run(uchAbholadresse.ValueID, "ADR_JALVEVIA_8_HELP", "0" & uchACLOrg.ValueID) Then uchAbholadresse.ValuePressCtrlOK = "ID"
        End Using
    End Sub

    Private Sub uchLogistikoordinator_ValueDataSource() Handles uchLogistikoordinator.ValueDataSource
        Dim sTable As String = ""
        Dim sWhere As String = ""

        MainFromWhere("ADR_JALVEVIA_9_HELP", sTable, sWhere, "0" & uchACLOrg.ValueID)
        uchSQL(uchLogistikoordinator, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sTable & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub

    Private Sub uchLogistikoordinator_ValuePressCtrl() Handles uchLogistikoordinator.ValuePressCtrl
        Using F As New F_Adresse_Suchen
            If F.Run(uchLogistikoordinator.ValueID, "ADR_JALVEVIA_9_HELP", "0" & uchACLOrg.ValueID) Then uchLogistikoordinator.ValuePressCtrlOK = "ID"
        End Using
    End Sub

    ''' <summary>
    ''' The method name has a doubled "r", but the Handles clause is what binds it to
    ''' uchLogistikansprechpartner. Renaming the method alone changes nothing at run time.
    ''' </summary>
    Private Sub uchLogistikansprechpartnerr_ValueDataSource() Handles uchLogistikansprechpartner.ValueDataSource
        Dim sTable As String = ""
        Dim sWhere As String = ""

        MainFromWhere("ADR_JALVEVIA_10_HELP", sTable, sWhere, "0" & uchACLOrg.ValueID)
        uchSQL(uchLogistikansprechpartner, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sTable & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub

    Private Sub uchLogistikansprechpartner_ValuePressCtrl() Handles uchLogistikansprechpartner.ValuePressCtrl
        Using F As New F_Adresse_Suchen
            If F.Run(uchLogistikansprechpartner.ValueID, "ADR_JALVEVIA_10_HELP", "0" & uchACLOrg.ValueID) Then uchLogistikansprechpartner.ValuePressCtrlOK = "ID"
        End Using
    End Sub


    Private Sub uchTransporteur_ValueDataSource() Handles uchTransporteur.ValueDataSource
        Dim sTable As String = ""
        Dim sWhere As String = ""

        MainFromWhere("ADR_JALVEVIA_6_HELP", sTable, sWhere, "0" & uchACLOrg.ValueID)
        uchSQL(uchTransporteur, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sTable & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub

    Private Sub uchTransporteur_ValuePressCtrl() Handles uchTransporteur.ValuePressCtrl
        Using F As New F_Adresse_Suchen
            If F.Run(uchTransporteur.ValueID, "ADR_JALVEVIA_6_HELP", "0" & uchACLOrg.ValueID) Then uchTransporteur.ValuePressCtrlOK = "ID"
        End Using
    End Sub

    Private Sub uchLieferadresse_ValueDataSource() Handles uchLieferadresse.ValueDataSource
        Dim sTable As String = ""
        Dim sWhere As String = ""

        MainFromWhere("ADR_JALVEVIA_12_HELP", sTable, sWhere, "0" & uchACLOrg.ValueID)
        uchSQL(uchLieferadresse, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sTable & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub

    Private Sub uchLieferadresse_ValuePressCtrl() Handles uchLieferadresse.ValuePressCtrl
        Using F As New F_Adresse_Suchen
            If F.Run(uchLieferadresse.ValueID, "ADR_JALVEVIA_12_HELP", "0" & uchACLOrg.ValueID) Then uchLieferadresse.ValuePressCtrlOK = "ID"
        End Using
    End Sub

    Private Sub uchFahrer_ValueDataSource() Handles uchFahrer.ValueDataSource
        Dim sTable As String = ""
        Dim sWhere As String = ""

        MainFromWhere("ADR_JALVEVIA_7_HELP", sTable, sWhere, "0" & uchACLOrg.ValueID)
        uchSQL(uchFahrer, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sTable & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub
    Private Sub uchFahrer_ValuePressCtrl() Handles uchFahrer.ValuePressCtrl
        Using F As New F_Adresse_Suchen
            If F.Run(uchFahrer.ValueID, "ADR_JALVEVIA_7_HELP", "0" & uchACLOrg.ValueID) Then uchFahrer.ValuePressCtrlOK = "ID"
        End Using
    End Sub

    Private Sub uchFrachtZahler_ValueDataSource() Handles uchFrachtZahler.ValueDataSource
        Dim sTable As String = ""
        Dim sWhere As String = ""

        MainFromWhere("ADR_JALVEVIA_11_HELP", sTable, sWhere, "0" & uchACLOrg.ValueID)
        uchSQL(uchFrachtZahler, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sTable & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub

    Private Sub uchFrachtZahler_ValuePressCtrl() Handles uchFrachtZahler.ValuePressCtrl
        Using F As New F_Adresse_Suchen
            If F.Run(uchFrachtZahler.ValueID, "ADR_JALVEVIA_11_HELP", "0" & uchACLOrg.ValueID) Then uchFrachtZahler.ValuePressCtrlOK = "ID"
        End Using
    End Sub

    Private Sub uchAdrErsteller_ValueDataSource() Handles uchAdrErsteller.ValueDataSource
        Dim sTable As String = ""
        Dim sWhere As String = ""

        MainFromWhere("ADR_JALVEVIA_5_HELP", sTable, sWhere, "0" & uchACLOrg.ValueID)
        uchSQL(uchAdrErsteller, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sTable & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub

    Private Sub uchAdrErsteller_ValuePressCtrl() Handles uchAdrErsteller.ValuePressCtrl
        Using F As New F_Adresse_Suchen
            If F.Run(uchAdrErsteller.ValueID, "ADR_JALVEVIA_5_HELP", "0" & uchACLOrg.ValueID) Then uchAdrErsteller.ValuePressCtrlOK = "ID"
        End Using
    End Sub
    ''' <summary>
    ''' Copies the supplier into the pickup address only when a supplier is set, the pickup address
    ''' is still empty, and Get_Abholadresse_Typ returns 3. A pickup address already chosen is never
    ''' overwritten. Because AndAlso short-circuits, Get_Abholadresse_Typ is called only when the
    ''' first two conditions hold.
    ''' </summary>
    Private Sub UchLieferant_ValueChanged() Handles uchLieferant.ValueChanged
        If uchLieferant.ValueID <> "" AndAlso uchAbholadresse.ValueID = "" AndAlso C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 3 Then
            ' ValueID, Value and ValueLong are copied together so the pickup field shows the same
            ' ID, text and long text as the supplier.
            uchAbholadresse.ValueID = uchLieferant.ValueID
            uchAbholadresse.Value = uchLieferant.Value
            uchAbholadresse.ValueLong = uchLieferant.ValueLong
            ' ValueCheck runs only after all three properties are assigned, so it sees the
            ' complete copied value.
            uchAbholadresse.ValueCheck()
        End If
    End Sub

    Private Sub UchSublieferant_ValueChanged() Handles uchSublieferant.ValueChanged
        ' Same rule for the sub-supplier, but with type 4. A single return value of
        ' Get_Abholadresse_Typ matches at most one of these two handlers. Both also require an
        ' empty pickup address, so once one has filled it, the other does nothing.
        If uchSublieferant.ValueID <> "" AndAlso uchAbholadresse.ValueID = "" AndAlso C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ() = 4 Then
            uchAbholadresse.ValueID = uchSublieferant.ValueID
            uchAbholadresse.Value = uchSublieferant.Value
            uchAbholadresse.ValueLong = uchSublieferant.ValueLong
            uchAbholadresse.ValueCheck()
        End If
    End Sub

    ''' <summary>
    ''' Opens the original transport order by its ID in the TRANSPORTAUFTRAG form. An empty ID makes
    ''' the click do nothing.
    ''' </summary>
    Private Sub sbTA_Orig_Click(sender As Object, e As EventArgs) Handles sbTA_Orig.Click
        If uchTA_Orig.ValueID <> "" Then
            ' RefreshData runs only when RunModalForm returns True, so a dialog that returns False
            ' leaves the displayed data as it was.
            If C_Module.RunModalForm(uchTA_Orig.ValueID, "TRANSPORTAUFTRAG") Then
                Call RefreshData()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same behaviour as the original-order button, but for the order held in uchTA_Sub.
    ''' </summary>
    Private Sub sbTA_Sub_Click(sender As Object, e As EventArgs) Handles sbTA_Sub.Click
        If uchTA_Sub.ValueID <> "" Then
            If C_Module.RunModalForm(uchTA_Sub.ValueID, "TRANSPORTAUFTRAG") Then
                Call RefreshData()
            End If
        End If
    End Sub

End Class
