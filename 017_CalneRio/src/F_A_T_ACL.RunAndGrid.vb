' Shows the rows of table ACL as a five-level master-detail grid and mirrors the focused row into
' the form's input controls. Run sets up the form state, loads the grid through RefreshGrid, opens
' the first detail level and then shows the form modally. RefreshGrid sorts the ACL rows into five
' DataTables by how many path columns they fill, links those tables with DataRelations and binds
' the top table. Focus changes in the top view or in any detail view lead to
' Gv_FocusedRow_Changed, which fills the controls, splits the ACL code into two-character level
' parts and sets CntOrgLevels and AktOrgLevel. EnableButtons switches the ribbon buttons and input
' controls between browse mode and edit mode, using isReadOnly and gvMem.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports JalviVia
Imports ObraBex
Imports LanviVo

Imports DorlaVex
Imports WfpLocCore
Imports DorlaVex.C_Data
Imports JalviVia.C_Layout
Imports LanviVo.C_Position
Imports WfpLocCore.C_Loc

Partial Public Class F_A_T_ACL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub Run(pReadOnly As Boolean)
        isReadOnly = pReadOnly    'ReadOnly Parameter nach oberen übergeben

        ' ColString has to be loaded before RefreshGrid runs, because the relation names built
        ' there use ColString("1990").
        ColString = C_Loc.LoadColString(0, "1990")

        ' gvMem has to exist before the first EnableButtons call, because EnableButtons calls
        ' gvMem.SetValue every time it runs.
        gvMem = New C_GridView_Menu(gvACLZentral)
        LoadFormStrings(Me)

        _ACT = New C_FormAction(Me)
        ACT.InitCustomActionMenu()


        ValueData()                     'Auswahlfelder laden

        ' Passing 0, 0 skips the refocus step at the end of RefreshGrid, since "If pIdZentral"
        ' treats zero as False.
        RefreshGrid(0, 0)

        ' Grouping is switched off in the top view, so the handles 0 to DataRowCount - 1 are
        ' exactly its data rows, and each of them gets its detail opened once at start.
        For i = 0 To gvACLZentral.DataRowCount - 1
            gvACLZentral.ExpandMasterRow(i)
        Next

        EnableButtons(True)
        LoadFormDX(Me)        'Position und 
        ' ShowDialog blocks until the form closes, so Run returns only after the user has finished
        ' with it.
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' pValue True means browse mode, with the grid and the navigation, export and print buttons
    ''' active and the input controls in gcAccessLevel disabled. False means edit mode, the reverse,
    ''' where only save and cancel stay usable.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        EnabledGroupBoxDX(Not pValue, gcAccessLevel)    'Alle Eingabe-Controls Enablen

        bbiNeuZentrale.Enabled = Not isReadOnly And pValue
        ' The buttons that act on a row also need a focused data row (handle 0 or above), and
        ' isReadOnly only blocks the create, edit and delete buttons.
        bbiNeuSubLevel.Enabled = Not isReadOnly And pValue And gvACLZentral.FocusedRowHandle >= 0
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvACLZentral.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvACLZentral.FocusedRowHandle >= 0
        bbiPrufen.Enabled = pValue
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue

        uctVerzeichnis.ValueCaptionToolTip = "Falls Daten außerhalb der Datenbank gespeichert werden und abhängig von Organisationseinheiten getrennt gespeichert werden sollen"

        bbiUpACL.Enabled = pValue
        bbiDownACL.Enabled = pValue

        ' Passes the mode on to the grid view menu wrapper, so its menu follows the same browse or
        ' edit state as the ribbon.
        gvMem.SetValue(pValue)

        ' The grid gets focus back only when returning to browse mode.
        If pValue Then gcACL.Focus()


    End Sub


    Private Sub ValueData()

    End Sub

    ''' <summary>
    ''' pIdZentral is the ID of a top-level row to refocus after reloading, and 0 means none.
    ''' pIdItem is an ID to search for in the detail levels below that row.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pIdZentral As Integer, ByVal pIdItem As Integer)

        ' The derived table A shifts each row's path to the right: the deepest filled ID_ACL_n
        ' lands in ACL4, the one above it in ACL3, and so on. For example, with ID_ACL_0 to
        ' ID_ACL_2 filled and ID_ACL_3/4 NULL, the result is ACL4 = ID_ACL_2, ACL3 = ID_ACL_1,
        ' ACL2 = ID_ACL_0, and ACL1 = ACL0 = NULL.
        Dim wFrom As String = " FROM ACL " &
                            " LEFT JOIN ADR ON ADR.ID = ACL.ID_ADR " &
                            "  INNER JOIN (SELECT ACL.ID,  (CASE " &
                            " WHEN ID_ACL_4 IS NOT NULL THEN ID_ACL_4" &
                            " WHEN ID_ACL_3 IS NOT NULL THEN ID_ACL_3" &
                            " WHEN ID_ACL_2 IS NOT NULL THEN ID_ACL_2" &
                            " WHEN ID_ACL_1 IS NOT NULL THEN ID_ACL_1" &
                            " ELSE ID_ACL_0 END) AS ACL4 , (CASE " &
                            " WHEN ID_ACL_4 IS NOT NULL THEN ID_ACL_3" &
                            " WHEN ID_ACL_3 IS NOT NULL THEN ID_ACL_2" &
                            " WHEN ID_ACL_2 IS NOT NULL THEN ID_ACL_1" &
                            " WHEN ID_ACL_1 IS NOT NULL THEN ID_ACL_0" &
                            " ELSE NULL END) AS ACL3, " &
                            " (CASE " &
                            " WHEN ID_ACL_4 IS NOT NULL THEN ID_ACL_2" &
                            " WHEN ID_ACL_3 IS NOT NULL THEN ID_ACL_1" &
                            " WHEN ID_ACL_2 IS NOT NULL THEN ID_ACL_0" &
                            " ELSE NULL END)  AS ACL2, " &
                            " (CASE " &
                            " WHEN ID_ACL_4 IS NOT NULL THEN ID_ACL_1" &
                            " WHEN ID_ACL_3 IS NOT NULL THEN ID_ACL_0" &
                            " ELSE NULL END) " &
                            " AS ACL1, " &
                            " (CASE " &
                            " WHEN ID_ACL_4 IS NOT NULL THEN ID_ACL_0" &
                            " ELSE NULL END) AS ACL0 " &
                           " FROM ACL) A ON A.ID = ACL.ID "


        ' Each query keeps the rows whose shifted path ends at a given column, so dt0 to dt4 hold
        ' paths of one to five entries. LEN(ACL) before ACL sorts shorter codes first, so "5"
        ' comes before "10".
        Dim dt0 As DataTable = Table("SELECT ACL.ID,ACL.ACL,ACL.KURZ,ACL.LANG, ACL.ID_ADR, ADR.NUMMER AS ADR_NUM, ADR.KURZBEZEICHNUNG AS ADR_KURZ, ACL.UNZULASSIG, ACL.VERM_BEZEICH, ACL.ID as ID_ACL, VERZEICHNIS" & wFrom & " WHERE ACL4 IS NOT NULL AND ACL3 IS NULL  ORDER BY LEN(ACL),ACL ")
        ' In dt1 to dt4 the column chosen as ID_ACL always works out to ID_ACL_1. For example, for
        ' the three-entry row above, dt2 takes ACL3, which is ID_ACL_1.
        Dim dt1 As DataTable = Table("SELECT ACL.ID,ACL.ACL,ACL.KURZ,ACL.LANG, ACL.ID_ADR, ADR.NUMMER AS ADR_NUM, ADR.KURZBEZEICHNUNG AS ADR_KURZ, ACL.UNZULASSIG, ACL.VERM_BEZEICH, ACL4 as ID_ACL,  VERZEICHNIS" & wFrom & " WHERE ACL3 IS NOT NULL AND ACL2 IS NULL  ORDER BY LEN(ACL),ACL ")
        Dim dt2 As DataTable = Table("SELECT ACL.ID,ACL.ACL,ACL.KURZ,ACL.LANG, ACL.ID_ADR, ADR.NUMMER AS ADR_NUM, ADR.KURZBEZEICHNUNG AS ADR_KURZ, ACL.UNZULASSIG, ACL.VERM_BEZEICH, ACL3 as ID_ACL,  VERZEICHNIS" & wFrom & " WHERE ACL2 IS NOT NULL AND ACL1 IS NULL  ORDER BY LEN(ACL),ACL ")
        Dim dt3 As DataTable = Table("SELECT ACL.ID,ACL.ACL,ACL.KURZ,ACL.LANG, ACL.ID_ADR, ADR.NUMMER AS ADR_NUM, ADR.KURZBEZEICHNUNG AS ADR_KURZ, ACL.UNZULASSIG, ACL.VERM_BEZEICH, ACL2 as ID_ACL, VERZEICHNIS" & wFrom & " WHERE ACL1 IS NOT NULL AND ACL0 IS NULL ORDER BY LEN(ACL),ACL ")
        Dim dt4 As DataTable = Table("SELECT ACL.ID,ACL.ACL,ACL.KURZ,ACL.LANG, ACL.ID_ADR, ADR.NUMMER AS ADR_NUM, ADR.KURZBEZEICHNUNG AS ADR_KURZ, ACL.UNZULASSIG, ACL.VERM_BEZEICH, ACL1 as ID_ACL, VERZEICHNIS" & wFrom & " WHERE ACL0 IS NOT NULL ORDER BY LEN(ACL),ACL")


        ' The tables must share one DataSet so that DataRelations can link them.
        Dim ds As New DataSet()
        ds.Tables.Add(dt0)
        ds.Tables.Add(dt1)
        ds.Tables.Add(dt2)
        ds.Tables.Add(dt3)
        ds.Tables.Add(dt4)

        Dim keyColumn As DataColumn
        Dim foreignKeyColumn As DataColumn

        keyColumn = dt0.Columns("ID")
        foreignKeyColumn = dt1.Columns("ID_ACL")
        ' By default DataRelation also creates constraints, so Add throws if any child ID_ACL has
        ' no matching ID in the table above. The names must be unique within the DataSet, which
        ' the suffixes 1 to 4 ensure.
        ds.Relations.Add(ColString("1990") & " 1", keyColumn, foreignKeyColumn)

        keyColumn = dt1.Columns("ID")
        foreignKeyColumn = dt2.Columns("ID_ACL")
        ds.Relations.Add(ColString("1990") & " 2", keyColumn, foreignKeyColumn)

        keyColumn = dt2.Columns("ID")
        foreignKeyColumn = dt3.Columns("ID_ACL")
        ds.Relations.Add(ColString("1990") & " 3", keyColumn, foreignKeyColumn)

        keyColumn = dt3.Columns("ID")
        foreignKeyColumn = dt4.Columns("ID_ACL")
        ds.Relations.Add(ColString("1990") & " 4", keyColumn, foreignKeyColumn)

        ' Only dt0 is bound, and the grid reaches the lower levels through the relations on it.
        gcACL.DataSource = dt0

        '---------------------------------------------------------------------------------------------------
        For iLevel As Integer = 0 To gcACL.ViewCollection.Count - 1
            ' Assumes that every view in the collection is a GridView, and makes all of them
            ' read-only and ungroupable.
            Dim gv As GridView = CType(gcACL.ViewCollection(iLevel), GridView)
            gv.OptionsBehavior.Editable = False
            gv.OptionsView.ShowGroupPanel = False
            gv.OptionsCustomization.AllowGroup = False

        Next


        ' Headers take their text from the captions of the matching input controls, so the grid
        ' and the form use the same labels. Every other column gets MappingType.Hidden.
        For Each oneTable As DataTable In ds.Tables
            For Each oneColumn As DataColumn In oneTable.Columns
                Select Case oneColumn.ColumnName
                    Case "ID"
                        oneTable.Columns(oneColumn.ColumnName).Caption = ucnID.ValueCaption
                    Case "ACL"
                        oneTable.Columns(oneColumn.ColumnName).Caption = uctACL.ValueCaption
                    Case "KURZ"
                        oneTable.Columns(oneColumn.ColumnName).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        oneTable.Columns(oneColumn.ColumnName).Caption = uctLang.ValueCaption

                    Case "ADR_KURZ"
                        oneTable.Columns(oneColumn.ColumnName).Caption = uchAdr.ValueCaption
                    Case "UNZULASSIG"
                        oneTable.Columns(oneColumn.ColumnName).Caption = uccUnzulassig.ValueCaption
                    Case "VERM_BEZEICH"
                        oneTable.Columns(oneColumn.ColumnName).Caption = uctVerm_Bezeich.ValueCaption
                    Case "VERZEICHNIS"
                        oneTable.Columns(oneColumn.ColumnName).Caption = uctVerzeichnis.ValueCaption
                    Case Else
                        oneTable.Columns(oneColumn.ColumnName).ColumnMapping = MappingType.Hidden
                End Select
            Next
        Next

        'Spalten benennen
        With gvACLZentral

            ' In the top view, columns not listed here, such as ID_ADR, ADR_NUM and ID_ACL, are
            ' hidden.
            For iColumn As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(iColumn).FieldName
                    Case "ID"
                        .Columns(iColumn).Caption = ucnID.ValueCaption
                    Case "ACL"
                        .Columns(iColumn).Caption = uctACL.ValueCaption
                    Case "KURZ"
                        .Columns(iColumn).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns(iColumn).Caption = uctLang.ValueCaption
                    Case "ADR_KURZ"
                        .Columns(iColumn).Caption = uchAdr.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(iColumn).Caption = uccUnzulassig.ValueCaption
                    Case "VERM_BEZEICH"
                        .Columns(iColumn).Caption = uctVerm_Bezeich.ValueCaption

                    Case "VERZEICHNIS"
                        .Columns(iColumn).Caption = uctVerzeichnis.ValueCaption
                    Case Else
                        .Columns(iColumn).Visible = False
                End Select
            Next
        End With

        gvACLZentral.ClearGrouping()
        ' Completes the grid's setup right away instead of waiting for the first paint, so the
        ' view settings and the row lookup below work on built views.
        gcACL.ForceInitialize()

        gvACLZentral.OptionsSelection.EnableAppearanceFocusedCell = False
        gvLevel0.OptionsSelection.EnableAppearanceFocusedCell = False
        gvLevel1.OptionsSelection.EnableAppearanceFocusedCell = False
        gvLevel2.OptionsSelection.EnableAppearanceFocusedCell = False
        gvLevel3.OptionsSelection.EnableAppearanceFocusedCell = False


        ' A nonzero Integer counts as True here, so 0 skips the refocus.
        If pIdZentral Then
            Dim row As Integer
            ' row starts at 0, so the search begins at the first row. When nothing is found it
            ' returns GridControl.InvalidRowHandle, which is Integer.MinValue.
            row = gvACLZentral.LocateByDisplayText(row, gvACLZentral.Columns("ID"), pIdZentral)
            If row <> Integer.MinValue Then
                gvACLZentral.FocusedRowHandle = row
                If pIdItem > 0 Then
                    RecursExpand(gvACLZentral, row, pIdItem, False)
                Else
                    gvACLZentral.ExpandMasterRow(row)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Depth-first search for pIdItem below pMasterRowHandle. pFindByRef is shared across the whole
    ''' recursion, so once it is True every later call does nothing and the loops stop.
    ''' </summary>
    Private Function RecursExpand(pMasterView As GridView, pMasterRowHandle As Integer, pIdItem As Integer, ByRef pFindByRef As Boolean) As Boolean
        Dim iEXpand As Boolean = False
        If Not pFindByRef Then
            Dim row As Integer

            '.....Search in actual Level
            row = pMasterView.LocateByDisplayText(row, pMasterView.Columns("ID"), pIdItem)
            ' The whole view is searched for the ID, not only the children of pMasterRowHandle.
            If row >= 0 Then
                pMasterView.FocusedRowHandle = row
                iEXpand = True
            Else
                ' Painting is suspended during the expansions, and the Finally block resumes it
                ' even if something throws.
                pMasterView.BeginUpdate()
                Try
                    ' Each relation of the master row is expanded from last to first and then
                    ' searched row by row. Expanded rows stay open even when the ID is not found
                    ' under them.
                    For i As Integer = pMasterView.GetRelationCount(pMasterRowHandle) - 1 To 0 Step -1
                        pMasterView.ExpandMasterRow(pMasterRowHandle, i)
                        Dim cbv As ColumnView = pMasterView.GetDetailView(pMasterRowHandle, i)
                        If (TypeOf cbv Is GridView) Then

                            For j As Integer = 0 To CType(cbv, GridView).DataRowCount - 1
                                ' A hit at any depth sets the shared flag, which ends the loops in
                                ' every caller up the chain.
                                If RecursExpand(CType(cbv, GridView), j, pIdItem, pFindByRef) Then
                                    pFindByRef = True
                                    Exit For
                                End If
                            Next
                            If pFindByRef Then
                                Exit For
                            End If
                        End If
                    Next

                Finally
                    pMasterView.EndUpdate()

                End Try

            End If

        End If

        ' Returns True only when the ID was found in this view. Hits deeper down are reported only
        ' through pFindByRef, and the top caller ignores the result.
        Return iEXpand
    End Function


    Private Sub Gv_FocusedRow_Changed(pGV As GridView)
        If pGV Is Nothing Then Exit Sub

        Dim dr As DataRow = pGV.GetDataRow(pGV.FocusedRowHandle)
        ' A negative handle clears every control. dr is read only in the Else branch.
        If pGV.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            uctACL.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uchAdr.ValueID = ""
            uchAdr.Value = ""
            uchAdr.ValueLong = ""
            uccUnzulassig.ValueChecked = False
            uctVerm_Bezeich.Value = ""
            uctVerzeichnis.Value = ""

        Else
            ucnID.Value = dr("ID").ToString
            uctACL.Value = dr("ACL").ToString
            uctKurz.Value = dr("KURZ").ToString
            uctLang.Value = dr("LANG").ToString
            uchAdr.ValueID = dr("ID_ADR").ToString
            uchAdr.Value = dr("ADR_NUM").ToString
            uchAdr.ValueLong = dr("ADR_KURZ").ToString

            uccUnzulassig.ValueChecked = dr("UNZULASSIG")
            uctVerm_Bezeich.Value = dr("VERM_BEZEICH").ToString

            uctVerzeichnis.Value = dr("VERZEICHNIS").ToString

            'Sonderfälle....
            'Level bestimmen 
            CntOrgLevels = dr("ACL").ToString.Length \ 2
            ' CntOrgLevels, set just above as the ACL code length divided by two with integer
            ' division, counts two-character level parts, so "010203" gives 3.
            ucnCntLevel.Value = CntOrgLevels

            ' Reads the row's path columns again by its ID. CLng(Val(...)) turns the text ID into
            ' a number for the SQL, and text that is not numeric becomes 0.
            Dim row As DataTable = Table(" SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID=" & CLng(Val(ucnID.Value)))
            ' AktOrgLevel is the first n where ID_ACL_n equals the row's own ID, and 4 if ID_ACL_0
            ' to ID_ACL_3 all differ.
            If row.Rows(0)("ID_ACL_0").ToString = ucnID.Value Then
                AktOrgLevel = 0
            Else
                If row.Rows(0)("ID_ACL_1").ToString = ucnID.Value Then
                    AktOrgLevel = 1
                Else
                    If row.Rows(0)("ID_ACL_2").ToString = ucnID.Value Then
                        AktOrgLevel = 2
                    Else
                        If row.Rows(0)("ID_ACL_3").ToString = ucnID.Value Then
                            AktOrgLevel = 3
                        Else
                            AktOrgLevel = 4
                        End If
                    End If
                End If
            End If
            row = Nothing

            Dim aACL() As String = {"", "", "", "", ""}

            ' Pairs are written from index CntOrgLevels - 1 downward, so the last pair lands in
            ' slot 0. For example, "010203" gives aACL(2) = "01", aACL(1) = "02" and aACL(0) =
            ' "03". The code is expected to have an even length of at most ten characters.
            Dim ii As Integer = CntOrgLevels - 1
            For i As Integer = 1 To Len(uctACL.Value) Step 2
                aACL(ii) = Mid(uctACL.Value, i, 2)
                ii = ii - 1
            Next

            ucnACL0.Value = aACL(0)
            ucnACL1.Value = aACL(1)
            ucnACL2.Value = aACL(2)
            ucnACL3.Value = aACL(3)
            ucnACL4.Value = aACL(4)


            ' Only the part belonging to the row's own level stays editable, and the others are
            ' locked.
            ucnACL0.ValueLock = (AktOrgLevel <> 0)
            ucnACL1.ValueLock = (AktOrgLevel <> 1)
            ucnACL2.ValueLock = (AktOrgLevel <> 2)
            ucnACL3.ValueLock = (AktOrgLevel <> 3)
            ucnACL4.ValueLock = (AktOrgLevel <> 4)

        End If
        dr = Nothing

        ' Re-checks the row-dependent buttons against the newly focused row.
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Handles the top view only, while detail views get their handlers attached in
    ''' gcACL_FocusedViewChanged.
    ''' </summary>
    Private Sub gvACL_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvACLZentral.FocusedRowChanged
        'nur oberste Ebene refresh ohne Parameter.....
        Gv_FocusedRow_Changed(gvACLZentral)
    End Sub

    ''' <summary>
    ''' When focus moves into another view, the matching top-level row is focused first, and then
    ''' the controls are filled from the newly focused view.
    ''' </summary>
    Private Sub gcACL_FocusedViewChanged(sender As Object, e As ViewFocusEventArgs) Handles gcACL.FocusedViewChanged

        If e.View Is Nothing Then Exit Sub

        Dim gv1 As GridView = CType(e.View, GridView)

        If gv1.FocusedRowHandle < 0 Then Exit Sub

        ' For dt0 rows ID_ACL is the row's own ID, and for the lower tables it is the ID_ACL_1
        ' value selected in RefreshGrid.
        Dim selID As Integer = gv1.GetDataRow(gv1.FocusedRowHandle)("ID_ACL").ToString
        Dim i As Integer                    'Bereich Zentralmatrix identifizieren
        i = gvACLZentral.LocateByDisplayText(i, gvACLZentral.Columns("ID"), selID)
        If i <> Integer.MinValue Then
            gvACLZentral.FocusedRowHandle = i
        End If

        ' This runs after the top row is focused, which fires that view's own FocusedRowChanged,
        ' so the data of the row in gv1 is what remains in the controls.
        Gv_FocusedRow_Changed(gv1)

        ' Removing before adding keeps exactly one subscription per handler, however often the
        ' same view gains focus.
        RemoveHandler gv1.FocusedRowChanged, AddressOf childView_FocusedRowChanged
        RemoveHandler gv1.BeforeLeaveRow, AddressOf childView_BeforeLeaveRow
        RemoveHandler gv1.RowCountChanged, AddressOf childView_RowCountChanged
        AddHandler gv1.FocusedRowChanged, AddressOf childView_FocusedRowChanged         'Eventbehandlung Level
        AddHandler gv1.BeforeLeaveRow, AddressOf childView_BeforeLeaveRow               'Eventbehandlung Level
        AddHandler gv1.RowCountChanged, AddressOf childView_RowCountChanged             'Eventbehandlung Level

    End Sub

    ''' <summary>
    ''' If sender is not a GridView, TryCast yields Nothing and Gv_FocusedRow_Changed returns at
    ''' once.
    ''' </summary>
    Private Sub childView_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs)
        Dim gv1 As GridView = TryCast(sender, GridView)

        Gv_FocusedRow_Changed(gv1)
    End Sub

End Class
