' A modal grid dialog that lets the user assign a model, chosen by name, to each row of a table
' that carries a capture type. Run sets up the columns on a copy of the caller's table and fills
' the temporary #MODELS table with the models related to each row's capture type. It then shows
' the dialog. Editing NAME resolves it against #MODELS to fill ID_MODELS and MODEL, and Ctrl or a
' double-click opens a picker over the same set. The edited copy replaces the caller's table only
' when OK was pressed.
Option Explicit On
Option Infer Off

Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Repository

Imports MidetorAppCommon.C_CONST
Imports CalbeTra.C_GlobCommonServerClient
Imports CalbeTra.C_GlobCommonServer

Imports ValvaLia
Imports LanviVo.C_Connect
Imports DorlaVex.C_Data
Imports MidetorLocCore.C_Loc
Imports LanviVo

Imports ObraBex
Imports JalviVia
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports JalviVia.C_GridDX

Public Class F_HAB_CursFolg

    '#### Variablen
    ' Strings aus dem SPmultiLANG
    Private bolRun As Boolean
    ''' <summary>
    ''' Strings are fetched by the numeric keys listed here and read back by the same keys as text,
    ''' for example "142" for the OK caption.
    ''' </summary>
    Private ReadOnly ColString As Microsoft.VisualBasic.Collection = LoadColString(0, "142, 218, 223, 485, 486, 2558, 11429", "")

    '#### Current Skin
    Private ReadOnly currentSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)

    ''' <summary>
    ''' The caller's table must hold ID_T_ERFASSUNGSART, ID_MODELS, NAME and MODEL, because the
    ''' handlers read and write these columns on the focused row.
    ''' </summary>
    Public Sub Run(pTyp As String, ByRef pDtByRef As DataTable, pCaption As String)

        LoadFormStrings(Me, True)
        Text = pCaption

        bbiOK.Caption = ColString("142")
        ' Starts false so that closing the window any way other than OK leaves pDtByRef untouched.
        bolRun = False

        Dim _HAB As New DataTable
        ' The grid edits a copy, so a cancelled dialog discards every change.
        _HAB = pDtByRef.Copy
        gcMain.DataSource = _HAB

        With gvMain

            ' Every column loses moving, sorting and filtering, so the row order stays as the
            ' caller passed it.
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).OptionsColumn.AllowMove = False
                .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                .Columns(i).OptionsFilter.AllowFilter = False

                Select Case .Columns(i).FieldName

                    ' KURZ and LANG are sized to their content, fixed, read-only and skipped by
                    ' Tab, which leaves NAME as the only editable column.
                    Case "KURZ"

                        .Columns(i).Caption = ColString("485")
                        .Columns("KURZ").BestFit()
                        .Columns("KURZ").OptionsColumn.FixedWidth = True
                        .Columns("KURZ").OptionsColumn.AllowSize = False
                        .Columns("KURZ").OptionsColumn.TabStop = False

                        ColumnReadOnly(.Columns(i))

                    Case "LANG"

                        .Columns(i).Caption = ColString("486")
                        .Columns("LANG").BestFit()
                        .Columns("LANG").OptionsColumn.FixedWidth = True
                        .Columns("LANG").OptionsColumn.AllowSize = False
                        .Columns("LANG").OptionsColumn.TabStop = False

                        ColumnReadOnly(.Columns(i))

                    Case "NAME"

                        .Columns(i).Caption = ColString("2558")
                        .Columns("NAME").OptionsColumn.FixedWidth = False
                        .Columns("NAME").OptionsColumn.AllowSize = True
                        .Columns("NAME").ColumnEdit = riteField

                    ' Other columns, including ID_MODELS and MODEL, are hidden but are still read
                    ' and written through the focused row.
                    Case Else

                        .Columns(i).Visible = False

                End Select
            Next i

        End With

        ' Modelle identifizieren 
        Dim Erf_RESULT As DataRowCollection
        Dim midetorMODELS_SEL As String
        Dim ErFArtIDs As String
        ' The lookup query and the name matching in CellValueChanged both read #MODELS, so it has
        ' to exist for as long as the dialog is open. It is dropped after ShowDialog returns, or
        ' when filling it fails.
        ' ID and capture type together form the primary key, so one model may serve several
        ' capture types.
        ExecuteSQL("CREATE TABLE #MODELS (ID int,ID_T_ERFASSUNGSART int,PRIMARY KEY (ID,ID_T_ERFASSUNGSART))")
        Try

        midetorMODELS_SEL = ""
        ' pTyp picks the relation prefix. Any other value leaves the prefix empty.
        Select Case pTyp
            Case "CURSOR"
                midetorMODELS_SEL = "CURSOR_HAB_"
            Case "FELDER"
                midetorMODELS_SEL = "FOLGE_FELDER_HAB_"
        End Select

        ' One relation lookup runs per row. With pTyp "CURSOR" and a capture type of 5, the
        ' relation is "CURSOR_HAB_5", and each returned ID is stored in #MODELS paired with 5.
        For ind As Integer = 0 To _HAB.Rows.Count - 1
            ErFArtIDs = _HAB.Rows(ind).Item("ID_T_ERFASSUNGSART").ToString
            Erf_RESULT = Table("midetor_MODELS_REL_SEL",
                               New Microsoft.Data.SqlClient.SqlParameter() {
                                   ParBindInt32("ID_USER", ID_User),
                                   ParBindInt32("ID_ACL", ID_ACL),
                                   ParBindNVarCh("RELATION", 70, midetorMODELS_SEL & ErFArtIDs)}).Rows

            For xind As Integer = 0 To Erf_RESULT.Count - 1
                ExecuteSQL("INSERT INTO #MODELS (ID,ID_T_ERFASSUNGSART) " &
                            "VALUES (" & Erf_RESULT(xind).Item("ID") & "," & _HAB.Rows(ind).Item("ID_T_ERFASSUNGSART").ToString & ")")
            Next
            Erf_RESULT = Nothing
        Next

        ' Maske starten
        ShowDialog()

        Finally
        ExecuteSQL("DROP TABLE #MODELS")
        End Try

        ' bolRun is set only by the OK button.
        If bolRun Then
            pDtByRef = _HAB
        End If
    End Sub

    Private Sub gvMain_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        AllMenuInVisible(e)
    End Sub

    Private Sub riteField_DoubleClick(sender As Object, e As EventArgs) Handles riteField.DoubleClick
        ' A double-click reuses the picker path by passing a synthetic Ctrl key event.
        gcMain_EditorKeyDown(sender, New KeyEventArgs(Keys.ControlKey))
    End Sub

    Private Sub gcMain_EditorKeyDown(sender As Object, e As KeyEventArgs) Handles gcMain.EditorKeyDown

        If e.KeyCode = Keys.ControlKey Then

            ' The current model ID of the focused row goes to the picker as its starting value.
            Dim ID_MODEL As String = gvMain.GetFocusedRowCellValue("ID_MODELS").ToString

            ' The picker offers only models for the focused row's capture type, with global and
            ' standard models first, then ordered by name and ID.
            Dim midetorSQL As String = "SELECT A.ID,MODELS.NAME " &
                                   "FROM #MODELS A INNER JOIN MODELS ON MODELS.ID = A.ID " &
                                   "WHERE A.ID_T_ERFASSUNGSART = " & gvMain.GetFocusedRowCellValue("ID_T_ERFASSUNGSART").ToString & " " &
                                   "ORDER BY MODELS.GLOBAL_MODEL DESC,MODELS.STANDART DESC,MODELS.NAME,MODELS.ID"
            If C_Position.GridHelp(Me, ColString("218"), ID_MODEL, midetorSQL) Then
                ' After the picker confirms, the name is loaded for whatever ID_MODEL then holds.
                Dim DTab As DataTable = Table("Select NAME FROM MODELS WHERE ID = " & ID_MODEL)
                ' Writing NAME raises CellValueChanged, which fills ID_MODELS and MODEL from
                ' #MODELS.
                gvMain.SetFocusedRowCellValue("NAME", DTab.Rows(0).Item("NAME").ToString)

                DTab = Nothing
            End If


        ElseIf e.Modifiers = 0 And {Keys.Enter, Keys.Tab}.Contains(e.KeyCode) Then
            ' Enter, Tab, Down, and Up behavior is disabled by default when KeyPress is handled and the keypress-generated data validation is not required.

            gvMain.CloseEditor()
            ' Handling the key suppresses the grid's default Enter and Tab navigation. The code
            ' then steps down the NAME column itself and reopens the editor, or moves focus to OK
            ' on the last row.
            e.Handled = True

            If gvMain.IsLastRow Then
                SetFocus(Me, bbiOK)

                Exit Sub
            End If

            gvMain.MoveNext()
            gvMain.ShowEditor()
        End If
    End Sub

    Private Sub gvMain_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvMain.CellValueChanged

        Select Case e.Column.FieldName

            Case "NAME"

                ' The match is limited to the focused row's capture type. An empty value turns
                ' into "1=2", so nothing matches and the row is cleared. Quotes in the name are
                ' doubled before the text is embedded in the query.
                Dim DTab As DataTable = Table("SELECT MODELS.ID,MODELS.MODEL " &
                                              "FROM #MODELS A INNER JOIN MODELS ON MODELS.ID = A.ID " &
                                              "WHERE A.ID_T_ERFASSUNGSART = " & gvMain.GetFocusedRowCellValue("ID_T_ERFASSUNGSART").ToString & " And " &
                                              IIf(e.Value.ToString = "", "1=2", "MODELS.NAME = '" & e.Value.ToString.Replace("'", "''") & "'"))
                If DTab.Rows.Count = 0 Then
                    ' Clearing NAME raises this handler again. This check ends that second pass,
                    ' because NAME is already null by then.
                    If Not IsDBNull(gvMain.GetFocusedRowCellValue("NAME")) Then
                        gvMain.SetFocusedRowCellValue("ID_MODELS", DBNull.Value)
                        gvMain.SetFocusedRowCellValue("NAME", DBNull.Value)
                        gvMain.SetFocusedRowCellValue("MODEL", DBNull.Value)
                    End If
                Else
                    ' When several models share the name, the first returned row wins. NAME keeps
                    ' the text the user typed.
                    gvMain.SetFocusedRowCellValue("ID_MODELS", DTab.Rows(0).Item("ID"))
                    gvMain.SetFocusedRowCellValue("MODEL", DTab.Rows(0).Item("MODEL").ToString)
                End If

                DTab = Nothing

        End Select
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Close()
    End Sub

    Private Sub bbiOK_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOK.ItemClick

        ' Commits any open edit into _HAB, and lets the NAME lookup run, before the dialog closes.
        ' Without this, the last value typed would be lost.
        gvMain.CloseEditor()
        gvMain.UpdateCurrentRow()

        bolRun = True

        Close()
    End Sub

    Private Sub gvMain_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell

        ' Every column except NAME is painted in the current skin's disabled colors to show that
        ' it is read-only.
        If e.Column IsNot gvMain.Columns("NAME") Then
            Dim cellInfo As GridCellInfo = CType(e.Cell, GridCellInfo)
            cellInfo.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
            cellInfo.Appearance.ForeColor = currentSkin.Colors.GetColor(CommonColors.DisabledText)
        End If
    End Sub
End Class
