' Opens single address tabs in their own modal window and runs the side actions around one
' address: mail, detail info, phone calls, report menus, uniqueness checks, custom
' stored-procedure checks, shipping-profile assignment and Outlook contact export. RunAdrFormTab
' is the central path: it checks the address categories against the requested tab, shows a wait
' form, takes a record lock, builds the tab control through GetAdrTabUserControl, shows the dialog
' and releases the lock afterwards. A tab is named either by a Tab* constant or by an older xtp
' page name, and each Select Case that dispatches on a tab accepts both spellings. The Outlook
' helpers run in a fixed order: the application object is created, categories are ensured, then
' the contacts folder is fetched and each selected address is merged into it by GUID. Database
' access goes through C_Data with SQL text or stored procedures, and user messages go through
' C_MssgBox.
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSplashScreen
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo
Imports WfpNGgen
Imports JaldeRio
Imports CylaRa

Public Class C_Adr

    ''' <summary>
    ''' Alle Adr-Categorie
    ''' </summary>
    Public Const TabAdr = "Adr"
    ''' <summary>
    ''' Tab keys passed as pAdrTab to the methods below. Each key is matched together with an older
    ''' xtp page name. The key also ends up in built text, such as the mail context
    ''' ADR_&lt;key&gt;_EMAIL or the upper-cased pAdrTab procedure parameter.
    ''' </summary>
    Public Const TabAnspr = "Anspr"

    Public Const TabZuAdr = "ZuAdr"
    Public Const TabBank = "Bank"
    Public Const TabKategorie = "Kategorie"
    Public Const TabWB = "WB"
    Public Const TabZert = "Zert"
    Public Const TabBeitrag = "Beitrag"
    Public Const TabGebuhren = "Gebuhren"
    Public Const TabDokumente = "Dokumente"
    Public Const TabGemarkung = "Gemarkung"
    Public Const TabQuasator = "Quasator"
    Public Const TabLohn = "Lohn"
    Public Const TabFHPmail = "FHPmail"
    Public Const TabLager = "Lager"
    Public Const TabFoerderung = "Foerderung"
    Public Const TabJournal = "Journal"
    Public Const TabBeleg = "Belege"
    Public Const TabEUDR = "EUDR"


    ''' <summary>
    ''' The private constructor allows no instances, so the class is used only through its Shared
    ''' members.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Short form for callers that open a tab without a preselected item or action; it passes item
    ''' 0 and an empty action name to the full overload.
    ''' </summary>
    Public Shared Function RunAdrFormTab(ByVal pParentForm As Form,
                                            pIdAdr As Integer,
                                            pReadOnly As Boolean,
                                            pAdrTab As String) As Boolean
        Return RunAdrFormTab(pParentForm, pIdAdr, pReadOnly, pAdrTab, 0, "")
    End Function

    Public Shared Function RunAdrFormTab(ByVal pParentForm As Form,
                                            pIdAdr As Integer,
                                            pReadOnly As Boolean,
                                            pAdrTab As String,
                                         pIdItem As Integer,
                                         pAction As String) As Boolean

        Dim F_AdrControl As DevExpress.XtraEditors.XtraUserControl = Nothing

        Dim locCol As Collection = C_Loc.LoadColString(1, "205,311")
        ' The category list decides below whether this tab may be opened at all, and its AdrKatTyp
        ' is passed on to the control parameters.
        Dim AdrKatList = C_AdrItemKategorie.GetAdrKategorie(pIdAdr, "")
        Dim AdrKatCheckOk = True
        ' Only tabs bound to a category are checked; any other tab name leaves AdrKatCheckOk at
        ' True. Example: opening TabLohn for an address whose list has istArbeiter False shows the
        ' message and returns False before any wait form or lock exists.
        Select Case pAdrTab
            Case TabAnspr, "xtpAnsprech"
                ' The contact tab and the assigned-address tab are mirrored: the first is refused
                ' when the address has only the ANSPP category, the second requires that category.
                AdrKatCheckOk = Not AdrKatList.istOnlyANSPP
            Case TabZuAdr, "xtpZugeordAdr"
                AdrKatCheckOk = AdrKatList.istANSPP
            Case TabWB, "xtpWaldb"
                AdrKatCheckOk = AdrKatList.istWaldbesitzer

            Case TabQuasator, "xtpQuasator"
                AdrKatCheckOk = AdrKatList.istWaldbesitzer

            Case TabLohn, "xtpLohn"
                AdrKatCheckOk = AdrKatList.istArbeiter

            Case TabFoerderung, "xtpFoerderung"
                ' Both the category and a FOERDERUNG licence count above 0 are needed.
                AdrKatCheckOk = AdrKatList.istWbFBG AndAlso C_SharedData.Lizenz("FOERDERUNG") > 0

        End Select
        If Not AdrKatCheckOk Then
            C_MssgBox.ucMssgBox("Die Adresse gehört nicht zur Auswahlkategorie", ucMssgBoxTyp.Exclamation)
            Return False
        End If
        ' With a parent form the wait form is tied to it; without one it is shown on its own.
        If Not (pParentForm Is Nothing) Then
            SplashScreenManager.ShowForm(pParentForm, GetType(WaitForm), True, True, False)
        Else
            SplashScreenManager.ShowForm(GetType(WaitForm), True, False)
        End If

        ' Localized texts 311 and 205, loaded above, become the wait form caption and description.
        SplashScreenManager.Default.SetWaitFormCaption(locCol("311"))
        SplashScreenManager.Default.SetWaitFormDescription(locCol("205"))

        ' If the lock cannot be taken, the window still opens, but read-only. Overwriting
        ' pReadOnly makes the later LockOff calls run only when this call actually holds the lock.
        If Not pReadOnly Then
            If Not C_Lock.LockOn("ID_ADR", pIdAdr) Then
                pReadOnly = True
            End If
        End If


        ' The tab key in the name gives each tab's window its own name, e.g. F_AdrTabBank, and
        ' this form is what C_Position loads and saves.
        Dim F_AdrTab = New DevExpress.XtraEditors.XtraForm
        F_AdrTab.Name = "F_AdrTab" & pAdrTab

        F_AdrTab.StartPosition = FormStartPosition.CenterScreen
        F_AdrTab.Icon = System.Drawing.Icon.FromHandle(My.Resources.NG.GetHicon)
        F_AdrTab.MinimizeBox = False

        F_AdrTab.Text = getFormCaption(pIdAdr)
        ' Parameters are complete before the control is built, because each tab control receives
        ' them in its constructor; ID_Item and ActionName carry the item and action from the
        ' caller.
        Dim Param = C_AdrFormParameter.FillParamters(pIdAdr, pReadOnly, AdrKatList.AdrKatTyp)
        Param.ID_Item = pIdItem
        Param.ActionName = pAction
        F_AdrControl = GetAdrTabUserControl(pAdrTab, Param)

        ' On this path the wait form and the lock taken above must be released here, because the
        ' Shown and FormClosing handlers that normally handle them are never attached.
        If F_AdrControl Is Nothing Then
            SplashScreenManager.CloseForm(False)

            If Not pReadOnly Then C_Lock.LockOff("ID_ADR", pIdAdr)
            Return False
        End If

        ' From here the control is used through IAdrTabControls; IdAdr and AdrTab are set before
        ' Run, and Run happens before the control is placed on the form.
        Dim ctrl As IAdrTabControls = F_AdrControl
        ctrl.IdAdr = pIdAdr
        ctrl.AdrTab = pAdrTab
        ctrl.Run()

        ' The form's minimum size is the control's minimum plus 20 in width and 150 in height, so
        ' a 600x400 control gives a 620x550 form.
        F_AdrTab.MinimumSize = New Size(F_AdrControl.MinimumSize.Width + 20, F_AdrControl.MinimumSize.Height + 150)
        F_AdrTab.Controls.Add(F_AdrControl)
        F_AdrControl.Dock = DockStyle.Fill

        ' The wait form closes only after the dialog is shown and its stored position applied, so
        ' it covers the whole build and load time.
        AddHandler F_AdrTab.Shown,
            Sub(s, e)
                C_Position.LoadFormDX(F_AdrTab)
                SplashScreenManager.CloseForm(False)
            End Sub

        ' Closing is decided in two stages: first pending edits, then the control's own Closing
        ' vote.
        AddHandler F_AdrTab.FormClosing,
            Sub(s As Object, e As FormClosingEventArgs)
                If ctrl.IsEditMode Then
                    ' Yes saves, and the window stays open when ActionSave returns 0 or less. No
                    ' discards the edit, but ActionEditCancel is skipped for a new address (pIdAdr
                    ' 0). Cancel keeps the window open.
                    Select Case C_MsgboxMeldung.Show("SI-GL-22") 'Daten abspeichern?
                        Case MsgBoxResult.Yes
                            If Not ctrl.ActionSave > 0 Then 'errore
                                e.Cancel = True
                                Return
                            End If
                        Case MsgBoxResult.No
                            If Not pIdAdr = 0 Then ctrl.ActionEditCancel()
                        Case MsgBoxResult.Cancel
                            e.Cancel = True
                            Return
                    End Select

                End If
                ' Even without pending edits the control can veto closing. The position is saved
                ' only when the close goes ahead.
                If Not CType(F_AdrControl, IAdrTabControls).Closing Then
                    e.Cancel = True
                    Return
                End If

                C_Position.SaveFormDX(F_AdrTab)

            End Sub

        ' ShowDialog blocks until the FormClosing handler lets the form close.
        F_AdrTab.ShowDialog()

        ' IsChanged is read before Dispose, because disposing the form also disposes the control
        ' it contains.
        Dim changed = CType(F_AdrControl, IAdrTabControls).IsChanged

        F_AdrTab.Dispose()

        ' The lock is released only when this call holds it. The returned flag tells the caller
        ' whether data changed.
        If Not pReadOnly Then C_Lock.LockOff("ID_ADR", pIdAdr)

        Return changed

    End Function

    ''' <summary>
    ''' Maps a tab key or older xtp page name to a new control built with pParam. The TabAdr names,
    ''' and any name not listed, get the main address control ucAdrTab.
    ''' </summary>
    Public Shared Function GetAdrTabUserControl(pAdrTab As String, pParam As C_AdrFormParameter) As DevExpress.XtraEditors.XtraUserControl
        Dim F_AdrControl As DevExpress.XtraEditors.XtraUserControl = Nothing
        Select Case pAdrTab
            Case TabAdr, "Adr1", "xtpAdresse", "xtpAdresse1", "xtpAdress2", "xtpAdresse3"
                F_AdrControl = New ucAdrTab(pParam)

            Case TabAnspr, "xtpAnsprech"
                F_AdrControl = New ucAdrTabAnsprech(pParam)

            Case TabZuAdr, "xtpZugeordAdr"
                F_AdrControl = New ucAdrTabZugeordAdr(pParam)

            Case TabBank, "xtpBank"
                F_AdrControl = New ucAdrTabBank(pParam)

            Case TabKategorie, "xtpKategorie"
                F_AdrControl = New ucAdrTabKategorie(pParam)

            Case TabWB, "xtpWaldb"
                F_AdrControl = New ucAdrTabWaldb(pParam)

            Case TabZert, "xtpZert"
                F_AdrControl = New ucAdrTabZert(pParam)

            Case TabBeitrag, "xtpBeitrage"
                F_AdrControl = New ucAdrTabBeitrage(pParam)

            Case TabGebuhren, "xtpGebuhren"
                F_AdrControl = New ucAdrTabGebuhren(pParam)

            Case TabJournal, "xtpJournal"
                F_AdrControl = New ucAdrTabJournal(pParam)

            Case TabDokumente, "xtpDokumente"
                F_AdrControl = New ucAdrTabDokumente(pParam)

            Case TabBeleg, "xtpBelege"
                F_AdrControl = New ucAdrTabBelege(pParam)

            Case TabGemarkung, "xtpGemarkung"
                F_AdrControl = New ucAdrTabGemarkung(pParam)

            Case TabQuasator, "xtpQuasator"
                F_AdrControl = New ucAdrTabQuasator(pParam)

            Case TabLohn, "xtpLohn"
                F_AdrControl = New ucAdrTabLohn(pParam)

            Case TabLager, "xtpLagerplatz"
                F_AdrControl = New ucAdrTabLagerplatz(pParam)

            Case TabFHPmail, "xtpFHPmail"
                F_AdrControl = New ucAdrTabFHPmail(pParam)

            Case TabFoerderung, "xtpFoerderung"
                F_AdrControl = New ucAdrTabFoerderung(pParam)
            Case TabEUDR, "xtpEUDR"
                F_AdrControl = New ucAdrTabEUDR(pParam)


            Case Else
                F_AdrControl = New ucAdrTab(pParam)
        End Select
        Return F_AdrControl
    End Function


    ''' <summary>
    ''' Opens a mail to the stored e-mail of the address or, when pGV is given, of the focused grid
    ''' row's record. pID starts as pIdAdr and is replaced by the row's ID column.
    ''' </summary>
    Public Shared Sub RunAdrEmail(pIdAdr As Integer, pAdrTab As String, pGV As GridView)

        Dim pID As Integer = pIdAdr
        Dim Value As String = ""
        If Not pGV Is Nothing Then
            ' A negative handle means no data row is focused, for example a group row or an empty
            ' grid, so the user is asked to select one.
            If pGV.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Exclamation)
                Exit Sub
            End If
            pID = pGV.GetFocusedRowCellValue("ID")

        End If

        ' Both contact tabs read ADR_ANSPRECH but join opposite sides: TabAnspr takes the mail of
        ' the linked person (ID_ADR_ANSPP), and TabZuAdr takes the mail of the address that owns
        ' the link (ID_ADR).
        Select Case pAdrTab
            Case TabAnspr, "xtpAnsprech"
                ' The ID is appended after a literal 0, so ID 42 becomes 042 in the SQL text. A
                ' missing row leaves Value empty.
                Dim DT_Result = C_Data.Table("SELECT ADR_ANSPRECH.ID,ADR_ANSPP.EMAIL
                                    FROM ADR_ANSPRECH
                                    LEFT JOIN ADR ADR_ANSPP ON ADR_ANSPP.ID = ADR_ANSPRECH.ID_ADR_ANSPP 
                                    WHERE ADR_ANSPRECH.ID = 0" & pID)
                If DT_Result.Rows.Count > 0 Then Value = DT_Result.Rows(0).Item("EMAIL").ToString()
                DT_Result = Nothing

            Case TabZuAdr, "xtpZugeordAdr"
                Dim DT_Result = C_Data.Table("SELECT ADR_ANSPRECH.ID,ADR_ANSPP.EMAIL
                                    FROM ADR_ANSPRECH
                                    LEFT JOIN ADR ADR_ANSPP ON ADR_ANSPP.ID = ADR_ANSPRECH.ID_ADR 
                                    WHERE ADR_ANSPRECH.ID = 0" & pID)
                If DT_Result.Rows.Count > 0 Then Value = DT_Result.Rows(0).Item("EMAIL").ToString()
                DT_Result = Nothing

            Case Else
                Dim DT_Result = C_Data.Table("SELECT ADR.ID,ADR.EMAIL
                                    FROM ADR
                                    WHERE ADR.ID = 0" & pID)
                If DT_Result.Rows.Count > 0 Then Value = DT_Result.Rows(0).Item("EMAIL").ToString()
                DT_Result = Nothing

        End Select
        ' No row, or a blank or NULL EMAIL, ends here with FE-AD-05 before any validation.
        If Value = "" Then
            C_MssgBox.Meldung("FE-AD-05", ucMssgBoxTyp.Exclamation)
            Exit Sub
        End If


        Dim outError As String = ""
        ' ValidEmailAddress returns the address to use and reports problems through outError. Only
        ' an empty outError opens the mail; otherwise the error text is placed between braces in
        ' message FE-AD-04.
        Value = C_MailChecking.ValidEmailAddress(Value, outError)
        If outError = "" Then
            ' The mail context key contains the tab, e.g. ADR_Bank_EMAIL, and is tied to pIdAdr
            ' even when the mail address came from a grid row.
            Dim eMail As New c_eMail(pIdAdr, "ADR_" & pAdrTab & "_EMAIL")
            eMail.ShowEmail("", Value)

        Else
            C_MssgBox.Meldung("FE-AD-04{" & outError & "}", ucMssgBoxTyp.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Shows detail info for the record behind the tab. This is the focused grid row's ID together
    ''' with the table that tab edits, or else the address itself.
    ''' </summary>
    Public Shared Sub RunAdrInfo(pIdAdr As Integer, pAdrTab As String, pGV As GridView)


        Dim pID As Integer = pIdAdr
        If Not pGV Is Nothing Then
            If pGV.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Exclamation, "", "")
                Exit Sub
            End If
            pID = pGV.GetFocusedRowCellValue("ID")

        End If
        Dim F_DetailInfo As New F_DetailInfo

        Select Case pAdrTab
            Case TabAnspr, "xtpAnsprech"
                ' Both contact tabs list rows of ADR_ANSPRECH, so their info comes from the same
                ' table.
                F_DetailInfo.Run(pID, "ADR_ANSPRECH")
            Case TabZuAdr, "xtpZugeordAdr"
                F_DetailInfo.Run(pID, "ADR_ANSPRECH")
            Case TabBank, "xtpBank"
                F_DetailInfo.Run(pID, "ADR_BANK")
            Case TabWB, "xtpWaldb"
                F_DetailInfo.Run(pID, "ADR_WB")
            Case TabZert, "xtpZert"
                F_DetailInfo.Run(pID, "ADR_ZERT")
            Case TabBeitrag, "xtpBeitrage"
                F_DetailInfo.Run(pID, "ADR_BEITRAEGE")

            Case TabGebuhren, "xtpGebuhren"
                F_DetailInfo.Run(pID, "ADR_GEBUHREN_FBG")

            Case TabJournal, "xtpJournal"
                F_DetailInfo.Run(pID, "ADR_JOURNAL")

            Case TabDokumente, "xtpDokumente"
                F_DetailInfo.Run(pID, "ADR_DOKUMENTE")

            Case TabGemarkung, "xtpGemarkung"
                F_DetailInfo.Run(pID, "ADR_GEM")
            Case TabQuasator, "xtpQuasator"
                F_DetailInfo.Run(pID, "ADR_WALD")
            Case TabLohn, "xtpLohn"
                F_DetailInfo.Run(pID, "ADR_LOHN")
            Case TabFHPmail, "xtpFHPmail"
                F_DetailInfo.Run(pID, "ADR_FHPMAIL")
            Case TabLager, "xtpLagerplatz"
                F_DetailInfo.Run(pID, "ADR_LAGERPLATZ")
            Case TabFoerderung, "xtpFoerderung"
                F_DetailInfo.Run(pID, "ADR_FOERDER")
            Case TabEUDR, "xtpEUDR"
                ' The EUDR tab reads EUDR_KOPF, the only table here not named ADR or ADR_.
                F_DetailInfo.Run(pID, "EUDR_KOPF")
            ' The default branch uses pIdAdr with table ADR, so for TabAdr and unknown tabs a
            ' focused row in pGV does not change the record shown.
            Case Else
                F_DetailInfo.Run(pIdAdr, "ADR")
        End Select

        F_DetailInfo.Dispose()

    End Sub

    ''' <summary>
    ''' Runs a custom add-on action registered for form F_Adresse. The address ID is passed as a
    ''' string together with pTag and the optional grid.
    ''' </summary>
    Public Shared Function ExecuteCustomAddon(mainForm As System.Windows.Forms.Control, pIdAdr As Integer, pTag As String, pAction As String, Optional pGV As GridView = Nothing) As Boolean
        Dim FromAction = New C_FormAction(mainForm)
        Return FromAction.ExecuteCustomAddOn("F_Adresse", pAction,
                                             FormActionParameter.FillParamters(pTag, CStr(pIdAdr), pGV))


    End Function
    ''' <summary>
    ''' Asks the stored procedure cust_wfp_ADR_BEARBEITEN_PRUF whether editing may start for this
    ''' address, user, ACL and tab. Non-blank text in the first cell of the first row blocks editing
    ''' and is shown inside FE-SP-01; no rows or a blank cell allow it.
    ''' </summary>
    Public Shared Function RunCustBearbeitenPruf(pIdAdr As Integer, pAdrTab As String) As Boolean
        Dim DT_Result As DataTable
        Dim ProName = "cust_wfp_ADR_BEARBEITEN_PRUF"

        ' VB array bounds are inclusive, so p(3) holds the four parameters 0 to 3.
        Dim p(3) As Microsoft.Data.SqlClient.SqlParameter

        p(0) = C_Data.ParBindInt32("pID_ADR", pIdAdr)
        p(1) = C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)
        p(2) = C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)
        ' The tab key is upper-cased, e.g. Bank becomes BANK, and bound as nvarchar of length 12.
        p(3) = C_Data.ParBindNVarCh("pAdrTab", 12, pAdrTab.ToUpper)

        DT_Result = C_Data.Table(ProName, p)
        If DT_Result.Rows.Count > 0 Then
            If DT_Result.Columns.Count > 0 AndAlso Trim(DT_Result.Rows(0).Item(0).ToString) <> "" Then
                C_MssgBox.Meldung("FE-SP-01{" & Trim(DT_Result.Rows(0).Item(0).ToString) & "}", ucMssgBoxTyp.Exclamation)

                Return False

            End If

        End If
        DT_Result = Nothing

        Return True

    End Function


    ''' <summary>
    ''' Runs cust_wfp_ADR_PRUF before saving and returns whether saving may continue. The shape of
    ''' the result picks the mode: one column is a plain note, while two or more columns hold a type
    ''' in column 0 and a text in column 1.
    ''' </summary>
    Public Shared Function RunCustSpeichernPruf(pIdAdr As Integer, pAdrTab As String) As Boolean
        Dim PruflistOK As Boolean = True

        Dim DT_Result As DataTable
        Dim ProName = "cust_wfp_ADR_PRUF"
        Dim p(3) As Microsoft.Data.SqlClient.SqlParameter

        p(0) = C_Data.ParBindInt32("pID_ADR", pIdAdr)
        p(1) = C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User)
        p(2) = C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)
        p(3) = C_Data.ParBindNVarCh("pAdrTab", 12, pAdrTab.ToUpper)

        DT_Result = C_Data.Table(ProName, p)

        If DT_Result.Rows.Count <> 0 Then
            ' With fewer than two columns, a non-blank first cell is shown only as information
            ' (IN-SP-01), and saving continues in every case.
            If DT_Result.Columns.Count < 2 Then
                If DT_Result.Rows(0).Item(0).ToString.Trim <> "" Then
                    C_MssgBox.Meldung("IN-SP-01{" & DT_Result.Rows(0).Item(0).ToString() & "}", ucMssgBoxTyp.Information)
                End If
                Return PruflistOK
            End If

            Dim msgType As String = DT_Result.Rows(0).Item(0).ToString()

            ' A blank text column is replaced by a line naming the procedure and each parameter
            ' value, so the user still sees which call produced the empty message.
            Dim msgText As String = If(Trim(DT_Result.Rows(0).Item(1).ToString()) = "", "leer sp ( cust_wfp_ADR_PRUF pID_ADR =" & pIdAdr & ", pID_USERS=" & C_SharedData.ID_User & ", pID_ACL=" & C_SharedData.ID_ACL & ",pAdrTab=" & pAdrTab.ToUpper & " )", DT_Result.Rows(0).Item(1).ToString())


            ' INFO informs and continues, FEHLER stops, and SICHER continues only on Yes. Any
            ' other type continues without a message. Example: a row (SICHER, text) answered with
            ' No gives False.
            Select Case msgType
                Case "INFO"
                    C_MssgBox.ucMssgBox(msgText, ucMssgBoxTyp.Information)
                Case "FEHLER"
                    C_MssgBox.ucMssgBox(msgText, ucMssgBoxTyp.Exclamation)
                    PruflistOK = False
                Case "SICHER"
                    PruflistOK = C_MssgBox.ucMssgBox(msgText, ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes
                Case Else
            End Select
        End If


        Return PruflistOK
    End Function

    ''' <summary>
    ''' Returns True when the address has no row in ADR_KAT, meaning no category is assigned.
    ''' </summary>
    Public Shared Function ChecAdrKategories(pIdAdr As Integer) As Boolean
        Dim DT_Result = C_Data.Table("SELECT ID FROM ADR_KAT WHERE ID_ADR =0" & pIdAdr)
        ChecAdrKategories = DT_Result.Rows.Count = 0
        DT_Result = Nothing


    End Function


    ''' <summary>
    ''' Reads the stored number and owning ACL of the address and checks them with the
    ''' three-argument overload. A missing address leaves pNummer empty and pIdAcl at 0.
    ''' </summary>
    Public Shared Function CheckUniqueAdrNummer(pIdAdr As Integer) As Boolean

        Dim pIdAcl As Integer = 0
        Dim pNummer As String = ""
        Dim DT_Result = C_Data.Table("SELECT NUMMER, ID_ACL_ORG FROM ADR WHERE ID=0" & pIdAdr)
        If DT_Result.Rows.Count > 0 Then
            ' A NULL ID_ACL_ORG reads as empty text, and the 0 prefix turns that into 0 instead of
            ' a conversion error; 7 becomes 07 and converts to 7.
            pIdAcl = CInt("0" & DT_Result.Rows(0).Item("ID_ACL_ORG").ToString())
            pNummer = DT_Result.Rows(0).Item("NUMMER").ToString()
        End If
        DT_Result = Nothing

        Return CheckUniqueAdrNummer(pIdAdr, pIdAcl, pNummer)


    End Function

    ''' <summary>
    ''' Counts other addresses with the same NUMMER and returns that count as Boolean: 0 becomes
    ''' False and any other count True, so True means the number is already used elsewhere. For
    ''' pIdAdr 0 no row is excluded; otherwise the address itself is left out of the count.
    ''' </summary>
    Public Shared Function CheckUniqueAdrNummer(pIdAdr As Integer, pIdAcl As Integer, pNummer As String) As Boolean

        ' Single quotes in the number are doubled, so O'B is searched as 'O''B'.
        Dim SqlLog As String = "SELECT COUNT(ADR.ID) AS POCET " &
                                " FROM ADR " &
                                " WHERE ADR.NUMMER ='" & Replace(pNummer, "'", "''") & "'" & If(pIdAdr = 0, "", " AND ADR.ID <> 0" & pIdAdr)

        ' With option ADRNR_EINDEUTIG_ACL set to 1, the text returned by C_Selection.ACL for the
        ' address's ACL is appended to the WHERE condition.
        If C_Optionen.GetNumber("ADRNR_EINDEUTIG_ACL") = 1 Then
            SqlLog = SqlLog & C_Selection.ACL("ADR", CInt("0" & pIdAcl))
        End If

        'Pruefen ob die ADR.NUMMER schon vorhanden ist
        Dim DTV_ADRnummer = C_Data.Table(SqlLog)
        CheckUniqueAdrNummer = DTV_ADRnummer.Rows(0).Item("POCET")

    End Function

    Public Shared Function CheckUID(pParetnFrm As Control, pAdrID As Integer, pUIdNummer As String) As Boolean
        CheckUID = True
    End Function

    Private Shared Function GetAdrMandantID(ID_Adr As Integer) As List(Of Integer)

        Dim retOwnerIdAdr = New List(Of Integer)()
        Dim dt_AdrMandant = C_Data.Table("SELECT ADR_ACL_MANDANT.ID ID_ADR " &
            "  FROM " &
            " ( select 0" & ID_Adr & " as ID) M " &
            "  LEFT JOIN ADR ADR_ACL_MANDANT ON ADR_ACL_MANDANT.ID  = " &
            "(SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR  " &
            "  FROM " &
            " ADR EK " &
            "  LEFT JOIN ACL ON ISNULL(EK.ID_ACL_ORG,EK.ID_ACL) =ACL.ID " &
            " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
            " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
            " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
            " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
            " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
            " WHERE EK.ID = M.ID) ")

        For i As Integer = 0 To dt_AdrMandant.Rows.Count - 1
            If Not IsDBNull(dt_AdrMandant.Rows(i).Item("ID_ADR")) Then
                retOwnerIdAdr.Add(CInt(dt_AdrMandant.Rows(i).Item("ID_ADR")))
            End If
        Next


        Return retOwnerIdAdr.Distinct.ToList
    End Function
    Private Shared Function GetAclMandantId() As Integer
        Dim retOwnerIdAdr = 0
        Dim dt_AdrMandant = C_Data.Table("SELECT  ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR  " &
            " FROM ACL " &
            " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
            " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
            " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
            " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
            " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
            " WHERE ACL.ID = 0" & C_SharedData.ID_ACL)
        If dt_AdrMandant.Rows.Count > 0 Then
            retOwnerIdAdr = If(IsDBNull(dt_AdrMandant.Rows(0).Item("MANDANT_ID_ADR")), 0, dt_AdrMandant.Rows(0).Item("MANDANT_ID_ADR"))
        End If

        Return retOwnerIdAdr
    End Function

    ''' <summary>
    ''' Fills the report popup of an address ribbon with one entry per print template found, or with
    ''' one default entry per visible button. A clicked item prints through F_R_PrintRibb for IdAdr;
    ''' the report is chosen by the item name prefix and the template path is taken from Tag.
    ''' </summary>
    Public Shared Sub InitReportList(IdAdr As Integer, cRibbon As DevExpress.XtraBars.Ribbon.RibbonControl, pmReport As DevExpress.XtraBars.PopupMenu, bbiRepAdr As DevExpress.XtraBars.BarButtonItem, bbiRepAdrJournal As DevExpress.XtraBars.BarButtonItem)

        Dim cReportPopupClick =
            Sub(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
                Dim p_RATT = New F_R_PrintRibb
                Dim pReportPath As String = e.Item.Tag
                Dim Item_Name As String = e.Item.Name.ToUpper

                ' Name prefix ADR01 selects Get_R_AdrDemo and ADR02 selects Get_R_Adr02. Default
                ' entries carry an empty Tag as their path.
                If Item_Name.StartsWith("ADR01") Then p_RATT.PrintReport(C_Reports.Get_R_AdrDemo(pReportPath, IdAdr))
                If Item_Name.StartsWith("ADR02") Then p_RATT.PrintReport(C_Reports.Get_R_Adr02(pReportPath, IdAdr))

                p_RATT.ShowDialog()
                p_RATT.Dispose()

            End Sub

        RemoveHandler bbiRepAdr.ItemClick, cReportPopupClick
        AddHandler bbiRepAdr.ItemClick, cReportPopupClick
        ' The journal button is optional; when it is Nothing it gets no handler and no menu
        ' entries.
        If bbiRepAdrJournal IsNot Nothing Then
            RemoveHandler bbiRepAdrJournal.ItemClick, cReportPopupClick
            AddHandler bbiRepAdrJournal.ItemClick, cReportPopupClick
        End If
        ' Adds one popup item per template file. The caption is the file name without extension,
        ' Name is the tag plus the file name, and Tag is the full path. Example: a file
        ' ADR02_Brief with any extension gets caption ADR02_Brief and a Name starting with
        ' ADR02_ADR02_Brief, so the prefix still routes to the ADR02 report.
        Dim addReportMenu =
                Sub(repTag As String, reports As FileInfo(), visib As DevExpress.XtraBars.BarItemVisibility)
                    For Each rFile As FileInfo In reports
                        Dim itemRS = New DevExpress.XtraBars.BarButtonItem(cRibbon.Manager, Left(rFile.Name, rFile.Name.Length - rFile.Extension.Length), 85)
                        itemRS.Name = repTag & "_" & rFile.Name
                        itemRS.Tag = rFile.FullName
                        pmReport.ItemLinks.Add(itemRS)
                        itemRS.Visibility = visib
                        AddHandler itemRS.ItemClick, cReportPopupClick
                    Next

                End Sub
        ' The fallback entry copies the button's caption and visibility and leaves Tag empty. Its
        ' Name is the tag, an underscore and the button's Name, which keeps the routing prefix.
        Dim addReportMenuDefault =
                  Sub(repTag As String, bbiRep As DevExpress.XtraBars.BarButtonItem)
                      Dim itemRS = New DevExpress.XtraBars.BarButtonItem(cRibbon.Manager, bbiRep.Caption, 85)

                      itemRS.Name = repTag & "_" & bbiRep.Name
                      itemRS.Tag = ""
                      pmReport.ItemLinks.Add(itemRS)
                      itemRS.Visibility = bbiRep.Visibility
                      AddHandler itemRS.ItemClick, cReportPopupClick
                  End Sub

        ' The popup is cleared first, so repeated calls rebuild it instead of appending.
        pmReport.ItemLinks.Clear()
        If Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim dirPath As New DirectoryInfo(C_SharedData.PathPrintTempLates)

            ' The journal button pairs with ADR01_* templates and the address button with ADR02_*.
            ' A button contributes only when its visibility is Always, and found templates replace
            ' its default entry rather than adding to it.
            Dim lReport01 As FileInfo() = dirPath.GetFiles("ADR01_*")
            Dim lReport02 As FileInfo() = dirPath.GetFiles("ADR02_*")

            If bbiRepAdrJournal IsNot Nothing AndAlso bbiRepAdrJournal.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                If lReport01.Length > 0 Then
                    addReportMenu("ADR01", lReport01, bbiRepAdrJournal.Visibility)
                Else
                    addReportMenuDefault("ADR01", bbiRepAdrJournal)
                End If

            End If
            If bbiRepAdr IsNot Nothing AndAlso bbiRepAdr.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                If lReport02.Length > 0 Then
                    addReportMenu("ADR02", lReport02, bbiRepAdr.Visibility)
                Else
                    addReportMenuDefault("ADR02", bbiRepAdr)
                End If
            End If

        Else
            If bbiRepAdrJournal IsNot Nothing AndAlso bbiRepAdrJournal.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                addReportMenuDefault("ADR01", bbiRepAdrJournal)
            End If
            If bbiRepAdr IsNot Nothing AndAlso bbiRepAdr.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                addReportMenuDefault("ADR02", bbiRepAdr)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Returns ADR.ID_ACL_ORG of the address. It gives 0 when the address is missing or the column
    ''' is NULL, because the 0 prefix turns empty text into 0.
    ''' </summary>
    Public Shared Function getAclOrg_ID(pIdAdr As Integer) As Integer

        Dim returnValue As Integer
        Dim DT_Result As DataTable

        DT_Result = C_Data.Table("SELECT ID_ACL_ORG FROM ADR WHERE ID=0" & pIdAdr)
        If DT_Result.Rows.Count > 0 Then
            returnValue = CInt("0" & DT_Result.Rows(0).Item("ID_ACL_ORG").ToString())
        Else
            DT_Result = Nothing
            returnValue = 0
        End If


        Return returnValue

    End Function

    ''' <summary>
    ''' Focuses the grid row whose ID column displays IdItem, searching from row 0. IdItem 0 leaves
    ''' focus unchanged, and so does Integer.MinValue, which LocateByDisplayText returns when
    ''' nothing matches.
    ''' </summary>
    Public Shared Sub SetGridRowFocus(IdItem As Integer, gv As GridView)
        Dim gvRow As Integer
        If Not IdItem = 0 Then
            gvRow = gv.LocateByDisplayText(gvRow, gv.Columns("ID"), IdItem)
            If Not gvRow = Integer.MinValue Then gv.FocusedRowHandle = gvRow
        End If
    End Sub

    ''' <summary>
    ''' Builds a window caption of the form Label: NAME VORNAME (NUMMER - KURZBEZEICHNUNG). Label is
    ''' the LANG of the allowed category whose TYP equals pAdrCategorie, or localized text 295 when
    ''' none matches. A missing address leaves only the label.
    ''' </summary>
    Public Shared Function getFormCaption(pIdAdr As Integer,
                                          Optional pAdrCategorie As String = "") As String
        Dim returnValue = ""

        Dim locCol As Collection = C_Loc.LoadColString(1, "295", "")
        Dim DT_Result As DataTable
        DT_Result = C_Data.Table("SELECT T_KAT_ADRESS.LANG FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.UNZULASSIG = 0 " &
                                 " AND T_KAT_ADRESS.TYP= '" & Replace(pAdrCategorie, "'", "''") & "'")
        If DT_Result.Rows.Count = 0 Then
            returnValue = locCol("295") ' "ADRESSE:"
        Else
            returnValue = DT_Result.Rows(0).Item(0).ToString

        End If
        DT_Result = Nothing

        DT_Result = C_Data.Table("SELECT ADR.NUMMER, ADR.NAME, ADR.VORNAME, ADR.KURZBEZEICHNUNG " &
                                 "FROM ADR WHERE ID =0" & pIdAdr)
        If DT_Result.Rows.Count > 0 Then
            returnValue = returnValue & ": " & DT_Result.Rows(0).Item("NAME").ToString & " " & DT_Result.Rows(0).Item("VORNAME").ToString &
                    " (" & DT_Result.Rows(0).Item("NUMMER").ToString & " - " & DT_Result.Rows(0).Item("KURZBEZEICHNUNG").ToString & ")"

        End If
        DT_Result = Nothing


        Return returnValue
    End Function

    ''' <summary>
    ''' Refreshes the required-field marks on pControl for the address categories. A new address (ID
    ''' 0) uses pAdrCategorie alone, and a saved one uses every assigned category type. Example:
    ''' types WB and FBG give 'ADR_WB','ADR_FBG', passed as ADR:'ADR_WB','ADR_FBG'. A saved address
    ''' without categories triggers no refresh.
    ''' </summary>
    Public Shared Sub RefreshEingabePlicht(pIdAdr As Integer, pAdrCategorie As String, pControl As DevExpress.XtraEditors.XtraUserControl)
        Dim sqlWhere = ""
        If pIdAdr = 0 Then
            sqlWhere = "'ADR_" & pAdrCategorie & "'"
        Else
            Dim dtv_Adr_kat = C_Data.Table("SELECT T_KAT_ADRESS.TYP FROM ADR_KAT INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS WHERE ADR_KAT.ID_ADR = " & pIdAdr)
            For i As Integer = 0 To dtv_Adr_kat.Rows.Count - 1
                sqlWhere = sqlWhere & If(sqlWhere = "", "", ",") & "'ADR_" & dtv_Adr_kat.Rows(i).Item(0).ToString & "'"
            Next
            dtv_Adr_kat = Nothing

        End If


        If Not sqlWhere = "" Then
            C_Controls.RefreshEingabePlicht(pControl.Controls, "ADR:" & sqlWhere)
        End If

    End Sub


    ''' <summary>
    ''' IDsAdr is a comma-separated ID list. Addresses with at least one journal entry flagged
    ''' IST_ERINNERUNG are collected once each through GROUP BY and shown in F_AdresseErinnerung.
    ''' The method returns True only when that window was shown.
    ''' </summary>
    Public Shared Function ShowErinnerung(IDsAdr As String) As Boolean
        Dim UID_Adr_Erinnering As String = ""
        Dim dtv_AdrJourErinnerung As DataTable
        ' The list follows a literal 0, so 12,15 becomes IN (012,15) and an empty list becomes IN
        ' (0).
        dtv_AdrJourErinnerung = C_Data.Table(" SELECT  ADR_JOURNAL.ID_ADR FROM ADR_JOURNAL " &
              "WHERE  ADR_JOURNAL.IST_ERINNERUNG =1 AND " &
              " ADR_JOURNAL.ID_ADR in (0" & Trim(IDsAdr) & ") GROUP BY ADR_JOURNAL.ID_ADR ")

        If dtv_AdrJourErinnerung.Rows.Count = 0 Then
            Return False
        End If

        For i As Integer = 0 To dtv_AdrJourErinnerung.Rows.Count - 1
            UID_Adr_Erinnering = UID_Adr_Erinnering & If(UID_Adr_Erinnering = "", "", ",") & dtv_AdrJourErinnerung.Rows(i).Item("ID_ADR").ToString
        Next
        dtv_AdrJourErinnerung = Nothing

        Dim OpenForm = New F_AdresseErinnerung
        OpenForm.Run(UID_Adr_Erinnering)
        OpenForm.Dispose()

        Return True

    End Function


#Region "JalveviaVersand.Profil "

    ''' <summary>
    ''' Applies a shipping-profile model to the addresses in strWhereAdr, a comma-separated ID list
    ''' placed inside IN (...). The model is JSON in MODELS.MODEL whose RELATION contains
    ''' ADR_FHPVERSAND. Returns False when no model text exists or parsing fails, and True
    ''' otherwise, even when the model holds neither known table.
    ''' </summary>
    Public Shared Function JalveviaVersandProfillSet(pModelVersandID As Integer, strWhereAdr As String) As Boolean

        Dim VersandProfil As String = ""
        Dim dt_Result = C_Data.Table("SELECT MODELS.MODEL FROM MODELS WHERE MODELS.RELATION LIKE '%ADR_FHPVERSAND%' AND MODELS.ID = " & pModelVersandID)
        If dt_Result.Rows.Count > 0 Then
            If dt_Result.Rows(0).Item("MODEL").ToString <> "" Then
                VersandProfil = dt_Result.Rows(0).Item("MODEL").ToString
            End If
        End If
        dt_Result = Nothing

        If VersandProfil = "" Then
            Return False
        End If

        Dim DsModel As DataSet = Nothing
        Try
            ' Json.NET reads the text as a DataSet, so it must map table names to arrays of row
            ' objects; a parse error is shown and ends the call.
            DsModel = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataSet)(VersandProfil)
        Catch ex As Exception
            C_MssgBox.ucMssgBox("JALVEVIA-Versandprofile Model" & vbNewLine & ex.Message, ucMssgBoxTyp.Exclamation, "", "")

            Return False
        End Try
        If DsModel Is Nothing Then
            Return False
        End If

        'Set ADR_FHPDATLOG_STATUS_MEDIA

        If DsModel.Tables.Contains("ADR_FHPDATLOG_STATUS_MEDIA") Then

            ' The type table drives the rows. Each row of T_JALVEVIA_DATLOG_TYP gets one entry,
            ' with its value columns taken from the model row of the same ID or left NULL when the
            ' model has none.
            Dim dt As DataTable = C_Data.Table("SELECT T_JALVEVIA_DATLOG_TYP.ID AS  ID_T_JALVEVIA_DATLOG_TYP, CONVERT(NVARCHAR(100), NULL) STATUS_ID, CONVERT(NVARCHAR(100), NULL) STATUS_ID_EMPFANG , CONVERT(NVARCHAR(100), NULL) MEDIENTYP FROM T_JALVEVIA_DATLOG_TYP ")
            Dim listSql As New List(Of String)
            For i As Integer = 0 To dt.Rows.Count - 1

                Dim uIDT_JALVEVIA_DATLOG_TYP = dt.Rows(i).Item("ID_T_JALVEVIA_DATLOG_TYP").ToString

                Dim rowV As DataRow = DsModel.Tables("ADR_FHPDATLOG_STATUS_MEDIA").AsEnumerable().Select(Function(d) d).Where(Function(w) w.Field(Of Object)("ID_T_JALVEVIA_DATLOG_TYP").ToString() = uIDT_JALVEVIA_DATLOG_TYP).FirstOrDefault
                If Not rowV Is Nothing Then
                    dt.Rows(i).Item("STATUS_ID") = rowV("STATUS_ID")
                    ' STATUS_ID_EMPFANG is optional in the model. When that column is absent,
                    ' empty text is stored, and the SQL built below writes it as NULL.
                    dt.Rows(i).Item("STATUS_ID_EMPFANG") = If(rowV.Table.Columns.Contains("STATUS_ID_EMPFANG"), rowV("STATUS_ID_EMPFANG"), "")
                    dt.Rows(i).Item("MEDIENTYP") = rowV("MEDIENTYP")
                End If
                ' Each type becomes a one-row SELECT of literal values, with empty text written as
                ' NULL and quotes doubled. These are joined with UNION ALL into an inline table.
                Dim strSql As String = "SELECT " & dt.Rows(i).Item("ID_T_JALVEVIA_DATLOG_TYP").ToString & " ID_T_JALVEVIA_DATLOG_TYP," &
                                                    If(dt.Rows(i).Item("STATUS_ID").ToString = "", "NULL", "'" & Replace(dt.Rows(i).Item("STATUS_ID").ToString, "'", "''") & "'") & " STATUS_ID," &
                                                    If(dt.Rows(i).Item("STATUS_ID_EMPFANG").ToString = "", "NULL", "'" & Replace(dt.Rows(i).Item("STATUS_ID_EMPFANG").ToString, "'", "''") & "'") & " STATUS_ID_EMPFANG," &
                                                    If(dt.Rows(i).Item("MEDIENTYP").ToString = "", "NULL", "'" & Replace(dt.Rows(i).Item("MEDIENTYP").ToString, "'", "''") & "'") & " MEDIENTYP"
                listSql.Add(strSql)
            Next

            ' ON 1=1 cross-joins each selected address with each type row, so 2 addresses and 3
            ' types give 6 source rows.
            Dim SqlSelect As String = "SELECT ADR.ID ID_ADR, D.ID_T_JALVEVIA_DATLOG_TYP, D.STATUS_ID, D.STATUS_ID_EMPFANG , D.MEDIENTYP " &
                                        " FROM ADR " &
                                        " LEFT JOIN (" & String.Join(" UNION ALL ", listSql.ToList) & ") D ON 1=1 " &
                                        " WHERE ADR.ID IN ( " & strWhereAdr & " )"


            ' The CTE limits the MERGE target to rows of the selected addresses, so NOT MATCHED BY
            ' SOURCE deletes only their stale rows and leaves other addresses untouched. Missing
            ' address/type pairs are inserted and existing ones overwritten.
            C_Data.ExecuteSQL(" WITH T AS ( SELECT  AF.ID_ADR,AF.ID_T_JALVEVIA_DATLOG_TYP,AF.STATUS_ID, AF.STATUS_ID_EMPFANG, AF.MEDIENTYP " &
                              " FROM ADR_FHPDATLOG_STATUS_MEDIA  AF " &
                              " WHERE AF.ID_ADR in ( " & strWhereAdr & ") " &
                              " ) " &
                              " MERGE T AS target USING ( " & SqlSelect & " ) AS Source  " &
                              " ON (target.ID_ADR = Source.ID_ADR AND target.ID_T_JALVEVIA_DATLOG_TYP = Source.ID_T_JALVEVIA_DATLOG_TYP ) " &
                              " WHEN NOT MATCHED BY target THEN " &
                              " INSERT ( ID_ADR,ID_T_JALVEVIA_DATLOG_TYP, STATUS_ID, STATUS_ID_EMPFANG, MEDIENTYP ) " &
                              "VALUES ( ID_ADR,ID_T_JALVEVIA_DATLOG_TYP, STATUS_ID, STATUS_ID_EMPFANG ,MEDIENTYP   ) " &
                              " WHEN MATCHED  THEN " &
                              " UPDATE SET target.STATUS_ID = Source.STATUS_ID, target.STATUS_ID_EMPFANG = Source.STATUS_ID_EMPFANG, target.MEDIENTYP = Source.MEDIENTYP " &
                              " WHEN NOT MATCHED BY Source " &
                              " THEN  " &
                              "  DELETE; " &
                              "")

        End If
        ' The same pattern is applied to field names per address type: each row of
        ' T_JALVEVIA_ADRESS_TYP, FELDNAME from the model or NULL, merged per address and type.
        If DsModel.Tables.Contains("ADR_FHPADRTYP_FELDNAME") Then

            Dim dt As DataTable = C_Data.Table("SELECT T_JALVEVIA_ADRESS_TYP.ID AS  ID_T_JALVEVIA_ADRESS_TYP, CONVERT(NVARCHAR(1000), NULL) FELDNAME FROM T_JALVEVIA_ADRESS_TYP ")
            Dim listSql As New List(Of String)
            For i As Integer = 0 To dt.Rows.Count - 1

                Dim uID_T_JALVEVIA_ADRESS_TYP = dt.Rows(i).Item("ID_T_JALVEVIA_ADRESS_TYP").ToString

                Dim rowV As DataRow = DsModel.Tables("ADR_FHPADRTYP_FELDNAME").AsEnumerable().Select(Function(d) d).Where(Function(w) w.Field(Of Object)("ID_T_JALVEVIA_ADRESS_TYP").ToString() = uID_T_JALVEVIA_ADRESS_TYP).FirstOrDefault
                If Not rowV Is Nothing Then
                    dt.Rows(i).Item("FELDNAME") = rowV("FELDNAME")
                End If
                Dim strSql As String = "SELECT " & dt.Rows(i).Item("ID_T_JALVEVIA_ADRESS_TYP").ToString & " ID_T_JALVEVIA_ADRESS_TYP," &
                                                    If(dt.Rows(i).Item("FELDNAME").ToString = "", "NULL", "'" & Replace(dt.Rows(i).Item("FELDNAME").ToString, "'", "''") & "'") & " FELDNAME "
                listSql.Add(strSql)
            Next

            Dim SqlSelect As String = "SELECT ADR.ID ID_ADR, D.ID_T_JALVEVIA_ADRESS_TYP, D.FELDNAME " &
                                        " FROM ADR " &
                                        " LEFT JOIN (" & String.Join(" UNION ALL ", listSql.ToList) & ") D ON 1=1 " &
                                        " WHERE ADR.ID IN ( " & strWhereAdr & " )"


            C_Data.ExecuteSQL(" WITH T AS ( SELECT  AF.ID_ADR,AF.ID_T_JALVEVIA_ADRESS_TYP,AF.FELDNAME " &
                              " FROM ADR_FHPADRTYP_FELDNAME  AF " &
                              " WHERE AF.ID_ADR in ( " & strWhereAdr & ") " &
                              " ) " &
                              " MERGE T AS target USING ( " & SqlSelect & " ) AS Source  " &
                              " ON (target.ID_ADR = Source.ID_ADR AND target.ID_T_JALVEVIA_ADRESS_TYP = Source.ID_T_JALVEVIA_ADRESS_TYP ) " &
                              " WHEN NOT MATCHED BY target THEN " &
                              " INSERT ( ID_ADR,ID_T_JALVEVIA_ADRESS_TYP, FELDNAME ) " &
                              "VALUES ( ID_ADR,ID_T_JALVEVIA_ADRESS_TYP, FELDNAME  ) " &
                              " WHEN MATCHED  THEN " &
                              " UPDATE SET target.FELDNAME = Source.FELDNAME " &
                              " WHEN NOT MATCHED BY Source " &
                              " THEN  " &
                              "  DELETE; " &
                              "")

        End If

        Return True

    End Function

    ''' <summary>
    ''' Looks up the standard model named ADR_FHPVERSAND_ plus the category, e.g. ADR_FHPVERSAND_WB,
    ''' and applies it to this one address, which becomes a one-element IN list. Returns the model
    ''' ID, or 0 when there is none.
    ''' </summary>
    Public Shared Function JalveviaVersandProfillSetDefault(pIDAdr As Integer, pAdrKat As String) As Integer
        Dim VersandProfilName = "ADR_FHPVERSAND_" & pAdrKat
        Dim VersandProfilID = 0

        Dim dt_Result = C_Data.Table(C_Uni.StandardModel(VersandProfilName))
        If dt_Result.Rows.Count > 0 Then
            VersandProfilID = CInt("0" & dt_Result.Rows(0).Item("ID").ToString)

        End If

        dt_Result = Nothing
        If VersandProfilID > 0 Then
            C_Adr.JalveviaVersandProfillSet(VersandProfilID, pIDAdr)

        End If

        Return VersandProfilID

    End Function

#End Region

    ''' <summary>
    ''' Exports the addresses in SelIDs, a comma-separated ID list, to the Outlook contacts folder.
    ''' The categories OBNEZO and OBNEZO-&lt;category&gt; are created first. Contacts already
    ''' carrying the address GUID in CustomerID are updated, and others are created. Returns False
    ''' for an empty list, or when Outlook or its contacts folder cannot be reached.
    ''' </summary>
    Public Shared Function SyncOutlookContacts(parentForm As Form, SelIDs As String) As Boolean

        If SelIDs = "" Then
            Return False
        End If

        Dim locCol As Collection = C_Loc.LoadColString(0, "205,311", "")


        SplashScreenManager.ShowForm(parentForm, GetType(WaitForm), True, True, False)
        SplashScreenManager.Default.SetWaitFormCaption(locCol("311"))
        SplashScreenManager.Default.SetWaitFormDescription(locCol("205"))

        Dim oApp As Outlook.Application
        Try
            ' If creation fails, an unregistered Outlook.Application ProgID shows FE-GL-17, and
            ' other errors show the full exception text.
            oApp = New Outlook.ApplicationClass
        Catch ex As Exception
            SplashScreenManager.CloseForm(False)
            If Type.GetTypeFromProgID("Outlook.Application") Is Nothing Then
                C_MssgBox.Meldung("FE-GL-17", ucMssgBoxTyp.Exclamation, "", "")
            Else
                C_MssgBox.Meldung("FE-G1-35{" & ex.ToString & "}", ucMssgBoxTyp.Exclamation, "", "")
            End If
            Return False

        End Try

        ' Category names use LANG, or KURZ when LANG is NULL, with the prefix OBNEZO-. Only
        ' categories not flagged UNZULASSIG are created.
        Dim dtCategories As DataTable = C_Data.Table("SELECT 'OBNEZO-'+ ISNULL(T_KAT_ADRESS.LANG,T_KAT_ADRESS.KURZ) KAT_NAME " &
                                                      " FROM T_KAT_ADRESS " &
                                                      " WHERE ISNULL(T_KAT_ADRESS.UNZULASSIG,0) =0 ORDER BY T_KAT_ADRESS.LANG ")

        OutlookAddACategory(oApp, "OBNEZO")
        For i As Integer = 0 To dtCategories.Rows.Count - 1
            OutlookAddACategory(oApp, dtCategories.Rows(i).Item("KAT_NAME").ToString)

        Next
        dtCategories = Nothing

        Dim result As DataTable = Nothing
        ' KAT_ADRESS is built with FOR XML PATH: each assigned category becomes ', OBNEZO-name',
        ' and STUFF removes the first two characters, giving e.g. OBNEZO-A, OBNEZO-B. With no
        ' categories it is NULL and reads as empty text.
        result = C_Data.Table("SELECT ADR.GUID, ADR.ANREDE, ADR.VORNAME, ADR.NAME, ADR.STRASSE, ADR.PLZ, ADR.ORT," &
                                             "ADR.ID_T_NATIONEN, T_NATIONEN.LANG AS T_NATIONEN_LANG," &
                                             "ADR.ID_T_BUNDESLAND, T_BUNDESLAND.LANG AS T_BUNDESLAND_LANG," &
                                             "ADR.BEMERKUNG, ADR.TELEFAX, ADR.EMAIL, ADR.INTERNET, ADR.FIRMA , ADR.TELEFON , " &
                                             "ADR.TELEFON_PRIVAT , ADR.TELEFON_GESCH , ADR.MOBIL , ADR.MOBIL_PRIVAT , ADR.MOBIL_GESCH , " &
                                             "ADR.TECH_EMAIL , ADR.RECHNUNG_EMAIL, ADR.GEBURTSDATUM, ADR.ORTTEIL, ADR.NAMENSZUSATZ, ADR.AKADEMISCHER_TITEL, " &
                                             "STUFF(( Select ', OBNEZO-'+ ISNULL(T_KAT_ADRESS.LANG,T_KAT_ADRESS.KURZ) " &
                                             " FROM T_KAT_ADRESS INNER JOIN ADR_KAT on ADR_KAT.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID " &
                                             " WHERE ADR_KAT.ID_ADR = ADR.ID ORDER BY T_KAT_ADRESS.LANG  For Xml PATH('') ),1,2,'') AS KAT_ADRESS " &
                                             " FROM ADR " &
                                             " LEFT JOIN T_NATIONEN ON ADR.ID_T_NATIONEN = T_NATIONEN.ID " &
                                             "LEFT JOIN T_BUNDESLAND ON ADR.ID_T_BUNDESLAND = T_BUNDESLAND.ID " &
                                             "WHERE ADR.ID IN (" & SelIDs & ")"
        )
        'Local -oApp get active Explorer
        Dim oMapiFolder As Outlook.MAPIFolder = OutlookGetMapiFolder(oApp)
        ' Without a contacts folder the wait form closes and nothing is exported; any error was
        ' already shown inside OutlookGetMapiFolder.
        If oMapiFolder Is Nothing Then
            SplashScreenManager.CloseForm(False)
            Return False
        End If
        Dim itmCol As Outlook.Items = oMapiFolder.Items

        If Not result Is Nothing Then
            For Each r As DataRow In result.Rows

                ' A new contact item is prepared for each row and replaced by an existing one when
                ' found. Each row scans the whole folder, so the work grows with rows times
                ' contacts.
                Dim conI As Outlook.ContactItem = oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olContactItem)

                ' The match tests whether CustomerID contains the GUID text rather than equals it,
                ' and the first match wins.
                For Each itm In itmCol
                    If TypeOf itm Is ContactItem _
                        AndAlso Not itm.CustomerID Is Nothing _
                            AndAlso itm.CustomerID.Contains(r("GUID").ToString) Then
                        'Eintrag existiert
                        conI = itm
                        Exit For

                    End If
                Next
                ' Title joins ANREDE and AKADEMISCHER_TITEL with a comma and skips empty parts:
                ' Herr and Dr. give Herr,Dr., while Dr. alone gives Dr.
                Dim Title = String.Join(",", {r("ANREDE").ToString, r("AKADEMISCHER_TITEL").ToString}.Where(Function(s) Not String.IsNullOrEmpty(s)))
                conI.CustomerID = r("GUID").ToString
                conI.Title = Title
                conI.FirstName = r("VORNAME").ToString
                conI.LastName = r("NAME").ToString
                conI.Suffix = r("NAMENSZUSATZ").ToString
                ' A NULL birth date is written as Nothing.
                conI.Birthday = If(Not IsDBNull(r("GEBURTSDATUM")), r("GEBURTSDATUM"), Nothing)
                With conI
                    .CompanyName = r("FIRMA").ToString
                    .BusinessAddressStreet = r("STRASSE").ToString
                    .BusinessAddressPostalCode = r("PLZ").ToString
                    .BusinessAddressPostOfficeBox = r("ORTTEIL").ToString
                    .BusinessAddressCity = r("ORT").ToString
                    .BusinessAddressCountry = r("T_NATIONEN_LANG").ToString
                    .BusinessAddressState = r("T_BUNDESLAND_LANG").ToString
                    .Body = r("BEMERKUNG").ToString
                    .BusinessTelephoneNumber = r("TELEFON").ToString
                    .Business2TelephoneNumber = r("TELEFON_GESCH").ToString
                    .HomeTelephoneNumber = r("TELEFON_PRIVAT").ToString
                    .BusinessFaxNumber = r("TELEFAX").ToString
                    .MobileTelephoneNumber = r("MOBIL").ToString
                    .Home2TelephoneNumber = r("MOBIL_PRIVAT").ToString
                    .OtherTelephoneNumber = r("MOBIL_GESCH").ToString
                    .Email1Address = r("EMAIL").ToString
                    .Email2Address = r("TECH_EMAIL").ToString
                    .Email3Address = r("RECHNUNG_EMAIL").ToString
                    .BusinessHomePage = r("INTERNET").ToString
                    ' OBNEZO is always set, and the address's own categories follow after a comma
                    ' when it has any.
                    .Categories = "OBNEZO" & If(r("KAT_ADRESS").ToString = "", "", ", ") & r("KAT_ADRESS").ToString
                    .Save()
                End With

            Next
        End If
        oApp = Nothing
        SplashScreenManager.CloseForm(False)

        C_MssgBox.Meldung("IN-GL-20", ucMssgBoxTyp.Information, "", "")

        Return True

    End Function


    ''' <summary>
    ''' Adds categoryName in orange to the session categories when OutlookCategoryExists reports it
    ''' as absent.
    ''' </summary>
    Private Shared Sub OutlookAddACategory(oApp As Outlook.Application, categoryName As String)

        Dim oCats As Outlook.Categories = OutlookGetMapiFolderCategory(oApp)

        If Not OutlookCategoryExists(oApp, categoryName) Then
            oCats.Add(categoryName, Color:=OlCategoryColor.olCategoryColorOrange)


        End If

    End Sub


    ''' <summary>
    ''' Indexing Categories by an unknown name throws; the catch turns that, and any other failure,
    ''' into False.
    ''' </summary>
    Private Shared Function OutlookCategoryExists(oApp As Outlook.Application, categoryName As String) As Boolean
        Try
            Dim oCat As Outlook.Category = OutlookGetMapiFolderCategory(oApp)(categoryName)
            If Not oCat Is Nothing Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the default contacts folder. It goes through the session of the active explorer when
    ''' Outlook has an open window, and otherwise through the MAPI namespace. On any error the
    ''' message is shown and Nothing is returned.
    ''' </summary>
    Private Shared Function OutlookGetMapiFolder(outlookApp As Outlook.Application) As Outlook.MAPIFolder
        Dim retOutlookExplorer As Outlook.MAPIFolder = Nothing

        Try


            If outlookApp.ActiveExplorer Is Nothing Then
                retOutlookExplorer = outlookApp.GetNamespace("MAPI").GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            Else
                retOutlookExplorer = outlookApp.ActiveExplorer.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            End If

        Catch ex As System.Runtime.InteropServices.COMException
            C_MssgBox.ucMssgBox("$Fehler [com] beim Zugriff auf Outlook-Kontakte:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString, ucMssgBoxTyp.Exclamation, "", "")

        Catch ex As Exception
            C_MssgBox.ucMssgBox("$Fehler beim Zugriff auf Outlook-Kontakte:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString, ucMssgBoxTyp.Exclamation, "", "")

        End Try

        Return retOutlookExplorer

    End Function


    ''' <summary>
    ''' Same lookup for the session category list; it returns Nothing after showing any error.
    ''' </summary>
    Private Shared Function OutlookGetMapiFolderCategory(outlookApp As Outlook.Application) As Outlook.Categories
        Dim retOutlookCategories As Outlook.Categories = Nothing

        Try


            If outlookApp.ActiveExplorer Is Nothing Then
                retOutlookCategories = outlookApp.GetNamespace("MAPI").Categories
            Else
                retOutlookCategories = outlookApp.ActiveExplorer.Session.Categories
            End If

        Catch ex As System.Runtime.InteropServices.COMException
            C_MssgBox.ucMssgBox("$Fehler [com] beim Zugriff auf Outlook-Kategorie:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString, ucMssgBoxTyp.Exclamation, "", "")

        Catch ex As Exception
            C_MssgBox.ucMssgBox("$Fehler beim Zugriff auf Outlook-Kategorie:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.ToString, ucMssgBoxTyp.Exclamation, "", "")

        End Try
        Return retOutlookCategories

    End Function
    ''' <summary>
    ''' Offers the phone numbers of the address and starts the system handler for a tel: URI. The
    ''' six phone columns map to fixed IDs 1 to 6 in a UNION ALL list with localized labels, and the
    ''' first filled column in that order becomes the default number.
    ''' </summary>
    Public Shared Sub PhoneCall(pParentFrom As Form, pIdAdr As String)
        Dim locCol As Collection = C_Loc.LoadColString(0, "97,99,992,993,994,995,1231,1232,1233,1234,1235")
        Dim pNumber As String = ""
        Dim SqlSelect As String = ""

        Dim result = C_Data.Table("SELECT KURZBEZEICHNUNG,TELEFON,TELEFON_PRIVAT,TELEFON_GESCH,MOBIL,MOBIL_PRIVAT,MOBIL_GESCH FROM ADR WHERE ID = " & pIdAdr)
        If Not result.Rows(0).Item("TELEFON").ToString = "" Then
            SqlSelect = SqlSelect & If(SqlSelect = "", "", " UNION ALL ") & "SELECT 1 AS ID,'" & Replace(result.Rows(0).Item("TELEFON").ToString, "'", "''") & "' AS NUMMER,'" & Replace(CStr(locCol("97")), "'", "''") & "' AS LANG"
            If pNumber = "" Then pNumber = result.Rows(0).Item("TELEFON").ToString
        End If
        If Not result.Rows(0).Item("TELEFON_PRIVAT").ToString = "" Then
            SqlSelect = SqlSelect & If(SqlSelect = "", "", " UNION ALL ") & "SELECT 2 AS ID,'" & Replace(result.Rows(0).Item("TELEFON_PRIVAT").ToString, "'", "''") & "' AS NUMMER,'" & Replace(CStr(locCol("992")), "'", "''") & "' AS LANG"
            If pNumber = "" Then pNumber = result.Rows(0).Item("TELEFON_PRIVAT").ToString
        End If
        If Not result.Rows(0).Item("TELEFON_GESCH").ToString = "" Then
            SqlSelect = SqlSelect & If(SqlSelect = "", "", " UNION ALL ") & "SELECT 3 AS ID,'" & Replace(result.Rows(0).Item("TELEFON_GESCH").ToString, "'", "''") & "' AS NUMMER,'" & Replace(CStr(locCol("993")), "'", "''") & "' AS LANG"
            If pNumber = "" Then pNumber = result.Rows(0).Item("TELEFON_GESCH").ToString
        End If

        If Not result.Rows(0).Item("MOBIL").ToString = "" Then
            SqlSelect = SqlSelect & If(SqlSelect = "", "", " UNION ALL ") & "SELECT 4 AS ID,'" & Replace(result.Rows(0).Item("MOBIL").ToString, "'", "''") & "' AS NUMMER,'" & Replace(CStr(locCol("99")), "'", "''") & "' AS LANG"
            If pNumber = "" Then pNumber = result.Rows(0).Item("MOBIL").ToString
        End If
        If Not result.Rows(0).Item("MOBIL_PRIVAT").ToString = "" Then
            SqlSelect = SqlSelect & If(SqlSelect = "", "", " UNION ALL ") & "SELECT 5 AS ID,'" & Replace(result.Rows(0).Item("MOBIL_PRIVAT").ToString, "'", "''") & "' AS NUMMER,'" & Replace(CStr(locCol("994")), "'", "''") & "' AS LANG"
            If pNumber = "" Then pNumber = result.Rows(0).Item("MOBIL_PRIVAT").ToString
        End If
        If Not result.Rows(0).Item("MOBIL_GESCH").ToString = "" Then
            SqlSelect = SqlSelect &
                        If(SqlSelect = "", "", " UNION ALL ") & "SELECT 6 AS ID,'" & Replace(result.Rows(0).Item("MOBIL_GESCH").ToString, "'", "''") & "' AS NUMMER,'" & Replace(CStr(locCol("995")), "'", "''") & "' AS LANG"
            If pNumber = "" Then pNumber = result.Rows(0).Item("MOBIL_GESCH").ToString
        End If
        result = Nothing

        ' With no number at all, FE-GL-35 carries localized text 1231 and nothing is dialed.
        If SqlSelect = "" Then
            C_MssgBox.Meldung("FE-GL-35{" & locCol("1231") & "}", ucMssgBoxTyp.Exclamation)
            Exit Sub
        End If

        Dim pSelectValue As Integer = 0
        ' GridHelp offers the SqlSelect list, and nothing is dialed unless it returns True. A
        ' selected ID above 0 replaces the default; otherwise the default is dialed. Example: with
        ' only TELEFON_PRIVAT and MOBIL filled, the IDs are 2 and 4 and the default is
        ' TELEFON_PRIVAT; picking 4 dials MOBIL.
        If C_Position.GridHelp(pParentFrom, "", pSelectValue, SqlSelect) Then

            If pSelectValue > 0 Then

                ' The same literal SELECT is run again to map the chosen ID back to its number, so
                ' the IDs match those shown in the list.
                Dim dtResult = C_Data.Table(SqlSelect)

                For i As Integer = 0 To dtResult.Rows.Count - 1
                    If dtResult.Rows(i).Item("ID") = pSelectValue Then
                        pNumber = dtResult.Rows(i).Item("NUMMER").ToString
                        Exit For
                    End If
                Next
                dtResult = Nothing

            End If

            If Not pNumber = "" Then
                ' A tel: URI with UseShellExecute lets the operating system choose the registered
                ' phone app. A failure to start is shown as a message instead of propagating.
                Dim uriTel = String.Format("tel:{0}", pNumber)
                Try
                    Process.Start(New ProcessStartInfo() With {.FileName = uriTel, .UseShellExecute = True})
                Catch ex As Exception
                    C_MssgBox.ucMssgBox("Die Telefon-App kann nicht gestartet werden" & vbCrLf & ex.Message, ucMssgBoxTyp.Exclamation)
                End Try

            End If

        End If

    End Sub

End Class
