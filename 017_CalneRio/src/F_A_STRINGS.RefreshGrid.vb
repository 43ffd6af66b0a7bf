' Binds the string table to a grid and sets up its columns to show either all languages or a
' single selected language. RefreshGrid loads localized captions in one batch and rebinds gcString
' to the midetor_STRINGS table. It then walks every column of gvString, setting caption,
' editability and pinning by field name and hiding any field it does not name. The rgCountry radio
' group drives the choice: the value "ALL" shows the German, English and French columns with
' localized captions, while any other selection shows only the columns whose suffix equals the
' selected item's Tag. Finally it drops grouping and, when an ID is passed, moves focus to the row
' holding that ID.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_A_STRINGS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' SelID is the ID of the row to focus after rebinding; the default 0 means no row is
    ''' refocused, so a record whose ID is 0 can never be reselected this way.
    ''' </summary>
    Private Sub RefreshGrid(Optional ByVal SelID As Integer = 0)
        ' Nothing converts to 0 for an Integer, so the row search below starts at row handle 0.
        Dim SelectedRow As Integer = Nothing

        ' Fetches the captions keyed 262 and 273 to 286 in one call; the branches below index the
        ' collection with these same keys as strings, so any key used in a branch must also appear
        ' in this list.
        Dim lcString As Collection = MidetorLocCore.C_Loc.LoadColString(2, "262,273,274,275,276,277,278,279,280,281,282,283,284,285,286", "")

        ' Rebinds the grid on every refresh; the column setup that follows is reapplied each time.
        gcString.DataSource = DorlaVex.C_Data.Table("midetor_STRINGS")

        ' "ALL" shows every language column with its localized caption; any other value restricts
        ' the grid to one language's columns.
        If rgCountry.EditValue = "ALL" Then
            With gvString
                For i As Integer = 0 To .Columns.Count - 1
                    Dim cur_fname As String = .Columns(i).FieldName
                    Select Case cur_fname
                        Case "ID"
                            .Columns(i).Caption = lcString("262")
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowMove = False
                            .Columns(i).OptionsColumn.AllowShowHide = False
                            ' Pinned left and locked against moving or hiding, so the ID and the
                            ' fixed German text stay in view while scrolling through the language
                            ' columns.
                            .Columns(i).Fixed = FixedStyle.Left
                        Case "STRING_FIX_DE"
                            .Columns(i).Caption = lcString("273")
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowMove = False
                            .Columns(i).OptionsColumn.AllowShowHide = False
                            .Columns(i).Fixed = FixedStyle.Left
                        Case "STRING_CUST_DE"
                            .Columns(i).Caption = lcString("274")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_CUST_KURZ_DE"
                            .Columns(i).Caption = lcString("275")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_CUST_LV_DE"
                            .Columns(i).Caption = lcString("276")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_FIX_GB"
                            .Columns(i).Caption = lcString("277")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_CUST_GB"
                            .Columns(i).Caption = lcString("278")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_CUST_KURZ_GB"
                            .Columns(i).Caption = lcString("279")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_CUST_LV_GB"
                            .Columns(i).Caption = lcString("280")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_FIX_FR"
                            .Columns(i).Caption = lcString("281")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_CUST_FR"
                            .Columns(i).Caption = lcString("282")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_CUST_KURZ_FR"
                            .Columns(i).Caption = lcString("283")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_CUST_LV_FR"
                            .Columns(i).Caption = lcString("284")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "KOMMENT"
                            .Columns(i).Caption = lcString("285")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "TYPKURZ"
                            .Columns(i).Caption = lcString("286")
                            .Columns(i).OptionsColumn.AllowEdit = False
                        ' Any field not named above is hidden, made read-only and removed from the
                        ' customization form, so the user cannot bring it back through the column
                        ' chooser.
                        Case Else
                            .Columns(i).Visible = False
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    End Select
                Next
            End With
        Else
            With gvString
                For i As Integer = 0 To .Columns.Count - 1
                    Dim cur_fname As String = .Columns(i).FieldName
                    Select Case cur_fname
                        Case "ID"
                            .Columns(i).Caption = lcString("262")
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowMove = False
                            .Columns(i).OptionsColumn.AllowShowHide = False
                            .Columns(i).Fixed = FixedStyle.Left
                        Case "STRING_FIX_DE"
                            .Columns(i).Caption = lcString("273")
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.AllowMove = False
                            .Columns(i).OptionsColumn.AllowShowHide = False
                            .Columns(i).Fixed = FixedStyle.Left
                        ' The Case expressions are built at run time from the selected item's Tag,
                        ' e.g. Tag GB matches STRING_FIX_GB and captions it STRING_FIX_GB$.
                        ' Because Select Case takes the first match, a Tag of DE sends
                        ' STRING_FIX_DE to the earlier branch, which keeps it read-only with its
                        ' localized caption.
                        Case "STRING_FIX_" & rgCountry.Properties.Items(rgCountry.SelectedIndex).Tag
                            .Columns(i).Caption = "STRING_FIX_" & rgCountry.Properties.Items(rgCountry.SelectedIndex).Tag & "$"
                            .Columns(i).OptionsColumn.AllowEdit = If(Strings.Right(.Columns(i).Caption, 2) = "DE", False, True)
                        Case "STRING_CUST_" & rgCountry.Properties.Items(rgCountry.SelectedIndex).Tag
                            .Columns(i).Caption = "STRING_CUST_" & rgCountry.Properties.Items(rgCountry.SelectedIndex).Tag & "$"
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_CUST_KURZ_" & rgCountry.Properties.Items(rgCountry.SelectedIndex).Tag
                            .Columns(i).Caption = "STRING_CUST_KURZ_" & rgCountry.Properties.Items(rgCountry.SelectedIndex).Tag & "$"
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "STRING_CUST_LV_" & rgCountry.Properties.Items(rgCountry.SelectedIndex).Tag
                            .Columns(i).Caption = "STRING_CUST_LV_" & rgCountry.Properties.Items(rgCountry.SelectedIndex).Tag & "$"
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "KOMMENT"
                            .Columns(i).Caption = lcString("285")
                            .Columns(i).OptionsColumn.AllowEdit = True
                        Case "TYPKURZ"
                            .Columns(i).Caption = lcString("286")
                            .Columns(i).OptionsColumn.AllowEdit = False
                        ' In single-language mode the other languages' columns land here, e.g.
                        ' with Tag GB both STRING_CUST_DE and STRING_FIX_FR are hidden.
                        Case Else
                            .Columns(i).Visible = False
                            .Columns(i).OptionsColumn.AllowEdit = False
                            .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    End Select
                Next
            End With
        End If
        ' Removes any grouping the user applied, then ForceInitialize makes the grid finish its
        ' setup before the row search below.
        gvString.ClearGrouping()
        gcString.ForceInitialize()

        ' Turns off the separate highlight of the focused cell so only the focused row stands out.
        gvString.OptionsSelection.EnableAppearanceFocusedCell = False

        ' Comparing an Integer with Nothing means comparing with 0, so only a nonzero SelID
        ' triggers the search.
        If Not SelID = Nothing Then
            ' Searches the ID column from row handle 0 for a row whose displayed text equals
            ' SelID, e.g. SelID 42 matches the cell shown as 42.
            SelectedRow = gvString.LocateByDisplayText(SelectedRow, gvString.Columns("ID"), SelID)
            ' Integer.MinValue is treated as not found, and in that case focus stays where the
            ' grid put it.
            If Not SelectedRow = Integer.MinValue Then gvString.FocusedRowHandle = SelectedRow
        End If
    End Sub

End Class
