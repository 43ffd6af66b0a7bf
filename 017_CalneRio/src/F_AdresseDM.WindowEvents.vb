' Handles the ribbon buttons of the address form: opening the address's web page, starting an
' e-mail, running the mail import, opening the web-user editor, closing the form and adjusting the
' widget layout. Each handler loads what it needs by the address id IdAdr, and the handlers that
' write data stop early when bolReadOnly is set. On closing, the form saves its position, releases
' the address lock unless read-only, and reports to the MDI handler. AllowMaximized decides from
' the address's categories whether a widget document may be maximized.
Imports LanviVo
Imports CalbeTra

Partial Public Class F_AdresseDM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Klassenvariable"

#End Region

#Region "Window Events"
    ''' <summary>
    ''' Kontakt mit Webbrowser aufnehmen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbiInternet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInternet.ItemClick
        ' The URL stays empty when the query returns no row or several rows, which leads to the
        ' FE-AD-03 message.
        Dim strUrl As String = ""
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT INTERNET FROM ADR WHERE ID = " & IdAdr)
        If dt.Rows.Count = 1 Then
            strUrl = dt.Rows(0).Item("INTERNET").ToString
        End If
        dt = Nothing
        ' The length check also makes the three-character Substring below safe.
        If strUrl <> "" And strUrl.Length >= 4 Then

            'Richtige schreibweise sicherstellen
            If strUrl.Substring(0, 3) = "www" Then
                strUrl = "http://" & strUrl
            End If
            Dim uriWeb As Uri = Nothing
            ' Only absolute http or https URIs are passed to the shell, so file paths and other
            ' schemes get FE-AD-02 instead of being launched.
            If Uri.TryCreate(strUrl, UriKind.Absolute, uriWeb) AndAlso
                (uriWeb.Scheme = Uri.UriSchemeHttp OrElse uriWeb.Scheme = Uri.UriSchemeHttps) Then
                Try
                    ' UseShellExecute hands the URL to the default handler, and any failure to
                    ' start shows the same invalid-URL message.
                    Process.Start(New ProcessStartInfo(uriWeb.AbsoluteUri) With {.UseShellExecute = True})
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-AD-02", ucMssgBoxTyp.ScreenFehler, , ) '"Ungültige URL-Adresse"
                End Try
            Else
                C_MssgBox.Meldung("FE-AD-02", ucMssgBoxTyp.ScreenFehler, , ) '"Ungültige URL-Adresse"
            End If
        Else
            C_MssgBox.Meldung("FE-AD-03", ucMssgBoxTyp.ScreenFehler, , ) '"Keine gültige URL-Adresse"
        End If
    End Sub

    ''' <summary>
    ''' Reads the address's e-mail, validates it and opens the e-mail dialog for this address with
    ''' it as recipient.
    ''' </summary>
    Private Sub bbiEmail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim sbMail As New Text.StringBuilder
        Dim strMail As String = ""

        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT EMAIL FROM ADR WHERE ID = " & IdAdr)

        If dt.Rows.Count = 1 Then
            If dt.Rows(0).Item("EMAIL").ToString <> "" Then strMail = dt.Rows(0).Item("EMAIL").ToString
        End If
        dt = Nothing

        If strMail = "" Then
            C_MssgBox.Meldung("FE-AD-05", ucMssgBoxTyp.ScreenFehler, , ) '"Keine Send-Addresse gefunden"
            Exit Sub
        End If

        Dim strFail As String = ""
        ' ValidEmailAddress returns the address to use and reports problems through strFail; a
        ' non-empty strFail is embedded in the message key as FE-AD-04{text}.
        strMail = C_MailChecking.ValidEmailAddress(strMail, strFail)
        If strFail = "" Then
            sbMail.Append(strMail)
            ' The key is built from the category, so category "ARBEI" gives "ADR_ARBEI_EMAIL".
            Dim m As New c_eMail(IdAdr, "ADR_" & Adr_Categorie & "_EMAIL")
            m.ShowEmail("", sbMail.ToString())
        Else
            C_MssgBox.Meldung("FE-AD-04{" & strFail & "}", ucMssgBoxTyp.ScreenFehler, , ) '"Keine gültige Mail-Addresse gefunden"
        End If
    End Sub

    Private Sub bbiEmailImport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmailImport.ItemClick
        ' The import writes journal entries, so it is refused in read-only mode.
        If bolReadOnly Then
            ' Abbruch weil READONLY!
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ScreenFehler, , ) '"Operation nicht zulässig: Kein Schreibzugriff!"
            Exit Sub
        End If
        Dim f As New F_OutlookImport
        f.Run(IdAdr)
        f.Dispose()
        ' Reloads the journal document so the imported entries appear.
        RefreshData(docJournal, 0)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
#End Region

