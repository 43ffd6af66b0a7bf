''' <summary>
''' Opens MDI child windows for addresses, contracts, goods catalogs, the scheduler and the map
''' grid, and registers each one in the shared CalbeTra.c_mdi.alMDI list under a key made of the
''' form name plus a record or user ID. Most Run methods follow one path: read-only right, caps
''' check through MaxOpenForm, an optional record lock, lookup of an already open window by key, a
''' wait form on the calling form, creation under the parent found by MdiParentForm, and
''' registration through MDIAdd with the window handle and caller name. Each _isOpen method looks up
''' the same key strings, so those strings must stay identical across a Run method, its _isOpen
''' check and ChangeID_Warenkat. An entry is added only after the new form's own Run or RunMDI call
''' returns.
''' </summary>
Public Class c_mdiRun
    ''' <summary>
    ''' Returns True when a window may be opened. If the exact key KeyOfForm &amp; ID is already
    ''' registered, it returns True at once and no caps apply. Otherwise it refuses when 10 or more
    ''' entries exist in total, or when 5 or more keys start with KeyOfForm. Example: with 9
    ''' entries, 4 of them starting with "F_Adresse", a new "F_Adresse7" passes; with a fifth such
    ''' entry it is refused.
    ''' </summary>
    Private Shared Function MaxOpenForm(ByVal KeyOfForm As String, ByVal ID As String) As Boolean
        Dim ret As Boolean = True
        Dim i As Integer
        Dim AnzahlOpenForms As Integer = 0
        For i = 0 To CalbeTra.c_mdi.alMDI.Count - 1
            If CalbeTra.c_mdi.alMDI(i)(1) = KeyOfForm & ID Then Return ret
            ' This is a prefix match on the first KeyOfForm.Length characters, so "F_AdresseDM…"
            ' entries also count toward the "F_Adresse" cap.
            If Mid$(CalbeTra.c_mdi.alMDI(i)(1), 1, KeyOfForm.Length) = KeyOfForm Then AnzahlOpenForms += 1
        Next

        ' The total cap counts every entry of every type and is checked before the per-type cap,
        ' so it decides which message appears when both limits are reached.
        If CalbeTra.c_mdi.alMDI.Count >= 10 Then
            LanviVo.C_MssgBox.Meldung("FE-G1-28{10}", LanviVo.ucMssgBoxTyp.Error, "", "")
            Return False
        End If

        If AnzahlOpenForms >= 5 Then
            LanviVo.C_MssgBox.Meldung("FE-G1-29{5}", LanviVo.ucMssgBoxTyp.Error, "", "")
            Return False
        End If

        Return ret
    End Function

    Shared Function RunF_Adr(ByRef MainForm As Object, ByRef _ID_ADR As Integer, ByVal Typ As String) As F_Adresse
        ' Delegates with an empty Action, so the existing-window check and registration both run.
        Return RunF_Adr(MainForm, _ID_ADR, Typ, "")
    End Function
    ''' <summary>
    ''' Steps run in this order: rights, number range for a new record, caps, record lock, create right,
    ''' existing window, wait screen, create, register.
    ''' </summary>
    Shared Function RunF_Adr(ByRef MainForm As Object, ByRef _ID_ADR As Integer, ByVal Typ As String, ByVal Action As String) As F_Adresse

        ' Starts from the rights on the Typ node; a failed record lock further down can also turn
        ' this to True.
        Dim readOnlyForm As Boolean = LanviVo.C_Rights.IsNodeReadOnly(Typ)

        'PrüfungObNummernkreisVorhanden
        If _ID_ADR = 0 And Typ <> "" Then
            ' Mid(Typ, 5) drops the first four characters of the node tag to get the catalog type.
            ' Single quotes are doubled to keep the SQL literal intact.
            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ADR_NUMMER_VON,ADR_NUMMER_BIS FROM T_KAT_ADRESS WHERE TYP ='" & Replace(Mid(Typ, 5), "'", "''") & "'")
            If dt.Rows.Count <= 0 OrElse dt.Rows(0).Item("ADR_NUMMER_VON").ToString = "" OrElse dt.Rows(0).Item("ADR_NUMMER_BIS").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-AD-19", LanviVo.ucMssgBoxTyp.Error, "", "")
                Return Nothing
            End If
            dt = Nothing
        End If

        ' The integer ID is converted to text for the key, e.g. 0 gives "F_Adresse0".
        If Not MaxOpenForm("F_Adresse", _ID_ADR) Then Return Nothing

        ' If the lock on an existing record fails, the window opens read-only instead of being
        ' refused.
        If _ID_ADR <> 0 And Not readOnlyForm Then
            If Not LanviVo.C_Lock.LockOn("ID_ADR", _ID_ADR) Then readOnlyForm = True
        End If

        ' Creating a new address needs write rights on the ADR_TAB_ADRESSE1 node as well, whatever
        ' Typ was.
        If _ID_ADR = 0 AndAlso LanviVo.C_Rights.IsNodeReadOnly("ADR_TAB_ADRESSE1") Then
            LanviVo.C_MssgBox.Meldung("FE-BR-01", LanviVo.ucMssgBoxTyp.Error, "", "")
            Return Nothing
        End If

        Dim frm_ As F_Adresse = Nothing
        ' With Action "Ja_receiveCall" the open-window lookup is skipped here, and registration is
        ' skipped below, so such a window is never put into the registry.
        If Action <> "Ja_receiveCall" Then
            If CalbeTra.c_mdi.MDIFormOpen("F_Adresse" & _ID_ADR, _ID_ADR, frm_) = True Then
                Return Nothing
            End If
        End If
        Dim ms As System.Windows.Forms.Form = Nothing
        ' The wait form and the caller name need MainForm; without it the window opens with
        ' neither.
        If MainForm IsNot Nothing Then
            Dim dic As Collection = WfpLocCore.C_Loc.LoadColString(0, "204,205,295,311", "")
            ms = CType(MainForm, System.Windows.Forms.Form)
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(ms, GetType(ValvaLia.WaitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(dic.Item("311"))
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(dic.Item("205"))
        End If

        frm_ = New F_Adresse With {.MdiParent = CalneRio.c_mdiRun.MdiParentForm}
        ' "ADR_ALL" becomes "ADR", so Mid(Typ, 5) passes an empty type to RunMDI; "ADR_XY" would
        ' pass "XY".
        If Typ = "ADR_ALL" Then
            Typ = "ADR"
        End If

        frm_.RunMDI(_ID_ADR, readOnlyForm, Mid(Typ, 5), Action)
        If Action <> "Ja_receiveCall" Then
            Dim Caller As String = ""
            If MainForm IsNot Nothing Then Caller = MainForm.name
            ' The registry stores the window handle, not the form object.
            Dim frm As Object = CType(frm_, Form).Handle
            CalbeTra.c_mdi.MDIAdd(frm, "F_Adresse" & _ID_ADR, _ID_ADR, Caller)
        End If

        If MainForm IsNot Nothing Then
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
            CType(frm_, Form).BringToFront()
        End If
    End Function

    ''' <summary>
    ''' Reports an already open address window: it shows FE-GL-91 with the record's NUMMER taken
    ''' from the first row of ADR, brings the window to the front and returns True.
    ''' </summary>
    Public Shared Function RunF_Adr_isOpen(ByRef _ID_ADR As Integer) As Boolean
        Dim obj As Object = CalbeTra.c_mdi.MDIFormGet("F_Adresse" & _ID_ADR, _ID_ADR)
        If Not IsNothing(obj) Then
            LanviVo.C_MssgBox.Meldung("FE-GL-91{" & DorlaVex.C_Data.Table("SELECT NUMMER FROM ADR WHERE ID = " & _ID_ADR).Rows(0).Item(0).ToString & "}", LanviVo.ucMssgBoxTyp.Error, "", "")
            obj.bringtofront()
        End If
        Return Not IsNothing(obj)

    End Function

    ''' <summary>
    ''' Neue F_AdresseDM für neue Dokumentenmanager Klasse.
    ''' F_Adresse wird parallel weiter verwendet.
    ''' </summary>
    Shared Function RunF_AdrDM(ByRef MainForm As Object, ByRef _ID_ADR As Integer, ByVal Typ As String) As F_AdresseDM
        ' This follows the same checks as RunF_Adr but has no Action parameter, always registers
        ' the window and returns the form. When MDIFormOpen reports an open window, frm is
        ' returned as that call left it.
        Dim readOnlyForm As Boolean = LanviVo.C_Rights.IsNodeReadOnly(Typ)

        Dim frm As F_AdresseDM = Nothing

        'PrüfungObNummernkreisVorhanden
        If _ID_ADR = 0 And Typ <> "" Then
            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ADR_NUMMER_VON,ADR_NUMMER_BIS FROM T_KAT_ADRESS WHERE TYP ='" & Replace(Mid(Typ, 5), "'", "''") & "'")
            If dt.Rows.Count <= 0 OrElse dt.Rows(0).Item("ADR_NUMMER_VON").ToString = "" OrElse dt.Rows(0).Item("ADR_NUMMER_BIS").ToString = "" Then
                LanviVo.C_MssgBox.Meldung("FE-AD-19", LanviVo.ucMssgBoxTyp.Error, "", "")
                Return Nothing
            End If
            dt = Nothing
        End If

        If Not MaxOpenForm("F_AdresseDM", _ID_ADR) Then Return Nothing

        If (_ID_ADR <> 0 And Not readOnlyForm) Then

            If Not LanviVo.C_Lock.LockOn("ID_ADR", _ID_ADR) Then
                readOnlyForm = True

            End If

        End If

        ' If creating is not allowed the method stops here; otherwise every remaining step sits in
        ' the Else branch.
        If _ID_ADR = 0 AndAlso LanviVo.C_Rights.IsNodeReadOnly("ADR_TAB_ADRESSE1") Then
            LanviVo.C_MssgBox.Meldung("FE-BR-01", LanviVo.ucMssgBoxTyp.Error, "", "")
            Return Nothing
        Else

            If CalbeTra.c_mdi.MDIFormOpen("F_AdresseDM" & _ID_ADR, _ID_ADR, frm) = False Then
                Dim ms As System.Windows.Forms.Form

                If MainForm IsNot Nothing Then

                    Dim dic As Collection = WfpLocCore.C_Loc.LoadColString(0, "204,205,295,311", "")
                    ms = CType(MainForm, System.Windows.Forms.Form)
                    DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(ms, GetType(ValvaLia.WaitForm), True, True, False)
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(dic.Item("311"))
                    DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(dic.Item("205"))


                End If

                frm = New F_AdresseDM With {.MdiParent = CalneRio.c_mdiRun.MdiParentForm}
                If Typ = "ADR_ALL" Then
                    Typ = "ADR"
                End If
                ' The new form is set up through Run, not RunMDI, and is not brought to the front
                ' afterwards.
                frm.Run(_ID_ADR, readOnlyForm, Mid(Typ, 5))
                Dim Caller As String = ""
                If MainForm IsNot Nothing Then Caller = MainForm.name
                CalbeTra.c_mdi.MDIAdd(CType(frm, Form).Handle, "F_AdresseDM" & _ID_ADR, _ID_ADR, Caller)

                If MainForm IsNot Nothing Then
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
                End If
            End If
        End If

        Return frm
    End Function

    Public Shared Function RunF_AdrDM_isOpen(ByRef _ID_ADR As Integer) As Boolean
        Dim obj As Object = CalbeTra.c_mdi.MDIFormGet("F_AdresseDM" & _ID_ADR, _ID_ADR)
        If Not IsNothing(obj) Then
            LanviVo.C_MssgBox.Meldung("FE-GL-91{" & DorlaVex.C_Data.Table("SELECT NUMMER FROM ADR WHERE ID = " & _ID_ADR).Rows(0).Item(0).ToString & "}", LanviVo.ucMssgBoxTyp.Error, "", "")
            obj.bringtofront()
        End If
        Return Not IsNothing(obj)
    End Function

    ''' <summary>
    ''' For an existing contract ID an open window is returned before any lock is taken. ID 0 always
    ''' creates a new window, and no number range is checked.
    ''' </summary>
    Public Shared Function RunF_WPF(ByRef MainForm As Object, ByRef _ID_WPF As Integer) As F_Waldpflegevertrag
        Dim readOnlyForm As Boolean = LanviVo.C_Rights.IsNodeReadOnly("WALDPFLEGEVERTRAGE")

        If Not MaxOpenForm("F_Waldpflegevertrag", _ID_WPF) Then Return Nothing

        Dim frm As F_Waldpflegevertrag = Nothing
        If _ID_WPF <> 0 Then
            If CalbeTra.c_mdi.MDIFormOpen("F_Waldpflegevertrag" & _ID_WPF, _ID_WPF, frm) = True Then
                Return frm
            End If
            If Not readOnlyForm Then
                ' The contract lock uses the key "ID_WPV"; if it fails, the window opens
                ' read-only.
                If Not LanviVo.C_Lock.LockOn("ID_WPV", _ID_WPF) Then readOnlyForm = True
            End If
        End If
        Dim Caller As String = ""
        If MainForm IsNot Nothing Then
            Caller = MainForm.name
            ' Only texts 205 and 311 are loaded here, because the description and caption are all
            ' that is set.
            Dim dic As Collection = WfpLocCore.C_Loc.LoadColString(0, "205,311", "")
            DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(CType(MainForm, System.Windows.Forms.Form), GetType(ValvaLia.WaitForm), True, True, False)
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(dic.Item("205"))
            DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(dic.Item("311"))
        End If

        frm = New F_Waldpflegevertrag With {.MdiParent = MdiParentForm()}
        frm.Run(_ID_WPF, readOnlyForm)
        Dim fram As Object = CType(frm, Form).Handle
        CalbeTra.c_mdi.MDIAdd(fram, "F_Waldpflegevertrag" & _ID_WPF, _ID_WPF, Caller)

        If MainForm IsNot Nothing Then
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        End If

        Return frm
    End Function

    Public Shared Function RunF_WPF_isOpen(ByRef _ID_WPF As Integer) As Boolean
        Dim obj As Object = CalbeTra.c_mdi.MDIFormGet("F_Waldpflegevertrag" & _ID_WPF, _ID_WPF)
        If Not IsNothing(obj) Then
            LanviVo.C_MssgBox.Meldung("FE-GL-91{" & DorlaVex.C_Data.Table("SELECT NUMMER FROM WPV_KOPF WHERE ID = " & _ID_WPF).Rows(0).Item(0).ToString & "}", LanviVo.ucMssgBoxTyp.Error, "", "")
            obj.bringtofront()
        End If
        Return Not IsNothing(obj)
    End Function

    Shared Function RunF_Warenkat(ByRef MainForm As Object, ByRef pIdWarenKatalogByRef As Integer, ByRef pIdSourceWarenKatalog As Integer) As F_Warenkatalog
        Dim readOnlyForm As Boolean = LanviVo.C_Rights.IsNodeReadOnly("WARENKATALOG")
        Dim frm As F_Warenkatalog = Nothing
        ' The key has a trailing space ("F_Warenkatalog 5"), and ChangeID_Warenkat matches that
        ' exact form.
        If Not MaxOpenForm("F_Warenkatalog ", pIdWarenKatalogByRef) Then
            Return Nothing
        End If

        If CalbeTra.c_mdi.MDIFormOpen("F_Warenkatalog " & pIdWarenKatalogByRef, pIdWarenKatalogByRef, frm) = True Then

            Return frm

        Else

            Dim Caller As String = ""

            If MainForm IsNot Nothing Then
                Caller = MainForm.Name
                Dim dic As Collection = WfpLocCore.C_Loc.LoadColString(0, "205,311", "")
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(CType(MainForm, System.Windows.Forms.Form), GetType(ValvaLia.WaitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(dic.Item("311"))
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(dic.Item("205"))
            End If

            frm = New F_Warenkatalog With {.MdiParent = MdiParentForm()}
            ' The source catalog ID is passed through to RunMDI unchanged; it plays no part in the
            ' key.
            frm.RunMDI(readOnlyForm, pIdWarenKatalogByRef, pIdSourceWarenKatalog, "")
            Dim obj As Object = CType(frm, Form).Handle
            CalbeTra.c_mdi.MDIAdd(obj, "F_Warenkatalog " & pIdWarenKatalogByRef, pIdWarenKatalogByRef, Caller)

            If MainForm IsNot Nothing Then
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
            End If

        End If

        Return frm
    End Function

    ''' <summary>
    ''' Renames the first registry entry keyed "F_Warenkatalog 0" to the given ID, so later lookups
    ''' and RunF_Warenkat_isOpen find that window under its new ID. Only one entry is changed even
    ''' if several match.
    ''' </summary>
    Public Shared Sub ChangeID_Warenkat(ByVal ID_Warenkat As Integer)
        For i As Integer = 0 To CalbeTra.c_mdi.alMDI.Count - 1
            If CalbeTra.c_mdi.alMDI(i)(1) = "F_Warenkatalog 0" Then
                CalbeTra.c_mdi.alMDI(i)(1) = "F_Warenkatalog " & ID_Warenkat
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Works like the address check but reads NUMMER from WARENKATALOG.
    ''' </summary>
    Public Shared Function RunF_Warenkat_isOpen(ByRef ID_Warenkat As Integer) As Boolean
        Dim obj As Object = CalbeTra.c_mdi.MDIFormGet("F_Warenkatalog " & ID_Warenkat, ID_Warenkat)
        If Not IsNothing(obj) Then
            LanviVo.C_MssgBox.Meldung("FE-GL-91{" & DorlaVex.C_Data.Table("SELECT NUMMER FROM WARENKATALOG WHERE ID = " & ID_Warenkat).Rows(0).Item(0).ToString & "}", LanviVo.ucMssgBoxTyp.Error, "", "")
            obj.bringtofront()
        End If
        Return Not IsNothing(obj)
    End Function

    Shared Sub RunF_Scheduler()
        RunF_Scheduler("", "")
    End Sub

    ''' <summary>
    ''' Only one scheduler is kept, under key "F_SCHEDULER" with ID 0. A second call hands strModul
    ''' and strFields to the open window through OpenAppointment instead of creating a new one.
    ''' </summary>
    Shared Sub RunF_Scheduler(ByVal strModul As String, ByVal strFields As String)
        Dim frm As F_Scheduler
        Dim obj As Object = Nothing
        ' An empty ID makes the exact key "F_SCHEDULER", which matches the key registered below.
        If Not MaxOpenForm("F_SCHEDULER", "") Then Exit Sub

        If CalbeTra.c_mdi.MDIFormOpen("F_SCHEDULER", 0, obj) = False Then
            frm = New F_Scheduler With {.MdiParent = MdiParentForm()}

            frm.Run(strModul, strFields)
            CalbeTra.c_mdi.MDIAdd(CType(frm, Form).Handle, "F_SCHEDULER", 0, "")
        Else

            If obj IsNot Nothing Then
                CType(obj, F_Scheduler).OpenAppointment(strModul, strFields)
            End If

        End If

    End Sub

    ''' <summary>
    ''' One map window is kept per user, keyed by the current user ID. For an open window, pAction
    ''' "REFRESH" sets the node tag, refreshes and brings it to the front, and "CLOSE" closes it;
    ''' any other action does nothing. In those cases Nothing is returned.
    ''' </summary>
    Shared Function RunF_GMapGridView(ByRef pMainForm As Object, ByVal pNodeTag As String, ByVal pGridview As DevExpress.XtraGrid.Views.Grid.GridView, pAction As String) As F_GMapGridView
        Dim ret As F_GMapGridView = Nothing

        ' bei einer Aktion (zB. Irgendwas auf der Karte angeklickt) wird das Control gleich hier direkt aufgerufen.

        Dim frm As F_GMapGridView = Nothing
        If Not MaxOpenForm("F_GMapGridView", LanviVo.C_SharedData.ID_User) Then Return ret
        If CalbeTra.c_mdi.MDIFormOpen("F_GMapGridView", LanviVo.C_SharedData.ID_User, frm) = True Then
            If Not frm Is Nothing Then

                If pAction = "REFRESH" Then
                    frm.ActualNodeTag = pNodeTag
                    frm.RefreshGmap(True)
                    frm.BringToFront()
                ElseIf pAction = "CLOSE" Then
                    ' Action zum Schließen
                    frm.CloseForm()
                End If
            End If
        Else
            Dim Caller As String = ""
            If pMainForm IsNot Nothing Then
                Dim dic As Collection = WfpLocCore.C_Loc.LoadColString(0, "205,311", "")
                DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(CType(pMainForm, System.Windows.Forms.Form), GetType(ValvaLia.WaitForm), True, True, False)
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormCaption(dic.Item("311"))
                DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription(dic.Item("205"))
                Caller = pMainForm.Name
            End If

            ' This form gets no MdiParent here, unlike the other windows.
            frm = New F_GMapGridView()
            ' The window is registered and returned only if its Run succeeds; the wait form is
            ' closed in either case.
            If frm.Run(pNodeTag, pGridview) = True Then

                Dim frm1 As Object = CType(frm, Form).Handle
                CalbeTra.c_mdi.MDIAdd(frm1, "F_GMapGridView", LanviVo.C_SharedData.ID_User, Caller)

                If pMainForm IsNot Nothing Then
                    DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
                    frm.BringToFront()
                End If

                ret = frm

            ElseIf pMainForm IsNot Nothing Then
                DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
            End If
        End If
        Return ret
    End Function

    Public Shared Function RunF_GMapGridView_isOpen() As Boolean
        Return RunF_GMapGridView_isOpen(True)
    End Function
    ''' <summary>
    ''' Passing False allows a silent existence check, with no message and no change of focus.
    ''' </summary>
    Public Shared Function RunF_GMapGridView_isOpen(ByVal bolShowMsg As Boolean) As Boolean
        Dim obj As Object = CalbeTra.c_mdi.MDIFormGet("F_GMapGridView", LanviVo.C_SharedData.ID_User)
        If Not IsNothing(obj) Then
            If bolShowMsg Then
                LanviVo.C_MssgBox.Meldung("FE-GL-91{Map}", LanviVo.ucMssgBoxTyp.Error, "", "")
                obj.bringtofront()
            End If
        End If
        Return Not IsNothing(obj)
    End Function

    ''' <summary>
    ''' Scans every open form for the name "F_MdiArbeitsbereich". When several match, the last one
    ''' wins; when none does, Nothing is returned and the new window gets no MDI parent.
    ''' </summary>
    Private Shared Function MdiParentForm() As Object
        Dim ret As Object = Nothing
        For i As Integer = 0 To System.Windows.Forms.Application.OpenForms.Count - 1
            If System.Windows.Forms.Application.OpenForms(i).Name = "F_MdiArbeitsbereich" Then
                ret = System.Windows.Forms.Application.OpenForms(i)
            End If
        Next
        Return ret
    End Function

End Class
