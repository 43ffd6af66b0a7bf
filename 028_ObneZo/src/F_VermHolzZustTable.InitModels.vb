' Builds the ribbon menus of saved column, selection and combined models for a grid of wood items
' and opens the form as a modal dialog. Run derives a model code from the list type (for invoices
' also the header's address type), fills the three submenus and applies either the user's standard
' combination or, failing that, the standard selection and column models separately. Each applied
' model is recorded on its submenu's Caption, Tag and Name, which the handlers read later. The
' grid itself is only loaded in the Shown handler, after Run has called ShowDialog.
Imports DevExpress.XtraBars
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore
Imports LanreTo
Imports CalneRio
Imports WfpNGgen

Partial Public Class F_VermHolzZustTable
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Grid IZ-Liste"


        ''' <summary>
        ''' Returns bolChange once the dialog closes; bolChange is reset to False here, so the
        ''' result reports only changes made in this session.
        ''' </summary>
        Public Function Run(ByVal pIdKopf As Integer, ByVal pReadOnly As Boolean, ByVal pTypIZ As String) As Boolean


            TypIZ = pTypIZ

            bolReadOnly = pReadOnly

            ' Restores the saved size and position, which FormClosing stores again through
            ' SaveFormDX.
            C_Position.LoadFormDX(Me)
            C_Loc.LoadFormStrings(Me, True)
            Dim actionForm = New C_FormAction(Me)
            actionForm.InitCustomActionMenu()

            bolChange = False


            KopfID = pIdKopf

            ' The model code keys every model relation below, e.g. type "RECH_HDS" gives
            ' "RECH_HDS_CUST", extended by the address type to something like
            ' "RECH_HDS_CUST_<TYP>" when a header ID is given.
            ModelKod = TypIZ & "_CUST"

            ' Rows(0) is read without a count check, so the header ID must exist in RECH_KOPF.
            If TypIZ = "RECH_HDS" And KopfID <> Nothing Then
                Dim tmpTable As DataTable = C_Data.Table("Select T_KAT_ADRESS.TYP From RECH_KOPF Left Join T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS WHERE RECH_KOPF.ID = " & KopfID)
                ModelKod = ModelKod & "_" & tmpTable.Rows(0).Item("TYP")
                tmpTable = Nothing
            End If

            ' cbMain is computed once here and passed to every later grid load in RefreshListView.
            cbMain = C_Gen.FillModuleColumns(TypIZ, "")

            bsiZwischenSumme.Tag = ""

            gvIZ.Tag = ""

            bciGruppieren.Checked = True

            ' When the FILTERSPERREN setting is true, the selection ribbon group is disabled.
            rpgSelektion.Enabled = Not C_AppSettings.GetAppSettings(Of Boolean)("FILTERSPERREN")


            'Models-Setting der Kau-Liste-------------------------------------------------------------------------------------------------
            InitModelle_Spalten("VIEW_" & ModelKod)
            ' The submenus must be filled before the standard lookups below, because those lookups
            ' search their ItemLinks by Name.
            InitModelle_Selektion("SEL_" & ModelKod, "")
            '-----------------------------------------------------------------------------------------------------------------------------


            'Format Groesse setzen
            Dim blnWidthSet As Boolean = False

            Dim intItemIndex As Integer

            'Kombimodell vorhanden ?
            InitKombiModelle("KOMBI_" & ModelKod)

            Dim strModelKombi As String = "wfp_MODELS_KOMBI_STANDARD_REL_SEL"

            Dim arrParmKombi() As SqlParameter = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                                 C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                 C_Data.ParBindNVarCh("RELATION", 50, "KOMBI_" & ModelKod)}

            ' The stored procedure returns the ID of the user's standard combination for this
            ' relation, if one exists.
            Dim DtKombi = C_Data.Table(strModelKombi, arrParmKombi)

            If DtKombi.Rows.Count = 0 Then
                intItemIndex = 0
            Else
                'es gibt Werte aus der Logik
                For intItemIndex = 0 To bsiKombiModell.ItemLinks.Count - 1
                    If bsiKombiModell.ItemLinks(intItemIndex).Item.Name.ToString = DtKombi.Rows(0)(0).ToString Then
                        Exit For
                    End If
                Next
                ' If the loop finds no item, it ends with the index equal to Count; that is reset
                ' to 0, the "no model" entry.
                intItemIndex = IIf(intItemIndex = bsiKombiModell.ItemLinks.Count, 0, intItemIndex)
                ' Set whenever a standard combination row exists, even if it matched no menu item;
                ' the separate selection, column and config defaults below are then skipped.
                blnWidthSet = True
            End If

            ' Passing Nothing as event args makes the handler read the item from the link passed
            ' as sender.
            KombiModel_Changed(bsiKombiModell.ItemLinks(intItemIndex), Nothing)

            DtKombi = Nothing

            If blnWidthSet = False Then
                'Selektion
                Dim StandardTable As DataTable = C_Data.Table(C_Uni.StandardModel("SEL_" & ModelKod))

                If StandardTable.Rows.Count = 0 Then
                    intItemIndex = 0
                Else
                    For intItemIndex = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                        If bsiModel_Selektion.ItemLinks(intItemIndex).Item.Name = StandardTable.Rows(0)(0).ToString Then
                            Exit For
                        End If
                    Next
                    intItemIndex = IIf(intItemIndex = bsiModel_Selektion.ItemLinks.Count, 0, intItemIndex)
                End If

                ' Uses the same search and fallback to entry 0 as the combination lookup above.
                Selection_Changed(bsiModel_Selektion.ItemLinks(intItemIndex), Nothing)

                StandardTable = Nothing

                'Spalten
                Dim StandardTableVIEW As DataTable = C_Data.Table(C_Uni.StandardModel("VIEW_" & ModelKod))


                'Format Groesse setzen

                If StandardTableVIEW.Rows.Count = 0 Then
                    intItemIndex = 0
                Else
                    For intItemIndex = 0 To bsiModel_Spalten.ItemLinks.Count - 1
                        If bsiModel_Spalten.ItemLinks(intItemIndex).Item.Name.ToString = StandardTableVIEW.Rows(0)(0).ToString Then
                            Exit For
                        End If
                    Next
                    intItemIndex = IIf(intItemIndex = bsiModel_Spalten.ItemLinks.Count, 0, intItemIndex)
                End If

                Model_Changed(bsiModel_Spalten.ItemLinks(intItemIndex), Nothing)

                StandardTableVIEW = Nothing

                ' A config model is read only for type RECH_HDS; other types pass an empty string.
                Dim strConfig As String = ""
                Select Case TypIZ
                    Case "RECH_HDS"
                        strConfig = C_Data.Table("SELECT CONFIG_HOLZ_CUST FROM RECH_KOPF WHERE ID = " & KopfID).Rows(0)(0).ToString
                    Case Else
                End Select
                ConfigModel_Set(strConfig)

            End If

            bolRun = False

            ' Modal call; the grid is loaded in F_IZ_Shown while this call blocks, and the return
            ' value follows once the dialog closes.
            ShowDialog()

            Return bolChange

        End Function

        ''' <summary>
        ''' Rebuilds the combination submenu: old items are disposed together with their handler,
        ''' then a "none" entry with Name 0 and an empty Tag is added, followed by one item per row
        ''' the stored procedure returns.
        ''' </summary>
        Private Sub InitKombiModelle(ByVal strRelation As String)

            CalneRio.C_Menu.DisposeItems(bsiKombiModell.ItemLinks, AddressOf KombiModel_Changed)

            bsiKombiModell.ItemLinks.Clear()
            'Keine Modelle
            Dim bbiModel As New BarButtonItem(rcMain.Manager, ColString("214"))
            AddHandler bbiModel.ItemClick, AddressOf KombiModel_Changed
            'gilt für alle
            bbiModel.Tag = ""
            bbiModel.Name = 0
            bsiKombiModell.AddItem(bbiModel)

            Dim strSql As String = "wfp_MODELS_KOMBI_REL_SEL"

            Dim arrParm() As SqlParameter = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                                         C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                         C_Data.ParBindNVarCh("RELATION", 50, strRelation)}

            Dim Dt = C_Data.Table(strSql, arrParm)

            For intI = 0 To Dt.Rows.Count - 1
                ' Rows flagged GLOBAL_MODEL = "1" get the prefix "G: " in their caption.
                bbiModel = New BarButtonItem(rcMain.Manager, IIf(Dt.Rows(intI)("GLOBAL_MODEL").ToString = "1", "G: ", "") & Dt.Rows(intI)("NAME").ToString)
                AddHandler bbiModel.ItemClick, AddressOf KombiModel_Changed
                ' The Tag holds "viewID|selectionID", e.g. "15|7", which KombiModel_Changed splits
                ' on the pipe.
                bbiModel.Tag = Dt.Rows(intI)("ID_MODELS_VIEW").ToString & "|" & Dt.Rows(intI)("ID_MODELS_SEL").ToString
                bbiModel.Name = Dt.Rows(intI)("ID").ToString
                bsiKombiModell.AddItem(bbiModel)
            Next

            Dt = Nothing

        End Sub

        ''' <summary>
        ''' Applies a combination: it copies the chosen item to the submenu, looks up names and
        ''' definitions of both referenced models and then applies the selection and the column
        ''' model found in their submenus.
        ''' </summary>
        Private Sub KombiModel_Changed(sender As Object, e As ItemClickEventArgs)

            ' Called directly with Nothing, sender is a BarItemLink; from a click the item comes
            ' from the event args.
            If e Is Nothing Then
                bsiKombiModell.Caption = sender.Item.Caption
                bsiKombiModell.Tag = sender.Item.Tag
                bsiKombiModell.Name = sender.Item.Name
            Else
                bsiKombiModell.Caption = e.Item.Caption
                bsiKombiModell.Tag = e.Item.Tag
                bsiKombiModell.Name = e.Item.Name
            End If
            ' The "0" prefix keeps the SQL valid for any Name: an empty or non-numeric Name gives
            ' "ID =00", and Name "12" gives "ID =012", which the server reads as 12.
            Dim Dt = C_Data.Table("SELECT MODELS_SEL.NAME SEL_NAME, MODELS_SEL.MODEL AS SEL_MODEL, MODELS_VIEW.NAME VIEW_NAME, MODELS_VIEW.MODEL AS VIEW_MODEL  " &
                                      " FROM MODELS_KOMBI  " &
                                      " LEFT JOIN MODELS  MODELS_SEL ON MODELS_SEL.ID = MODELS_KOMBI.ID_MODELS_SEL  " &
                                      " LEFT JOIN MODELS  MODELS_VIEW ON MODELS_VIEW.ID = MODELS_KOMBI.ID_MODELS_VIEW " &
                                      " WHERE MODELS_KOMBI.ID =0" & CLng(Val(bsiKombiModell.Name)))

            If Dt.Rows.Count > 0 Then
                Dim intI As Integer
                ' Items(0) is the column model ID and Items(1) the selection model ID, as built in
                ' InitKombiModelle.
                Dim Items() As String = Split(bsiKombiModell.Tag, "|")
                bsiModel_Spalten.Caption = Dt.Rows(0)("VIEW_NAME").ToString
                bsiModel_Spalten.Tag = Dt.Rows(0)("VIEW_MODEL").ToString
                bsiModel_Spalten.Name = Items(0)

                bsiModel_Selektion.Caption = Dt.Rows(0)("SEL_NAME").ToString
                bsiModel_Selektion.Tag = Dt.Rows(0)("SEL_MODEL").ToString
                bsiModel_Selektion.Name = Items(1)

                ' Unlike the column model below, a selection ID with no matching menu item leaves
                ' the current selection unchanged.
                If Items(1) <> "" Then
                    'Selektion 
                    For intI = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                        If bsiModel_Selektion.ItemLinks(intI).Item.Name.ToString = Items(1) Then

                            Selection_Changed(bsiModel_Selektion.ItemLinks(intI), Nothing, False, False)

                            Exit For
                        End If
                    Next
                End If

                ' A subtotal setting is taken only when the Tag has four or more pipe-separated
                ' parts.
                If UBound(Items) >= 3 Then
                    bsiZwischenSumme.Tag = Items(3).ToString
                End If

                If Items(0) <> "" Then
                    'Spalten 
                    For intI = 0 To bsiModel_Spalten.ItemLinks.Count - 1
                        If bsiModel_Spalten.ItemLinks(intI).Item.Name.ToString = Items(0) Then
                            Model_Changed(bsiModel_Spalten.ItemLinks(intI), Nothing, False)
                            Exit For
                        End If
                    Next
                    ' The index passes the last item only when the loop ran to its end without
                    ' Exit For, so an unknown column model falls back to entry 0.
                    If intI > bsiModel_Spalten.ItemLinks.Count - 1 Then
                        Model_Changed(bsiModel_Spalten.ItemLinks(0), Nothing, False)
                    End If

                End If
            End If

        End Sub

        Private Sub RefreshListView()

            ' Column names come from gvIZ.Tag as a semicolon list, e.g. "A;B" gives two columns;
            ' an empty Tag uses the type's default columns.
            Dim GridDefault As New ArrayList

            'Liste der Spaltennamen
            If gvIZ.Tag <> "" Then
                Dim Items() As String = Split(gvIZ.Tag, ";")
                For intI = 0 To UBound(Items)
                    GridDefault.Add(Items(intI))
                Next
            Else
                GridDefault = C_Gen.SetDefaultColumn(TypIZ)
            End If


            ' The wait cursor is used only while the form is visible.
            If Me.Visible = True Then
                WaitCursor.Show(Me)
            End If

            Dim KalkFrom As String = ""
            Dim KalkWhere As String = ""
            Dim TypNr As Integer

            ' Only RECH_HDS sets a FROM, a WHERE and type number 39; other types load with empty
            ' clauses and TypNr 0.
            Select Case TypIZ
                Case "RECH_HDS"
                    TypNr = 39
                    KalkFrom = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), TypNr, "")
                    ' Limits the list to HAB rows linked to this invoice header through
                    ' RECH_HOLZ_HAB.
                    KalkWhere = "HAB.ID IN (SELECT ID_HAB FROM RECH_HOLZ_HAB WHERE ID_RECH_KOPF = " & KopfID & ")"
                Case Else
            End Select

            C_Gen.LoadListView(bciGruppieren.Checked, GridDefault, TypIZ, KalkFrom, KalkWhere, gcIZ, cbMain, TypNr, True, True)

            If Me.Visible = True Then
                WaitCursor.Close()
            End If
            ' The status bar and subtotals reuse the FROM and WHERE of the grid load, so their
            ' figures cover the same rows.
            RefreshStatusBar(KalkFrom, KalkWhere)
            InitZwischenSumme()
        End Sub

        ''' <summary>
        ''' Ausgabe Anzahlt und Kubatur
        ''' </summary>
        Private Sub RefreshStatusBar(ByVal strFrom As String, ByVal strWhere As String)

            ' The totals query runs only while the count item is shown.
            If bsiAnzahl.Visibility = BarItemVisibility.Always Then
                ' Columns 66 and 71 are read as STK and KUBATUR; the nested GetFrom calls add the
                ' joins both columns need on top of the grid's FROM, and WHERE is appended only
                ' when a filter exists.
                Dim StrKalkSQL = "SELECT " & C_Gen.GetColumn(C_Gen.TypGen(TypIZ), 66, True, False) & " AS STK," & C_Gen.GetColumn(C_Gen.TypGen(TypIZ), 71, True, False) & " AS KUBATUR FROM " & C_Gen.GetFrom(C_Gen.TypGen(TypIZ), 66, C_Gen.GetFrom(C_Gen.TypGen(TypIZ), 71, strFrom)) & IIf(strWhere = "", "", " WHERE " & strWhere)
                bsiAnzahl.Caption = ColString("222") & ": <B>" & gcIZ.MainView.RowCount & "</B>"
                Dim Dt As DataTable = C_Data.Table(StrKalkSQL)
                If Dt.Rows.Count > 0 Then
                    ' Null totals are shown as 0; each value is formatted with its column's own
                    ' format and set in bold through the caption's markup.
                    bsiAnzahl.Caption = bsiAnzahl.Caption & " " & ColString("573") & ": <B>" & c_format.to_string(IIf(IsDBNull(Dt.Rows(0)("STK")), 0, Dt.Rows(0)("STK")), C_Gen.GetFormat(C_Gen.TypGen(TypIZ), 66)) & "</B>" & " " & ColString("576") & ": <B>" & c_format.to_string(IIf(IsDBNull(Dt.Rows(0)("KUBATUR")), 0, Dt.Rows(0)("KUBATUR")), C_Gen.GetFormat(C_Gen.TypGen(TypIZ), 71)) & "</B>"
                End If
                Dt = Nothing
            End If

        End Sub


        ''' <summary>
        ''' Stores the size and position that Run restores with LoadFormDX.
        ''' </summary>
        Private Sub F_IZ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            C_Position.SaveFormDX(Me)
        End Sub

        ''' <summary>
        ''' The grid is loaded here rather than in Run, so the form is already visible and the wait
        ''' cursor in RefreshListView is shown.
        ''' </summary>
        Private Sub F_IZ_Shown(sender As Object, e As EventArgs) Handles Me.Shown

            'Einzeln laden, da keine Änderung zwischen zwei Listen
            gvIZ.Columns.Clear()

            RefreshListView()
            loaddx()
        End Sub

