' Provides the lookup behaviour for the address fields and the collection point (Abfrageort) field
' of this user control. Each address field has two handlers. The ValueDataSource handler fills its
' pick list with an ADR query that MainFromWhere builds from a fixed help key and the organisation
' in uchACLOrg. The ValuePressCtrl handler opens the address search dialog with the same key. The
' collection point handler instead queries ADR_LAGERPLATZ and writes the chosen names back. The
' ValueChanged handlers at the end fill an empty delivery or pickup address from the customer,
' supplier or sub-supplier, depending on Get_Abholadresse_Typ.
Imports DevExpress.XtraEditors

Partial Public Class ucBRIRIVO_ControlsAN
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Abfrageort"

    ''' <summary>
    ''' Opens the collection point dialog on ADR_LAGERPLATZ rows whose UNZULASSIG is 0. The LEFT
    ''' JOIN keeps storage places with no matching ADR row, showing empty address columns. After the
    ''' dialog closes, myID is read back and used as a list of place IDs. Those IDs are resolved to
    ''' storage names, which are shown comma-joined in uchAbfOrt.
    ''' </summary>
    Private Sub uchAbfOrt_ValuePressCtrl() Handles uchAbfOrt.ValuePressCtrl

        Dim myID As String = ""
        Dim myWhereFix As String = ""
        Dim Adr As String = ""
        Dim ADr_Id As String

        'Chargen ohne Sperrlager
        myWhereFix = "SELECT ADR_LAGERPLATZ.ID," &
                            "ADR.NUMMER AS 'Adresse Nummer'," &
                            "ADR.KURZBEZEICHNUNG 'Adresse Name', " &
                            "ADR_LAGERPLATZ.LAGERNAME AS 'Lagername', " &
                            "ADR_LAGERPLATZ.PLZ AS 'PLZ', " &
                            "ADR_LAGERPLATZ.ORT AS 'Ort', " &
                            "ADR_LAGERPLATZ.TECH_EMAIL AS 'Techn. Email' " &
                            " FROM ADR_LAGERPLATZ" &
                            " LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR" &
                            " WHERE ADR_LAGERPLATZ.UNZULASSIG = 0"


        'ADR_JALVEVIA_4	oder	ADR_JALVEVIA_3

        If C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ = 4 Then
            ' Type 4 filters the dialog by the sub-supplier, and every other type filters by the
            ' supplier. This matches the handlers at the end, which copy the sub-supplier into the
            ' pickup address for type 4 and the supplier for type 3. ValueLong is converted
            ' implicitly into the String ADr_Id.
            ADr_Id = uchSublieferant.ValueLong
        Else
            ADr_Id = uchLieferant.ValueLong
        End If

        Dim f As New F_AbfrOrt_Help

        ' Run gets the language, the field caption, myID, the prepared storage place table, this
        ' control's position and size for placing the dialog, the zoom factor and the address
        ' filter. When Run returns False, nothing is changed and only Dispose runs.
        If f.Run(MidetorLocCore.C_Loc.Language, uchAbfOrt.ValueCaption, myID, DorlaVex.C_Data.Table(myWhereFix), Me.Left, Me.Top, Me.Height, Me.Width, 0, 0, LanviVo.C_SharedData.Zoom, ADr_Id) Then

            ' An empty myID after a successful Run means nothing was chosen, so the field keeps
            ' its earlier value.
            If myID <> "" Then

                Dim mySpalte_Ausgabe As String = "LAGERNAME"
                ' myID is placed as-is inside IN ( ), so a value such as "5,9" returns one LAGER
                ' row per selected place.
                Dim sSQL As String = "SELECT " & mySpalte_Ausgabe & " AS LAGER FROM ADR_LAGERPLATZ WHERE ID IN ( " & myID & ") "

                ' Signals the control that the value was picked by ID, the same way the address
                ' handlers do after a successful search.
                uchAbfOrt.ValuePressCtrlOK = "ID"

                Dim myTable As DataTable = DorlaVex.C_Data.Table(sSQL)
                Dim sLager As String = ""

                'Die JALVEVIA IDs
                'Auslesen der IDs aus der DB nach myID
                For myRow = 0 To myTable.Rows.Count - 1

                    ' ValueID receives the full ID list on every pass, not the ID of the current
                    ' row. If the query returns no rows, ValueID and Value keep their old
                    ' contents.
                    uchAbfOrt.ValueID = (myID)

                    ' The separator is left off after the last row. Example: rows Nord and Süd
                    ' give "Nord, " on the first pass and "Nord, Süd" on the second. Value is
                    ' reassigned each pass, so it ends holding the full list.
                    sLager &= myTable.Rows(myRow)("LAGER") & IIf(myRow = myTable.Rows.Count - 1, "", ", ")
                    uchAbfOrt.Value = sLager

                Next

                myTable = Nothing

            End If
        End If
        ' Dispose runs on both the accepted and the cancelled path, but not if an exception is
        ' thrown earlier.
        f.Dispose()

    End Sub

