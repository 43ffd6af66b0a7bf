' Manages the ribbon form's lifecycle and its model menus. On show it loads the tree, buttons,
' user skin and layout. On activation it refreshes when the MDI layer reports a change. On close
' it saves the grid's column order and subtotal column for the four *_HDS types. The column-model,
' selection and subtotal submenus are rebuilt from stored models or grid columns, and their click
' handlers write into the Tags of tlIZ, gvIZ, gvIZ2 and bsiZwischenSumme; those Tags, with
' bolChange and bolRun, are the state that FormClosing compares with CONFIG_HOLZ to decide whether
' to save.
Imports Microsoft.Data.SqlClient
Imports System.ComponentModel
Imports CalbeTra
Imports LanviVo
Imports DorlaVex
Imports WfpNGgen
Imports WfpLocCore
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors
Imports GalleZa
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub F_IZ_Ribb_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim strError As String = ""
        ' Refreshing happens only when MDICloseWithChange returns True for this form's name and a
        ' tree node is focused.
        If c_mdi.MDICloseWithChange(Name, strError) Then
            If tlIZ.FocusedNode Is Nothing = False Then
                RefreshTreeView(True)
                ' The With target is taken after RefreshTreeView, so it is the node focused once
                ' the tree has been rebuilt.
                With tlIZ.FocusedNode
                    Dim ID_Pos As String = .Tag
                    RefreshListView(ID_Pos)
                    ' The node's Tag is read before RefreshListView and written back afterwards,
                    ' so the node keeps its position ID whatever the list refresh does to it.
                    .Tag = ID_Pos
                End With
            End If
        End If
    End Sub

    Private Sub F_IZ_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim arrConfig() As String
        If TypIZ = "RECH_HDS" Or TypIZ = "BM_HDS" Or TypIZ = "ANGEBOT_HDS" Or TypIZ = "AUFTRAG_HDS" Then 'muss im Kopf die Spalten-Reihenfolge gespeichert werden?
            ' IIf evaluates both branches, but only the flag is used. When bbiWeiter is shown the
            ' database is not read here. Otherwise CONFIG_HOLZ is read only while bolChange is
            ' still False.
            If IIf(bbiWeiter.Visibility = BarItemVisibility.Always, False, bolChange = False) Then 'Wurde im Kopf die Spalten-Reihenfolge geändert? Falls schon korrigiert worden ist, muss es nicht nochmals erfolgen
                If TypIZ = "BM_HDS" Then
                    arrConfig = Split(C_Data.Table("SELECT CONFIG_HOLZ FROM BM_KOPF WHERE ID = " & UpdFieldValue).Rows(0).Item(0).ToString, "|")
                ElseIf TypIZ = "ANGEBOT_HDS" Then
                    arrConfig = Split(C_Data.Table("SELECT CONFIG_HOLZ FROM ANGEBOT_KOPF WHERE ID = " & UpdFieldValue).Rows(0).Item(0).ToString, "|")
                ElseIf TypIZ = "AUFTRAG_HDS" Then
                    arrConfig = Split(C_Data.Table("SELECT CONFIG_HOLZ FROM AUFTRAG_KOPF WHERE ID = " & UpdFieldValue).Rows(0).Item(0).ToString, "|")
                Else
                    arrConfig = Split(C_Data.Table("SELECT CONFIG_HOLZ FROM RECH_KOPF WHERE ID = " & UpdFieldValue).Rows(0).Item(0).ToString, "|")
                End If
                If UBound(arrConfig) >= 2 Then
                    ' CONFIG_HOLZ is "columns|flag|subtotal". For example, with stored "3;7|1|2",
                    ' a gvIZ2.Tag of "3;7" and a subtotal Tag of "2", nothing differs and
                    ' bolChange stays False.
                    bolChange = CBool(IIf(gvIZ2.Tag <> arrConfig(0) Or bsiZwischenSumme.Tag <> arrConfig(2).ToString, True, False))
                End If
            End If

            ' With bbiWeiter visible the save is driven by bolRun, otherwise by bolChange.
            If IIf(bbiWeiter.Visibility = BarItemVisibility.Always, bolRun, bolChange) Then  'gemerkte Spalten sind verschieden. Dann Spalten an gemerkter Stelle einfügen
                arrConfig = Split(gvIZ2.Tag, ";")
                ' The count comes from the gvIZ2.Tag entries, not the visible columns. Thirteen
                ' entries give UBound 12, so the close is cancelled and the user must reduce the
                ' layout first.
                If UBound(arrConfig) > 11 Then 'muss auskorrigiert werden. Max. 12 columns allowed
                    bolRun = False
                    C_MssgBox.Meldung("FE-GL-98", ucMssgBoxTyp.Critical, "", "")
                    e.Cancel = True
                    ' Exit Sub on a cancelled close also skips SaveFormDX and MDIFormClose, so the
                    ' form stays registered as open.
                    Exit Sub
                End If

                Dim arrString As New ArrayList
                Dim arrInteger As New ArrayList
                For I As Integer = 0 To gvIZ2.VisibleColumns.Count - 1
                    ' The column number is the text after the last "_" of the column Tag. It is
                    ' kept as a string, so the later checks compare it with "158" as text.
                    Dim col As String = Mid(gvIZ2.VisibleColumns.Item(I).Tag, InStrRev(gvIZ2.VisibleColumns.Item(I).Tag, "_") + 1)
                    arrInteger.Add(col)
                    arrString.Add(C_Gen.GetColumnCaption(col, cbMain))
                Next

                'Prüfung ob Kalkulationsspalte an erster Stelle
                If TypIZ = "RECH_HDS" AndAlso arrInteger.Contains("158") AndAlso arrInteger.Item(0) <> "158" Then
                    Dim Spalte As String = C_Gen.GetColumnCaption(158, cbMain)
                    C_MssgBox.Meldung("FE-RE-18{" & Spalte & "}", ucMssgBoxTyp.Critical, "", "")
                    bolRun = False
                    e.Cancel = True
                    Exit Sub
                End If

                'speichern
                If TypIZ = "BM_HDS" Then
                    ' An empty subtotal Tag is stored as 0. The same rule applies to the other
                    ' save calls below.
                    c_BM.SaveCol(UpdFieldValue, arrInteger, IIf(bsiZwischenSumme.Tag = "", 0, bsiZwischenSumme.Tag))
                ElseIf TypIZ = "ANGEBOT_HDS" Then
                    Call C_Angebot.SaveCol(UpdFieldValue, arrInteger, arrString, IIf(bsiZwischenSumme.Tag = "", 0, bsiZwischenSumme.Tag))
                ElseIf TypIZ = "AUFTRAG_HDS" Then
                    Dim boolKalk As Boolean = True
                    Dim IntTageAdd As Integer = CInt(IIf(bsiZwischenSumme.Tag = "", 0, bsiZwischenSumme.Tag))
                    Dim rec As DataTable = C_Data.Table("SELECT CONFIG_HOLZ FROM AUFTRAG_KOPF WHERE ID = " & UpdFieldValue)
                    'update Spaltenreihenfolge
                    Dim strCol As String = ""
                    Dim I As Integer
                    ' Joins the visible column numbers in display order, for example "3;7;158".
                    For I = 0 To arrInteger.Count - 1
                        strCol = strCol & IIf(strCol = "", "", ";") & arrInteger.Item(I)
                    Next I
                    arrConfig = rec.Rows(0).Item("CONFIG_HOLZ").ToString.Split("|")
                    ' This guarantees that indexes 1 and 2 exist. A missing flag becomes Nothing,
                    ' so the default set above is kept. The subtotal is the one picked here.
                    ReDim Preserve arrConfig(2) 'auf die ersten 2 variablen aufmerksam machen (Kopfkalkulation, datum automatisch verschieben)

                    ' The flag comes from the stored record, so saving the columns leaves that
                    ' setting as it was.
                    If IsNothing(arrConfig(1)) = False Then boolKalk = (arrConfig(1).ToString = "1")
                    ' Written as "columns|flag|subtotal", e.g. "3;7;158|1|2".
                    C_Data.ExecuteSQL("UPDATE AUFTRAG_KOPF SET CONFIG_HOLZ = '" & strCol & "|" & IIf(boolKalk, 1, 0) & "|" & IntTageAdd & "' WHERE ID = " & UpdFieldValue)
                    rec = Nothing
                Else  'Rechnung
                    C_Rech.SaveCol(UpdFieldValue, arrInteger, arrString, IIf(bsiZwischenSumme.Tag = "", 0, bsiZwischenSumme.Tag))
                End If
            End If
        End If

        ' Runs only when the close was not cancelled above, and it runs whether or not columns
        ' were saved.
        LanviVo.C_Position.SaveFormDX(Me)
        c_mdi.MDIFormClose(Me.Handle, False, 0)
    End Sub

    Private Sub F_IZ_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' For KIZ the customer list prices are refreshed before the tree loads, but only when
        ' option KLR_IZ_REFRESH equals 1.
        If TypIZ = "KIZ" AndAlso C_Optionen.GetNumber("KLR_IZ_REFRESH") = 1 Then KLRRefresh(False) 'Refresh Kundenlistenpreis nach der Grösse der Container

        Dim frmWait As New WaitDialogForm(ColString.Item("205"))
        frmWait.Show()
        RefreshTreeView()
        frmWait.Close()
        EnableButtons()

        Dim strSkin As String = ""
        Dim StrSQL As String = "wfp_USERS_SEL"
        Dim pars() As SqlParameter = New SqlParameter() {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
        Dim rsUser As DataTable = C_Data.Table(StrSQL, pars)
        ' Rows.Count is converted to Boolean, so the skin is read from the first row only when the
        ' user query returns at least one row.
        If rsUser.Rows.Count Then strSkin = rsUser.Rows(0).Item("SKIN_NAME").ToString
        rsUser = Nothing
        badcIZ.LookAndFeel.SkinName = strSkin

        loaddx()
    End Sub

    Private Sub InitModelle_Spalten(ByVal strRelation As String)
        ' The old items are passed to DisposeItems with the same handler before the links are
        ' cleared, because every rebuild adds new items with that handler.
        CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf Model_Changed)

        bsiModel_Spalten.ItemLinks.Clear()

        'alles auswählen
        Dim bbi As New BarButtonItem(rcMain.Manager, ColString.Item("214"))
        AddHandler bbi.ItemClick, AddressOf Model_Changed
        ' The "all" entry has an empty Tag and Name 0. Model_Changed then leaves every grid Tag
        ' except the tree's unset.
        bbi.Tag = ""
        bbi.Name = 0
        bsiModel_Spalten.AddItem(bbi)
        '-----------------
        Dim strSQL As String = "wfp_MODELS_REL_SEL"
        ' Models are filtered by user, ACL and relation, and the relation is bound as NVarChar of
        ' length 70. Each row's MODEL string becomes the item Tag, and Model_Changed splits it on
        ' "|".
        Dim pars() As SqlParameter = New SqlParameter() {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, strRelation)}
        Dim rs As DataTable = C_Data.Table(strSQL, pars)

        For I As Integer = 0 To rs.Rows.Count - 1
            bbi = New BarButtonItem(rcMain.Manager, rs.Rows(I).Item("NAME").ToString)
            AddHandler bbi.ItemClick, AddressOf Model_Changed
            bbi.Tag = rs.Rows(I).Item("MODEL").ToString
            bbi.Name = rs.Rows(I).Item("ID").ToString
            bsiModel_Spalten.AddItem(bbi)
        Next
        rs = Nothing
    End Sub

    Private Sub InitModelle_Selektion(ByVal strRelation As String, ByVal SelektionWhere As String)
        CalneRio.C_Menu.DisposeItems(bsiModel_Selektion.ItemLinks, AddressOf Selection_Changed)

        bsiModel_Selektion.ItemLinks.Clear()

        'alle auswählen
        Dim bbi As New BarButtonItem(rcMain.Manager, ColString.Item("215"))
        AddHandler bbi.ItemClick, AddressOf Selection_Changed
        bbi.Tag = ""
        bbi.Name = 0
        bsiModel_Selektion.AddItem(bbi)
        '-----------------
        ' vordefinierte Selektion prüfen
        If SelektionWhere <> "" Then
            bbi = New BarButtonItem(rcMain.Manager, ColString.Item("1277"))
            AddHandler bbi.ItemClick, AddressOf Selection_Changed
            bbi.Tag = SelektionWhere
            ' Name -1 marks the predefined selection, whose Tag is the WHERE text passed in.
            ' Stored models use their database ID, and the "all" entry uses 0.
            bbi.Name = -1
            bsiModel_Selektion.AddItem(bbi)
        End If
        '-----------------
        Dim strSQL As String = "wfp_MODELS_REL_SEL"
        Dim pars() As SqlParameter = New SqlParameter() {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User), C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL), C_Data.ParBindNVarCh("RELATION", 70, strRelation)}
        Dim rs As DataTable = C_Data.Table(strSQL, pars)

        For I As Integer = 0 To rs.Rows.Count - 1
            bbi = New BarButtonItem(rcMain.Manager, rs.Rows(I).Item("NAME").ToString)
            AddHandler bbi.ItemClick, AddressOf Selection_Changed
            bbi.Tag = rs.Rows(I).Item("MODEL").ToString
            bbi.Name = rs.Rows(I).Item("ID").ToString
            bsiModel_Selektion.AddItem(bbi)
        Next
        rs = Nothing
    End Sub

    Private Sub InitZwischenSumme()
        bsiZwischenSumme.Caption = ColString.Item("1460") 'Zwischensumme
        CalneRio.C_Menu.DisposeItems(bsiZwischenSumme.ItemLinks, AddressOf ZwischenSumme_Changed)

        bsiZwischenSumme.ItemLinks.Clear()

        ' Prefixing "0" turns an empty Tag into 0 and "3" into "03", which is 3.
        Dim ColIntSum As Integer = CInt("0" & bsiZwischenSumme.Tag)
        Dim booVisible As Boolean = True

        For X As Integer = 0 To gvIZ2.Columns.Count - 1
            If gvIZ2.Columns(X).Tag Is Nothing = False Then
                ' The column number here is taken after the first "_" of the Tag.
                Dim ColInt As Integer = Convert.ToInt32(Mid(gvIZ2.Columns(X).Tag, InStr(gvIZ2.Columns(X).Tag, "_") + 1))      'es gibt keine schlüsselzahl in der spaltendefinition
                Dim TypProg As String = C_Gen.TypGen(TypIZ)
                ' booVisible is never set back to True. From the first column with no definition
                ' for TypProg onward, every subtotal item is disabled.
                If C_Gen.GetColumn(TypProg, ColInt) = "" Then booVisible = False
                Dim bbi As New BarCheckItem(rcMain.Manager) With {
                    .Checked = (X < ColIntSum)
                }
                If bbi.Checked Then bsiZwischenSumme.Caption = ColString.Item("1460") & " - " & gvIZ2.Columns(X).Caption
                bbi.Caption = gvIZ2.Columns(X).Caption
                ' Tags are 1-based positions counted over all grid columns, including untagged
                ' ones that get no menu item.
                bbi.Tag = (X + 1).ToString
                bbi.Enabled = booVisible

                AddHandler bbi.ItemClick, AddressOf ZwischenSumme_Changed
                bsiZwischenSumme.AddItem(bbi)
            End If
        Next
    End Sub

    Private Sub ZwischenSumme_Changed(sender As Object, e As ItemClickEventArgs)
        For I As Integer = 0 To bsiZwischenSumme.ItemLinks.Count - 1
            ' Every other item is checked when its position is below the clicked one. Clicking
            ' position 4 checks 1 to 3 and clears 5 onward. The clicked item keeps the state its
            ' click gave it.
            If bsiZwischenSumme.ItemLinks.Item(I).Item IsNot e.Item Then CType(bsiZwischenSumme.ItemLinks.Item(I).Item, BarCheckItem).Checked = CInt(bsiZwischenSumme.ItemLinks.Item(I).Item.Tag) < CInt(e.Item.Tag)
        Next

        bsiZwischenSumme.Tag = ""
        Dim Spalte As String = ""
        For I As Integer = 0 To bsiZwischenSumme.ItemLinks.Count - 1
            If CType(bsiZwischenSumme.ItemLinks.Item(I).Item, BarCheckItem).Checked Then
                Spalte = CType(bsiZwischenSumme.ItemLinks.Item(I).Item, BarCheckItem).Caption
                ' Because the items are in column order, the Tag ends up as the highest checked
                ' position: 4 if the clicked item stayed checked, otherwise 3. It stays "" when
                ' nothing is checked.
                bsiZwischenSumme.Tag = CType(bsiZwischenSumme.ItemLinks.Item(I).Item, BarCheckItem).Tag
            End If
        Next

        bsiZwischenSumme.Caption = ColString.Item("1460") & IIf(Spalte = "", "", " - " & Spalte)
        ' Setting bolChange makes FormClosing save the new subtotal.
        bolChange = True
    End Sub

    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs)
        ' Menu clicks always go through the three-argument overload, and they also reset the
        ' combined model.
        Model_Changed(sender, e, True)
    End Sub

    Private Sub Model_Changed(sender As Object, e As ItemClickEventArgs, bolChangeKombi As Boolean)
        ' Without event args, sender is accessed late-bound as a link whose Item supplies the
        ' caption, Tag and Name.
        If e Is Nothing Then
            bsiModel_Spalten.Caption = sender.Item.Caption
            bsiModel_Spalten.Tag = sender.Item.Tag
            bsiModel_Spalten.Name = sender.Item.Name
        Else
            bsiModel_Spalten.Caption = e.Item.Caption
            bsiModel_Spalten.Tag = e.Item.Tag
            bsiModel_Spalten.Name = e.Item.Name
        End If
        '------------------------
        Dim ArraySchlüssel() As String = Split(bsiModel_Spalten.Tag, "|")
        ' Padding to four parts lets a short MODEL string leave the missing parts as Nothing. The
        ' "all" entry's empty Tag gives one empty part and three Nothing values.
        ReDim Preserve ArraySchlüssel(3)
        tlIZ.Tag = ArraySchlüssel(0)                                         'Tag = Spalten für Control
        gvIZ.Tag = ArraySchlüssel(1)                                         'Tag = Spalten f. alle Daten
        ' If the model has no manual layout part, the grid layout falls back to the full-data
        ' columns. For example, "a|b" gives gvIZ2.Tag = "b".
        gvIZ2.Tag = IIf(IsNothing(ArraySchlüssel(2)), gvIZ.Tag, ArraySchlüssel(2)) 'Tag = Spalten für Layout manuell
        bsiZwischenSumme.Tag = IIf(IsNothing(ArraySchlüssel(3)), "", ArraySchlüssel(3))

        ' The "same as above" box is checked only when both grid Tags are set and equal.
        bciSpaltenWieOben.Checked = IIf(IsNothing(gvIZ.Tag) = False AndAlso IsNothing(gvIZ2.Tag) = False AndAlso gvIZ.Tag = gvIZ2.Tag, True, False)

        ' The combined model is reset to the first entry of its menu.
        If bolChangeKombi Then KombiModel_Changed(bsiKombiModell.ItemLinks.Item(0), Nothing)

        ' While the form is not yet visible the refresh is skipped, because F_IZ_Shown loads the
        ' tree and layout itself.
        If Me.Visible Then
            RefreshTreeView(False)
            loaddx()
        End If
    End Sub

End Class
