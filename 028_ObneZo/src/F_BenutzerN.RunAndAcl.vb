' A modal dialog that shows and edits one user record. Run fills the form's state fields,
' localizes captions, loads the data and sets view or edit mode through EnableButtons. It then
' shows the dialog and, once the dialog closes, returns the user ID and the change flag.
' EnableButtons switches between view mode (True) and edit mode (False). FormClosing refuses to
' close while the save button is enabled, so edit mode has to be left before the dialog can close.
' Delete is shared and works on a comma-separated ID list without needing a form instance.
Imports C_Layout = JalviVia.C_Layout
Imports System.ComponentModel
Imports DevExpress.Utils.Serializing.Helpers
Imports DevExpress.XtraBars
Imports MidetorLocCore
Imports CalneRio
Imports LanviVo
Imports DorlaVex
Imports JalviVia

Partial Public Class F_BenutzerN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The ID is copied into pIdUsers on entry and copied back after ShowDialog returns, so the
    ''' caller receives whatever pIdUsers holds when the dialog closes. The Boolean result is the
    ''' bolChange flag, which is reset to False here.
    ''' </summary>
    Public Function Run(pIstNeu As Boolean, ByRef pIdUsersByRef As Integer, pReadOnly As Boolean) As Boolean
        xtpScheduler.Tag = False
        pIdUsers = pIdUsersByRef
        bolChange = False
        bolReadOnly = pReadOnly
        istNeu = pIstNeu
        uctBEVPassword.valuePasswordChar = "*"
        uctNL_Psw.valuePasswordChar = "*"
        uctAppUserPsw.valuePasswordChar = "*"

        C_Loc.LoadFormStrings(CType(Me, Control), True)

        ucMailUser.Run("USER", pIdUsers)

        Call (New C_FormAction(Me)).InitCustomActionMenu()

        ' The returned collection is read by the same numbers used as string keys, for example
        ' strLoc("13"). Every key read below appears in this list, so a new caption needs its
        ' number added here too.
        Dim strLoc As Collection = C_Loc.LoadColString(0, "6,13,14,143,144,146,147,487,491,495,499,340,949,1193,1194,1389,1390,2641,2974,3182,3186,3357,3372,3497,3678,3800,4720,5148,5210,5420", "")
        rgAktDeakt.Properties.Items.Item(0).Description = strLoc("13")
        rgAktDeakt.Properties.Items.Item(1).Description = strLoc("14")
        tlModule.Columns(0).Caption = strLoc("147")
        tlModule.Columns(1).Caption = strLoc("143")
        tlModule.Columns(2).Caption = strLoc("144")
        tlModule.Columns(3).Caption = strLoc("5148")

        tlACL.Columns(0).Caption = strLoc("6")
        tlACL.Columns(1).Caption = strLoc("146")

        rgSyncOrder.Properties.Items.Item(0).Description = strLoc("1193")
        rgSyncOrder.Properties.Items.Item(1).Description = strLoc("1194")

        ' Items are looked up by string key, so each key must match an item defined on the checked
        ' list control.
        clbcProperty.Items.Item("SUBLEVELS_MODELL").Description = strLoc("2641")
        clbcProperty.Items.Item("AUFTRAGSSTAMMFILTER").Description = strLoc("2974")
        clbcProperty.Items.Item("FILTERSPERREN").Description = strLoc("3182")
        clbcProperty.Items.Item("VERSCHIEBEN_ACL").Description = strLoc("3186")
        clbcProperty.Items.Item("REPORT_EDIT").Description = strLoc("3357")
        clbcProperty.Items.Item("CUSTOM_NODE_EDIT").Description = strLoc("3372")
        clbcProperty.Items.Item("KOMBI_MODEL").Description = strLoc("3497")
        clbcProperty.Items.Item("PREISE_EDIT").Description = strLoc("3678")
        clbcProperty.Items.Item("VERSANDPROFIL").Description = strLoc("4720")
        clbcProperty.Items.Item("HAB_PREIS_VON_VETRAG").Description = strLoc("3800")
        clbcProperty.Items.Item("RAHMENVERTRAG").Description = strLoc("5210")
        clbcProperty.Items.Item("ZUABSCHLAGE").Description = strLoc("5420")

        ' Six localized strings are joined with ", " into one caption.
        uccNL_Stammdaten.ValueCaption = strLoc("487") & ", " & strLoc("491") & ", " & strLoc("495") & ", " & strLoc("499") & ", " & strLoc("340") & ", " & strLoc("949")

        xtpAppearance.PageVisible = C_SharedData.isLayout_2_0
        bbiAppearanceZuordnung.Visibility = BarItemVisibility.Never

        Call Load_RW()
        Call ValueData()

        ucAppAussehen.Run(pIdUsers)

        Call RefreshBenutzer()
        Call RefreshTapi()
        Call RefreshMailGlobal()
        ' A new user opens directly in edit mode (False), while an existing user opens in view
        ' mode (True).
        Call EnableButtons(Not pIstNeu)

        Call C_Position.LoadFormDX(Me)

        bolLoad = True
        fromRun = False

        ' ShowDialog blocks until the form closes, so the write-back below runs only after the
        ' user has finished.
        Call Me.ShowDialog()

        pIdUsersByRef = pIdUsers
        Run = bolChange
    End Function

    Private Sub F_BenutzerDX_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The save button is enabled only in edit mode, so closing is cancelled until the user
        ' saves or cancels. The window position is saved only when the close goes ahead.
        If bbiSpeichern.Enabled = True Then
            e.Cancel = True
            Exit Sub
        End If

        Call C_Position.SaveFormDX(Me)
    End Sub

    Private Sub F_BenutzerDX_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If istNeu Then
            uctKurz.Focus()
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation once for the whole list and returns False only if the user declines. A
    ''' failed delete for one ID shows an error and the loop moves on, so the result stays True.
    ''' </summary>
    Public Shared Function Delete(pIDs As String) As Boolean
        Dim bolOK As Boolean = True

        Dim strIDs As String() = Nothing

        If bolOK Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.ucMssgJaNein) = MsgBoxResult.Yes Then
                strIDs = Split(pIDs, ",")
            Else
                bolOK = False
            End If
        End If

        If bolOK Then
            For i As Integer = 0 To UBound(strIDs)
                ' Val skips leading spaces, so " 15" from "12, 15" becomes 15. This update runs
                ' before BeginTransaction, so Rollback undoes only the stored procedure call.
                Call C_Data.ExecuteSQL("UPDATE WEB_USERS SET IS_LOCKED = 1 , IS_APPROVED = 0 WHERE ID_USERS=" & CLng(Val(strIDs(i))))
                Call C_Data.BeginTransaction()
                Try
                    Call C_Data.ExecuteSQL("midetor_USERS_DEL", {C_Data.ParBindInt32("ID", strIDs(i))})
                    Call C_Data.Commit()
                Catch ex As Exception
                    Call C_Data.Rollback()
                    Call C_MssgBox.Meldung("FE-GL-08{" & vbCrLf & "}{" & ex.Message & "}", ucMssgBoxTyp.ucMssgstop)
                End Try
            Next
        End If

        Delete = bolOK
    End Function

    ''' <summary>
    ''' pValue True means view mode: group boxes are locked and Bearbeiten is enabled unless the
    ''' form is read-only. False means edit mode, which enables saving and cancelling.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcTAPI)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcBenutzer)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcScheduler)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcEmail)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcPfad)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcBEVService)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcNetlogistik)
        C_Layout.EnabledGroupBoxDX(Not pValue, gcEinstellugen)

        ucAppAussehen.EnableButtons(pValue)

        bbiBearbeiten.Enabled = pValue And Not bolReadOnly
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiWebBenutzer.Enabled = pValue
        ' These assignment buttons also need pIdUsers > 0, so a user that has not been saved yet
        ' cannot use them.
        bbiZugeordnet.Enabled = pValue AndAlso pIdUsers > 0
        bbiRechteZuordnung.Enabled = pValue AndAlso pIdUsers > 0
        bbiPfadangabenZuorden.Enabled = pValue AndAlso pIdUsers > 0
        bbiModeleZuordnung.Enabled = pValue AndAlso pIdUsers > 0
        bbiAppearanceZuordnung.Enabled = pValue AndAlso pIdUsers > 0
        bbiClose.Enabled = pValue

        bbiUnterschrift.Enabled = pValue AndAlso pIdUsers > 0
        ' The null-conditional operator yields Nothing when no tab is selected, which If treats as
        ' False, so the button is then hidden.
        bbiUnterschrift.Visibility = If(xtcBenutzer.SelectedTabPage?.Name = xtpBenutzer.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bciUnterschrift.Visibility = bbiUnterschrift.Visibility
        bbiEmailSignature.Enabled = pValue
        bbiEmailSignature.Visibility = If(xtcBenutzer.SelectedTabPage?.Name = xtpEmailEinstelungen.Name, BarItemVisibility.Always, BarItemVisibility.Never)

        bbiLogoAdd.Enabled = Not pValue
        bbiLogoDel.Enabled = Not pValue
        bbiLogoAdd.Visibility = If(xtcBenutzer.SelectedTabPage.Name = xtpBenutzer.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        bbiLogoDel.Visibility = If(xtcBenutzer.SelectedTabPage.Name = xtpBenutzer.Name, BarItemVisibility.Always, BarItemVisibility.Never)
        peLogo.Properties.ShowMenu = Not pValue

        ' These buttons follow bbiSpeichern and are therefore active only in edit mode.
        sbAppUserPsw.Enabled = bbiSpeichern.Enabled

        rgAktDeakt.Properties.ReadOnly = pValue
        rgSyncOrder.Properties.ReadOnly = pValue

        tlModule.OptionsBehavior.Editable = Not pValue


        ' The FTP buttons are the reverse: they work only in view mode and only when the form is
        ' not read-only.
        sbFTP_MobilNG.Enabled = Not bolReadOnly And pValue
        sbFTP_Steh.Enabled = Not bolReadOnly And pValue
        sbFTP_StehStammdaten.Enabled = Not bolReadOnly And pValue

        sbAlleLesen.Enabled = bbiSpeichern.Enabled
        sbAlleSchreiben.Enabled = bbiSpeichern.Enabled

    End Sub
End Class
