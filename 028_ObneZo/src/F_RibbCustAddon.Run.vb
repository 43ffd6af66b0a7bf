' Runs a modal dialog for maintaining ribbon add-on entries. Run stores the read-only flag, loads
' localized strings, fills the form picker and the parameter token list, refreshes the add-on
' grid, sets button state and restores the grid layout before showing the dialog. It then returns
' bolChange. The value chosen in uchForm drives uchModule_ValueDataSource, which builds the SQL
' for the module or tab list belonging to that form. EnableButtons switches between browse mode
' (True) and edit mode (False), with bolReadOnly also blocking the buttons that create, edit, copy
' or delete.
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class F_RibbCustAddon
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean

        ' Must be set before EnableButtons runs, because that method reads it to gate Neu,
        ' Bearbeiten, Copy and Loschen.
        bolReadOnly = pReadOnly

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        ' The suffixes are appended after LoadFormStrings, so they extend the caption that was
        ' just loaded.
        lcImg16.Text = lcImg16.Text & " (16px)"
        lcImg32.Text = lcImg32.Text & " (32px)"

        ValueData()

        ' The grid is filled before EnableButtons runs, because that method reads
        ' gvAddon.FocusedRowHandle.
        Me.RefreshGrid(0)

        Call EnableButtons(True)

        LanviVo.C_Position.LoadFormDX(Me, gcAddon)

        ' ShowDialog blocks until the form closes, so Run returns whatever the dialog's handlers
        ' left in bolChange.
        Me.ShowDialog()

        Run = bolChange
    End Function

    Private Sub ValueData()


        ' Lists form-level rows (CONTROL IS NULL) captioned by STRING_FIX_DE and sorted by
        ' caption. It keeps ucAdrTab*, ucKopf_edit and ucVertragKopf_edit, plus any name
        ' containing neither "F_A_" nor "uc". In SQL Server LIKE, [_] matches a literal underscore
        ' rather than any character.
        LanviVo.C_Comm.uchSQL(Me.uchForm, "SELECT CONTROLS.ID, CONTROLS.FORM_NAME,STRINGS.STRING_FIX_DE AS FORM_CAPTION  FROM CONTROLS INNER JOIN STRINGS ON STRINGS.ID = CONTROLS.ID_STRINGS   WHERE CONTROLS.CONTROL IS NULL    AND (  ( FORM_NAME  LIKE 'ucAdrTab%' OR FORM_NAME ='ucKopf_edit' OR FORM_NAME ='ucVertragKopf_edit' )  OR  ( FORM_NAME not LIKE '%F_A[_]%' and FORM_NAME not LIKE '%uc%' )  )  ORDER BY STRINGS.STRING_FIX_DE ")

        ' Clearing first keeps repeated calls from adding duplicates. Each item pairs a caption
        ' with the token that is stored, and -1 means no image.
        cmbParameters.Properties.Items.Clear()
        cmbParameters.Properties.Items.Add("Aktuelle ACL ID$", "&al", -1)
        cmbParameters.Properties.Items.Add("Aktueller Benutzer ID$", "&user", -1)
        cmbParameters.Properties.Items.Add("ID", "&id", -1)
        cmbParameters.Properties.Items.Add("ID Parent$", "&idparent", -1)
        cmbParameters.Properties.Items.Add("DB Verbindung$", "&conn", -1)
        cmbParameters.Properties.Items.Add("Ini-Dateipfad$", "&ini", -1)
        cmbParameters.Properties.Items.Add("App-Startpfad", "&apppath", -1)
        cmbParameters.Properties.Items.Add("AddOn ID", "&idaddon", -1)
        cmbParameters.Properties.Items.Add("Tab Name", "&TabName", -1)

    End Sub

    ''' <summary>
    ''' Chooses the SQL for uchModule from uchForm.Value. A form not handled here, or a list that
    ''' yields no rows, leaves strSQL empty.
    ''' </summary>
    Private Sub uchModule_ValueDataSource() Handles uchModule.ValueDataSource
        Dim strSQL As String = ""

        If uchForm.Value = "F_Main_Ribb" Then

            strSQL = ""
            strSQL = "  SELECT N.TREEVIEW" &
                     "  FROM  ACL_TREEVIEW N" &
                     "  WHERE  N.TREEVIEW NOT LIKE '%_TAB%' "

            ' A throwaway NavBarControl is loaded only so that CTreeView fills its node
            ' collection. The control is disposed before the nodes are read.
            Dim CTreeView As New C_Main_TreeView
            Dim tempstr As String = ""
            Dim n As New DevExpress.XtraNavBar.NavBarControl
            CTreeView.nbc_Load(n)
            n.Dispose()

            Dim col = CTreeView.GetTreeNodes
            ' A node becomes a row if its type is LV, or if its type is COCKPIT and its Tag starts
            ' with "COCKPIT_". ID and KURZ take the Tag and LANG takes the Name.
            For i = 0 To col.Count - 1
                If CTreeView.tvNode_TypLV(col(i).Tag) = "LV" Then
                    ' IIf adds " UNION ALL " before every row except the first. Quotes are
                    ' doubled, so a Tag of A'B is emitted as the literal 'A''B'.
                    tempstr = tempstr & IIf(tempstr = "", "", " UNION ALL ") & " SELECT " & "'" & Replace(col(i).Tag, "'", "''") & "'" & " ID , " & "'" & Replace(col(i).Tag, "'", "''") & "'" & " KURZ , " & "'" & Replace(col(i).Name, "'", "''") & "'" & " as LANG "

                ElseIf (CTreeView.tvNode_TypLV(col(i).Tag) = "COCKPIT" AndAlso col(i).Tag.StartsWith("COCKPIT_")) Then
                    tempstr = tempstr & IIf(tempstr = "", "", " UNION ALL ") & " SELECT " & "'" & Replace(col(i).Tag, "'", "''") & "'" & " ID , " & "'" & Replace(col(i).Tag, "'", "''") & "'" & " KURZ , " & "'" & Replace(col(i).Name, "'", "''") & "'" & " as LANG "
                End If

            Next

            strSQL = ""
            If tempstr <> "" Then
                ' The union is wrapped in derived table M only when at least one row was produced.
                strSQL = " SELECT M.* FROM ( " & tempstr & " ) M "
            End If

        ElseIf uchForm.Value = "F_IZ_Ribb" Then
            strSQL = ""
            ' In LIKE, '_' matches any single character, so this selects three-character names
            ' ending in IZ. This query has no LANG column.
            strSQL = "  SELECT N.TREEVIEW as ID, N.TREEVIEW AS KURZ" &
                     "  FROM  ACL_TREEVIEW N" &
                    "  WHERE  N.TREEVIEW LIKE '_IZ' "

        ElseIf uchForm.Value = "F_Rech_Waren" Then
            strSQL = ""
            ' Four fixed document rows with captions from ColString. Converting the first KURZ to
            ' NVARCHAR(50) fixes that column's type for the whole union.
            strSQL = "  SELECT 'RECH_KOPF' as ID, CONVERT(NVARCHAR(50), 'RECH_KOPF') as KURZ,  " & "'" & Replace(ColString("938"), "'", "''") & "'" & " LANG" & " UNION ALL  " &
                     " SELECT 'ANGEBOT_KOPF' as ID, 'ANGEBOT_KOPF' as KURZ, " & "'" & Replace(ColString("1925"), "'", "''") & "'" & " LANG" & " UNION ALL  " &
                     " SELECT 'VERTRAG_KOPF' as ID, 'VERTRAG_KOPF' as KURZ, " & "'" & Replace(ColString("945"), "'", "''") & "'" & " LANG" & " UNION ALL  " &
                     " SELECT 'AUFTRAG_KOPF_WAREN' as ID, 'AUFTRAG_KOPF_WAREN' as KURZ, " & "'" & Replace(ColString("1554"), "'", "''") & "'" & " LANG "

        ElseIf uchForm.Value = "F_Adresse" Then

            ' Fixed list of address tabs. Each entry holds the caption and, as its third argument,
            ' the tag that is read back as .Tag.
            Dim _lsttag As New List(Of CalbeTra.MyList)({
            New CalbeTra.MyList(ColString("4475"), 0, "ADR_TAB"),
            New CalbeTra.MyList(ColString("19"), 0, "ADR_TAB_ANSPRECH"),
            New CalbeTra.MyList(ColString("20"), 0, "ADR_TAB_BANK"),
            New CalbeTra.MyList(ColString("21"), 0, "ADR_TAB_KATEGORIE"),
            New CalbeTra.MyList(ColString("22"), 0, "ADR_TAB_WALDB"),
            New CalbeTra.MyList(ColString("24"), 0, "ADR_TAB_ZERT"),
            New CalbeTra.MyList(ColString("4595"), 0, "ADR_TAB_EUDR"),
            New CalbeTra.MyList(ColString("25"), 0, "ADR_TAB_BEITRAGE"),
            New CalbeTra.MyList(ColString("171"), 0, "ADR_TAB_GEBUHREN"),
            New CalbeTra.MyList(ColString("26"), 0, "ADR_TAB_JOURNAL"),
            New CalbeTra.MyList(ColString("27"), 0, "ADR_TAB_DOKUMENTE"),
            New CalbeTra.MyList(ColString("28"), 0, "ADR_TAB_BELEGE"),
            New CalbeTra.MyList(ColString("366"), 0, "ADR_TAB_GEMARKUNG"),
            New CalbeTra.MyList(ColString("23"), 0, "ADR_TAB_QUASATOR"),
            New CalbeTra.MyList(ColString("1021"), 0, "ADR_TAB_ZUGEORD"),
            New CalbeTra.MyList(ColString("1612"), 0, "ADR_TAB_LOHN"),
            New CalbeTra.MyList(ColString("5400"), 0, "ADR_TAB_FHPMAIL"),
            New CalbeTra.MyList(ColString("2142"), 0, "ADR_TAB_LAGER"),
            New CalbeTra.MyList(ColString("2976"), 0, "ADR_TAB_FORDER")
            })

            Dim tempstr As String = ""

            For i = 0 To _lsttag.Count - 1
                ' Builds the same ID/KURZ/LANG union as the treeview branch, one row per tab.
                tempstr = tempstr & If(tempstr = "", "", " UNION ALL ") & " SELECT " & "'" & Replace(_lsttag(i).Tag, "'", "''") & "'" & " ID , " & "'" & Replace(_lsttag(i).Tag, "'", "''") & "'" & " KURZ , " & "'" & Replace(_lsttag(i).Name, "'", "''") & "'" & " as LANG "
            Next

            strSQL = ""
            If tempstr <> "" Then
                strSQL = " SELECT M.* FROM ( " & tempstr & " ) M "
            End If

        ElseIf uchForm.Value = "F_HAB" Then

            ' Same pattern as the address tabs, with four tabs.
            Dim _lsttag As New List(Of CalbeTra.MyList)({
            New CalbeTra.MyList(ColString("578"), 0, "HAB_TAB_KOPF"),
            New CalbeTra.MyList(ColString("580"), 0, "HAB_TAB_LOS"),
            New CalbeTra.MyList(ColString("581"), 0, "HAB_TAB_POLTER"),
            New CalbeTra.MyList(ColString("582"), 0, "HAB_TAB_HAB")
            })

            Dim tempstr As String = ""

            For i = 0 To _lsttag.Count - 1
                tempstr = tempstr & If(tempstr = "", "", " UNION ALL ") & " SELECT " & "'" & Replace(_lsttag(i).Tag, "'", "''") & "'" & " ID , " & "'" & Replace(_lsttag(i).Tag, "'", "''") & "'" & " KURZ , " & "'" & Replace(_lsttag(i).Name, "'", "''") & "'" & " as LANG "
            Next

            strSQL = ""
            If tempstr <> "" Then
                strSQL = " SELECT M.* FROM ( " & tempstr & " ) M "
            End If
        End If

        ' Hands the finished statement, or an empty one, to uchSQL, which loads it into uchModule.
        LanviVo.C_Comm.uchSQL(uchModule, strSQL)
    End Sub

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode. Nearly every control takes one
    ''' state or its opposite.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = (Not bolReadOnly) And pValue
        bbiAbfragePrufen.Enabled = Not pValue

        ' A focused row handle of 0 or more means a data row is selected, so editing, copying and
        ' deleting need one.
        bbiBearbeiten.Enabled = (Not bolReadOnly) And pValue And gvAddon.FocusedRowHandle >= 0
        bbiCopy.Enabled = bbiBearbeiten.Enabled
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = (Not bolReadOnly) And pValue And gvAddon.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue

        sbImg16Add.Enabled = Not pValue
        sbImg16Del.Enabled = Not pValue
        sbImg32Add.Enabled = Not pValue
        sbImg32Del.Enabled = Not pValue

        sbChooseExe.Enabled = Not pValue
        sbChooseDir.Enabled = Not pValue
        cmbParameters.Enabled = Not pValue

        ' ReadOnly is cleared briefly to capture the editable background colour. That colour is
        ' then applied as the read-only appearance, so the box looks the same in both modes.
        tbParameter.Properties.ReadOnly = False
        Dim newColor As Color = tbParameter.BackColor
        tbParameter.Properties.ReadOnly = pValue
        tbParameter.Properties.AllowFocused = Not pValue
        tbParameter.Properties.AppearanceReadOnly.BackColor = newColor

        ' Focus returns to the grid only when going back to browse mode.
        If pValue Then gvAddon.Focus()

    End Sub

End Class
