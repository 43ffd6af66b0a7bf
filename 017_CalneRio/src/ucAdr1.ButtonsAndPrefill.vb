Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Web

Imports GMap.NET.WindowsForms
Imports DevExpress.XtraEditors

Imports LanviVo
Imports LanviVo.C_MssgBox
Imports LanviVo.C_SharedData
Imports CalbeTra.c_WORD
Imports CalbeTra
Imports ObraBex
Imports CalneRio.C_FormAction
Imports DorlaVex

Partial Public Class ucAdr1
    Inherits DevExpress.XtraEditors.XtraUserControl

    '------------------------------------------------------------------------------------------------------------------------------------
    Public Function OnClickBtnRoute() As Boolean
        Dim mydata As System.Data.DataTable
        Dim lat As String = ""
        Dim lng As String = ""

        Dim ort As String = ""
        Dim land As String = ""
        Dim strasse As String = ""

        ' The route needs at least one target. It proceeds if either coordinate is set, or the
        ' street is set, or both town and postcode are set. A town without a postcode and without
        ' a street is rejected.
        If (uctGeoPositionLat.Value = "" And uctGeoPositionLong.Value = "" And uctStrasse.Value = "" And (uctORT.Value = "" Or uctPLZ.Value = "")) Then
            C_MssgBox.Meldung("FE-AD-06", ucMssgBoxTyp.Hinweis, "", "")
            Return False
        End If

        mydata = C_Data.Table(" SELECT GP.GEO  AS GEO_POSITION , GP.GEO.STY as LATITUDE,GP.GEO.STX AS LONGITUDE,   GP.GEO.STAsText() as GEO_TEXT ,GP.GEO.STSrid  AS SRID,  ADR.PLZ, ADR.ORT, ADR.STRASSE, T_NATIONEN.LANG " &
                       " FROM ADR  LEFT JOIN ACL ON ACL.ID_ADR= ADR.ID " &
                       "LEFT JOIN GEO_POSITION GP ON GP.ID = ADR.ID_GEO_POSITION  LEFT JOIN T_NATIONEN  " &
                       " ON T_NATIONEN.ID= ADR.ID_T_NATIONEN WHERE ACL.ID =" & C_SharedData.ID_ACL)
        ' The start of the route is the address linked to the current ACL. No row, or more than
        ' one row, ends here with FE-GL-20.
        If mydata.Rows.Count = 1 Then 'Adresspostion
            With mydata.Rows(0)
                If IsDBNull(.Item("LATITUDE")) OrElse IsDBNull(.Item("LATITUDE")) OrElse IsDBNull(.Item("SRID")) Then
                    C_MssgBox.Meldung("FE-AD-26", ucMssgBoxTyp.Hinweis, "", "")
                    Return False
                End If
                Dim Ngeo As New GalleZa.C_GeoData(LanviVo.C_Optionen.GetNumber("STANDART_SRID"))
                ' The stored point is converted from the row's own SRID to WGS84, so the map gets
                ' latitude and longitude whatever system the database stores it in. LATITUDE is
                ' read from STY and LONGITUDE from STX.
                Dim geoP As GalleZa.GeoPoint = Ngeo.ConvertToWGS84(New GalleZa.GeoPoint(CStr(.Item("LATITUDE")), CStr(.Item("LONGITUDE"))), CInt(.Item("SRID").ToString()))

                lat = geoP.Wgs84_Latit
                lng = geoP.Wgs84_Longit
            End With
        Else 'Adressposition
            Meldung("FE-GL-20", ucMssgBoxTyp.Hinweis, "", "")
            Return False
        End If
        Try
            Dim url As New StringBuilder

            url.Append("http://maps.google.com/maps?saddr=")

            If lat <> "" And lng <> "" Then
                ' A comma is replaced because a culture with a decimal comma would write "48,137",
                ' which the URL would read as a separator. "48,137" becomes "48.137".
                url.Append(Replace(lat, ",", ".") + ",")
                url.Append(Replace(lng, ",", "."))
            Else 'Koordinaten der Adresse mit Berücksictigung der Köner und Encode

                If mydata.Rows(0)("STRASSE").ToString() <> "" Then
                    strasse = mydata.Rows(0)("STRASSE").ToString() 'UrlEncode setzt fuer Leerzeichen selbst '+'
                    url.Append(HttpUtility.UrlEncode(strasse, System.Text.Encoding.UTF8) + ",")
                End If

                If mydata.Rows(0)("ORT").ToString() <> "" Then
                    ort = mydata.Rows(0)("ORT").ToString() 'UrlEncode setzt fuer Leerzeichen selbst '+'
                    url.Append(HttpUtility.UrlEncode(ort, System.Text.Encoding.UTF8) + ",")
                End If

                If mydata.Rows(0)("LANG").ToString() <> "" Then
                    land = mydata.Rows(0)("LANG").ToString() 'UrlEncode setzt fuer Leerzeichen selbst '+'
                    url.Append(HttpUtility.UrlEncode(land, System.Text.Encoding.UTF8))
                End If

            End If

            ' The destination is the record being edited. It uses the form values, including
            ' unsaved edits, not the database row.
            url.Append("&daddr=")

            If uctGeoPositionLat.Value <> "" And uctGeoPositionLong.Value <> "" Then
                url.Append(Replace(uctGeoPositionLat.Value, ",", ".") + ",")
                url.Append(Replace(uctGeoPositionLong.Value, ",", "."))
            Else 'Koordinaten der Adresse mit Berücksictigung der Köner und Encode

                If uctStrasse.Value <> "" Then
                    strasse = uctStrasse.Value 'UrlEncode setzt fuer Leerzeichen selbst '+'
                    url.Append(HttpUtility.UrlEncode(strasse, System.Text.Encoding.UTF8) + ",")
                End If

                If uctORT.Value <> "" Then
                    ort = uctORT.Value 'UrlEncode setzt fuer Leerzeichen selbst '+'
                    url.Append(HttpUtility.UrlEncode(ort, System.Text.Encoding.UTF8) + ",")
                End If

                ' The country is taken from the long name (ValueLong). The coordinate dialog gets
                ' the short Value instead.
                If uchNationen.ValueLong <> "" Then
                    land = uchNationen.ValueLong 'UrlEncode setzt fuer Leerzeichen selbst '+'
                    url.Append(HttpUtility.UrlEncode(land, System.Text.Encoding.UTF8))
                End If

            End If

            ' On .NET, UseShellExecute defaults to False, and a URL cannot be started without it.
            ' Setting it lets the default browser open the route.
            System.Diagnostics.Process.Start(New ProcessStartInfo(url.ToString()) With {.UseShellExecute = True})
            Return True

        Catch ex As Exception
            ' Any error while building or starting the URL ends in FE-AD-15 and False. The caller
            ' never sees the exception.
            C_MssgBox.Meldung("FE-AD-15", ucMssgBoxTyp.Hinweis, "", "")
            Return False
        End Try

    End Function
    Private Sub ValidateEmails()
        ValidateEmail(uctEmail, peErrorEmail)
        ValidateEmail(uctEmailBM, peErrorEmailBM)
        ValidateEmail(uctEmailRech, peErrorEmailRech)
        ValidateEmail(uctEmailTech, peErrorEmailTech)
    End Sub
    Private Sub ValidateEmail(ucMail As ucText, pe As PictureEdit)
        ' The error icon is hidden first, so an empty address never shows it. For a non-empty
        ' address the icon is visible only when the check fails.
        pe.Visible = False
        If ucMail.Value <> "" Then
            pe.Visible = Not C_MailChecking.CheckEmailAddres(ucMail.Value)
        End If
    End Sub
    Public Function OnClickBtnKoordinaten() As Boolean
        Dim myGm As New ZenroRa.C_GmapPoint
        Dim pLat, pLong As String
        Dim bolvalueChg As Boolean = False
        pLat = "" : pLong = ""


        If (uctGeoPositionLat.Value = "" And uctGeoPositionLong.Value = "" And uctStrasse.Value = "" And (uctORT.Value = "" Or uctPLZ.Value = "")) Then
            C_MssgBox.Meldung("FE-AD-06", ucMssgBoxTyp.Hinweis, "", "")
            Return False
        End If

        myGm.Name = uctKurzbezeichnung.Value
        myGm.AdressLand = uchNationen.Value
        myGm.AdressOrt = uctORT.Value
        myGm.AdressPLZ = uctPLZ.Value
        myGm.AdressStrasse = uctStrasse.Value
        myGm.Latitude = CalbeTra.c_format.to_decimal(uctGeoPositionLat.Value)
        myGm.Longtitude = CalbeTra.c_format.to_decimal(uctGeoPositionLong.Value)

        Dim frm As New F_GMap
        ' The dialog gets the result of bbiBearbeitenEnabled, not a stored flag. It is evaluated
        ' each time the dialog opens.
        If frm.Run(bbiBearbeitenEnabled,
                    myGm,
                    pLat,
                    pLong) Then

            ' One non-empty coordinate is enough to take the result. Both fields are then
            ' overwritten, so the other one may become empty.
            If pLat <> "" Or pLong <> "" Then
                bolvalueChg = True
                uctGeoPositionLat.Value = pLat
                uctGeoPositionLong.Value = pLong
                ' This is called once, after both values are set, so the dependent handling sees
                ' the new pair together.
                uctGeoPosition_ValueChanged()
            End If
        End If
        ' The form is disposed whether or not Run returned True.
        frm.Dispose()
        Return bolvalueChg
    End Function
    '------------------------------------------------------------------------------------------------------------------------------------
    Public Function OnClickBtnLogoAdd() As Boolean
        Using dlg As New OpenFileDialog()

            dlg.Filter = "Foto (*.jpg;*.bmp;*.gif;*.png;*.svg)|*.jpg;*.bmp;*.gif;*.png;*.svg;"
            dlg.RestoreDirectory = True
            dlg.Multiselect = False 'Kein Multiselect
            dlg.CheckFileExists = True

            ' A cancelled dialog leaves the logo unchanged and returns False.
            If dlg.ShowDialog() = DialogResult.OK Then
                Dim myStream As New FileStream(dlg.FileName, FileMode.Open, FileAccess.Read)
                Dim br As New BinaryReader(myStream)
                Dim inst As New FileInfo(dlg.FileName)
                Dim myByte(inst.Length) As Byte

                myByte = br.ReadBytes(inst.Length)
                br.Close()
                myStream.Close()

                ' The logo is stored as the raw file bytes.
                peLogo.EditValue = myByte
                Return True
            End If
        End Using
        Return False
    End Function
    '------------------------------------------------------------------------------------------------------------------------------------
    Public Function OnClickBtnLogoDel() As Boolean
        peLogo.EditValue = Nothing
        Return True
    End Function
    '------------------------------------------------------------------------------------------------------------------------------------
    Private Function bbiBearbeitenEnabled() As Boolean
        ' True only outside edit mode and when the control is not read-only.
        Return Not bolEditMode AndAlso Not IsReadOnly
    End Function
    Private Sub uctEmail_ValueChanged() Handles uctEmail.ValueChanged
        ValidateEmail(uctEmail, peErrorEmail)
    End Sub
    Private Sub uctEmailTech_ValueChanged() Handles uctEmailTech.ValueChanged
        ValidateEmail(uctEmailTech, peErrorEmailTech)
    End Sub
    Private Sub uctEmailRech_ValueChanged() Handles uctEmailRech.ValueChanged
        ValidateEmail(uctEmailRech, peErrorEmailRech)
    End Sub
    Private Sub uctEmailBM_ValueChanged() Handles uctEmailBM.ValueChanged
        ValidateEmail(uctEmailBM, peErrorEmailBM)
    End Sub
    Private Sub uctKurzbezeichnung_Leave(sender As Object, e As EventArgs) Handles uctKurzbezeichnung.Leave
        TryShowKiToast()
    End Sub
    Private Sub ucrFirma_Leave(sender As Object, e As EventArgs) Handles ucrFirma.Leave
        TryShowKiToast()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------

    ' True = Toast in Nähe des Suchfelds (Kurzbezeichnung) anzeigen, False = oben rechts im Programm.
    '------------------------------------------------------------------------------------------------------------------------------------
    ' Solange ein KI-Prefill läuft, zeigt TryShowKiToast keinen Toast.
    ' Merkt sich alle Felder, die der KI-Prefill befüllt hat, damit ClearPreviousAiFill
    ' beim erneuten Suchen die alten Daten entfernen kann, ohne manuelle Eingaben anzutasten.
    '------------------------------------------------------------------------------------------------------------------------------------
    ' Liefert den Text, der als Suchbegriff in den Prefill gegeben wird. Primaer ist die
    ' Kurzbezeichnung; ist sie leer, nutzen wir die erste Zeile der Firma als Fallback.
    Private Function GetKiSuchbegriff() As String
        Dim result As String = uctKurzbezeichnung.Value.Trim()
        If result = "" Then
            ' CR is removed first, so CRLF and LF text both split on LF. Split of an empty string
            ' still yields one element, so index 0 always exists. "Muster GmbH" + CRLF + "Werk 2"
            ' gives "Muster GmbH".
            result = Split(ucrFirma.Value.Replace(vbCr, ""), vbLf)(0).Trim()
        End If
        Return result
    End Function

    ' Zeigt einen Hinweis, der die KI-Suche anbietet, sobald ein Suchbegriff vorhanden ist.
    '
    ' Guards:
    ' - m_AiPrefillRunning: waehrend eines Prefills kein Hinweis.
    ' - IdAdr = 0: nur Neuanlage; bei vorhandener Adresse den Hinweis nicht.
    ' - bolEditMode: nur im Bearbeitungsmodus.
    ' - Derselbe Suchbegriff wird nur einmal angeboten.
    ' - C_FormAction.AIAdrPrefillAvailable muss gesetzt sein und True liefern.
    Private Sub TryShowKiToast()
        If m_AiPrefillRunning Then Return
        If IdAdr <> 0 Then Return
        If Not bolEditMode Then Return

        Dim mySuchbegriff As String = GetKiSuchbegriff()
        If mySuchbegriff = "" Then Return
        If mySuchbegriff = m_AiToastTerm Then Return
        If C_FormAction.AIAdrPrefillAvailable Is Nothing OrElse Not C_FormAction.AIAdrPrefillAvailable.Invoke() Then Return

        ' The term is stored before the toast shows, so a second Leave event right after does not
        ' offer it twice.
        m_AiToastTerm = mySuchbegriff
        EnsureAlertAI()
        ' This must be set before Show, because the FormLoad handler reads it to place the toast
        ' under the search field.
        m_AiToastNearField = True
        Dim myInfo As New DevExpress.XtraBars.Alerter.AlertInfo(ColString("5349"),
                MidetorLocCore.C_Loc.MeldungText("IN-AI-23{" & mySuchbegriff & "}"), "", m_AlertAIImage) With {.Tag = "OFFER"}
        m_AlertAI.Show(Me.ParentForm, myInfo)
    End Sub

    ' Baut den Alerter beim ersten Aufruf auf.
    Private Sub EnsureAlertAI()
        ' Built once. Returning here also stops the FormLoad and AlertClick handlers from being
        ' added more than once.
        If m_AlertAI IsNot Nothing Then Return
        m_AlertAI = New DevExpress.XtraBars.Alerter.AlertControl() With {
            .FormLocation = DevExpress.XtraBars.Alerter.AlertFormLocation.TopRight,
            .AutoFormDelay = 15000,
            .AutoHeight = True,
            .ShowPinButton = False,
            .AllowHtmlText = True
        }
        ' Icon aus dem SVG-Ressourcen-Bundle einmalig mit der aktuellen Palette in ein Bitmap rendern.
        Try
            Dim myCollection As New DevExpress.Utils.SvgImageCollection()
            myCollection.Add("AI", "MidetorSVGImageGallery.Icons.AI.svg", "MidetorSVGImageGallery")
            Dim myPalette = DevExpress.Utils.Svg.SvgPaletteHelper.GetSvgPalette(
                    DevExpress.LookAndFeel.UserLookAndFeel.Default) ' normal state (the stand-in has no DevExpress.Utils.Drawing, whose name would hide System.Drawing)
            m_AlertAIImage = New DevExpress.Utils.Svg.SvgBitmap(myCollection("AI")).Render(
                    myPalette, 2.0, DevExpress.Utils.DefaultBoolean.Default, DevExpress.Utils.DefaultBoolean.Default)
        Catch ex As Exception
            ' Wenn die Ressourcen-Abfrage scheitert, wird der Toast ohne Icon angezeigt.
        End Try
        ' Position des Toasts beim Laden der AlertForm selbst setzen.
        AddHandler m_AlertAI.FormLoad,
            Sub(s As Object, e As DevExpress.XtraBars.Alerter.AlertFormLoadEventArgs)
                ' Without Manual, the form would ignore the Location set below.
                e.AlertForm.StartPosition = FormStartPosition.Manual

                Dim myScreenPoint As Point
                If m_AiToastNearField Then
                    ' Near-Field: unter dem Suchfeld.
                    Dim myFieldRect As Rectangle = uctKurzbezeichnung.RectangleToScreen(uctKurzbezeichnung.ClientRectangle)
                    myScreenPoint = New Point(myFieldRect.Left, myFieldRect.Bottom + 6)
                Else
                    ' Default: oben rechts im Control.
                    Dim myProgRect As Rectangle = Me.RectangleToScreen(Me.ClientRectangle)
                    myScreenPoint = New Point(myProgRect.Right - e.AlertForm.Width - 12, myProgRect.Top + 12)
                End If

                ' Position auf den Arbeitsbereich des Bildschirms begrenzen.
                Dim myScreen As Screen = Screen.FromControl(Me)
                Dim myWorkArea As Rectangle = myScreen.WorkingArea
                ' This keeps the toast fully inside the work area. With right edge 1920, width 300
                ' and X 1800, X becomes 1620.
                myScreenPoint.X = Math.Max(myWorkArea.Left, Math.Min(myScreenPoint.X, myWorkArea.Right - e.AlertForm.Width))
                myScreenPoint.Y = Math.Max(myWorkArea.Top, Math.Min(myScreenPoint.Y, myWorkArea.Bottom - e.AlertForm.Height))

                e.AlertForm.Location = myScreenPoint
            End Sub
        ' Klick je nach Tag routen: OFFER triggert den Prefill, SRC|<url> oeffnet die
        ' Quelle im Browser.
        AddHandler m_AlertAI.AlertClick,
            Sub(s As Object, e As DevExpress.XtraBars.Alerter.AlertClickEventArgs)
                ' A tag that is missing or not a string becomes "", which matches no branch, so
                ' the click only closes the toast.
                Dim myTag As String = If(TryCast(e.Info.Tag, String), "")
                e.AlertForm.Close()
                If myTag = "OFFER" Then
                    OnClickBtnKIAusfuellen()
                ElseIf myTag.StartsWith("SRC|") Then
                    ' Substring(4) removes the "SRC|" prefix of four characters and keeps the URL.
                    OpenQuelle(myTag.Substring(4))
                End If
            End Sub
    End Sub

    Private Sub OpenQuelle(pUrl As String)
        Dim mySrc As Uri = Nothing
        ' Only absolute http or https URIs are opened. Anything else, or an unparsable string, is
        ' ignored silently.
        If Not Uri.TryCreate(pUrl, UriKind.Absolute, mySrc) Then Return
        If mySrc.Scheme <> Uri.UriSchemeHttp AndAlso mySrc.Scheme <> Uri.UriSchemeHttps Then Return
        ' Errors while starting the browser are swallowed, so a failed open leaves the toast
        ' closed and shows nothing.
        Try
            Process.Start(New ProcessStartInfo() With {
                .FileName = mySrc.AbsoluteUri,
                .UseShellExecute = True})
        Catch
        End Try
    End Sub

    ' Setzt alle zuvor durch den KI-Prefill befüllten Felder zurück, ohne manuelle Eingaben
    ' anzutasten. Wird vor einem neuen Prefill-Lauf aufgerufen.
    Private Sub ClearPreviousAiFill()
        If m_AiFilled.Count = 0 Then Return
        ' ucText fields are recorded by their control Name, as SetIfEmpty adds them. Other fields
        ' use the fixed keys below.
        For Each myCtrl As ucText In {uctName, uctAnrede, uctVorName, uctStrasse,
                                      uctPostfach, uctOrtteil, uctORT, uctTelefon,
                                      uctTelefax, uctMobil, uctEmail, uctPLZ}
            If m_AiFilled.Contains(myCtrl.Name) Then
                myCtrl.Value = ""
            End If
        Next
        If m_AiFilled.Contains("FIRMA") Then
            ucrFirma.Value = ""
        End If
        If m_AiFilled.Contains("BEMERKUNG") Then
            ucrBemerkung.Value = ""
        End If
        If m_AiFilled.Contains("LOGO") Then
            peLogo.EditValue = Nothing
        End If
        If m_AiFilled.Contains("NATION") Then
            uchNationen.ValueID = ""
            uchNationen.Value = ""
            uchNationen.ValueLong = ""
        End If
        If m_AiFilled.Contains("REGION") Then
            uchBundesland.ValueID = ""
            uchBundesland.Value = ""
            uchBundesland.ValueLong = ""
            uchLandkreis.ValueID = ""
            uchLandkreis.Value = ""
            uchLandkreis.ValueLong = ""
            uchGemeinde.ValueID = ""
            uchGemeinde.Value = ""
            uchGemeinde.ValueLong = ""
        End If
        If m_AiFilled.Contains("GEO") Then
            uctGeoPositionLat.Value = ""
            uctGeoPositionLong.Value = ""
            uctGeoLat.Value = ""
            uctGeoLong.Value = ""
        End If
        ' The set is emptied, so the next run records only its own fields.
        m_AiFilled.Clear()
    End Sub

    ' Befuellt die leeren Felder des Adressformulars mit dem Ergebnis der AI-Adressrecherche.
    ' Gesperrte Felder (ValueLock) und bereits gepflegte Werte bleiben unangetastet.
    ' Ohne befuellte Felder erscheint die Meldung IN-AI-24, sonst der Erfolgs-Toast.
    Private Sub ApplyPrefill(pResult As C_AdrPrefillResult)
        ' Vorherige Prefill-Daten zurückstellen.
        ClearPreviousAiFill()

        Dim myCount As Integer = 0

        myCount += SetIfEmpty(uctName, pResult.Name)
        myCount += SetIfEmpty(uctAnrede, pResult.Anrede)
        myCount += SetIfEmpty(uctVorName, pResult.Vorname)
        myCount += SetIfEmpty(uctStrasse, pResult.Strasse)
        myCount += SetIfEmpty(uctPostfach, pResult.Postfach)
        myCount += SetIfEmpty(uctOrtteil, pResult.Ortsteil)
        myCount += SetIfEmpty(uctORT, pResult.Ort)
        myCount += SetIfEmpty(uctTelefon, pResult.Telefon)
        myCount += SetIfEmpty(uctTelefax, pResult.Telefax)
        myCount += SetIfEmpty(uctMobil, pResult.Mobil)
        myCount += SetIfEmpty(uctEmail, pResult.Email)

        ' Firma uebernehmen, wenn sie nicht gesperrt ist und noch nicht identisch im Formular steht.
        If pResult.Firma <> "" AndAlso Not ucrFirma.ValueLock AndAlso ucrFirma.Value <> pResult.Firma Then
            ucrFirma.Value = pResult.Firma
            m_AiFilled.Add("FIRMA")
            myCount += 1
        End If

        ' Bezeichnung: AI-Name hat Vorrang, Fallback ist die erste Zeile der gelieferten Firma.
        Dim myBezeichnung As String = pResult.Name
        If myBezeichnung = "" Then
            myBezeichnung = Split(pResult.Firma.Replace(vbCr, ""), vbLf)(0).Trim()
        End If
        ' The short name is also overwritten when not locked. It is cut to the control's maximum
        ' length before comparing, so a value that only differs past that length counts as
        ' unchanged.
        If myBezeichnung <> "" AndAlso Not uctKurzbezeichnung.ValueLock Then
            myBezeichnung = TruncateToMax(myBezeichnung, uctKurzbezeichnung.ValueMaxLenght)
            If uctKurzbezeichnung.Value <> myBezeichnung Then
                uctKurzbezeichnung.Value = myBezeichnung
                m_AiFilled.Add(uctKurzbezeichnung.Name)
                myCount += 1
            End If
        End If

        If uchNationen.ValueID = "" AndAlso Not uchNationen.ValueLock Then
            ResolveNation(pResult.NationIso2, pResult.NationNameDe)
            ' NATION is recorded only if ResolveNation actually set an ID.
            If uchNationen.ValueID <> "" Then
                m_AiFilled.Add("NATION")
            End If
        End If

        ' PLZ uebernehmen und bei bekannter Nation Bundesland/Landkreis/Gemeinde ermitteln.
        If uctPLZ.Value = "" AndAlso Not uctPLZ.ValueLock AndAlso pResult.PLZ <> "" Then
            uctPLZ.Value = TruncateToMax(pResult.PLZ, uctPLZ.ValueMaxLenght)
            m_AiFilled.Add(uctPLZ.Name)
            myCount += 1
            ' The region lookup runs only when a nation is known. REGION is recorded even if the
            ' lookup finds nothing, so a later run clears the region fields.
            If uchNationen.ValueID <> "" Then
                ' Region aus PLZ und Ort; Fallback ueber GetOrtBundeslandLandkreis.
                If Not TryFillRegionFromPlzUndOrt() Then
                    GetOrtBundeslandLandkreis()
                End If
                checkGemeinde()
                m_AiFilled.Add("REGION")
            End If
        End If

        ' This runs even when no postcode was taken, so a town alone can still set the
        ' municipality.
        If FillGemeindeFromOrt() Then
            m_AiFilled.Add("REGION")
        End If

        myCount += ApplyGeoPosition(pResult.Latitude, pResult.Longitude)

        ' Logo nur uebernehmen, wenn im Control noch keines steht.
        If pResult.LogoBytes IsNot Nothing Then
            ' The logo counts as empty when it is Nothing or DBNull.
            If peLogo.EditValue Is Nothing OrElse IsDBNull(peLogo.EditValue) Then
                peLogo.EditValue = pResult.LogoBytes
                m_AiFilled.Add("LOGO")
                myCount += 1
            End If
        End If

        ' Checked again because the prefill may have filled the e-mail field.
        ValidateEmails()

        ' myCount is the number of fields taken. The note in Bemerkung is not counted, so it alone
        ' never triggers the success toast.
        If myCount > 0 Then
            ' Bemerkung nur vorbelegen, wenn das Feld noch leer ist; sie zaehlt nicht zu myCount.
            If ucrBemerkung.Value = "" AndAlso Not ucrBemerkung.ValueLock Then
                ucrBemerkung.Value = ColString("5367")
                m_AiFilled.Add("BEMERKUNG")
            End If
            showKiSuccessToast(pResult.Quelle)
        Else
            ' Keine Felder befuellt.
            LanviVo.C_MssgBox.Meldung("IN-AI-24", ucMssgBoxTyp.Information, "", "")
        End If
    End Sub

    ' Erfolgs-Toast nach dem Prefill. Wenn die KI eine Quelle genannt hat, wird sie im Text
    ' genannt und per Klick auf den Toast im Browser geoeffnet.
    Private Sub showKiSuccessToast(pQuelle As String)
        EnsureAlertAI()
        ' The result toast is placed at the top right of the control, not under the search field.
        m_AiToastNearField = False
        ' Tag trägt die Aktion, der Klickhandler aus EnsureAlertAI routet.
        Dim myInfo As New DevExpress.XtraBars.Alerter.AlertInfo(ColString("5350"),
                If(pQuelle <> "", MidetorLocCore.C_Loc.MeldungText("IN-AI-27{" & pQuelle & "}"), ""),
                "", m_AlertAIImage) With {.Tag = If(pQuelle <> "", "SRC|" & pQuelle, "")}
        m_AlertAI.Show(Me.ParentForm, myInfo)
    End Sub

    ' Geokoordinaten in uctGeoPositionLat/-Long uebernehmen, sofern diese leer und nicht
    ' gesperrt sind und die Werte gueltig sind. Liefert 1, wenn uebernommen, sonst 0.
    Private Function ApplyGeoPosition(pLat As String, pLong As String) As Integer
        If pLat = "" OrElse pLong = "" Then Return 0
        ' Coordinates are only set when both fields are empty. One existing value blocks the pair.
        If uctGeoPositionLat.Value <> "" OrElse uctGeoPositionLong.Value <> "" Then Return 0
        If uctGeoPositionLat.ValueLock OrElse uctGeoPositionLong.ValueLock Then Return 0

        Dim myNewLat As Decimal = c_format.to_decimal(pLat)
        Dim myNewLong As Decimal = c_format.to_decimal(pLong)
        ' Defensiv: 0 oder ausserhalb der physikalischen Grenzen ablehnen.
        If myNewLat = 0 OrElse myNewLong = 0 Then Return 0
        If Math.Abs(myNewLat) > 90 OrElse Math.Abs(myNewLong) > 180 Then Return 0

        uctGeoPositionLat.Value = myNewLat.ToString()
        uctGeoPositionLong.Value = myNewLong.ToString()
        uctGeoPosition_ValueChanged()
        m_AiFilled.Add("GEO")
        ' The pair counts as one filled field.
        Return 1
    End Function

    Private Function GetAdrKatLabel() As String
        Try
            If frmParameter.AdrKatTyp = "" Then Return ""
            ' The long name is used, or the short name when LANG is NULL. The type is bound as a
            ' parameter of up to 50 characters.
            Const mySql As String = "SELECT ISNULL(LANG, KURZ) FROM T_KAT_ADRESS WHERE TYP = @TYP"
            Dim mySqlPar() As Microsoft.Data.SqlClient.SqlParameter = {
                C_Data.ParBindNVarCh("TYP", 50, frmParameter.AdrKatTyp)}
            Dim myTable As DataTable = C_Data.Table(mySql, mySqlPar)
            ' Only the first row is used. No type, no row, or any error gives "".
            If myTable.Rows.Count > 0 Then Return myTable.Rows(0)(0).ToString()
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Private Function SetIfEmpty(pControl As ucText, pValue As String) As Integer
        ' The checks run in this order: no value, field already filled, field locked. Each one
        ' returns 0, so the caller can sum the results as a count.
        If pValue = "" Then Return 0
        If pControl.Value <> "" Then Return 0
        If pControl.ValueLock Then Return 0
        pControl.Value = TruncateToMax(pValue, pControl.ValueMaxLenght)
        m_AiFilled.Add(pControl.Name)
        Return 1
    End Function

    ' Kuerzt den Wert auf die maximale Laenge des Controls (0 = keine Begrenzung).
    Private Shared Function TruncateToMax(pValue As String, pMaxLen As Integer) As String
        ' A maximum of 0 or less means no limit. "Musterstraße 12" with maximum 10 becomes
        ' "Musterstra".
        If pMaxLen > 0 AndAlso pValue.Length > pMaxLen Then Return Strings.Left(pValue, pMaxLen)
        Return pValue
    End Function
End Class
