' ActionSave checks the tab's input, creates a new address when IdAdr is 0, writes every field
' back to ADR, keeps the linked GEO_POSITION row in step with the coordinate fields, and then
' reloads the tab. Each check that fails returns 0 before anything is written. The insert path
' sets IdAdr first, so the shared UPDATE, the geo step and the final RefreshData all act on the
' new row. The method returns the address id on success and 0 whenever it stops early.
Imports LanviVo
Imports DorlaVex
Imports LanreTo
Imports WfpNGserv
Imports GalleZa
Imports ZenroRa
Imports DevExpress.XtraTreeList
Imports WfpNGgen
Imports CylaRa
Imports JaldeRio
Imports Microsoft.Data.SqlClient
Imports SoltaRo
Imports DevExpress.XtraReports.UI
Imports CalneRioEditor
Imports GMap.NET

Imports System.Data.SqlTypes
Imports ADR = CalneRio.AddressItemBase


Partial Public Class ucAdr1
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

#Region "Save"

    ''' <summary>
    ''' The caller gets the saved address id on success, or 0 when a check stops the save or the
    ''' custom save check rejects it.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        ' ValidateChildren raises Validating on the child controls, and a False result stops the
        ' save before any database write.
        If Not Me.ValidateChildren() Then
            Return 0
        End If

        ' The required-field check covers the gcAdresse1 group with an empty first argument.
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcAdresse1) Then
            Return 0
        End If

        ' The ACL org id gets a "0" prefix, so an empty selection is passed as "0" instead of "",
        ' and "17" becomes "017". A True result shows warning FE-AD-18 and puts the focus on the
        ' number field.
        If C_Adr.CheckUniqueAdrNummer(Me._Id_Adr, "0" & Me.uchACLOrg.ValueID, Me.ucnNummer.Value) Then
            C_MssgBox.Meldung("FE-AD-18", ucMssgBoxTyp.Warnung)
            Me.ucnNummer.Focus()
            Return 0
        End If


        ' The range check runs only when both coordinates are filled. A single value is not
        ' checked here, which matches the rule RefreshData uses when loading.
        If Me.uctGeoPositionLat.Value <> "" And Me.uctGeoPositionLong.Value <> "" Then

            Dim coord As New C_CoordWGS84(uctGeoPositionLat.Value, uctGeoPositionLong.Value)
            If Not coord.IsValidWGS84 Then   ' false if (x,y) is not in an allowed range
                C_MssgBox.Meldung("FE-GM-08", ucMssgBoxTyp.Warnung)
                Me.uctGeoPositionLat.Focus()
                Return 0
            End If

        End If

        ' Strength is checked only for a non-empty password. An empty field later stores NULL.
        If Me.uctJALVEVIAPassword.Value <> "" Then

            If Not C_Password.CheckPasswordStrength(Me.uctJALVEVIAPassword.Value) Then
                Me.uctJALVEVIAPassword.Focus()
                Return 0
            End If
        End If


        ' An IdAdr of 0 means the record does not exist yet, so a minimal row is inserted first
        ' and then filled by the shared UPDATE below.
        If Me.IdAdr = 0 Then

            Dim sSqlName As String = "wfp_ADR_INS"

            Dim sqlPar As SqlParameter()

            ' Only a few columns are set on insert. All other columns are written by the UPDATE
            ' further down, which runs for both new and existing records.
            sqlPar = {
                C_Data.ParBindNVarCh(NameOf(ADR.NUMMER), 12, ucnNummer.Value),
                C_Data.ParBindNVarCh(NameOf(ADR.KURZBEZEICHNUNG), 100, uctKurzbezeichnung.Value),
                C_Data.ParBindInt32("ID_T_NATIONEN", uchNationen.ValueID),
                C_Data.ParBindInt32(NameOf(ADR.ID_T_NATIONEN_LI), If(uchNationen.ValueID.ToString() = "", Nothing, uchNationen.ValueID)),
                C_Data.ParBindInt32("ID_ACL_ORG", If(Me.uchACLOrg.ValueID = "", Nothing, Me.uchACLOrg.ValueID)),
                C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                        C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                        C_Data.ParBindDate("DATUM_ANDERUNG", System.DateTime.Now)
                }


            ' The first column of the first row returned by wfp_ADR_INS is taken as the new id.
            ' Every later statement depends on IdAdr being set here.
            Me.IdAdr = C_Data.Table(sSqlName, sqlPar).Rows(0).Item(0)
            'IdAdr hat jetzt Id_Adr

            sSqlName = "wfp_ADR_FREE_INS"
            ' A companion row is created for the new address id right after the ADR insert.
            sqlPar = {C_Data.ParBindInt32("ID_ADR", Me.IdAdr)}
            C_Data.Table(sSqlName, sqlPar)


            ' A category is only assigned when the form carries a category type. The lookup reads
            ' Rows(0) without a check, so a type with no T_KAT_ADRESS row throws here.
            If frmParameter.AdrKatTyp <> "" Then
                Dim idKatTyp As Integer = C_Data.Table("SELECT ID FROM T_KAT_ADRESS WHERE TYP = '" & frmParameter.AdrKatTyp & "'").Rows(0).Item(0)


                sSqlName = "wfp_ADR_KAT_INS"
                sqlPar = {C_Data.ParBindInt32("ID_ADR", IdAdr),
                          C_Data.ParBindInt32("ID_T_KAT_ADRESS", idKatTyp),
                             C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
                C_Data.Table(sSqlName, sqlPar)

                'Default Jalvevia Versandprofile setzen
                C_Adr.JalveviaVersandProfillSetDefault(IdAdr, frmParameter.AdrKatTyp)

            End If

            ' The default payment type for outgoing invoices is the first allowed standard entry
            ' ordered by LDNR. Its IST_SEPA flag sets IST_BANK_EINZUG. When no row matches, both
            ' columns are left untouched.
            Dim dim1 As DataTable = C_Data.Table("SELECT T_ZAHLART.ID, T_ZAHLART.IST_SEPA  FROM T_ZAHLART  WHERE ISNULL(T_ZAHLART.UNZULASSIG,0)=0 AND FUR_AUSGANGSRECHNUNG = 1 AND STANDART = 1 ORDER BY T_ZAHLART.LDNR")
            If dim1.Rows.Count > 0 Then
                ' The id is appended after a literal 0, so IdAdr 42 gives "ID=042", which SQL
                ' Server reads as 42.
                C_Data.ExecuteSQL("UPDATE ADR SET ID_T_ZAHLART_AUSGANGSRECH =" & dim1.Rows(0)("ID").ToString & " , IST_BANK_EINZUG = " & If(CBool(dim1.Rows(0)("IST_SEPA")), 1, 0) & " WHERE ID=0" & IdAdr)
            End If


            ' The same default lookup is run for incoming invoices, and here IST_SEPA drives
            ' IST_BANK_UEBERW.
            dim1 = C_Data.Table("SELECT T_ZAHLART.ID ,T_ZAHLART.IST_SEPA  FROM T_ZAHLART WHERE ISNULL(T_ZAHLART.UNZULASSIG,0)=0 AND FUR_EINGANGSRECHNUNG = 1 AND STANDART = 1 ORDER BY T_ZAHLART.LDNR")
            If dim1.Rows.Count > 0 Then
                C_Data.ExecuteSQL("UPDATE ADR SET ID_T_ZAHLART_EINGANGSRECH =" & dim1.Rows(0)("ID").ToString & " , IST_BANK_UEBERW = " & If(CBool(dim1.Rows(0)("IST_SEPA")), 1, 0) & " WHERE ID=0" & IdAdr)
            End If

        End If

        ' Only a non-empty password is encrypted. An empty one stays "" and is written as NULL.
        Dim jalvevia_pass = ""
        If Me.uctJALVEVIAPassword.Value <> "" Then
            jalvevia_pass = C_Password.PasswordEncryptSet(Me.uctJALVEVIAPassword.Value)
        End If

        ' Each empty text field is written as NULL, and single quotes are doubled, so O'Brien is
        ' stored as typed. Checkboxes are written as 1 or 0. The number and the logo go in as
        ' parameters, and a comma in the number is turned into a point before binding, so "12,5"
        ' is stored as "12.5".
        C_Data.ExecuteSQL("UPDATE ADR SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User &
                              ", DATUM_ANDERUNG  = GETDATE(), NUMMER = " &
                                IIf(Me.ucnNummer.Value = "", "NULL", "@nummer") & "," &
                                " MATCHCODE = " & IIf(Me.uctMatchCode.Value = "", "NULL", "N'" & Replace(Me.uctMatchCode.Value, "'", "''") & "'") & "," &
                                " KURZBEZEICHNUNG = " & IIf(Me.uctKurzbezeichnung.Value = "", "NULL", "N'" & Replace(Me.uctKurzbezeichnung.Value, "'", "''") & "'") & "," &
                                " FIRMA = " & IIf(Me.ucrFirma.Value = "", "NULL", "N'" & Replace(Me.ucrFirma.Value, "'", "''") & "'") & "," &
                                " ANREDE = " & IIf(Me.uctAnrede.Value = "", "NULL", "N'" & Replace(Me.uctAnrede.Value, "'", "''") & "'") & "," &
                                " LEITWEG_ID = " & IIf(Me.uctLeitwegID.Value = "", "NULL", "N'" & Replace(Me.uctLeitwegID.Value, "'", "''") & "'") & "," &
                                " XRECH_ERHALTEN = " & IIf(Me.uccXRechnungErhalten.ValueChecked, 1, 0) & "," &
                                " BELEG_ELDAT_ERHALTEN = " & IIf(Me.uccBelegErhalten.ValueChecked, 1, 0) & "," &
                                " BM_ELDAT_ERHALTEN = " & IIf(Me.uccBMErhalten.ValueChecked, 1, 0) & "," &
                                " AKADEMISCHER_TITEL = " & IIf(Me.uctAkademischerTitel.Value = "", "NULL", "N'" & Replace(Me.uctAkademischerTitel.Value, "'", "''") & "'") & "," &
                                  " VORNAME = " & IIf(Me.uctVorName.Value = "", "NULL", "N'" & Replace(Me.uctVorName.Value, "'", "''") & "'") & "," &
                                  " NAMENSZUSATZ = " & IIf(Me.uctNamenszusatz.Value = "", "NULL", "N'" & Replace(Me.uctNamenszusatz.Value, "'", "''") & "'") & "," &
                                  " NAME = " & IIf(Me.uctName.Value = "", "NULL", "N'" & Replace(Me.uctName.Value, "'", "''") & "'") & "," &
                                  " ORTTEIL = " & IIf(Me.uctOrtteil.Value = "", "NULL", "N'" & Replace(Me.uctOrtteil.Value, "'", "''") & "'") & "," &
                                  " STRASSE = " & IIf(Me.uctStrasse.Value = "", "NULL", "N'" & Replace(Me.uctStrasse.Value, "'", "''") & "'") & "," &
                                  " POSTFACH = " & IIf(Me.uctPostfach.Value = "", "NULL", "N'" & Replace(Me.uctPostfach.Value, "'", "''") & "'") & "," &
                                  " PLZ = " & IIf(Me.uctPLZ.Value = "", "NULL", "N'" & Replace(Me.uctPLZ.Value, "'", "''") & "'") & "," &
                                  " ORT = " & IIf(Me.uctORT.Value = "", "NULL", "N'" & Replace(Me.uctORT.Value, "'", "''") & "'") & "," &
                                  " ID_T_NATIONEN = " & IIf(Me.uchNationen.ValueID = "", "NULL", Me.uchNationen.ValueID) & "," &
                                  " ID_T_BUNDESLAND = " & IIf(Me.uchBundesland.ValueID = "", "NULL", Me.uchBundesland.ValueID) & "," &
                                  " ID_T_LANDKREIS = " & IIf(Me.uchLandkreis.ValueID = "", "NULL", Me.uchLandkreis.ValueID) & "," &
                                  " ID_T_GEMEINDE = " & IIf(Me.uchGemeinde.ValueID = "", "NULL", Me.uchGemeinde.ValueID) & "," &
                                  " BEMERKUNG = " & IIf(Me.ucrBemerkung.Value = "", "NULL", "'" & Replace(Me.ucrBemerkung.Value, "'", "''") & "'") & "," &
                                  " TELEFON = " & IIf(Me.uctTelefon.Value = "", "NULL", "N'" & Replace(Me.uctTelefon.Value, "'", "''") & "'") & "," &
                                  " TELEFON_PRIVAT = " & IIf(Me.uctTelefonPrivat.Value = "", "NULL", "N'" & Replace(Me.uctTelefonPrivat.Value, "'", "''") & "'") & "," &
                                  " TELEFON_GESCH = " & IIf(Me.uctTelefonGesch.Value = "", "NULL", "N'" & Replace(Me.uctTelefonGesch.Value, "'", "''") & "'") & "," &
                                  " TELEFAX = " & IIf(Me.uctTelefax.Value = "", "NULL", "N'" & Replace(Me.uctTelefax.Value, "'", "''") & "'") & "," &
                                  " MOBIL = " & IIf(Me.uctMobil.Value = "", "NULL", "N'" & Replace(Me.uctMobil.Value, "'", "''") & "'") & "," &
                                  " MOBIL_PRIVAT = " & IIf(Me.uctMobilPrivat.Value = "", "NULL", "N'" & Replace(Me.uctMobilPrivat.Value, "'", "''") & "'") & "," &
                                  " MOBIL_GESCH = " & IIf(Me.uctMobilGesch.Value = "", "NULL", "N'" & Replace(Me.uctMobilGesch.Value, "'", "''") & "'") & "," &
                                  " EMAIL = " & IIf(Me.uctEmail.Value = "", "NULL", "N'" & Replace(Me.uctEmail.Value, "'", "''") & "'") & "," &
                                  " TECH_EMAIL = " & IIf(Me.uctEmailTech.Value = "", "NULL", "N'" & Replace(Me.uctEmailTech.Value, "'", "''") & "'") & "," &
                                  " RECHNUNG_EMAIL = " & IIf(Me.uctEmailRech.Value = "", "NULL", "N'" & Replace(Me.uctEmailRech.Value, "'", "''") & "'") & "," &
                                  " BM_EMAIL = " & IIf(Me.uctEmailBM.Value = "", "NULL", "N'" & Replace(Me.uctEmailBM.Value, "'", "''") & "'") & "," &
                                  " JALVEVIA_PASSWORT = " & IIf(jalvevia_pass = "", "NULL", "'" & jalvevia_pass.Replace("'", "''") & "'") & "," &
                                  " IST_LOGISTIKKOORDINATOR  = " & IIf(Me.uccIstLogistikKoord.ValueChecked, 1, 0) & "," &
                                  " IST_ANLIEFERBESTAETIGUNG = " & IIf(Me.uccIstAnlieferung.ValueChecked, 1, 0) & "," &
                                  " ID_ACL_ORG = " & IIf(Me.uchACLOrg.ValueID = "", "NULL", Me.uchACLOrg.ValueID) & "," &
                                  " UNZULASSIG = " & IIf(Me.uccUnzulassig.ValueChecked, 1, 0) & "," &
                                  " ID_T_UNZULASSIG_GRUND = " & If(Me.uchUnzulassigGrund.ValueID = "", "NULL", Me.uchUnzulassigGrund.ValueID) & "," &
                                  " LOGO = @logo" &
                                " WHERE ID = " & Me.IdAdr, {C_Data.ParBindVarBinary("@logo", Me.peLogo.EditValue),
                                                            C_Data.ParBindNVarCh("@nummer", 12, Replace(Me.ucnNummer.Value, ",", "."))})

        ' The current geo link is read after the UPDATE. Rows(0) relies on the ADR row existing
        ' for IdAdr.
        Dim dimGeoPos As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM ADR WHERE ID=0" & Me.IdAdr)

        ' The coordinate object is built even when the fields are empty. It is only used inside
        ' branches that require both values.
        Dim coordOrg As New C_CoordWGS84(Me.uctGeoPositionLat.Value, Me.uctGeoPositionLong.Value)


        ' An empty link means NULL. The INSERT and the UPDATE run in one batch, so SCOPE_IDENTITY
        ' returns the id of the GEO_POSITION row just inserted.
        If dimGeoPos.Rows(0).Item(0).ToString = "" Then  ' id_geo_position ist NULL  - Neuanlage

            'wenn Werte gesetzt, dann INSERT, und geo_position_id in ADR UPDATE
            If Me.uctGeoPositionLat.Value <> "" And Me.uctGeoPositionLong.Value <> "" Then

                ' The geometry for a new position is built from the entered latitude and
                ' longitude.
                Dim cGeodata As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))

                C_Data.ExecuteSQL("INSERT INTO GEO_POSITION (ID_USERS_ANDERUNG,ID_USERS,DATUM,DATUM_ANDERUNG ,GEO) " &
                " VALUES(" & C_SharedData.ID_User & "," & C_SharedData.ID_User & ",GETDATE() , GETDATE() , " &
                cGeodata.GetSQL_Geometry_Point(New GeoPoint(coordOrg.Latitude, coordOrg.Longitude)) &
                ") UPDATE ADR SET ID_GEO_POSITION = (SELECT SCOPE_IDENTITY()) WHERE ID = " & Me.IdAdr)
            End If

        Else    'id_geo_position ist nicht NULL 
            'wenn werte gesetzt, dann UPDATE, oder wenn beide Werte leer sind, dann die Daten aus den Tabellen ADR und GEO_POSITION löschen


            If Me.uctGeoPositionLat.Value <> "" And Me.uctGeoPositionLong.Value <> "" Then

                Dim cGeodata As New C_GeoData(C_Optionen.GetNumber("STANDART_SRID"))
                ' The entered WGS84 point is converted to the configured standard SRID before it
                ' is written. RefreshData converts back from the row's SRID when loading.
                Dim cPoint1 = cGeodata.ConvertToStandardSrid(New GeoPoint(coordOrg.Latitude, coordOrg.Longitude))

                C_Data.ExecuteSQL("UPDATE GEO_POSITION SET  ID_USERS_ANDERUNG = " & C_SharedData.ID_User & " ,  DATUM_ANDERUNG = GETDATE() ,  " &
                                      " GEO = " & cGeodata.GetSQL_Geometry_Point(New GeoPoint(cPoint1.Wgs84_Latit, cPoint1.Wgs84_Longit)) &
                                      " WHERE ID =0" & dimGeoPos.Rows(0).Item(0).ToString)
            Else
                ' When both fields are empty, the ADR link is cleared first and only then is the
                ' GEO_POSITION row it pointed to deleted.
                C_Data.ExecuteSQL("UPDATE ADR SET ID_GEO_POSITION = NULL WHERE ID =0" & Me.IdAdr)
                C_Data.ExecuteSQL(" DELETE FROM GEO_POSITION WHERE ID= 0" & dimGeoPos.Rows(0).Item(0).ToString)
            End If
        End If
        dimGeoPos = Nothing

        ' The flag is set before the custom check, so IsChanged reports True even when that check
        ' returns 0.
        _IsChanged = True

        ' The custom check runs after all writes. A False result returns 0 while the data is
        ' already stored and the tab is still in edit mode.
        If Not C_Adr.RunCustSpeichernPruf(Me.IdAdr, Me.AdrTab) Then
            Return 0
        End If

        ' EnableButtons(True) turns edit mode off. RefreshData then reloads the fields from the
        ' database, so they show the stored values, such as the decrypted password and the
        ' converted coordinates.
        Me.EnableButtons(True)
        RefreshData(Me.IdAdr)
        ' The custom addon hook for "SAVE" runs after the reload, with the final IdAdr.
        C_Adr.ExecuteCustomAddon(Me, Me.IdAdr, Me.AdrTab, "SAVE")
        Return Me.IdAdr


    End Function
#End Region

End Class
