' Shows the quantities of one contract head in an information grid. Run stores the contract head
' ID and calls RefreshGrid, which checks the IST_WALDBESITZER flag of the address linked to the
' contract. RefreshGrid then loads the rows through the stored procedure wfp_VERTRAG_MENGEN_SEL
' with the contract and ACL IDs, drops rows without an ID, binds the table and sets captions and
' visibility per column. The popup menu handler hides the footer and column menu items.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Imports LanviVo
Imports DorlaVex
Imports WfpLocCore

Public Class ucVertragMengen_info

#Region "Definitions"

    ''' <summary>
    ''' Set by Run and read by RefreshGrid, so Run must come before any refresh.
    ''' </summary>
    Private ID_VertragKopf As Integer

#End Region

#Region "Run"

    ''' <summary>
    ''' The parameter is passed ByRef but is only read.
    ''' </summary>
    Public Sub Run(ByRef _ID_VertragKopf As Integer)

        ID_VertragKopf = _ID_VertragKopf

        RefreshGrid()

    End Sub

#End Region

#Region "Grid"

    Private Sub RefreshGrid()
        Dim bolh311 As Boolean = False
        Dim tblHelp As DataTable
        Dim col As Collection
        Dim i As Integer

        tblHelp = C_Data.Table("SELECT T_KAT_ADRESS.IST_WALDBESITZER from T_KAT_ADRESS " & _
            " INNER JOIN VERTRAG_KOPF on T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS " & _
            " WHERE VERTRAG_KOPF.ID =" & CStr(ID_VertragKopf))
        ' Without a matching row bolh311 stays False, which hides the two columns handled below.
        If tblHelp.Rows.Count > 0 Then
            bolh311 = CBool(tblHelp.Rows(0)("IST_WALDBESITZER"))
        End If
        tblHelp = Nothing

        ' Localized captions are fetched once and read by the same keys in the column loop.
        col = C_Loc.LoadColString(2, "367,752,783,786,785,1797,4435,1970", "")

        Dim cmdText As String = "wfp_VERTRAG_MENGEN_SEL"
        Dim cmdParams() As Microsoft.Data.SqlClient.SqlParameter = New Microsoft.Data.SqlClient.SqlParameter() {
            C_Data.ParBindInt32("ID_VERTRAG_KOPF", ID_VertragKopf),
            C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL)
        }
        Dim tblData As DataTable = C_Data.Table(cmdText, cmdParams)

        ' Runs backwards so that RemoveAt does not shift rows still to be checked; with rows 0 to
        ' 3 and row 1 removed, rows 2 and 3 were already visited.
        For i = tblData.Rows.Count - 1 To 0 Step -1
            If IsDBNull(tblData.Rows(i).Item("ID")) Then
                tblData.Rows.RemoveAt(i)
            End If
        Next


        gcMengen.DataSource = tblData

        With gvMengen
            ' Each listed field gets a localized caption, fixed position, sorting allowed and
            ' filtering off. T_RELTABLE1_KURZ and T_HABART_KURZ show only when bolh311 is True,
            ' and then stay out of the customization form too.
            For index As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(index).FieldName
                    Case "ORDNUNG"
                        .Columns.Item(index).Caption = col("752")
                        .Columns.Item(index).OptionsColumn.AllowMove = False
                        .Columns.Item(index).OptionsColumn.AllowSort = DefaultBoolean.True
                        .Columns.Item(index).OptionsFilter.AllowFilter = False
                    Case "BEZEICHNUNG"
                        .Columns.Item(index).Caption = col("783")
                        .Columns.Item(index).OptionsColumn.AllowMove = False
                        .Columns.Item(index).OptionsColumn.AllowSort = DefaultBoolean.True
                        .Columns.Item(index).OptionsFilter.AllowFilter = False
                    Case "MENGE"
                        .Columns.Item(index).Caption = col("786")
                        .Columns.Item(index).OptionsColumn.AllowMove = False
                        .Columns.Item(index).OptionsColumn.AllowSort = DefaultBoolean.True
                        .Columns.Item(index).OptionsFilter.AllowFilter = False
                    Case "T_ME_KURZ"
                        .Columns.Item(index).Caption = col("367")
                        .Columns.Item(index).OptionsColumn.AllowMove = False
                        .Columns.Item(index).OptionsColumn.AllowSort = DefaultBoolean.True
                        .Columns.Item(index).OptionsFilter.AllowFilter = False
                    Case "T_RELTABLE1_KURZ"
                        .Columns.Item(index).Caption = col("4435")
                        .Columns.Item(index).OptionsColumn.AllowMove = False
                        .Columns.Item(index).OptionsColumn.AllowSort = DefaultBoolean.True
                        .Columns.Item(index).OptionsFilter.AllowFilter = False
                        If Not bolh311 Then
                            .Columns.Item(index).OptionsColumn.ShowInCustomizationForm = False
                            .Columns.Item(index).Visible = False
                        End If

                    Case "T_HABART_KURZ"
                        .Columns.Item(index).Caption = col("1970")
                        .Columns.Item(index).OptionsColumn.AllowMove = False
                        .Columns.Item(index).OptionsColumn.AllowSort = DefaultBoolean.True
                        .Columns.Item(index).OptionsFilter.AllowFilter = False
                        If Not bolh311 Then
                            .Columns.Item(index).OptionsColumn.ShowInCustomizationForm = False
                            .Columns.Item(index).Visible = False
                        End If
                    Case "MENGEN_OFFEN_ZUGEORDNET"
                        .Columns.Item(index).Caption = col("785")
                        .Columns.Item(index).OptionsColumn.AllowMove = False
                        .Columns.Item(index).OptionsColumn.AllowSort = DefaultBoolean.True
                        .Columns.Item(index).OptionsFilter.AllowFilter = False
                    Case "MENGEN_OFFEN_VERRECHNET"
                        .Columns.Item(index).Caption = col("1797")
                        .Columns.Item(index).OptionsColumn.AllowMove = False
                        .Columns.Item(index).OptionsColumn.AllowSort = DefaultBoolean.True
                        .Columns.Item(index).OptionsFilter.AllowFilter = False
                    ' Every unlisted column is hidden. Those whose name contains T_RELTABLE1 or
                    ' T_HABART are also left out of the customization form, so the user cannot
                    ' show them again from there.
                    Case Else
                        .Columns.Item(index).Visible = False
                        If .Columns.Item(index).FieldName.Contains("T_RELTABLE1") Then
                            .Columns.Item(index).OptionsColumn.ShowInCustomizationForm = False

                        ElseIf .Columns.Item(index).FieldName.Contains("T_HABART") Then
                            .Columns.Item(index).OptionsColumn.ShowInCustomizationForm = False

                        End If
                End Select
            Next
        End With

    End Sub

    ''' <summary>
    ''' For footer menus every item is hidden. For column menus every branch of the inner Select
    ''' hides the item, so the whole menu ends up empty. Other menu types stay unchanged.
    ''' </summary>
    Private Sub gvMengen_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMengen.PopupMenuShowing

        Select Case e.MenuType
            Case GridMenuType.Footer
                Dim menu As DevExpress.XtraGrid.Menu.GridViewFooterMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewFooterMenu)
                For index As Integer = 0 To menu.Items.Count - 1
                    menu.Items(index).Visible = False
                Next
                Return
            Case GridMenuType.Column
                Dim menu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                For index As Integer = 0 To menu.Items.Count - 1
                    Select Case menu.Items(index).Tag
                        Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnRemoveColumn
                            menu.Items(index).Visible = False
                        Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnBestFit
                            menu.Items(index).Visible = False
                        Case Else
                            menu.Items(index).Visible = False
                    End Select
                Next
        End Select

    End Sub

#End Region

End Class