#End Region

#Region "Einkäufer"

    ''' <summary>
    ''' MainFromWhere fills Adr with the FROM part and Where with the filter for help key
    ''' ADR_JALVEVIA_2_HELP and the organisation. Prefixing "0" turns an empty organisation ID into
    ''' "0" and "12" into "012", so an argument is always passed. An empty Where adds no WHERE
    ''' clause, and every matching ID, NUMMER and KURZBEZEICHNUNG is listed.
    ''' </summary>
    Private Sub uchEinkaufer_ValueDataSource() Handles uchEinkaufer.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_2_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchEinkaufer, "Select " &
                      "ADR.ID, " &
                      "ADR.NUMMER, " &
                      "ADR.KURZBEZEICHNUNG " &
                      "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    ''' <summary>
    ''' The search dialog starts from the current ValueID and uses the same help key and
    ''' organisation as the pick list, so both offer the same addresses. Only a successful Run sets
    ''' ValuePressCtrlOK to "ID".
    ''' </summary>
    Private Sub uchEinkaufer_ValuePressCtrl() Handles uchEinkaufer.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchEinkaufer.ValueID, "ADR_JALVEVIA_2_HELP", "0" & uchACLOrg.ValueID) Then uchEinkaufer.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Kunde"

    ''' <summary>
    ''' Same pattern with key ADR_JALVEVIA_1_HELP. The search handler below must use the same key so
    ''' that list and dialog agree.
    ''' </summary>
    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_1_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchKunde, "Select " &
                      "ADR.ID, " &
                      "ADR.NUMMER, " &
                      "ADR.KURZBEZEICHNUNG " &
                      "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchKunde_ValuePressCtrl() Handles uchKunde.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchKunde.ValueID, "ADR_JALVEVIA_1_HELP", "0" & uchACLOrg.ValueID) Then uchKunde.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Lieferant"

    ''' <summary>
    ''' Uses key ADR_JALVEVIA_3_HELP. The value chosen here also feeds the collection point filter
    ''' and, for type 3, the pickup address.
    ''' </summary>
    Private Sub uchLieferant_ValueDataSource() Handles uchLieferant.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_3_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchLieferant, "Select " &
                                  "ADR.ID, " &
                                  "ADR.NUMMER, " &
                                  "ADR.KURZBEZEICHNUNG " &
                                  "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchLieferant_ValuePressCtrl() Handles uchLieferant.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchLieferant.ValueID, "ADR_JALVEVIA_3_HELP", "0" & uchACLOrg.ValueID) Then uchLieferant.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Sublieferant"

    ''' <summary>
    ''' Uses key ADR_JALVEVIA_4_HELP. The value chosen here also feeds the collection point filter
    ''' and, for type 4, the pickup address.
    ''' </summary>
    Private Sub uchSublieferant_ValueDataSource() Handles uchSublieferant.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_4_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchSublieferant, "Select " &
                                  "ADR.ID, " &
                                  "ADR.NUMMER, " &
                                  "ADR.KURZBEZEICHNUNG " &
                                  "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchSublieferant_ValuePressCtrl() Handles uchSublieferant.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchSublieferant.ValueID, "ADR_JALVEVIA_4_HELP", "0" & uchACLOrg.ValueID) Then uchSublieferant.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Logistikoordinator"

    ''' <summary>
    ''' Uses key ADR_JALVEVIA_9_HELP in both this list and the search handler below.
    ''' </summary>
    Private Sub uchLogistikoordinator_ValueDataSource() Handles uchLogistikoordinator.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_9_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchLogistikoordinator, "Select " &
                                  "ADR.ID, " &
                                  "ADR.NUMMER, " &
                                  "ADR.KURZBEZEICHNUNG " &
                                  "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchLogistikoordinator_ValuePressCtrl() Handles uchLogistikoordinator.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchLogistikoordinator.ValueID, "ADR_JALVEVIA_9_HELP", "0" & uchACLOrg.ValueID) Then uchLogistikoordinator.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Logistikansprechpartner"

    ''' <summary>
    ''' Uses key ADR_JALVEVIA_10_HELP. The handler's name differs from the control's name, but the
    ''' Handles clause binds it to uchLogistikansprechpartner.
    ''' </summary>
    Private Sub uchLogistikansprechpartnerr_ValueDataSource() Handles uchLogistikansprechpartner.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_10_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchLogistikansprechpartner, "Select " &
                                  "ADR.ID, " &
                                  "ADR.NUMMER, " &
                                  "ADR.KURZBEZEICHNUNG " &
                                  "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchLogistikansprechpartner_ValuePressCtrl() Handles uchLogistikansprechpartner.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchLogistikansprechpartner.ValueID, "ADR_JALVEVIA_10_HELP", "0" & uchACLOrg.ValueID) Then uchLogistikansprechpartner.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Transporteur"

    ''' <summary>
    ''' Uses key ADR_JALVEVIA_6_HELP in both this list and the search handler below.
    ''' </summary>
    Private Sub uchTransporteur_ValueDataSource() Handles uchTransporteur.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_6_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchTransporteur, "Select " &
                                  "ADR.ID, " &
                                  "ADR.NUMMER, " &
                                  "ADR.KURZBEZEICHNUNG " &
                                  "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchTransporteur_ValuePressCtrl() Handles uchTransporteur.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchTransporteur.ValueID, "ADR_JALVEVIA_6_HELP", "0" & uchACLOrg.ValueID) Then uchTransporteur.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Lieferadresse"

    ''' <summary>
    ''' Uses key ADR_JALVEVIA_12_HELP. The customer handler near the end can fill this field
    ''' automatically.
    ''' </summary>
    Private Sub uchLieferadresse_ValueDataSource() Handles uchLieferadresse.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_12_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchLieferadresse, "Select " &
                                  "ADR.ID, " &
                                  "ADR.NUMMER, " &
                                  "ADR.KURZBEZEICHNUNG " &
                                  "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchLieferadresse_ValuePressCtrl() Handles uchLieferadresse.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchLieferadresse.ValueID, "ADR_JALVEVIA_12_HELP", "0" & uchACLOrg.ValueID) Then uchLieferadresse.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Fahrer"

    ''' <summary>
    ''' Uses key ADR_JALVEVIA_7_HELP in both this list and the search handler below.
    ''' </summary>
    Private Sub uchFahrer_ValueDataSource() Handles uchFahrer.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_7_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchFahrer, "Select " &
                                  "ADR.ID, " &
                                  "ADR.NUMMER, " &
                                  "ADR.KURZBEZEICHNUNG " &
                                  "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchFahrer_ValuePressCtrl() Handles uchFahrer.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchFahrer.ValueID, "ADR_JALVEVIA_7_HELP", "0" & uchACLOrg.ValueID) Then uchFahrer.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Frachtzahler"

    ''' <summary>
    ''' Uses key ADR_JALVEVIA_11_HELP in both this list and the search handler below.
    ''' </summary>
    Private Sub uchFrachtZahler_ValueDataSource() Handles uchFrachtZahler.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_11_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchFrachtZahler, "Select " &
                                  "ADR.ID, " &
                                  "ADR.NUMMER, " &
                                  "ADR.KURZBEZEICHNUNG " &
                                  "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchFrachtZahler_ValuePressCtrl() Handles uchFrachtZahler.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchFrachtZahler.ValueID, "ADR_JALVEVIA_11_HELP", "0" & uchACLOrg.ValueID) Then uchFrachtZahler.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Abholadresse"

    ''' <summary>
    ''' Uses key ADR_JALVEVIA_8_HELP. The supplier and sub-supplier handlers near the end can fill
    ''' this field automatically.
    ''' </summary>
    Private Sub uchAbholadresse_ValueDataSource() Handles uchAbholadresse.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_8_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchAbholadresse, "Select " &
                                  "ADR.ID, " &
                                  "ADR.NUMMER, " &
                                  "ADR.KURZBEZEICHNUNG " &
                                  "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchAbholadresse_ValuePressCtrl() Handles uchAbholadresse.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchAbholadresse.ValueID, "ADR_JALVEVIA_8_HELP", "0" & uchACLOrg.ValueID) Then uchAbholadresse.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Adresseersteller"

    ''' <summary>
    ''' Uses key ADR_JALVEVIA_5_HELP in both this list and the search handler below.
    ''' </summary>
    Private Sub uchAdrErsteller_ValueDataSource() Handles uchAdrErsteller.ValueDataSource

        Dim Adr As String = ""
        Dim Where As String = ""

        MidetorNGgen.C_Selection.MainFromWhere("ADR_JALVEVIA_5_HELP", Adr, Where, "0" & uchACLOrg.ValueID)

        LanviVo.C_Comm.uchSQL(uchAdrErsteller, "Select " &
                                  "ADR.ID, " &
                                  "ADR.NUMMER, " &
                                  "ADR.KURZBEZEICHNUNG " &
                                  "FROM " & Adr & IIf(Where = "", "", " WHERE " & Where))

    End Sub

    Private Sub uchAdrErsteller_ValuePressCtrl() Handles uchAdrErsteller.ValuePressCtrl

        Dim f As New CalneRio.F_Adresse_Suchen
        If f.Run(uchAdrErsteller.ValueID, "ADR_JALVEVIA_5_HELP", "0" & uchACLOrg.ValueID) Then uchAdrErsteller.ValuePressCtrlOK = "ID"
        f.Dispose()

    End Sub

#End Region

#Region "Wenn Kunde als Abholadresse genomen wird dann wird diese als Lieferadresse übernommen"

    ''' <summary>
    ''' Copies the chosen customer into the delivery address only while the delivery address is
    ''' empty, so an address picked by hand is never overwritten. Clearing the customer changes
    ''' nothing.
    ''' </summary>
    Private Sub UchKunde_ValueChanged() Handles uchKunde.ValueChanged
        If uchKunde.ValueID <> "" Then

            If uchLieferadresse.ValueID = "" Then
                ' ID, display value and long text are copied together before ValueCheck runs, so
                ' the check sees a consistent entry.
                uchLieferadresse.ValueID = uchKunde.ValueID
                uchLieferadresse.Value = uchKunde.Value
                uchLieferadresse.ValueLong = uchKunde.ValueLong
                uchLieferadresse.ValueCheck()
            End If

        End If
    End Sub

