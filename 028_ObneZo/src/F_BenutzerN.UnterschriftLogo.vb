' Ribbon event handlers for the user form: alerts, signature, the active/inactive switch,
' language-dependent culture lists, contact-person lookup, password hint, user picking and the
' logo image. Several lookup fields get their data as SQL text passed to C_Comm.uchSQL, either
' built from .NET culture data or from columns captioned via C_Loc. bolChange guards re-entrant
' selection events, and pIdUsers ties the alert and signature dialogs and the user list to the
' current record.
Imports System.Globalization
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports LanviVo
Imports MidetorLocCore
Imports CalneRio
Imports MidetorNGgen

Partial Public Class F_BenutzerN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiAlert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim FA = New F_Alert()
        ' The alert form is opened for the "USERS" table with the current record's ID as text,
        ' then disposed here after it returns.
        FA.RunInForm("USERS", CStr(pIdUsers))
        FA.Dispose()
    End Sub

    Private Sub bbiUnterschrift_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiUnterschrift.ItemClick
        Dim FU = New F_Unterschrift()
        ' The check item mirrors FU.HasUnterschrift only when Run returns True, so otherwise it
        ' keeps its previous state.
        If FU.Run(pIdUsers, bolReadOnly, "USERS") Then bciUnterschrift.Checked = FU.HasUnterschrift
        FU.Dispose()
    End Sub

    Private Sub bciUnterschrift_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciUnterschrift.ItemClick
        CType(e.Item, BarCheckItem).Checked = Not CType(e.Item, BarCheckItem).Checked                                   'Umschalten auf gewünschten N/A-Wert
    End Sub

    Private Sub rgAktDeakt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgAktDeakt.SelectedIndexChanged
        If bolChange Then Exit Sub
        Dim bolChangeTemp2 As Boolean                                                                                   'Schalter für Änderungen
        bolChangeTemp2 = bolChange                                                                                      'Wert merken
        bolChange = True
        ' Any index other than 0 becomes 1, so only the first two entries stay selected; e.g.
        ' index 2 is reset to 1, index 0 is kept.
        If rgAktDeakt.SelectedIndex <> 0 Then rgAktDeakt.SelectedIndex = 1
        bolChange = bolChangeTemp2                                                                                      'Wert wiederherstellen
    End Sub

    Private Sub clbcProperty_ItemChecking(sender As Object, e As ItemCheckingEventArgs) Handles clbcProperty.ItemChecking
        ' Property checks can only change while the save button is enabled.
        e.Cancel = Not (bbiSpeichern.Enabled)
    End Sub

    Private Sub uchLanguage_ValueChanged() Handles uchLanguage.ValueChanged
        ' The culture list built in uchCultureName_ValueDataSource depends on the language, so the
        ' culture field is checked again after each language change.
        uchCultureName.ValueCheck()
    End Sub

    Private Sub uchCultureName_ValueDataSource() Handles uchCultureName.ValueDataSource
        Dim CultureNames As CultureInfo()
        Dim CultureName As String
        Dim Lang As String

        Dim Sql As String = ""

        If uchLanguage.Value = "" Then Exit Sub
        ' The codes listed are turned into two-letter language codes, e.g. "CZ" becomes "cs"; any
        ' other value is compared as is, case-insensitively, so "DE" matches "de".
        Select Case uchLanguage.Value
            Case Is = "GB" : Lang = "en"
            Case Is = "SI" : Lang = "sl"
            Case Is = "RS" : Lang = "sr"
            Case Is = "BA" : Lang = "bs"
            Case Is = "CZ" : Lang = "cs"
            Case Else : Lang = uchLanguage.Value
        End Select
        CultureNames = CultureInfo.GetCultures(CultureTypes.SpecificCultures)                ' Alle Kulturen 
        For NN = 0 To UBound(CultureNames)
            CultureName = CultureNames(NN).TwoLetterISOLanguageName
            If CultureName.Equals(Lang, StringComparison.CurrentCultureIgnoreCase) Then
                ' Adds one literal row per matching culture, joined with UNION ALL, and doubles
                ' single quotes so names stay valid SQL strings; "en" gives rows such as en-US and
                ' en-GB.
                Sql = Sql & If(Sql = "", "", " UNION ALL ") & "SELECT '" & CultureNames(NN).Name.Replace("'", "''") & "' AS ID,'" & CultureNames(NN).Name.Replace("'", "''") & "' AS NUMMER,'" & CultureNames(NN).NativeName.Replace("'", "''") & "' AS LANG"
            End If
        Next
        ' No matching culture gives a query with the same three columns and no rows.
        If Sql = "" Then Sql = "SELECT 0 AS ID,'' AS NUMMER,'' AS LANG WHERE 1=2"
        C_Comm.uchSQL(uchCultureName, Sql)

    End Sub

    Private Sub uchAnsprechPartner_DoubleClick(sender As Object, e As EventArgs) Handles uchAnsprechPartner.DoubleClick
        uchAnsprechPartner_ValuePressCtrl()
    End Sub

    Private Sub uchAnsprechPartner_ValueDataSource() Handles uchAnsprechPartner.ValueDataSource
        Dim TableUnion As String = ""
        Dim WhereUnion As String = ""
        ' MainFromWhere fills TableUnion and WhereUnion, which become the FROM and WHERE parts of
        ' the query below.
        MainFromWhere("ADR_ANSPP_HELP", TableUnion, WhereUnion, C_SharedData.ID_ACL)                                    'sichtbare Adressen ermitteln
        Dim Items As Collection = C_Loc.LoadColString(0, "1000,1003,1006,1007,1008,1009,1010", "")                      'Spaltenüberschriften aus der Datenbank
        ' Column headers come from the loaded captions, keyed "1000" to "1010"; ADR.ID stays first
        ' and unaliased.
        C_Comm.uchSQL(uchAnsprechPartner, String.Format("SELECT ADR.ID,ADR.NUMMER AS [{0}],ADR.KURZBEZEICHNUNG AS [{1}],ADR.VORNAME AS [{2}],ADR.NAME AS [{3}],ADR.STRASSE AS [{4}],ADR.PLZ AS [{5}],ADR.ORT AS [{6}] FROM " & TableUnion & " WHERE " & WhereUnion & " ORDER BY ADR.NUMMER,ADR.KURZBEZEICHNUNG", CObj(Items("1000")), CObj(Items("1003")), CObj(Items("1006")), CObj(Items("1007")), CObj(Items("1008")), CObj(Items("1009")), CObj(Items("1010"))))                      'SQL für die Datenmenge (con...)
    End Sub

    Private Sub uchAnsprechPartner_ValuePressCtrl() Handles uchAnsprechPartner.ValuePressCtrl
        Dim FA As New F_Adresse_Suchen
        If FA.Run(uchAnsprechPartner.ValueID, "ADR_ANSPP_HELP", C_SharedData.ID_ACL) Then                                         'wenn ID ausgewählt wurde
            ' Set only when a selection was confirmed; a cancelled search leaves the field
            ' unchanged.
            uchAnsprechPartner.ValuePressCtrlOK = "ID"                                                                                    'dann Rückmeldung an Eigenschaftenfenster
        End If
        FA.Dispose()
    End Sub

    Private Sub sbAppUserPsw_Click(sender As Object, e As EventArgs) Handles sbAppUserPsw.Click
        ' Static keeps one controller across clicks instead of creating a new one each time; the
        ' hint closes after 2500 ms.
        Static toolTipController1 As New ToolTipController With {.AutoPopDelay = 2500}
        Dim args As ToolTipControllerShowEventArgs = toolTipController1.CreateShowArgs()
        args.ToolTip = uctAppUserPsw.Value
        args.Title = uctAppUserPsw.ValueCaption
        toolTipController1.ShowHint(args, Cursor.Position)
    End Sub

    Private Function ChooseUser(ByRef ID_USER_Source As String) As Boolean
        Dim Sql As String = "SELECT USERS.ID, USERS.KURZ AS [" & uctKurz.ValueCaption & "], USERS.LANG AS [" & uctLang.ValueCaption & "],(CASE WHEN USERS.UNZULASSIG=1 THEN 'Nein' ELSE 'Ja' END) AS Aktiv FROM USERS WHERE USERS.ID <> 0" & pIdUsers
        ' ChooseUser returns the chosen ID through ID_USER_Source and yields False when the grid
        ' is cancelled or nothing was chosen; only one row may be picked.
        C_Position.GridHelpMultiselect = False
        If Not C_Position.GridHelp(Me, C_Loc.MeldungText("IN-BR-01") & "", ID_USER_Source, Sql) Then Return False
        Return (ID_USER_Source <> "")
    End Function

    'RibbonAppearance
    Private Sub uchRibbonAppearance_ValueChanged()
        ' bolShowING115 limits the message to once while the flag stays True.
        If Not (bolShowING115) Then
            C_MssgBox.Meldung("IN-G1-15", ucMssgBoxTyp.Information, "", "")
            bolShowING115 = True
        End If
    End Sub

    Private Sub uchModus_JALVEVIA_ValueChanged() Handles uchModus_JALVEVIA.ValueChanged
    End Sub

    Private Sub bbiLogoAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLogoAdd.ItemClick
        Using openFileDialog As New OpenFileDialog()                                                    'Instanz von OpenFileDialog
            openFileDialog.Filter = "Foto (*.jpg;*.bmp;*.gif;*.png;*.svg)|*.jpg;*.bmp;*.gif;*.png;*.svg;" 'Filter - Einstellung
            openFileDialog.RestoreDirectory = True                                                      'soll ursprünglicher Anzeigeordner wiederhergestellt werden
            openFileDialog.Multiselect = False                                                          'soll eine Mehrfachauswahl möglich sein
            openFileDialog.CheckFileExists = True                                                       'Datei auf Existenz prüfen

            If openFileDialog.ShowDialog() = DialogResult.OK Then                                       'geöffnet?

                ' The whole file is read into a byte array, the streams are closed, and the bytes
                ' become the picture's EditValue.
                Dim fs As New FileStream(openFileDialog.FileName, FileMode.Open, FileAccess.Read)       'FileStream, fs
                Dim lectura As New BinaryReader(fs)                                                     'Leser
                Dim fi As New FileInfo(openFileDialog.FileName)                                         'Dateiinformationen
                Dim datos(fi.Length) As Byte
                datos = lectura.ReadBytes(fi.Length)                                                    'Inhalt lesen
                lectura.Close()
                fs.Close()
                peLogo.EditValue = datos                                                                'Inhalt zuweisen
            End If
        End Using                                                                                       'FileOpen beenden
    End Sub

    Private Sub bbiLogoDel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLogoDel.ItemClick
        ' Nothing clears the picture.
        peLogo.EditValue = Nothing
    End Sub

End Class