#End Region

#Region "Modell Spalten"
        ''' <summary>
        ''' Rebuilds the column model submenu in the same way as the combination menu, except that
        ''' each item's Tag holds the model definition and its Name the model ID.
        ''' </summary>
        Private Sub InitModelle_Spalten(ByVal strRelation As String)

            CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf Model_Changed)

            bsiModel_Spalten.ItemLinks.Clear()

            Dim bbiModel As New BarButtonItem(rcMain.Manager, ColString("214"))
            AddHandler bbiModel.ItemClick, AddressOf Model_Changed
            bbiModel.Tag = ""
            ' Name 0 marks the "none" entry that KombiModel_Changed falls back to when a column
            ' model is not found.
            bbiModel.Name = 0
            bsiModel_Spalten.AddItem(bbiModel)


            Dim strSql As String = "wfp_MODELS_REL_SEL"

            Dim arrParm() As SqlParameter = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                                         C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                         C_Data.ParBindNVarCh("RELATION", 70, strRelation)}

            Dim Dt = C_Data.Table(strSql, arrParm)

            ' The RELATION parameter is sized 70 here, while the combination lookups use 50.
            For intI = 0 To Dt.Rows.Count - 1
                bbiModel = New BarButtonItem(rcMain.Manager, Dt.Rows(intI)("NAME").ToString)
                AddHandler bbiModel.ItemClick, AddressOf Model_Changed
                bbiModel.Tag = Dt.Rows(intI)("MODEL").ToString
                bbiModel.Name = Dt.Rows(intI)("ID").ToString
                bsiModel_Spalten.AddItem(bbiModel)
            Next

            Dt = Nothing

        End Sub

