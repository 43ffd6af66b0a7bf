' Runs a stored procedure for one header id and shows the returned wood-list rows in a DevExpress
' grid. It totals the piece and volume columns and writes both totals into the group caption. Run
' must be called before RefreshGrid: it stores the id and loads the two caption collections that
' RefreshGrid indexes for the caption and the column headers. The volume total stays in a field
' and is read through Kubatur. The column header menu keeps only a fixed set of items, whose
' visibility follows the view's Editable flag.
Imports CalbeTra
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports JalviVia
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Public Class ucOBRINO_GridHolzlisten

    ''' <summary>
    ''' Header id passed as the procedure parameter; only Run sets it.
    ''' </summary>
    Dim Id_Kopf As Integer
    ''' <summary>
    ''' Volume total from the last refresh that returned a table; it keeps its old value when the
    ''' query fails.
    ''' </summary>
    Dim dSumKub As Decimal

    ''' <summary>
    ''' Caption texts keyed by the ids requested in Run; RefreshGrid looks up these same keys, so
    ''' any key it uses must be in that list.
    ''' </summary>
    Dim ColStringGrid As Collection = Nothing
    Dim ColString As Collection = Nothing

    Public ReadOnly Property Kubatur As Decimal
        Get
            Return dSumKub
        End Get
    End Property

    Public ReadOnly Property GridCaption() As String
        Get
            Return gc_Holzlisten.Text
        End Get

    End Property

    ''' <summary>
    ''' Hidden from designer serialization, so the value is not written to the form's designer code;
    ''' it reads and writes the group control's ShowCaption directly.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property GridCaptionShow() As Boolean
        Get
            Return gc_Holzlisten.ShowCaption
        End Get
        Set(ByVal value As Boolean)
            gc_Holzlisten.ShowCaption = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores state; it loads no data, so RefreshGrid must follow to fill the grid.
    ''' </summary>
    Public Sub Run(pOBRINO_Kopf As Integer)
        Id_Kopf = pOBRINO_Kopf

        ColStringGrid = C_Loc.LoadColString(2, "519,950,432,566,567,487,491,495,499,340,949,573,576", "")
        ColString = C_Loc.LoadColString(0, "3786", "")

    End Sub

    Public Sub RefreshGrid()
        ' The procedure name comes from an option, and the built-in name is used when the option
        ' is empty.
        Dim strSQL As String = C_Optionen.GetText("SQLspOBRINO_VOLLZUG_HOLZ")
        If strSQL = "" Then
            strSQL = "midetor_OBRINO_VOLLZUG_HOLZLISTEN_SEL"
        End If

        Dim DtTab As DataTable = Nothing

        ' On failure the message is shown and DtTab stays Nothing, so the grid, caption and totals
        ' keep their previous state.
        Try
            DtTab = C_Data.Table(strSQL, New Microsoft.Data.SqlClient.SqlParameter() {C_Data.ParBindInt32("pID_OBRINO_KOPF", Id_Kopf)})
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-14{" & vbCr & vbLf & _
                "SQL Cust Stored procedure [" & strSQL & "]" & vbCr & vbLf & _
                ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
        End Try

        If DtTab IsNot Nothing Then
            dSumKub = 0
            Dim brutsum As Integer = 0
            ' Totals are summed only when both columns exist; otherwise both stay zero and the
            ' caption shows zeros.
            If DtTab.Columns.Contains("KUBATUR") AndAlso DtTab.Columns.Contains("STK") Then
                Dim i As Integer
                For i = 0 To DtTab.Rows.Count - 1
                    ' A cell whose text is empty counts as zero, e.g. KUBATUR 1.25, empty, 3.5
                    ' gives 4.75. STK is added into an Integer, so each Decimal is converted as it
                    ' is added.
                    dSumKub += If(DtTab.Rows(i)("KUBATUR").ToString = "", 0, CType(DtTab.Rows(i)("KUBATUR"), Decimal))
                    brutsum += If(DtTab.Rows(i)("STK").ToString = "", 0, CType(DtTab.Rows(i)("STK"), Decimal))
                Next
            End If

            ' Header text, then the piece label with the total formatted as "0" and the volume
            ' label with the total formatted as "0.00".
            gc_Holzlisten.Text = String.Format("{0}    ({1}: {2}   -   {3}: {4})",
                                               ColString.Item("3786"), ColStringGrid.Item("573"), c_format.to_string(brutsum, "0"),
                                               ColStringGrid.Item("576"), c_format.to_string(dSumKub, "0.00"))
            gcHolzlisten.DataSource = DtTab
            With gvHolzlisten
                Dim i As Integer
                For i = 0 To .Columns.Count - 1
                    ' Known fields get localized captions, and STK and KUBATUR also get numeric
                    ' editors. Other fields starting with "ID" are hidden and left out of the
                    ' customization form; any other field keeps its defaults.
                    Select Case .Columns(i).FieldName
                        Case "WB" : .Columns(i).Caption = ColStringGrid("519")
                        Case "WO" : .Columns(i).Caption = ColStringGrid("950")
                        Case "LISTE" : .Columns(i).Caption = ColStringGrid("432")
                        Case "LOSNR" : .Columns(i).Caption = ColStringGrid("566")
                        Case "POLTER" : .Columns(i).Caption = ColStringGrid("567")
                        Case "HA" : .Columns(i).Caption = ColStringGrid("487")
                        Case "HS" : .Columns(i).Caption = ColStringGrid("491")
                        Case "GKL" : .Columns(i).Caption = ColStringGrid("495")
                        Case "STKL" : .Columns(i).Caption = ColStringGrid("499")
                        Case "NA" : .Columns(i).Caption = ColStringGrid("340")
                        Case "KA" : .Columns(i).Caption = ColStringGrid("949")
                        Case "STK" : .Columns(i).Caption = ColStringGrid("573") : .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0")
                        Case "KUBATUR" : .Columns(i).Caption = ColStringGrid("576") : .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")

                        Case Else
                            If .Columns(i).FieldName.StartsWith("ID") Then
                                .Columns(i).Visible = False
                                .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                            End If
                    End Select
                Next

            End With
        End If

    End Sub

    Private Sub gv_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvHolzlisten.PopupMenuShowing
        ' Only column header menus are changed; other menus show unchanged.
        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                Dim subMenuColumns As DevExpress.XtraGrid.Menu.GridViewColumnMenu = e.Menu
                For i As Integer = 0 To subMenuColumns.Items.Count - 1
                    Select Case subMenuColumns.Items(i).Tag
                        ' Items tagged with one of these ids show only while the view is not
                        ' editable; every other column-menu item is hidden.
                        Case CType(33, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(34, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(93, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(94, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(41, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(45, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(36, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(35, DevExpress.XtraGrid.Localization.GridStringId),
                             CType(39, DevExpress.XtraGrid.Localization.GridStringId)
                            subMenuColumns.Items(i).Visible = Not gvHolzlisten.OptionsBehavior.Editable

                        Case Else
                            subMenuColumns.Items(i).Visible = False
                    End Select

                Next
        End Select
    End Sub

End Class