#End Region

#Region "Wenn Lieferant als Abholadresse genomen wird dann wird diese als Abholadresse übernommen"

    ''' <summary>
    ''' Fills an empty pickup address from the supplier only when Get_Abholadresse_Typ is 3. For any
    ''' other type, or if a pickup address already exists, nothing happens.
    ''' </summary>
    Private Sub UchLieferant_ValueChanged() Handles uchLieferant.ValueChanged

        If uchLieferant.ValueID <> "" Then

            If uchAbholadresse.ValueID = "" Then
                If C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ = 3 Then
                    uchAbholadresse.ValueID = uchLieferant.ValueID
                    uchAbholadresse.Value = uchLieferant.Value
                    uchAbholadresse.ValueLong = uchLieferant.ValueLong
                    uchAbholadresse.ValueCheck()
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills an empty pickup address from the sub-supplier only when Get_Abholadresse_Typ is 4.
    ''' Because the types differ, the supplier and sub-supplier handlers never both fill the pickup
    ''' address under the same setting. Whichever field is chosen first wins, since the later one
    ''' finds the pickup address already set.
    ''' </summary>
    Private Sub UchSublieferant_ValueChanged() Handles uchSublieferant.ValueChanged

        If uchSublieferant.ValueID <> "" Then

            If uchAbholadresse.ValueID = "" Then
                If C_LogistikJALVEVIA_Comm.Get_Abholadresse_Typ = 4 Then
                    uchAbholadresse.ValueID = uchSublieferant.ValueID
                    uchAbholadresse.Value = uchSublieferant.Value
                    uchAbholadresse.ValueLong = uchSublieferant.ValueLong
                    uchAbholadresse.ValueCheck()
                End If

            End If

        End If
    End Sub

#End Region

End Class