#End Region

#Region "Modell Mengensteuerung"
        ''' <summary>
        ''' Rebuilds the selection submenu; besides the "none" entry and the saved models it can
        ''' hold an entry carrying a ready WHERE clause.
        ''' </summary>
        Private Sub InitModelle_Selektion(ByVal strRelation As String, ByVal SelektionWhere As String)
            'Selection 
            CalneRio.C_Menu.DisposeItems(bsiModel_Selektion.ItemLinks, AddressOf Selection_Changed)

            bsiModel_Selektion.ItemLinks.Clear()

            Dim bbiModel As New BarButtonItem(rcMain.Manager, ColString("215"))
            AddHandler bbiModel.ItemClick, AddressOf Selection_Changed
            bbiModel.Tag = ""
            bbiModel.Name = 0
            bsiModel_Selektion.AddItem(bbiModel)

            ' That extra entry gets Name "-1" so it cannot collide with a stored model ID; Run
            ' passes an empty clause, so it is not added there.
            If SelektionWhere <> "" Then
                bbiModel = New BarButtonItem(rcMain.Manager, ColString("1277"))
                AddHandler bbiModel.ItemClick, AddressOf Selection_Changed
                bbiModel.Tag = SelektionWhere
                bbiModel.Name = "-1"
                bsiModel_Selektion.AddItem(bbiModel)
            End If

            Dim strSql As String = "wfp_MODELS_REL_SEL"

            Dim arrParm() As SqlParameter = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                             C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                             C_Data.ParBindNVarCh("RELATION", 70, strRelation)}

            Dim Dt = C_Data.Table(strSql, arrParm)

            ' Each item stores the model definition in its Tag and the model ID in its Name, the
            ' same values the standard lookups in Run match against.
            For intI = 0 To Dt.Rows.Count - 1
                bbiModel = New BarButtonItem(rcMain.Manager, Dt.Rows(intI)("NAME").ToString)
                AddHandler bbiModel.ItemClick, AddressOf Selection_Changed
                bbiModel.Tag = Dt.Rows(intI)("MODEL").ToString
                bbiModel.Name = Dt.Rows(intI)("ID").ToString
                bsiModel_Selektion.AddItem(bbiModel)
            Next

            Dt = Nothing

        End Sub

#End Region

End Class
