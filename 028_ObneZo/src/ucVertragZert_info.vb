' Shows the certificate rows of one contract head in a grid whose columns can be sorted but not
' moved or filtered. Run stores the head id and calls RefreshGrid, which binds the grid to the
' result of Table for that id and then captions, formats or hides each column by its field name.
' Captions come from colString, which is loaded once when the control is created and is keyed by
' the numbers in its load string. The popup handler hides the items of column and footer menus, so
' sorting is left to header clicks.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid

Imports JalviVia.C_GridDX
Imports DorlaVex.C_Data
Imports WfpLocCore.C_Loc

Public Class ucVertragZert_info
    Private ID_VertragKopf As Integer
    ''' <summary>
    ''' Every key that RefreshGrid looks up ("33", "34", "196" and so on) must appear in this list,
    ''' or the caption lookup has nothing to return.
    ''' </summary>
    ReadOnly colString As Collection = LoadColString(2, "24, 33, 34, 165, 196, 197, 1877, 1969", "")

    Public Sub Run(ByVal pIdVertragKopf As Integer)
        ID_VertragKopf = pIdVertragKopf
        RefreshGrid()
    End Sub

    Private Sub RefreshGrid()
        gcMain.DataSource = Table("midetor_VERTRAG_ZERT_SEL", ParBindInt32("ID_VERTRAG_KOPF", ID_VertragKopf))

        With Me.gvMain
            ' This runs after the data is bound, so the settings apply to the columns the view
            ' holds at that point, and they are applied again on every Run.
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).OptionsColumn.AllowMove = False
                .Columns(i).OptionsColumn.AllowSort = DefaultBoolean.True
                .Columns(i).OptionsFilter.AllowFilter = False

                Select Case .Columns(i).FieldName
                    Case "T_ZERT_ARTKURZ" : .Columns(i).Caption = colString("33")
                    Case "NUMMER" : .Columns(i).Caption = colString("34")
                    Case "DAT_VON" : .Columns(i).Caption = colString("196") : .Columns(i).ColumnEdit = FormatColDate()
                    Case "DAT_BIS" : .Columns(i).Caption = colString("197") : .Columns(i).ColumnEdit = FormatColDate()
                    Case "PROZENT" : .Columns(i).Caption = colString("1877") : .Columns(i).ColumnEdit = FormatColNum("##0")
                    Case "BEMERKUNG" : .Columns(i).Caption = colString("1969")
                    Case "UNZULASSIG" : .Columns(i).Caption = colString("165")

                    ' Any field without a Case, such as an id column, is hidden, so a new field
                    ' from the data source stays invisible until a Case is added for it.
                    Case Else : .Columns(i).Visible = False
                End Select
            Next

        End With
    End Sub

    Private Sub gvMengen_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        ' menu clean up
        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                Dim menuColumn As GridViewColumnMenu
                menuColumn = e.Menu
                ' Every item ends up hidden: the two named tags and all others alike.
                For i As Integer = 0 To menuColumn.Items.Count - 1
                    Select Case menuColumn.Items(i).Tag
                        Case GridStringId.MenuColumnClearSorting  ' "Clear Sort"
                            menuColumn.Items(i).Visible = False
                        Case GridStringId.MenuColumnGroupBox      ' "Group By This Column"
                            menuColumn.Items(i).Visible = False
                        Case Else
                            menuColumn.Items(i).Visible = False
                    End Select

                Next
            ' Footer summary menus lose all their items too, so no summary can be chosen from the
            ' grid.
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Summary
                Dim menuSummary As GridViewFooterMenu
                menuSummary = e.Menu
                For i As Integer = 0 To menuSummary.Items.Count - 1
                    menuSummary.Items(i).Visible = False
                Next
        End Select
    End Sub

End Class
