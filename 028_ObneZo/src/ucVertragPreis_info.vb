' Shows the prices of one contract header in a DevExpress grid, in one of two layouts: rail
' contracts, or normal contracts whose date columns are filled from a selection string. Run sets
' the shared contract id and rail flag. It then reads which date columns should be visible and
' calls RefreshGrid to reload and configure the grid. Finally it restores that visibility.
' SaveConfig writes the visibility back per user under the same key Run reads, as a string of 0/1
' digits. Run must therefore come first, because RefreshGrid and SaveConfig rely on both fields
' and on the grid already being bound.
Imports System.Windows.Forms
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid

Public Class ucVertragPreis_info
#Region "declaration"
    ''' <summary>
    ''' Contract header id set by Run; both stored-procedure calls in RefreshGrid pass it as their
    ''' only parameter.
    ''' </summary>
    Private ID_VertragKopf As Integer
    ''' <summary>
    ''' Chooses the rail layout and the settings key in Run, RefreshGrid and SaveConfig; it stays
    ''' fixed until the next Run call.
    ''' </summary>
    Private bolBahn As Boolean
#End Region
    Public Sub Run(ByRef _ID_VertragKopf As Integer)

        ID_VertragKopf = _ID_VertragKopf
        bolBahn = c_vertrag.IsBahnVertrag(ID_VertragKopf)

        Dim bolHAB_DATEBIS As Boolean
        Dim bolPOLTER_DATEBIS As Boolean
        Dim bolLOS_DATEBIS As Boolean

        If bolBahn Then
            ' With no columns the grid has not been bound yet, so the saved per-user setting is
            ' used. Otherwise the current visibility is captured so it can be restored after
            ' RefreshGrid.
            If gvPreise.Columns.Count = 0 Then
                Dim strSql = LanviVo.c_LetzteWerte.getTextUser("Vertrag_Preis_Bahn_Col_Vis", LanviVo.C_SharedData.ID_User)
                ' No saved value means the single date column starts out visible.
                If strSql = "" Then strSql = "1"
                ' Mid is 1-based, and a position past the end of the string returns "", which
                ' counts as hidden.
                bolHAB_DATEBIS = If(Mid(strSql, 1, 1) = "1", True, False)
            Else
                bolHAB_DATEBIS = gvPreise.Columns("DATUM_GUELTIG_BIS").Visible
            End If
        Else
            If gvPreise.Columns.Count = 0 Then
                Dim strSql = LanviVo.c_LetzteWerte.getTextUser("Vertrag_Preis_Col_Vis", LanviVo.C_SharedData.ID_User)
                ' The default "111" shows all three date columns. A saved "101" shows the HAB and
                ' LOS columns and hides the POLTER column. A one-character value such as "1" hides
                ' the POLTER and LOS columns, because Mid returns "" for positions 2 and 3.
                If strSql = "" Then strSql = "111"
                bolHAB_DATEBIS = If(Mid(strSql, 1, 1) = "1", True, False)
                bolPOLTER_DATEBIS = If(Mid(strSql, 2, 1) = "1", True, False)
                bolLOS_DATEBIS = If(Mid(strSql, 3, 1) = "1", True, False)
            Else
                bolHAB_DATEBIS = gvPreise.Columns("HAB_DATEBIS").Visible
                bolPOLTER_DATEBIS = gvPreise.Columns("POLTER_DATEBIS").Visible
                bolLOS_DATEBIS = gvPreise.Columns("LOS_DATEBIS").Visible
            End If
        End If

        ' Visibility is applied only after this call, because on the first run the named columns
        ' exist only once the table is bound.
        RefreshGrid()

        If bolBahn Then
            gvPreise.Columns("DATUM_GUELTIG_BIS").Visible = bolHAB_DATEBIS
        Else
            gvPreise.Columns("HAB_DATEBIS").Visible = bolHAB_DATEBIS
            gvPreise.Columns("POLTER_DATEBIS").Visible = bolPOLTER_DATEBIS
            gvPreise.Columns("LOS_DATEBIS").Visible = bolLOS_DATEBIS
        End If

    End Sub
    Private Sub RefreshGrid()

        Dim Table As DataTable
        Dim cLoc As Collection
        ' Loads localized texts into a collection keyed by id string. Each key read in the caption
        ' switch below appears in this list, so a new caption needs its key added here too.
        cLoc = WfpLocCore.C_Loc.LoadColString(2, "367,434,1373,1374,813,752,783,725,2260,3230,3600,3601,3602,2209,3716,3825", "")

        Dim pars As Microsoft.Data.SqlClient.SqlParameter()

        ' Rail prices come straight from one procedure; only the normal branch post-processes
        ' rows.
        If bolBahn Then
            Dim strSql = "wfp_VERTRAG_PREIS_BAHN_SEL"
            pars = {DorlaVex.C_Data.ParBindInt32("ID_VERTRAG_KOPF", ID_VertragKopf)}
            Table = DorlaVex.C_Data.Table(strSql, pars)
        Else
            Dim strSql = "wfp_VERTRAG_PREIS_SEL"
            pars = {DorlaVex.C_Data.ParBindInt32("ID_VERTRAG_KOPF", ID_VertragKopf)}
            Table = DorlaVex.C_Data.Table(strSql, pars)

            ' Iterates backwards so RemoveAt does not shift rows that have not been checked yet.
            ' Rows whose ID is null are dropped before binding.
            For i = Table.Rows.Count - 1 To 0 Step -1
                If IsDBNull(Table.Rows(i)("ID")) Then
                    Table.Rows.RemoveAt(i)
                End If
            Next
            '
            With Table
                For i = 0 To .Rows.Count - 1
                    If .Rows(i)("SELEKTION_NG").ToString <> "" Then
                        Dim wy As String = "", we As String = "", o As String = ""
                        ' Splits the semicolon-separated selection into parts for
                        ' IsQuickSelection. That call fills its ByRef arguments, and only the last
                        ' three (wy, we, o) are used here.
                        Dim SelList = Split(.Rows(i)("SELEKTION_NG").ToString, ";")
                        Dim _range As String = "", _blockLength As String = "", _packageLength As String = ""
                        Dim _stock As String = "", _length As String = "", _mObject As String = "", _kurzgz As String = ""
                        ' Rows whose selection is not recognised keep the date values the
                        ' procedure returned.
                        If c_vertrag.IsQuickSelection(SelList, _range, _blockLength, _packageLength, _stock, _length, _mObject, _kurzgz, wy, we, o) Then
                            If wy <> "" Then
                                ' Each non-empty part is converted with convToDate and written
                                ' into its matching date column.
                                .Rows(i)("HAB_DATEBIS") = convToDate(wy)
                            End If
                            If we <> "" Then
                                .Rows(i)("POLTER_DATEBIS") = convToDate(we)
                            End If
                            If o <> "" Then
                                .Rows(i)("LOS_DATEBIS") = convToDate(o)
                            End If
                        End If
                    End If

                Next
            End With
        End If
        ' Binding the table is what creates or refreshes the columns that the loop below
        ' configures by field name.
        gcPreise.DataSource = Table

        ' Each known field gets a localized caption and has sorting and filtering locked. Only the
        ' four date columns may be moved or shown and hidden by the user, which is the visibility
        ' that SaveConfig persists.
        With gvPreise
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ORDNUNG"
                        .Columns(i).Caption = cLoc("752")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "BEZEICHNUNG"
                        .Columns(i).Caption = cLoc("783")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "T_ME_KURZ"
                        .Columns(i).Caption = cLoc("367")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "PREIS"
                        .Columns(i).Caption = cLoc("725")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "IST_ZU_ABSCHLAG"
                        .Columns(i).Caption = cLoc("2260")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "NICHT_DRUCKEN"
                        .Columns(i).Caption = cLoc("3230")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "HAB_DATEBIS"
                        ' The caption joins two localized texts with a space; the POLTER and LOS
                        ' captions below share the same second text.
                        .Columns(i).Caption = cLoc("434") & " " & cLoc("813")
                        .Columns(i).OptionsColumn.AllowMove = True
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = True
                    Case "POLTER_DATEBIS"
                        .Columns(i).Caption = cLoc("1374") & " " & cLoc("813")
                        .Columns(i).OptionsColumn.AllowMove = True
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = True
                    Case "LOS_DATEBIS"
                        .Columns(i).Caption = cLoc("1373") & " " & cLoc("813")
                        .Columns(i).OptionsColumn.AllowMove = True
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = True
                    Case "T_TRANSPORTMITTEL_KURZ"
                        .Columns(i).Caption = cLoc("2209")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "KM_VON"
                        .Columns(i).Caption = cLoc("3601")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "KM_BIS"
                        .Columns(i).Caption = cLoc("3602")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "BAHNHOF"
                        .Columns(i).Caption = cLoc("3825")
                        .Columns(i).OptionsColumn.AllowMove = False
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "DATUM_GUELTIG_BIS"
                        .Columns(i).Caption = cLoc("3600")
                        .Columns(i).OptionsColumn.AllowMove = True
                        .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(i).OptionsFilter.AllowFilter = False
                        .Columns(i).OptionsColumn.AllowShowHide = True
                    ' Any other returned field, such as ID or SELEKTION_NG, is hidden and cannot
                    ' be moved.
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.AllowMove = False
                End Select
            Next
        End With


    End Sub
    ''' <summary>
    ''' Accepts only a 10-character "dd.mm.yyyy" layout, reading the day from positions 1-2, the
    ''' month from 4-5 and the year from 7-10. The separators are not checked. Any other length, or
    ''' non-numeric parts that make the conversion throw, yields Nothing. A day or month out of
    ''' range is not rejected: DateSerial rolls it over, so month 13 becomes January of the next
    ''' year.
    ''' </summary>
    Private Function convToDate(Value As String) As Date?
        convToDate = Nothing
        If Value <> "" Then
            If Len(Value) = 10 Then
                Try
                    convToDate = DateSerial(Mid$(Value, 7, 4), Mid$(Value, 4, 2), Mid$(Value, 1, 2))
                Catch ex As Exception

                End Try
            End If
        End If

    End Function
    ''' <summary>
    ''' Hides every item of the footer summary menu. In the column menu it hides best fit, grouping,
    ''' column customization and the filter editor, and explicitly shows every other item.
    ''' </summary>
    Private Sub gvPreise_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvPreise.PopupMenuShowing

        Select Case e.MenuType
            Case GridMenuType.Summary
                Dim pmX As DXSubMenuItem = CType(e.Menu, GridViewFooterMenu)
                For i = 0 To pmX.Items.Count - 1
                    pmX.Items(i).Visible = False
                Next

            Case GridMenuType.Column
                Dim pmX As DXSubMenuItem = CType(e.Menu, GridViewColumnMenu)
                For i = 0 To pmX.Items.Count - 1
                    ' Menu items are identified by their Tag, compared against GridStringId
                    ' values.
                    Dim type = pmX.Items(i).Tag

                    If (type = Localization.GridStringId.MenuColumnBestFit) OrElse (type = Localization.GridStringId.MenuColumnBestFitAllColumns) OrElse (type = Localization.GridStringId.GridGroupPanelText) OrElse (type = Localization.GridStringId.MenuColumnGroup) OrElse (type = Localization.GridStringId.MenuColumnColumnCustomization) OrElse (type = Localization.GridStringId.MenuColumnFilterEditor) Then
                        pmX.Items(i).Visible = False
                    Else
                        pmX.Items(i).Visible = True
                    End If


                Next

        End Select
    End Sub
    ''' <summary>
    ''' Writes the digits in the same order Run reads them: HAB, POLTER, LOS. For example, with only
    ''' the POLTER column hidden it stores "101"; the rail layout stores a single digit. The columns
    ''' are looked up by name, so Run must have bound the matching layout first.
    ''' </summary>
    Public Sub SaveConfig()
        If bolBahn Then
            LanviVo.c_LetzteWerte.setTextUser("Vertrag_Preis_Bahn_Col_Vis", IIf(gvPreise.Columns("DATUM_GUELTIG_BIS").Visible, 1, 0), LanviVo.C_SharedData.ID_User)
        Else
            LanviVo.c_LetzteWerte.setTextUser("Vertrag_Preis_Col_Vis", IIf(gvPreise.Columns("HAB_DATEBIS").Visible, 1, 0) & IIf(gvPreise.Columns("POLTER_DATEBIS").Visible, 1, 0) & IIf(gvPreise.Columns("LOS_DATEBIS").Visible, 1, 0), LanviVo.C_SharedData.ID_User)
        End If

    End Sub

End Class
