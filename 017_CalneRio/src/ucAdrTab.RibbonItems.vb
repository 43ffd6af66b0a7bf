' Handlers for the address tab's ribbon buttons. Some open modal dialogs for the current address
' (IdAdr) and, when a dialog reports success, set _IsChanged and reload the tab through
' RefreshData. The internet button reads the stored web address from ADR, checks it and opens it
' in the shell. Logo, coordinates, route and AI-fill buttons are passed to the embedded control
' from getUserControl, but only when that control is a ucAdr1.
Imports System.Diagnostics
Imports DevExpress.XtraEditors
Imports CalbeTra
Imports LanviVo
Imports DorlaVex

Partial Public Class ucAdrTab
    Inherits XtraUserControl

#Region "implements IAdr.."

    ''' <summary>
    ''' Edits the report info stored under the key "ACL_ORG_BERICHTINFO". The dialog is disposed
    ''' before RefreshData runs. Only a True result from Run marks the tab as changed and reloads
    ''' it.
    ''' </summary>
    Private Sub bbiAclBerichtInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAclBerichtInfo.ItemClick
        Dim dlg As F_Adr_BerichtInfo
        Dim myOK As Boolean

        dlg = New F_Adr_BerichtInfo
        myOK = dlg.Run(Me.IsReadOnly, Me.IdAdr, "ACL_ORG_BERICHTINFO")
        dlg.Dispose()
        If myOK Then
            Me._IsChanged = True
            RefreshData(Me.IdAdr)
        End If

    End Sub
    ''' <summary>
    ''' Same flow as bbiAclBerichtInfo_ItemClick, but for the footer key "ACL_ORG_BERICHTINFO_FUSS".
    ''' </summary>
    Private Sub bbiAclBerichtInfoFuss_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAclBerichtInfoFuss.ItemClick
        Dim dlg As F_Adr_BerichtInfo
        Dim myOK As Boolean

        dlg = New F_Adr_BerichtInfo
        myOK = dlg.Run(Me.IsReadOnly, Me.IdAdr, "ACL_ORG_BERICHTINFO_FUSS")
        dlg.Dispose()
        If myOK Then
            Me._IsChanged = True
            RefreshData(Me.IdAdr)
        End If

    End Sub
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(Me.IdAdr, Me.AdrTab, Nothing)
    End Sub
    Private Sub bbiEmail_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiEmail.ItemClick
        C_Adr.RunAdrEmail(Me.IdAdr, Me.AdrTab, Nothing)
    End Sub
    Private Sub bbiInternet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInternet.ItemClick
        Dim dt As DataTable
        Dim strADR As String

        strADR = ""
        ' The id is appended after a literal 0, so an IdAdr of 42 gives "ID =042", which matches
        ' ID 42. If no row comes back, strADR stays empty.
        dt = C_Data.Table("SELECT INTERNET FROM ADR WHERE ID =0" & Me.IdAdr)
        If dt.Rows.Count > 0 Then strADR = dt.Rows(0).Item("INTERNET").ToString
        dt = Nothing

        ' Values shorter than 4 characters, including an empty one, get FE-AD-03 instead of an
        ' attempt to open them.
        If (strADR <> "" And strADR.Length >= 4) Then
            If strADR.Substring(0, 3) = "www" Then
                strADR = "http://" & strADR
            End If
            Dim uriAdr As Uri = Nothing
            ' Only http and https pass, so values such as "mailto:" or "file:" addresses are
            ' rejected with the same message as malformed ones.
            If Uri.TryCreate(strADR, UriKind.Absolute, uriAdr) AndAlso (uriAdr.Scheme = Uri.UriSchemeHttp OrElse uriAdr.Scheme = Uri.UriSchemeHttps) Then
                Try
                    ' UseShellExecute = True is required to hand a URL to the default browser,
                    ' because Process.Start can't run a URL as an executable.
                    System.Diagnostics.Process.Start(New ProcessStartInfo(uriAdr.AbsoluteUri) With {.UseShellExecute = True})
                Catch ex As Exception
                    ' A launch failure shows the same FE-AD-02 message as an invalid address.
                    C_MssgBox.Meldung("FE-AD-02", ucMssgBoxTyp.IconError, "", "")
                End Try
            Else
                C_MssgBox.Meldung("FE-AD-02", ucMssgBoxTyp.IconError, "", "")
            End If
        Else
            C_MssgBox.Meldung("FE-AD-03", ucMssgBoxTyp.IconError, "", "")
        End If

    End Sub
    ''' <summary>
    ''' If the current control is not a ucAdr1, or there is none, the click does nothing and no
    ''' message is shown.
    ''' </summary>
    Private Sub bbiKoordinaten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKoordinaten.ItemClick
        Dim icont As IAdrTabControls
        icont = getUserControl()
        If icont IsNot Nothing Then
            If TypeOf icont Is ucAdr1 Then CType(icont, ucAdr1).OnClickBtnKoordinaten()
        End If
    End Sub
    Private Sub bbiRoute_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRoute.ItemClick
        Dim icont As IAdrTabControls
        icont = getUserControl()
        If icont IsNot Nothing Then
            If TypeOf icont Is ucAdr1 Then CType(icont, ucAdr1).OnClickBtnRoute()
        End If
    End Sub
    Private Sub bbiKIAusfuellen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKIAusfuellen.ItemClick
        Dim icont As IAdrTabControls
        icont = getUserControl()
        If icont IsNot Nothing Then
            If TypeOf icont Is ucAdr1 Then CType(icont, ucAdr1).OnClickBtnKIAusfuellen()
        End If
    End Sub

    Private Sub bbiWebBenutzer_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWebBenutzer.ItemClick
        Dim dlg As F_WEB_Benutzer

        ' Read-only mode is refused before the dialog opens, so Run below always receives False
        ' for its read-only argument.
        If Me.IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.IconError, "", "")
        Else
            dlg = New F_WEB_Benutzer
            dlg.Run(Me.IsReadOnly, Me.IdAdr, True)  'für (Person), nicht für Adresse!!!!
            dlg.Dispose()
        End If
    End Sub

    Private Sub bbiAnruf_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAnruf.ItemClick
        C_Adr.PhoneCall(Me.ParentForm, Me.IdAdr)
    End Sub
    Private Sub bbiLogoAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogoAdd.ItemClick
        Dim icont As IAdrTabControls
        icont = getUserControl()
        If icont IsNot Nothing Then
            If TypeOf icont Is ucAdr1 Then CType(icont, ucAdr1).OnClickBtnLogoAdd()
        End If
    End Sub
    Private Sub bbiLogoDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogoDel.ItemClick
        Dim icont As IAdrTabControls
        icont = getUserControl()
        If icont IsNot Nothing Then
            If TypeOf icont Is ucAdr1 Then CType(icont, ucAdr1).OnClickBtnLogoDel()
        End If
    End Sub

    Public Sub OnCustomActionData(pIdItem As Integer, pActionName As String)
    End Sub


#End Region ' implements IAdr..

End Class
