' Lets the user copy HAB rows into the header passed to Run, together with their HAB_ZUSATZ data.
' The rows offered come from other HAB_KOPF headers that have the same ID_ACL but a different
' ID_T_HABART. Run stores the target header id, fills the grid through RefreshHab, shows the form
' modally and returns whether any copy was made. Rows are ticked in the AUSWAHL column, either by
' hand or by sbImport_Click from a text file of numbers. sbUbernehmen_Click refuses numbers
' already present in the target header, and otherwise passes the ticked ids to Hab_Ins. Hab_Ins
' creates the copies and links each source row to its copy, which drops that row from the grid.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Collections.ObjectModel
Imports System.IO
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports MidetorLocCore
Imports LanreTo
Imports CalneRio
Public Class F_HAB_HDS_Ubernehmen
#Region "Declares"
  ''' <summary>
  ''' Holds the caption texts that RefreshHab reads by key. Every key used there appears in this
  ''' list, because a Microsoft.VisualBasic.Collection throws when it is asked for a key it does not
  ''' hold.
  ''' </summary>
  Private ReadOnly ColString As Microsoft.VisualBasic.Collection = C_Loc.LoadColString(0, "507,495,487,491,503,566,511,567,499,572,576,571,575,573,574,431,432,327,568", "")

#End Region 'Declares
  ''' <summary>
  ''' ByRef is not needed, since the parameter is only read. The call blocks until the dialog
  ''' closes, and only then returns the flag that sbUbernehmen_Click sets.
  ''' </summary>
  Public Function Run(ByRef _Id_HABKOPF  As Integer) As Boolean
    C_Loc.LoadFormStrings(Me, True)
    Call New C_FormAction(Me).InitCustomActionMenu()

#Region "Declares"
    ' The target header id has to be set before RefreshHab and the picker queries run, because all
    ' of them build their SQL from it.
    Id_HABKOPF = _Id_HABKOPF
#End Region 'Declares

#Region "Form"
    bolChange = False

#End Region 'Form

#Region "Grid"
    RefreshHab(0)

    ' The saved grid layout is restored only after the data source has created the columns.
    ' FormClosing saves the same grid again.
    C_Position.LoadFormDX(Me, {gcHabdaten})


#End Region 'Grid


    Me.ShowDialog()
    Return bolChange
  End Function
  Private Sub RefreshHab(SelID As Integer)
    ' The derived table KOPF reads the target header's type and ID_ACL. Candidate rows belong to
    ' headers with the same ID_ACL and a different type. Rows whose ID_HAB_UBERNEHMEN is set have
    ' already been copied and are left out. AUSWAHL is a constant false bit column that gives each
    ' row an editable tick box.
    Dim SQL As String = "SELECT HAB.ID," &
                               "CAST(0 as bit) AS AUSWAHL," &
                               "T_HABART.LANG AS LISTENART," &
                               "HAB_KOPF.NAME," &
                               "HAB_LOS_KOPF.LOSNR AS HAB_LK_LOSNR," &
                               "POLTER.NUMMER AS POLTER_NUMMER," &
                               "HAB.NUMMER," &
                               "T_KLST.KURZ AS T_KLST_KURZ," &
                               "T_FARBE.KURZ AS T_FARBE_KURZ," &
                               "T_HOLZART.KURZ AS T_HOLZART_KURZ," &
                               "T_HOLZSORTE.KURZ AS T_HOLZSORTE_KURZ," &
                               "T_GKL.KURZ AS T_GKL_KURZ," &
                               "T_STKL.KURZ AS T_STKL_KURZ," &
                               "HAB.LAENGE, " &
                               "HAB.DM, " &
                               "HAB.STK, " &
                               "HAB.MENGE," &
                               "T_ME.KURZ AS T_ME_KURZ," &
                               "HAB.UFAKT, " &
                               "HAB.KUBATUR " &
                        "FROM (SELECT HAB_KOPF.ID_T_HABART,HAB_KOPF.ID_ACL FROM HAB_KOPF WHERE HAB_KOPF.ID = " & Id_HABKOPF & ") KOPF " &
                        "INNER JOIN HAB_KOPF ON HAB_KOPF.ID_T_HABART <> KOPF.ID_T_HABART AND  HAB_KOPF.ID_ACL = KOPF.ID_ACL " &
                        "INNER JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                        "INNER JOIN T_HABART ON T_HABART.ID = HAB.ID_T_HABART " &
                        "LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF " &
                        "LEFT JOIN T_KLST ON T_KLST.ID = HAB.ID_T_KLST " &
                        "LEFT JOIN T_FARBE ON T_FARBE.ID = HAB.ID_T_FARBE " &
                        "LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER " &
                        "LEFT JOIN T_HOLZART ON T_HOLZART.ID = HAB.ID_T_HOLZART " &
                        "LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE " &
                        "LEFT JOIN T_GKL ON T_GKL.ID = HAB.ID_T_GKL " &
                        "LEFT JOIN T_STKL ON T_STKL.ID = HAB.ID_T_STKL " &
                        "LEFT JOIN T_ME ON T_ME.ID = HAB.ID_T_ME " &
                        "WHERE HAB.ID_HAB_UBERNEHMEN Is NULL " &
                        "ORDER BY LISTENART,HAB_KOPF.NAME,HAB_LOS_KOPF.LOSNR"
    gcHabdaten.DataSource = C_Data.Table(SQL)

    With gvHabdaten
      ' Only AUSWAHL can be edited, focused or tabbed into. Every other column is read-only.
      For i As Integer = 0 To .Columns.Count - 1
        .Columns.Item(i).OptionsColumn.ReadOnly = .Columns.Item(i).FieldName <> "AUSWAHL"
        .Columns.Item(i).OptionsColumn.AllowEdit = .Columns.Item(i).FieldName = "AUSWAHL"
        .Columns.Item(i).OptionsColumn.AllowFocus = .Columns.Item(i).FieldName = "AUSWAHL"
        .Columns.Item(i).OptionsColumn.TabStop = .Columns.Item(i).FieldName = "AUSWAHL"

        Select Case .Columns.Item(i).FieldName
          Case "AUSWAHL"
            .Columns.Item(i).Caption = ColString.Item("327")
            .Columns.Item(i).OptionsColumn.AllowShowHide = False

            ' AUSWAHL gets an editor built from its DataColumn type, which is bit, and so maps to
            ' Boolean.
            .Columns.Item(i).ColumnEdit = C_GridDX.FormatColChc(CType(gcHabdaten.DataSource.columns(i), DataColumn).DataType)
          Case "LISTENART"
            .Columns.Item(i).Caption = ColString.Item("431")
            .Columns.Item(i).OptionsColumn.AllowShowHide = False
          Case "NAME"
            .Columns.Item(i).Caption = ColString.Item("432")
            .Columns.Item(i).OptionsColumn.AllowShowHide = False
          Case "HAB_LK_LOSNR"
            .Columns.Item(i).Caption = ColString.Item("566")
          Case "POLTER_NUMMER"
            .Columns.Item(i).Caption = ColString.Item("567")
          Case "T_KLST_KURZ"
            .Columns.Item(i).Caption = ColString.Item("503")
          Case "T_FARBE_KURZ"
            .Columns.Item(i).Caption = ColString.Item("507")
          Case "T_HOLZART_KURZ"
            .Columns.Item(i).Caption = ColString.Item("487")
          Case "T_HOLZSORTE_KURZ"
            .Columns.Item(i).Caption = ColString.Item("491")
          Case "T_GKL_KURZ"
            .Columns.Item(i).Caption = ColString.Item("495")
          Case "T_STKL_KURZ"
            .Columns.Item(i).Caption = ColString.Item("499")
          Case "LAENGE"
            .Columns.Item(i).Caption = ColString.Item("571")
            ' The number of decimals comes from the LAENGE_DEC setting. For example, LAENGE_DEC =
            ' 2 gives the mask "##,##0.00".
            .Columns.Item(i).ColumnEdit = C_GridDX.FormatColNum("##,##0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))
          Case "DM"
            .Columns.Item(i).Caption = ColString.Item("572")
          Case "STK"
            .Columns.Item(i).Caption = ColString.Item("573")
          Case "MENGE"
            .Columns.Item(i).Caption = ColString.Item("575")
          Case "T_ME_KURZ"
            .Columns.Item(i).Caption = ColString.Item("511")
          Case "UFAKT"
            .Columns.Item(i).Caption = ColString.Item("574")
          Case "KUBATUR"
            .Columns.Item(i).Caption = ColString.Item("576")
          Case "NUMMER"
            .Columns.Item(i).Caption = ColString.Item("568")
          ' Any column not named above is hidden and cannot be moved. ID is one of these, but it
          ' stays available for LocateByDisplayText and for the selection.
          Case Else
            .Columns.Item(i).Visible = False
            .Columns.Item(i).OptionsColumn.AllowMove = False
        End Select
      Next i
    End With
    gvHabdaten.ClearGrouping()
    gcHabdaten.ForceInitialize()
    gvHabdaten.OptionsSelection.EnableAppearanceFocusedCell = False

    If SelID <> 0 Then
      Dim iRowHandle As Integer
      ' iRowHandle is still 0 here, so the search starts at the first row. It compares SelID with
      ' the display text of the hidden ID column. Every call in this form passes 0, so this branch
      ' is skipped.
      iRowHandle = gvHabdaten.LocateByDisplayText(iRowHandle, gvHabdaten.Columns("ID"), SelID)
      If iRowHandle <> DevExpress.XtraGrid.GridControl.InvalidRowHandle Then
        gvHabdaten.FocusedRowHandle = iRowHandle
      End If

    End If

  End Sub
  ''' <summary>
  ''' Saves the grid layout that LoadFormDX restored in Run.
  ''' </summary>
  Private Sub F_HAB_HDS_Ubernehmen_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    C_Position.SaveFormDX(Me, {gcHabdaten})

  End Sub
