' Applies per-user appearance settings to the form's grid, ribbon, navbar and tree lists, builds
' the employee overview table for a whole-month date range, and refreshes a preview panel for the
' focused grid row. InitFormAppearance acts only when C_SharedData.isLayout_2_0 is set. It reads
' one settings row for C_SharedData.ID_User and routes every font change through a local factory,
' so a font that cannot be created leaves that control as it was. RefreshDataPreview passes the
' focused row's ID to ucDataPreview, together with the selected tree node key and the caption from
' tlSelNodeKeyCaption.
Imports LanviVo
Imports MidetorNGgen

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Shows or hides each navbar group by passing the group's Tag, converted to a string, to
    ''' C_Rights.IsNodeVisible as the rights key.
    ''' </summary>
    Private Sub nbcSetGroupsVisibility()
        For i = 0 To nbc.Groups.Count - 1
            nbc.Groups(i).Visible = C_Rights.IsNodeVisible(CStr(nbc.Groups(i).Tag))
        Next
    End Sub

    Private Sub InitFormAppearance()
        If C_SharedData.isLayout_2_0 Then
            ' Resets the small navbar icon size to 16x16 first; a NAVBAR_ICONSIZE value further
            ' down can replace it.
            svgNavBarSmall.ImageSize = New Size(16, 16)

            ' Bereich Voreinstellungen abfragen 
            Dim dt_appAppsetting As DataTable = C_Main_TreeView.LoadAppAppearanceSettings(C_SharedData.ID_User)
            ' With no settings row, only the 16x16 icon size above takes effect.
            If dt_appAppsetting.Rows.Count <> 0 Then

                ' The "0" prefix turns an empty or DBNull ID into "0", so CInt gives 0 instead of
                ' throwing, and "12" becomes "012", which is 12. An ID of 0 counts as no saved
                ' settings and ends the method.
                If CInt("0" & dt_appAppsetting.Rows(0)("ID").ToString) = 0 Then Exit Sub
                ' MODE 4 skips every font and icon override in the Not isReadingMode block. The
                ' popup menu style, grid options and default font size below still apply in that
                ' mode.
                Dim isReadingMode As Boolean = CInt("0" & dt_appAppsetting.Rows(0)("MODE").ToString) = 4

                ' Returns Nothing when the Font constructor throws, for example for a size of 0 or
                ' less. Every caller checks for Nothing and then leaves its control unchanged.
                Dim CreateFontExtension = Function(fName As String, fSize As Single) As Font
                                              Try
                                                  Return New Font(fName, fSize)
                                              Catch ex As Exception
                                                  Return Nothing
                                              End Try
                                          End Function


                With dt_appAppsetting
                    ' The popup menu style is set through WindowsFormsSettings, so it is
                    ' process-wide and reaches all DevExpress editors, not only this form.
                    If .Rows(0).Item("GRID_RADIAL_MENU") = True Then
                        DevExpress.XtraEditors.WindowsFormsSettings.PopupMenuStyle = DevExpress.XtraEditors.Controls.PopupMenuStyle.RadialMenu
                    Else
                        DevExpress.XtraEditors.WindowsFormsSettings.PopupMenuStyle = DevExpress.XtraEditors.Controls.PopupMenuStyle.Classic
                    End If

                    ' A true flag enables the advanced column customization form; otherwise the
                    ' library default is restored.
                    DevExpress.XtraGrid.Views.Grid.GridView.UseAdvancedCustomizationForm = If(CBool(.Rows(0).Item("GRID_COLUMN_ADVANCED")), DevExpress.Utils.DefaultBoolean.True, DevExpress.Utils.DefaultBoolean.Default)
                    ' GRID_CUST_FIND_PANEL is kept in scGrid.Tag. The filter panel is shown only
                    ' when the flag is set and gcLV is visible, and scGrid is attached to gcLV
                    ' only while the flag is set. The update bracket lets the grid lay out once.
                    gcLV.BeginUpdate() : scGrid.Tag = .Rows(0).Item("GRID_CUST_FIND_PANEL") : gcGridFilter.Visible = CBool(scGrid.Tag) AndAlso gcLV.Visible : If CBool(scGrid.Tag) Then scGrid.Client = gcLV Else scGrid.Client = Nothing
                    gcLV.EndUpdate()
                End With


                ' Bereich Standard Schriftgröße und Default Font bei laden des Formularlayouts setzen
                If dt_appAppsetting.Rows(0)("DEFAULT_FONTSIZE").ToString <> "" Then
                    ' Changes only the size of the global default font and keeps its family name.
                    Dim fontSize As Single = CType(dt_appAppsetting.Rows(0)("DEFAULT_FONTSIZE"), Single)
                    DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont = New Font(DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont.Name, fontSize)
                End If

                If Not isReadingMode Then
                    With dt_appAppsetting
                        ' Schriftart, Schriftgröße für Gridviews ändern
                        Dim fontSize As Single = gvMain.Appearance.Row.Font.Size
                        Dim baseFont As New Font(gvMain.Appearance.Row.Font.Name, fontSize)
                        Dim legnetFontSize As Single = fontSize
                        Dim legnetFontName As String = baseFont.Name
                        If .Rows(0).Item("GRID_FONTSIZE").ToString <> "" Then
                            ' Stored sizes are converted to Integer and then widened to Single. A
                            ' current size of 8.25 with a stored 8 therefore counts as a change
                            ' and triggers a new font.
                            legnetFontSize = CType(.Rows(0).Item("GRID_FONTSIZE"), Integer)
                        End If
                        If .Rows(0).Item("GRID_FONT").ToString <> "" Then
                            legnetFontName = .Rows(0).Item("GRID_FONT").ToString
                        End If
                        ' Example: row font 8.25 with an empty GRID_FONTSIZE and the same name
                        ' means no change; a GRID_FONTSIZE of 10 differs from 8.25, so a 10-point
                        ' font is built.
                        If fontSize <> legnetFontSize OrElse baseFont.Name <> legnetFontName Then
                            Dim cFont As Font = CreateFontExtension(legnetFontName, legnetFontSize)
                            If cFont IsNot Nothing Then
                                gvMain.BeginUpdate()
                                ' One Font instance is shared by every appearance object of
                                ' gvMain.
                                For Each iAPP As DevExpress.Utils.AppearanceObject In gvMain.Appearance
                                    iAPP.Font = cFont
                                Next
                                gvMain.EndUpdate()
                            End If
                        End If
                    End With

                    ' Schriftart, Schriftgröße für die Ribbon Leiste schreiben
                    With dt_appAppsetting
                        Dim fontSize As Single = rcMain.Font.Size
                        Dim baseFont As New Font(rcMain.Font.Name, fontSize)
                        Dim legnetFontSize As Single = fontSize
                        Dim legnetFontName As String = baseFont.Name
                        If .Rows(0).Item("RIBBON_FONTSIZE").ToString <> "" Then
                            legnetFontSize = CType(.Rows(0).Item("RIBBON_FONTSIZE"), Integer)
                        End If
                        If .Rows(0).Item("RIBBON_FONT").ToString <> "" Then
                            legnetFontName = .Rows(0).Item("RIBBON_FONT").ToString
                        End If
                        If fontSize <> legnetFontSize OrElse baseFont.Name <> legnetFontName Then
                            Dim fNew As Font = CreateFontExtension(legnetFontName, legnetFontSize)
                            If fNew IsNot Nothing Then
                                ' Without a ribbon controller, only rcMain.Font is replaced.
                                If rcMain.Controller IsNot Nothing Then
                                    With rcMain.Controller
                                        .BeginUpdate()
                                        With .AppearancesRibbon
                                            ' The form caption, items in each state, page headers,
                                            ' page categories and group captions all receive the
                                            ' same new font.
                                            .FormCaption.Font = fNew
                                            .Item.Font = fNew
                                            .ItemDisabled.Font = fNew
                                            .ItemHovered.Font = fNew
                                            .ItemPressed.Font = fNew
                                            .PageHeader.Font = fNew
                                            .PageCategory.Font = fNew
                                            .PageGroupCaption.Font = fNew
                                        End With
                                        .EndUpdate()
                                    End With
                                End If
                                rcMain.Font = fNew
                            End If
                        End If
                    End With

                    ' Schriftart, Schriftgröße für die NavBar Visualisierung schreiben
                    With dt_appAppsetting
                        Dim fontSize As Single = nbc.Font.Size
                        Dim baseFont As New Font(nbc.Font.Name, fontSize)
                        Dim legnetFontSize As Single = fontSize
                        Dim legnetFontName As String = baseFont.Name
                        If .Rows(0).Item("NAVBAR_FONTSIZE").ToString <> "" Then
                            legnetFontSize = CType(.Rows(0).Item("NAVBAR_FONTSIZE"), Integer)
                        End If
                        If .Rows(0).Item("NAVBAR_FONT").ToString <> "" Then
                            legnetFontName = .Rows(0).Item("NAVBAR_FONT").ToString
                        End If
                        If fontSize <> legnetFontSize OrElse baseFont.Name <> legnetFontName Then
                            Dim fNew As Font = CreateFontExtension(legnetFontName, legnetFontSize)
                            If fNew IsNot Nothing Then
                                nbc.BeginUpdate()
                                ' Every navbar appearance gets the new font, and nbc.Font is
                                ' replaced as well. Later reads of nbc.Font therefore start from
                                ' the new font.
                                For Each iAPP As DevExpress.Utils.AppearanceObject In nbc.Appearance
                                    iAPP.Font = fNew
                                Next
                                nbc.EndUpdate()
                                nbc.Font = fNew
                            End If
                        End If
                    End With

                    ' Icon Größe der NAVBAR überschreiben
                    If dt_appAppsetting.Rows(0)("NAVBAR_ICONSIZE").ToString <> "" Then
                        ' The value gives a square size, so 24 becomes 24x24. It is applied to the
                        ' SVG image collection and to each group's small image size, overriding
                        ' the 16x16 set above.
                        Dim sizeClass As Integer = CType(dt_appAppsetting.Rows(0)("NAVBAR_ICONSIZE"), Integer)
                        Dim sizeNewObject As New Size(sizeClass, sizeClass)
                        nbc.BeginUpdate()
                        svgNavBarSmall.ImageSize = sizeNewObject
                        For i = 0 To nbc.Groups.Count - 1
                            nbc.Groups(i).ImageOptions.SmallImageSize = sizeNewObject
                        Next
                        nbc.EndUpdate()
                    End If
                    With dt_appAppsetting
                        ' tl only supplies the baseline font for comparison. The new font goes to
                        ' the TreeList controls hosted in the navbar groups.
                        If tl IsNot Nothing Then
                            Dim fontSize As Single = tl.Font.Size
                            Dim baseFont As New Font(tl.Font.Name, fontSize)
                            Dim legnetFontSize As Single = fontSize
                            Dim legnetFontName As String = baseFont.Name

                            If .Rows(0).Item("TREEVIEW_FONTSIZE").ToString <> "" Then
                                legnetFontSize = CType(.Rows(0).Item("TREEVIEW_FONTSIZE"), Integer)
                            End If
                            If .Rows(0).Item("TREEVIEW_FONT").ToString <> "" Then
                                legnetFontName = .Rows(0).Item("TREEVIEW_FONT").ToString
                            End If

                            If fontSize <> legnetFontSize OrElse baseFont.Name <> legnetFontName Then
                                Dim cFont As Font = CreateFontExtension(legnetFontName, legnetFontSize)
                                If cFont IsNot Nothing Then
                                    For i = 0 To nbc.Groups.Count - 1
                                        ' Only a group whose container's first child control is a
                                        ' TreeList is restyled; other hosted controls are ignored.
                                        If nbc.Groups(i).ControlContainer IsNot Nothing AndAlso CType(nbc.Groups(i).ControlContainer, Control).Controls.Count > 0 Then
                                            If TypeOf CType(nbc.Groups(i).ControlContainer, Control).Controls(0) Is DevExpress.XtraTreeList.TreeList Then
                                                Dim tlX As DevExpress.XtraTreeList.TreeList = TryCast(CType(nbc.Groups(i).ControlContainer, Control).Controls(0), DevExpress.XtraTreeList.TreeList)
                                                If tlX IsNot Nothing Then
                                                    tlX.BeginUpdate()
                                                    For Each iAPP As DevExpress.Utils.AppearanceObject In tlX.Appearance
                                                        iAPP.Font = cFont
                                                    Next
                                                    tlX.EndUpdate()
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End With

                End If

            End If

        End If
    End Sub


    ''' <summary>
    ''' Returns the employee overview for the range in beiDateFrom and beiDateTo. An empty editor is
    ''' first filled with the first or last day of the current month.
    ''' </summary>
    Private Function DataSource_MitarbeiterUbersicht() As DataTable
        Dim dt As New DataTable
        Dim dateFr As DateTime = New DateTime(DateTime.Now.Year, DateTime.Now.Month, 1)
        Dim dateTo As DateTime = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month))

        If beiDateFrom.EditValue IsNot Nothing Then
            dateFr = CDate(beiDateFrom.EditValue)
        Else
            beiDateFrom.EditValue = dateFr
        End If
        If beiDateTo.EditValue IsNot Nothing Then
            dateTo = CDate(beiDateTo.EditValue)
        Else
            beiDateTo.EditValue = dateTo
        End If

        ' Widens the range to whole months: a From on the 15th becomes the 1st, and a To on the
        ' 10th becomes that month's last day. In this branch the editors keep the dates the user
        ' entered.
        Dim fStartDt As DateTime = New DateTime(dateFr.Year, dateFr.Month, 1)
        Dim fEndDt As DateTime = New DateTime(dateTo.Year, dateTo.Month, DateTime.DaysInMonth(dateTo.Year, dateTo.Month))

        ' When the start month lies after the end month, both editors are rewritten to cover the
        ' start month alone. Example: From in May and To in March queries all of May.
        If fStartDt > fEndDt Then
            beiDateFrom.EditValue = New DateTime(fStartDt.Year, fStartDt.Month, 1)
            beiDateTo.EditValue = New DateTime(fStartDt.Year, fStartDt.Month, DateTime.DaysInMonth(fStartDt.Year, fStartDt.Month))
            dt = C_Gen.GetDT_ZeitErfas_MitarbeiterUbersicht(CDate(beiDateFrom.EditValue), CDate(beiDateTo.EditValue))
        Else
            dt = C_Gen.GetDT_ZeitErfas_MitarbeiterUbersicht(fStartDt, fEndDt)
        End If

        Return dt
    End Function

    ''' <summary>
    ''' Returns Nothing, which is False for a Boolean, when the preview toggle is off or no refresh
    ''' is made; otherwise it returns the result of ucDataPreview.RefreshData.
    ''' </summary>
    Private Function RefreshDataPreview() As Boolean
        If bciHtmlPreview.Checked = False Then Return Nothing

        If gvMain.Columns("ID") IsNot Nothing Then
            ' A negative row handle, such as on an empty grid, refreshes the preview with key 0.
            If gvMain.FocusedRowHandle < 0 Then
                Return ucDataPreview.RefreshData(0, tlSelNodeKey(), tlSelNodeKeyCaption())
            Else
                ' The "0" prefix maps an empty ID to "0", and "57" becomes "057", which is 57.
                ' Text that IsNumeric rejects switches the preview toggle off instead of
                ' refreshing.
                Dim pkValue As String = "0" & gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID").ToString

                If IsNumeric(pkValue) Then
                    Return ucDataPreview.RefreshData(CInt(pkValue), tlSelNodeKey(), tlSelNodeKeyCaption())
                Else
                    bciHtmlPreview.Checked = False
                End If
            End If
        Else
            ' A grid with columns but no ID column turns the preview off. A grid with no columns
            ' leaves the toggle unchanged.
            If gvMain.Columns.Count <> 0 Then
                bciHtmlPreview.Checked = False
            End If
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Reads the caption from nbc_tl when it has nodes, otherwise from tl, using the focused node's
    ''' first-column display text. With no focused node it falls back to tlSelNodeKey.
    ''' </summary>
    Private Function tlSelNodeKeyCaption() As String
        Dim fVal As String = tlSelNodeKey()
        If nbc_tl.Nodes.Count = 0 Then
            If tl.FocusedNode Is Nothing Then Return fVal
            Return tl.FocusedNode.GetDisplayText(0)
        Else
            If nbc_tl.FocusedNode Is Nothing Then Return fVal
            Return nbc_tl.FocusedNode.GetDisplayText(0)
        End If
    End Function

End Class
