' Prepares and shows the dialog for changing the HAB records listed in #tmp_Ander, and returns
' whether anything was changed. Run fills unit combos and lookup helpers (ValueData), refreshes
' related data, enables the ribbon (EnableButtons), fills and locks fields and initialises the
' models. It then reads the editable field IDs from the standard model HAB_ANDER_FIELDS. If the
' model is not closed, the user must confirm a field chooser, and a saved model whose field list
' matches exactly is applied. The form then opens modally, and bolChange becomes the result.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Pdf

Imports LanviVo.C_SharedData
Imports LanviVo.C_Comm
Imports LanviVo.C_Position
Imports CalbeTra
Imports CalbeTra.C_Convert
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc
Imports LanreTo.C_Files
Imports LanreTo.C_AppSettings
Imports JaldeRio.C_Gen
Imports CalneRio
Imports CalneRio.C_Uni
Imports WfpNGrep.C_RepPreview
Imports WfpAI.C_AI_Comm
Imports JalviVia.C_Layout
Imports LanviVo
Imports DevExpress.XtraPrinting

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Run"
    ''' <summary>
    ''' Zeigt die Eingabemaske für Habfallayer an
    ''' </summary>
    ''' <param name="pIsRechByRef"><c>true</c> wenn die Affaire abgerechnet wurde oder die Art Rechnung=<c>true</c> ist</param>
    ''' <returns><c>true</c> wenn eine Änderung gemacht wurde, sonst <c>false</c></returns>
    Public Function Run(ByRef pIsRechByRef As Boolean) As Boolean
        ' The flag is kept in bolRech for the other members; Run only reads the ByRef parameter
        ' and never writes it back.
        bolRech = pIsRechByRef

        Dim strDefaultModell As String
        Dim i As Integer
        Dim intID_Model As Integer
        Dim isAbgeschlossen As Boolean

        ' This is only the default result; the normal exit returns bolChange, and the early exit
        ' returns False.
        Run = False

        ' The placeholder receives the number of distinct heads touched by the selection, e.g.
        ' five HAB rows spread over two ID_HAB_KOPF values give {2}.
        bsiInfo.Caption = MeldungText("IN-HE-08{" & CType(Table("SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)").Rows.Count, String) & "}")
        LoadFormStrings(Me, True)
        ' This runs after LoadFormStrings, so the caption copies the label text that call has just
        ' loaded.
        ucnTrocken.ValueCaption = lcTrocken.Text

        Call New C_FormAction(Me).InitCustomActionMenu()
        xtcKopfdaten.SelectedTabPage = xtcKopfdaten.TabPages(0)

        'Combo befüllen:
        cbeRindeWert.Properties.Items.Add(New MyList("cm", 0))
        ' Each MyList pairs a caption with a numeric code that equals its insertion position, so
        ' the selected index and the code match in all three combos.
        cbeRindeWert.Properties.Items.Add(New MyList("%", 1))
        cbeRindeWert.Properties.Items.Add(New MyList("+/- [cm]", 2))
        cbeRindeWert.Properties.Items.Add(New MyList("+/- [%]", 3))

        cbeLaenge.Properties.Items.Add(New MyList("m", 0))
        cbeLaenge.Properties.Items.Add(New MyList("+/- [m]", 1))
        cbeLaenge.Properties.Items.Add(New MyList("+/- [%]", 2))

        cbeDM.Properties.Items.Add(New MyList("cm", 0))
        cbeDM.Properties.Items.Add(New MyList("+/- [cm]", 1))
        cbeDM.Properties.Items.Add(New MyList("+/- [%]", 2))

        ' The total size is the setting plus 5, so the decimals equal the setting, e.g. LAENGE_DEC
        ' = 2 gives size 7 with 2 decimals.
        ucnLaenge.ValueSize = 5 + GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLaenge.ValueDecimal = ucnLaenge.ValueSize - 5

        ' The lookup helpers and related lists are loaded before FillFields writes values into the
        ' form.
        ValueData()
        RefreshVermZuord()
        RefreshHabVermarktung()

        EnableButtons(True)

        RefreshEingabePlicht()
        RefreshEingabeKopfLos()

        FillFields()
        LockFields(False)
        'Start Model:
        isAbgeschlossen = InitModelle(-1)

        'Einheiten etc. für Readonly-Felder laden
        arlUnlockFileds = New ArrayList
        ' This is read after InitModelle; the MODEL column holds semicolon-separated field IDs,
        ' e.g. "3;7;12".
        Dim tblFields As DataTable = Table(StandardModel("HAB_ANDER_FIELDS"))
        If tblFields.Rows.Count > 0 Then
            If tblFields.Rows(0).Item("MODEL").ToString <> "" Then 'Hab Editierfelder
                ' An empty entry such as a trailing semicolon makes Convert.ToInt32 throw, so the
                ' stored list must contain only integers.
                Dim arrFieldsUnlock As String() = Split(tblFields.Rows(0).Item("MODEL").ToString, ";")
                For f = 0 To UBound(arrFieldsUnlock)
                    arlUnlockFileds.Add(Convert.ToInt32(arrFieldsUnlock(f)))
                Next
            End If
        End If
        tblFields = Nothing

        ' When the model is closed, the chooser and model search are skipped and the dialog opens
        ' directly.
        If Not isAbgeschlossen Then
            ' If the chooser returns False, Run ends with False and the dialog is never shown.
            If ShowFieldChooser() Then
                strDefaultModell = ""
                'kein Default-Modell --> bestes treffer suchen
                For i = 0 To arlUnlockFileds.Count - 1
                    ' The IDs are joined back in their stored order, so [3,7,12] becomes "3;7;12"
                    ' for the string comparison below.
                    strDefaultModell = strDefaultModell & IIf(strDefaultModell = "", "", ";") & arlUnlockFileds.Item(i)
                Next i
                intID_Model = 0
                ' The saved models are queried for the current user, ACL and relation, with the
                ' relation passed as NVARCHAR(70).
                With Table("wfp_MODELS_REL_SEL", New Microsoft.Data.SqlClient.SqlParameter() {ParBindInt32("ID_USER", ID_User), ParBindInt32("ID_ACL", ID_ACL), ParBindNVarCh("RELATION", 70, strRelation)})
                    For i = 0 To .Rows.Count - 1
                        ' The match must be character for character, including order; the loop
                        ' does not stop early, so if several rows match, the last one wins.
                        If strDefaultModell = .Rows(i).Item("MODEL").ToString Then
                            intID_Model = CType(.Rows(i).Item("ID").ToString, Integer)
                        End If
                    Next
                End With
                'Laden des Models
                If intID_Model <> 0 Then
                    For i = 0 To bsiModelle.ItemLinks.Count - 1
                        ' Ribbon model items carry the model ID as their Name, which is how the
                        ' found ID is mapped to an item link.
                        If bsiModelle.ItemLinks(i).Item.Name = intID_Model.ToString Then
                            ' The model-change handler is called directly with Nothing as event
                            ' arguments to apply the model as if the user had picked it.
                            Model_Changed(bsiModelle.ItemLinks(i), Nothing)
                            Exit For
                        End If
                    Next
                End If
            Else
                Return False
            End If
        End If

        LoadFormDX(Me)
        MyBase.ShowDialog()
        ' The result reflects bolChange as set while the dialog was open.
        Return bolChange
    End Function

    ''' <summary>
    ''' Schaltet die Buttons ein oder aus.
    ''' </summary>
    ''' <param name="pValue"><c>true</c> wird aktiviert, sonst wird geschlossen.</param>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        'Data-Read
        EnabledGroupBoxDX(True, gcHABKopf)
        ' These group boxes always receive True; only the ribbon items below follow pValue.
        EnabledGroupBoxDX(True, gcHABKopfDef)
        EnabledGroupBoxDX(True, gcHABKopfDef_Frei)
        EnabledGroupBoxDX(True, gcHABKopfDef_Rel)

        'Freigabe ist nur im Kopfdaten Tab sichtbar
        bciFreigabenKopf.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Or xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        'Gesperrt ist nur im Kopfdaten Tab sichtbar
        bciGesperrtKopf.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name Or xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        'Abgeschlossen ist nur im Kopfdaten Tab sichtbar
        bciAbgeschlossen.Visibility = IIf(xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        ' The release toggle is enabled only on the tab matching its level: with BolFreigabenLos
        ' True it works on Losdaten, and on Kopfdaten it stays disabled.
        bciFreigabenKopf.Enabled = BolFreigabenKopfEnabled And pValue And ((xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name And Not BolFreigabenLos) Or (xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name And BolFreigabenLos))
        bciGesperrtKopf.Enabled = BolGesperrtKopfEnabled And pValue And ((xtcHAB.SelectedTabPage.Name = xtpKopfdaten.Name And Not BolGesperrtLos) Or (xtcHAB.SelectedTabPage.Name = xtpLosdaten.Name And BolGesperrtLos))
        bciAbgeschlossen.Enabled = BolAbgeschlossenEnabled And pValue
        ' A disabled toggle always shows unchecked, even when the stored flag is set.
        bciFreigabenKopf.Checked = isFreigabenChecked AndAlso bciFreigabenKopf.Enabled
        bciGesperrtKopf.Checked = isGesperrtChecked AndAlso bciGesperrtKopf.Enabled
        bciAbgeschlossen.Checked = isAbgeschlossenChecked AndAlso bciAbgeschlossen.Enabled

        Me.bbiClose.Enabled = pValue

        ' The three toggles are skipped because their Enabled state was already worked out above
        ' and would otherwise be overwritten by pValue.
        For i As Integer = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            Select Case rpgSpecialAktionen.ItemLinks(i).Item.Name
                Case "bciFreigabenKopf", "bciGesperrtKopf", "bciAbgeschlossen"
                Case Else
                    rpgSpecialAktionen.ItemLinks(i).Item.Enabled = pValue
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Fills each lookup helper with ID, KURZ and LANG from its table, excluding rows whose
    ''' UNZULASSIG is set. Each list is ordered by LDNR, and ACLs by KURZ.
    ''' </summary>
    Private Sub ValueData()

        ' Only ACLs linked to the deputy user are offered when ID_USER_VERTRETER is nonzero;
        ' otherwise those linked to the current user.
        uchSQL(uchACL, "SELECT ACL.ID,ACL.KURZ,ACL.LANG FROM ACL WHERE ID IN (SELECT ACL.ID FROM ACL INNER JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL WHERE ACL.UNZULASSIG = 0 AND TSP_USERS_ACL.ID_USERS = " & IIf(ID_USER_VERTRETER = 0, ID_User, ID_USER_VERTRETER) & ")" & " ORDER BY ACL.KURZ")
        uchSQL(uchFWJ, "SELECT T_FWJ.ID, T_FWJ.KURZ,T_FWJ.LANG  FROM T_FWJ WHERE ISNULL(T_FWJ.UNZULASSIG,0)=0 ORDER BY T_FWJ.LDNR")
        uchSQL(uchZugangsart, "SELECT T_ZUGANGSART.ID, T_ZUGANGSART.KURZ,T_ZUGANGSART.LANG  FROM T_ZUGANGSART WHERE ISNULL(T_ZUGANGSART.UNZULASSIG,0)=0 ORDER BY T_ZUGANGSART.LDNR")
        uchSQL(uchEinschlagsart, "SELECT T_EINSCHLAGSART.ID, T_EINSCHLAGSART.KURZ,T_EINSCHLAGSART.LANG  FROM T_EINSCHLAGSART WHERE ISNULL(T_EINSCHLAGSART.UNZULASSIG,0)=0 ORDER BY T_EINSCHLAGSART.LDNR")
        uchSQL(uchRueckeart, "SELECT T_RUECKEART.ID, T_RUECKEART.KURZ,T_RUECKEART.LANG  FROM T_RUECKEART WHERE ISNULL(T_RUECKEART.UNZULASSIG,0)=0 ORDER BY T_RUECKEART.LDNR")
        uchSQL(uchAbfuhr, "SELECT T_ABFUHR.ID, T_ABFUHR.KURZ,T_ABFUHR.LANG  FROM T_ABFUHR WHERE ISNULL(T_ABFUHR.UNZULASSIG,0)=0 ORDER BY T_ABFUHR.LDNR")
        ' The sales and purchase delivery helpers share T_LIEFERART and are split by IST_VK and
        ' IST_EK.
        uchSQL(uchLieferartVk, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_VK,0)=1 ORDER BY T_LIEFERART.LDNR")
        uchSQL(uchLieferartEk, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_EK,0)=1 ORDER BY T_LIEFERART.LDNR")
        uchSQL(uchProjekt, "SELECT T_PROJEKT.ID, T_PROJEKT.KURZ, T_PROJEKT.LANG FROM T_PROJEKT WHERE ISNULL(T_PROJEKT.UNZULASSIG,0)=0 ORDER BY T_PROJEKT.LDNR")
        uchSQL(uchObjekt, "SELECT T_OBJEKT.ID, T_OBJEKT.KURZ, T_OBJEKT.LANG FROM T_OBJEKT WHERE ISNULL(T_OBJEKT.UNZULASSIG,0)=0 ORDER BY T_OBJEKT.LDNR")

        ' The lot-level helpers repeat the head-level queries, so both tabs offer the same
        ' choices.
        uchSQL(uchZugangsartLos, "SELECT T_ZUGANGSART.ID, T_ZUGANGSART.KURZ,T_ZUGANGSART.LANG  FROM T_ZUGANGSART WHERE ISNULL(T_ZUGANGSART.UNZULASSIG,0)=0 ORDER BY T_ZUGANGSART.LDNR")
        uchSQL(uchLieferartVkLos, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_VK,0)=1 ORDER BY T_LIEFERART.LDNR")
        uchSQL(uchLieferartEkLos, "SELECT T_LIEFERART.ID, T_LIEFERART.KURZ, T_LIEFERART.LANG FROM T_LIEFERART WHERE ISNULL(T_LIEFERART.UNZULASSIG,0)=0 AND ISNULL(T_LIEFERART.IST_EK,0)=1 ORDER BY T_LIEFERART.LDNR")
        uchSQL(uchEinschlagsartLos, "SELECT T_EINSCHLAGSART.ID, T_EINSCHLAGSART.KURZ,T_EINSCHLAGSART.LANG  FROM T_EINSCHLAGSART WHERE ISNULL(T_EINSCHLAGSART.UNZULASSIG,0)=0 ORDER BY T_EINSCHLAGSART.LDNR")
        uchSQL(uchRueckeartLos, "SELECT T_RUECKEART.ID, T_RUECKEART.KURZ,T_RUECKEART.LANG  FROM T_RUECKEART WHERE ISNULL(T_RUECKEART.UNZULASSIG,0)=0 ORDER BY T_RUECKEART.LDNR")
        uchSQL(uchAbfuhrLos, "SELECT T_ABFUHR.ID, T_ABFUHR.KURZ,T_ABFUHR.LANG  FROM T_ABFUHR WHERE ISNULL(T_ABFUHR.UNZULASSIG,0)=0 ORDER BY T_ABFUHR.LDNR")
        uchSQL(uchProjektLos, "SELECT T_PROJEKT.ID, T_PROJEKT.KURZ, T_PROJEKT.LANG FROM T_PROJEKT WHERE ISNULL(T_PROJEKT.UNZULASSIG,0)=0 ORDER BY T_PROJEKT.LDNR")
        uchSQL(uchObjektLos, "SELECT T_OBJEKT.ID, T_OBJEKT.KURZ, T_OBJEKT.LANG FROM T_OBJEKT WHERE ISNULL(T_OBJEKT.UNZULASSIG,0)=0 ORDER BY T_OBJEKT.LDNR")

        'ucHelp Felder
        uchSQL(uchHabart, "SELECT T_HABART.ID, T_HABART.KURZ, T_HABART.LANG FROM T_HABART WHERE ISNULL(T_HABART.UNZULASSIG,0)=0 ORDER BY T_HABART.LDNR")
        ' The remaining HAB attribute helpers use the same pattern, with NULL in UNZULASSIG
        ' counted as allowed.
        uchSQL(uchErfassungsart, "SELECT T_ERFASSUNGSART.ID, T_ERFASSUNGSART.KURZ,T_ERFASSUNGSART.LANG  FROM T_ERFASSUNGSART WHERE ISNULL(T_ERFASSUNGSART.UNZULASSIG,0)=0 ORDER BY T_ERFASSUNGSART.LDNR")
        uchSQL(uchKlst, "SELECT T_KLST.ID, T_KLST.KURZ,T_KLST.LANG  FROM T_KLST WHERE ISNULL(T_KLST.UNZULASSIG,0)=0 ORDER BY T_KLST.LDNR")
        uchSQL(uchFarbe, "SELECT T_FARBE.ID, T_FARBE.KURZ,T_FARBE.LANG  FROM T_FARBE WHERE ISNULL(T_FARBE.UNZULASSIG,0)=0 ORDER BY T_FARBE.LDNR")
        uchSQL(uchKalamitat, "SELECT T_KALAMITAET.ID, T_KALAMITAET.KURZ,T_KALAMITAET.LANG  FROM T_KALAMITAET WHERE ISNULL(T_KALAMITAET.UNZULASSIG,0)=0 ORDER BY T_KALAMITAET.LDNR")
        uchSQL(uchNA, "SELECT T_NA.ID, T_NA.KURZ,T_NA.LANG  FROM T_NA WHERE ISNULL(T_NA.UNZULASSIG,0)=0 ORDER BY T_NA.LDNR")
        uchSQL(uchAbfuhrstatus, "SELECT T_ABFUHRSTATUS.ID, T_ABFUHRSTATUS.KURZ,T_ABFUHRSTATUS.LANG  FROM T_ABFUHRSTATUS WHERE ISNULL(T_ABFUHRSTATUS.UNZULASSIG,0)=0 ORDER BY T_ABFUHRSTATUS.LDNR")
        uchSQL(uchWegeZustand, "SELECT T_WEGEZUSTAND.ID, T_WEGEZUSTAND.KURZ, T_WEGEZUSTAND.LANG  FROM T_WEGEZUSTAND WHERE ISNULL(T_WEGEZUSTAND.UNZULASSIG,0)=0 ORDER BY T_WEGEZUSTAND.LDNR")

        ' Related lookups are loaded after all base helpers are filled.
        ValueDataRelated()
    End Sub

#End Region

End Class