#Region "Languages Functions Multi"

#End Region 'Languages Functions Multi

#Region "Tabl AREA"
  ''' <summary>
  ''' This is the target header. Hab_Ins gives it to every new row, and the picker queries use it as
  ''' a filter.
  ''' </summary>
  Dim Id_HABKOPF As Integer
  ''' <summary>
  ''' Set only when Hab_Ins reports that at least one row was copied. Run returns it as the result
  ''' of the dialog.
  ''' </summary>
  Dim bolChange As Boolean

#End Region 'Tabl AREA

#Region "Ctrl/uchHelp_Ctrl"

  Private Sub uchLosKopf_Load(sender As Object, e As EventArgs) Handles uchLosKopf.Load
  End Sub
  Private Sub uchLosKopf_ValueDataSource() Handles uchLosKopf.ValueDataSource
    uchLosKopf.valueDataTableSQL = ""
    ' Offers only the lots of the target header. Hab_Ins writes the chosen ID into ID_LOS_KOPF of
    ' each copy.
    Dim sql As String = "SELECT HAB_LOS_KOPF.ID, " &
                        "HAB_LOS_KOPF.LOSNR " &
                        " FROM HAB_LOS_KOPF " &
                        "WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & Id_HABKOPF & " ORDER BY HAB_LOS_KOPF.LOSNR"
    C_Comm.uchSQL(uchLosKopf, sql)
  End Sub
  Private Sub uchPolter_ValueDataSource() Handles uchPolter.ValueDataSource
    uchPolter.valueDataTableSQL = ""
    ' The "0" prefix is joined onto the id. For id 12 the clause reads "= 012", which SQL Server
    ' evaluates as 12.
    Dim sql As String = "SELECT POLTER.ID, " &
                        "POLTER.NUMMER " &
                        " FROM POLTER " &
                        " WHERE POLTER.ID_HAB_KOPF = 0" & Id_HABKOPF & " ORDER BY POLTER.NUMMER"
    C_Comm.uchSQL(uchPolter, sql)
  End Sub
