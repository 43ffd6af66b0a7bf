' Opens the address search form as a modal dialog and hands the chosen address id or ids back
' through the ByRef argument. Run copies its arguments into form state and fills the category
' checklist from the database, according to the mode string in TypSQL. It then loads the grid
' through RefreshGrid and sets up the selection and closing buttons before calling ShowDialog.
' After the dialog closes, intAusWahl decides the result, with -1 meaning nothing was chosen.
' EnableButtons ties button availability to read-only mode and to whether the grid has a focused
' data row.
Imports DevExpress.XtraBars

Partial Public Class F_Adr_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Returns True only when a selection was made; pIdAdrByRef carries the current address id in
    ''' and the selected id or comma-separated ids out.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean, ByRef pIdAdrByRef As String, pTypSQL As String, pAddCaption As String, pIdACL As Integer) As Boolean
        ' Prefixing "0" keeps an empty incoming id numeric, so "" becomes "0" and "42" becomes
        ' "042", which still reads as 42.
        IdAdr = "0" & pIdAdrByRef
        bolReadOnly = pReadOnly
        bolHelp = True
        TypSQL = pTypSQL
        IdAcl = pIdACL
        ' ColorLine's value moves into ColorSQL and ColorLine is cleared, so it starts empty for
        ' this call.
        ColorSQL = ColorLine
        ColorLine = ""
        bsiStatusText.ItemAppearance.Normal.ForeColor = DevExpress.Skins.CommonColors.GetCriticalColor(DevExpress.LookAndFeel.UserLookAndFeel.Default)


        clbcKategorie.Items.Clear()
        ' Categories are loaded only when strWhereIds is empty; otherwise the checklist stays
        ' empty after the Clear above.
        If strWhereIds = "" Then
            Dim tmpTable As DataTable

            tmpTable = DorlaVex.C_Data.Table("wfp_T_KAT_ADRESS_SEL",
                                               DorlaVex.C_Data.ParBindInt32("ID_ADR", IdAdr))
            For intRowACT = 0 To tmpTable.Rows.Count - 1
                ' In the three exact modes and the short-string fallback, a row is checked and
                ' enabled only when UNZULASSIG is false; these modes differ only in which rows are
                ' listed at all.
                Select Case TypSQL
                    Case "ADR_ALL_OHNEANSPP_HELP"
                        ' Lists every category except those of type ANSPP.
                        If tmpTable.Rows(intRowACT).Item("TYP") <> "ANSPP" Then
                            clbcKategorie.Items.Add(
                        New CalbeTra.MyList(tmpTable.Rows(intRowACT).Item("LANG").ToString(), CType(tmpTable.Rows(intRowACT).Item("ID"), Integer), tmpTable.Rows(intRowACT).Item("TYP")),
                        IIf(Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")), CheckState.Checked, CheckState.Unchecked), Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")))
                        End If
                    Case "ADR_FO1RD_HELP"
                        If CBool(tmpTable.Rows(intRowACT).Item("IST_WALDBESITZER")) Then
                            clbcKategorie.Items.Add(
                        New CalbeTra.MyList(tmpTable.Rows(intRowACT).Item("LANG").ToString(), CType(tmpTable.Rows(intRowACT).Item("ID"), Integer), tmpTable.Rows(intRowACT).Item("TYP")),
                        IIf(Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")), CheckState.Checked, CheckState.Unchecked), Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")))
                        End If
                    Case "ADR_AUSFUHRENDE_HELP"
                        If CBool(tmpTable.Rows(intRowACT).Item("IST_AUSFUHRENDE")) Then
                            clbcKategorie.Items.Add(
                        New CalbeTra.MyList(tmpTable.Rows(intRowACT).Item("LANG").ToString(), CType(tmpTable.Rows(intRowACT).Item("ID"), Integer), tmpTable.Rows(intRowACT).Item("TYP")),
                        IIf(Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")), CheckState.Checked, CheckState.Unchecked), Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")))
                        End If
                    Case Else
                        If TypSQL.StartsWith("ADR_JALVEVIA_") Then

                            ' Drops the 13-character prefix and the last 5 characters, so
                            ' "ADR_JALVEVIA_12_HELP" (20 chars) yields "12". The "0" prefix turns an
                            ' empty middle into 0.
                            Dim pJalveviaId As Integer = "0" & Mid(TypSQL, 14, TypSQL.Length - 18)
                            Dim pKatList As List(Of String) = Split(tmpTable.Rows(intRowACT).Item("JALVEVIA_ADR_KAT_IDS").ToString(), ",").ToList
                            ' Every row is listed in this mode, but it is checked only when its
                            ' comma-separated JALVEVIA list contains this id.
                            Dim ok As Boolean = pKatList.Select(Function(x) x).Where(Function(y) y = pJalveviaId).Any

                            clbcKategorie.Items.Add(
                            New CalbeTra.MyList(tmpTable.Rows(intRowACT).Item("LANG").ToString(), CType(tmpTable.Rows(intRowACT).Item("ID"), Integer), tmpTable.Rows(intRowACT).Item("TYP")),
                            IIf(ok, CheckState.Checked, CheckState.Unchecked), Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")))

                        ElseIf TypSQL.StartsWith("ADR_KAT_") Then
                            ' Test ob unzulässig
                            If Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")) Then
                                ' Drops the 8-character "ADR_KAT_" prefix and the last 5
                                ' characters, then wraps both sides in underscores so only whole
                                ' tokens match: "ADR_KAT_A_B_HELP" gives "_A_B_", which contains
                                ' "_A_" but not "_AB_". InStr's nonzero position converts to True.
                                Dim ok As Boolean = InStr("_" & Mid(TypSQL, 9, TypSQL.Length - 13) & "_", "_" & tmpTable.Rows(intRowACT).Item("TYP") & "_")
                                clbcKategorie.Items.Add(
                            New CalbeTra.MyList(tmpTable.Rows(intRowACT).Item("LANG").ToString(), CType(tmpTable.Rows(intRowACT).Item("ID"), Integer), tmpTable.Rows(intRowACT).Item("TYP")),
                            IIf(ok, CheckState.Checked, CheckState.Unchecked), Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")))
                            End If
                        Else
                            ' Longer strings carry a type list between a 4-character prefix and a
                            ' 5-character suffix, so "ADR_X_Y_HELP" (12 chars) yields "X_Y". Only
                            ' matching rows are listed, always checked and enabled regardless of
                            ' UNZULASSIG.
                            If TypSQL.Length > 9 Then
                                If InStr("_" & Mid(TypSQL, 5, TypSQL.Length - 9) & "_", "_" & tmpTable.Rows(intRowACT).Item("TYP") & "_") Then
                                    clbcKategorie.Items.Add(
                            New CalbeTra.MyList(tmpTable.Rows(intRowACT).Item("LANG").ToString(), CType(tmpTable.Rows(intRowACT).Item("ID"), Integer), tmpTable.Rows(intRowACT).Item("TYP")),
                            CheckState.Checked, True)
                                End If
                            Else
                                ' Strings of 9 or fewer characters list every row.
                                clbcKategorie.Items.Add(
                        New CalbeTra.MyList(tmpTable.Rows(intRowACT).Item("LANG").ToString(), CType(tmpTable.Rows(intRowACT).Item("ID"), Integer), tmpTable.Rows(intRowACT).Item("TYP")),
                        IIf(Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")), CheckState.Checked, CheckState.Unchecked), Not CBool(tmpTable.Rows(intRowACT).Item("UNZULASSIG")))

                            End If
                        End If
                End Select
            Next intRowACT
            tmpTable = Nothing
        End If
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        Dim FA As New C_FormAction(Me)
        FA.InitCustomActionMenu()

        ' Runs after the checklist is built, with the zero-prefixed id from the top of Run.
        RefreshGrid(IdAdr)
        EnableButtons(True)

        '****** Init Gridview
        intAusWahl = -1

        LanviVo.C_Position.LoadFormDX(Me, gcAdresse)


        ' bolHelp is set True at the top of Run, so multi-select here depends only on
        ' bolMultiSelect. Rows are picked by checkbox, with no select-all box in the column
        ' header.
        If bolHelp And bolMultiSelect = True Then
            gvAdresse.OptionsSelection.MultiSelect = True
            gvAdresse.OptionsSelection.ShowCheckBoxSelectorInColumnHeader =
                                    DevExpress.Utils.DefaultBoolean.False
            gvAdresse.OptionsSelection.MultiSelectMode =
                                          DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect

        End If
        If bolHelp = False Then
            bbiAuswahl.Visibility = BarItemVisibility.Never
            bbiAuswahlOhne.Visibility = BarItemVisibility.Never
        Else
            bbiAuswahl.Visibility = BarItemVisibility.Always
            ' The second selection button appears only when AuswahlOhneButton is set.
            bbiAuswahlOhne.Visibility = IIf(AuswahlOhneButton = True, BarItemVisibility.Always, BarItemVisibility.Never)
        End If

        ' A non-empty pAddCaption swaps the Close button for the AbbrechenWizz button and appends
        ' the caption to the title after ten spaces.
        bbiAbbrechenWizz.Visibility = IIf(pAddCaption = "", BarItemVisibility.Never, BarItemVisibility.Always)
        bbiClose.Visibility = IIf(pAddCaption = "", BarItemVisibility.Always, BarItemVisibility.Never)

        Me.Text = Me.Text & IIf(pAddCaption = "", "", StrDup(10, " ") & pAddCaption)

        ' Blocks until the form closes. intAusWahl, reset to -1 before the grid setup, stays -1
        ' unless it is changed while the dialog is open.
        Me.ShowDialog()

        Run = intAusWahl <> -1
        If intAusWahl <> -1 Then
            If bolMultiSelect = True Then
                For Each intRowNr In gvAdresse.GetSelectedRows
                    ' Appends each checked row's ID to whatever the caller passed in, comma
                    ' separated: input "" with rows 5 and 7 gives "5,7", and input "3" gives
                    ' "3,5,7".
                    pIdAdrByRef = pIdAdrByRef & IIf(pIdAdrByRef = "", "", ",") & gvAdresse.GetDataRow(intRowNr).Item("ID")

                Next
            Else
                ' In single-select mode the chosen value in intAusWahl is returned converted to
                ' text.
                pIdAdrByRef = intAusWahl
            End If
        End If

    End Function
    ''' <summary>
    ''' Passing False disables every listed button. Passing True re-enables them subject to
    ''' read-only mode, help mode and the focused row.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' A FocusedRowHandle of 0 or more means a data row is focused; negative handles mean there
        ' is none, so editing and selecting stay off until a row is focused.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvAdresse.FocusedRowHandle >= 0
        bbiClose.Enabled = pValue

        bbiExport.Enabled = pValue

        bbiPrintPreview.Enabled = pValue

        bbiAuswahl.Enabled = pValue And bolHelp And gvAdresse.FocusedRowHandle >= 0

        ' Gives the grid keyboard focus only when the buttons are being enabled.
        If pValue Then
            gvAdresse.Focus()

        End If

    End Sub

End Class