#Region "Extra Module"
    ''' <summary>
    ''' Aufruf der Webbenutzer
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bbiWebBenutzer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWebBenutzer.ItemClick
        ' Because of this early exit, the read-only flag passed to Run below is always False.
        If bolReadOnly Then
            ' Abbruch weil READONLY!
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.ScreenFehler, , ) '"Operation nicht zulässig: Kein Schreibzugriff!"
            Exit Sub
        End If

        Dim F As New F_WEB_Benutzer
        F.Run(bolReadOnly, IdAdr, True)
        F.Dispose()
    End Sub
#End Region

#Region "Form Properties"
    ''' <summary>
    ''' Position is saved first, then the lock on ID_ADR is released only when the form was opened
    ''' for editing, and finally the MDI handler is told whether data changed.
    ''' </summary>
    Private Sub F_AdresseDM_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Pos der MDI-Form abspeichern
        C_Position.SaveFormDX(CType(Me, DevExpress.XtraEditors.XtraForm))
        If Not bolReadOnly Then
            C_Lock.LockOff("ID_ADR", IdAdr)
        End If

        c_mdi.MDIFormClose(Me.Handle, isChange, IdAdr)
    End Sub

    Private Sub bbiFensterEinstellen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiFensterEinstellen.ItemClick
        Dim F As New F_Adr_Document
        ' The widget layout is stored under the form name only when Run returns True.
        If F.Run(wvAdr) Then
            C_Position.SaveWidgetView(Me.Name, wvAdr)
        End If

        F.Dispose()
    End Sub

#End Region

#Region "Doc Control"

    Friend WithEvents _
        docAnspr As DevExpress.XtraBars.Docking2010.Views.Widget.Document

    ''' <summary>
    ''' For the six category-dependent widgets, reads the address categories and returns whether the
    ''' widget may be shown maximized; all other widgets return True.
    ''' </summary>
    Private Function AllowMaximized(ByRef doc As DevExpress.XtraBars.Docking2010.Views.Widget.Document) As Boolean
        Select Case doc.ControlName
            Case docAnspr.ControlName, docZuAdr.ControlName, docWB.ControlName, docQuasator.ControlName, docLohn.ControlName, docFoerderung.ControlName
                Dim IstAnspPers As Boolean = False
                Dim IstZuordAnspPers As Boolean = False
                Dim IstWaldbesitzer As Boolean = False
                Dim IstQuasator As Boolean = False
                Dim IstLohnGeber As Boolean = False
                Dim IstOrg As Boolean = False
                Dim IstFoerderungAdr As Boolean = False

                Dim strSQL As String
                ' With IdAdr = 0 there are no stored categories yet, so the single current
                ' category Adr_Categorie is used; otherwise one row per ADR_KAT entry is read.
                If IdAdr = 0 Then
                    ' Quotes are doubled so the category can sit inside the SQL string literal.
                    strSQL = "SELECT ISNULL(IST_WALDBESITZER,0) AS IS_WB,T_KAT_ADRESS.TYP FROM T_KAT_ADRESS WHERE TYP='" & Replace(Adr_Categorie, "'", "''") & "'"
                Else
                    strSQL = "SELECT ISNULL(T_KAT_ADRESS.IST_WALDBESITZER,0)  AS IS_WB,T_KAT_ADRESS.TYP " &
                        "FROM ADR_KAT " &
                        " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS " &
                        " WHERE ADR_KAT.ID_ADR = " & IdAdr
                End If
                Dim dt As DataTable = DorlaVex.C_Data.Table(strSQL)
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' The forest-owner flag is set if any category carries it, and it drives both
                    ' docWB and docQuasator.
                    If dt.Rows(i).Item("IS_WB") = True Then IstWaldbesitzer = True
                    ' IstAnspPers needs ANSPP as the only category: with ANSPP plus ARBEI,
                    ' docAnspr, docZuAdr and docLohn are all allowed.
                    If dt.Rows.Count = 1 And dt.Rows(i).Item("TYP").ToString = "ANSPP" Then IstAnspPers = True
                    If dt.Rows(i).Item("TYP") = "ANSPP" Then IstZuordAnspPers = True
                    If dt.Rows(i).Item("TYP") = "ARBEI" Then IstLohnGeber = True
                    If dt.Rows(i).Item("TYP") = "ORGEI" Then IstOrg = True
                    If dt.Rows(i).Item("TYP") = "WBFBG" Then IstFoerderungAdr = True
                Next
                dt = Nothing

                Select Case doc.ControlName
                    Case docAnspr.ControlName
                        Return Not IstAnspPers

                    Case docZuAdr.ControlName
                        Return IstZuordAnspPers

                    Case docWB.ControlName
                        Return IstWaldbesitzer

                    Case docQuasator.ControlName
                        Return IstWaldbesitzer

                    Case docLohn.ControlName
                        Return IstLohnGeber

                    Case docFoerderung.ControlName
                        ' The funding widget also needs a FOERDERUNG license count above zero.
                        Return IstFoerderungAdr AndAlso (C_SharedData.Lizenz("FOERDERUNG") > 0)

                    Case Else
                        Return True

                End Select
            Case Else
                Return True
        End Select

    End Function

#End Region

End Class