#End Region 'Ctrl/uchHelp_Ctrl

  Private Sub sbUbernehmen_Click(sender As Object, e As EventArgs) Handles sbUbernehmen.Click
    Dim HabAL As New ArrayList
    Dim NummerString As String = ""
    ' Loads the numbers already held by the target header, so that a number is not copied into it
    ' a second time.
    Dim NummerDT As DataTable = C_Data.Table("SELECT NUMMER FROM HAB WHERE ID_HAB_KOPF = " & Id_HABKOPF)
    With gvHabdaten
      ' RowCount and GetRowHandle walk the rows the view currently shows. A ticked row hidden by a
      ' filter is therefore not copied.
      For i As Integer = 0 To .RowCount - 1
        Dim rhi As Integer = gvHabdaten.GetRowHandle(i)
        If gvHabdaten.GetRowCellValue(rhi, "AUSWAHL") = True Then
          HabAL.Add(gvHabdaten.GetRowCellValue(rhi, "ID"))
          ' Only numbers already in the target header are collected. Every clash is gathered
          ' first, so the message lists all of them at once.
          If NummerDT.Select("NUMMER = '" & gvHabdaten.GetRowCellValue(rhi, "NUMMER") & "'").Length > 0 Then NummerString = NummerString & IIf(NummerString = "", "", ", ") & gvHabdaten.GetRowCellValue(rhi, "NUMMER")
        End If
      Next i
    End With
    If NummerString <> "" Then
      ' The conflicting numbers are placed inside the braces after the message key. Nothing is
      ' copied if any number clashes.
      C_MssgBox.Meldung("FE-HE-01{" & vbCrLf & NummerString & "}", ucMssgBoxTyp.Critical, "", "")
      Exit Sub
    End If

    ' Hab_Ins returns False for an empty selection, so pressing the button with nothing ticked
    ' leaves bolChange unchanged.
    If Hab_Ins(HabAL) Then
      bolChange = True
      RefreshHab(0)
    End If

  End Sub
  ''' <summary>
  ''' Returns True as soon as the list has at least one id, and False when the list is empty. The
  ''' SET lists are built once, from the first row's column names, and then reused for every row.
  ''' </summary>
  Private Function Hab_Ins(AL As ArrayList) As Boolean
    Dim Id_HAB As Integer
    Dim SQL_HabUpdate As String = ""
    Dim SQL_HabZusatzUpdate As String = ""
    Hab_Ins = False
    For ia As Integer = 0 To AL.Count - 1
      Hab_Ins = True

      If ia = 0 Then
        Dim DTHab As DataTable = C_Data.Table("SELECT * FROM HAB WHERE ID = " & AL.Item(ia))
        For i As Integer = 0 To DTHab.Columns.Count - 1
          Select Case DTHab.Columns.Item(i).ColumnName
            ' Key, audit and ownership columns are not copied. The new row keeps the values that
            ' midetor_HAB_INS gave it, including the target header.
            Case "ID", "ROW_VERSION", "ID_HAB_KOPF", "ID_ACL", "ID_USERS", "DATUM", "ID_USERS_ANDERUNG", "DATUM_ANDERUNG"
              Continue For
            Case "ID_LOS_KOPF"
              ' An empty picker leaves this column out of the SET list, so the copy keeps its
              ' inserted value. A chosen value is written as a literal into every copy, instead of
              ' the source's value.
              If uchLosKopf.ValueID = "" Then Continue For
              SQL_HabUpdate = SQL_HabUpdate & IIf(SQL_HabUpdate = "", "", ",") & DTHab.Columns.Item(i).ColumnName & " = " & uchLosKopf.ValueID
              Continue For
            Case "ID_POLTER"
              If uchPolter.ValueID = "" Then Continue For
              SQL_HabUpdate = SQL_HabUpdate & IIf(SQL_HabUpdate = "", "", ",") & DTHab.Columns.Item(i).ColumnName & " = " & uchPolter.ValueID
              Continue For
          End Select
            ' Every other column is copied from the source row, which is joined under the alias H.
            ' This includes ID_HAB_UBERNEHMEN, which is still NULL on the source because
            ' RefreshHab only offers rows where it is NULL.
            SQL_HabUpdate = SQL_HabUpdate & IIf(SQL_HabUpdate = "", "", ",") & DTHab.Columns.Item(i).ColumnName & " = H." & DTHab.Columns.Item(i).ColumnName
        Next i

        Dim DTHabZusatz As DataTable = C_Data.Table("SELECT * FROM HAB_ZUSATZ WHERE ID_HAB = " & AL.Item(ia))
        For i As Integer = 0 To DTHabZusatz.Columns.Count - 1
          Select Case DTHabZusatz.Columns.Item(i).ColumnName
            Case "ID"
            Case "ID_HAB"
            Case Else
              SQL_HabZusatzUpdate = SQL_HabZusatzUpdate & IIf(SQL_HabZusatzUpdate = "", "", ",") & DTHabZusatz.Columns.Item(i).ColumnName & " = H." & DTHabZusatz.Columns.Item(i).ColumnName
          End Select
        Next i

      End If
      Dim SQL_Insert As String = "midetor_HAB_INS"
      Dim Par(2) As Microsoft.Data.SqlClient.SqlParameter
      Par(0) = C_Data.ParBindInt32("ID_HAB_KOPF", Id_HABKOPF)
      Par(1) = C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
      Par(2) = C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)

      ' The stored procedure creates the empty row. The first cell of its result is the new HAB
      ' id.
      Id_HAB = C_Data.Table(SQL_Insert, Par).Rows(0)(0)


      ' The copy must run before the next statement marks the source. If the order were reversed,
      ' the new row would inherit the source's ID_HAB_UBERNEHMEN and would itself count as already
      ' copied.
      C_Data.ExecuteSQL("UPDATE HAB SET " & SQL_HabUpdate & " FROM HAB INNER JOIN HAB H ON H.ID = " & AL.Item(ia) & " WHERE HAB.ID = " & Id_HAB)
      ' Linking the source to its copy removes it from the candidate query. This means it cannot
      ' be offered or copied twice.
      C_Data.ExecuteSQL("UPDATE HAB SET ID_HAB_UBERNEHMEN = " & Id_HAB & " WHERE ID = " & AL.Item(ia))

      ' Copies the HAB_ZUSATZ values onto the HAB_ZUSATZ row that carries the new id. If no such
      ' row exists, nothing is updated.
      C_Data.ExecuteSQL("UPDATE HAB_ZUSATZ SET " & SQL_HabZusatzUpdate & " FROM HAB_ZUSATZ INNER JOIN HAB_ZUSATZ H ON H.ID_HAB = " & AL.Item(ia) & " WHERE HAB_ZUSATZ.ID_HAB = " & Id_HAB)

    Next ia
    RefreshHab(0)
  End Function

  Private Sub gvHabdaten_DragObjectStart(sender As Object, e As DevExpress.XtraGrid.Views.Base.DragObjectStartEventArgs) Handles gvHabdaten.DragObjectStart

    If e.DragObject.GetType().Name.ToString = "GridColumn" Then
      Select Case CType(e.DragObject, GridColumn).FieldName
        ' These are the same three columns whose hiding is disabled in RefreshHab, so their
        ' position is fixed as well.
        Case "AUSWAHL", "LISTENART", "NAME"
          e.Allow = False
      End Select
    End If
  End Sub

  Private Sub sbImport_Click(sender As Object, e As EventArgs) Handles sbImport.Click
    Dim openFile As New OpenFileDialog
    openFile.Filter = "txt|*.txt"
    openFile.Title = "Bitte die txt für Importiren Datei auswählen:"
    openFile.FileName = ""
    If openFile.ShowDialog = DialogResult.OK Then
      Dim sFile = System.IO.File.OpenText(openFile.FileName)
      Dim AL As ArrayList = New ArrayList
      ' Each line is trimmed, and blank lines are skipped. The list keeps duplicate lines.
      While sFile.Peek <> -1
        Dim S1 As String = sFile.ReadLine().ToString()
        If S1.Trim = "" Then
        Else
          AL.Add(S1.Trim)
        End If
      End While
      sFile.Close()
      Dim S2 As String
      With gvHabdaten
        For i As Integer = 0 To .RowCount - 1
          ' A NULL number shows as DBNull, whose ToString is empty, so such rows are skipped.
          S2 = .GetRowCellValue(.GetRowHandle(i), "NUMMER").ToString()
          If S2 <> "" Then
            Dim bolSelect As Boolean = False
            For ia As Integer = 0 To AL.Count - 1
              If AL.Item(ia).ToString = S2 Then
                ' Removing the matched entry means each file line ticks at most one row. For
                ' example, if the file holds "A1" once and two rows have A1, only the first of
                ' those rows is ticked.
                AL.Remove(AL.Item(ia))
                bolSelect = True
                Exit For
              End If
            Next ia
            ' Import only sets ticks and never clears existing ones, so it adds to any manual
            ' selection.
            If bolSelect Then
              .SetRowCellValue(.GetRowHandle(i), "AUSWAHL", bolSelect)
            End If
          End If
        Next i
      End With

      S2 = ""
      ' What is left in the list are file numbers with no row in the grid. They are joined with ",
      ' " and reported as information.
      For i As Integer = 0 To AL.Count - 1
        S2 = S2 & IIf(S2 = "", "", ", ") & AL.Item(i)
      Next i
      If S2 <> "" Then
        C_MssgBox.Meldung("IN-HE-01{" & vbCrLf & S2 & "}", ucMssgBoxTyp.Information, "", "")
      End If
    End If

  End Sub

  Private Sub uchPolter_Load(sender As Object, e As EventArgs) Handles uchPolter.Load
  End Sub
End Class
