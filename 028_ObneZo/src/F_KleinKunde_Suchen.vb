' Shows the KLEINKUNDE records visible under an access level in a modal grid, where the user can
' create, edit, delete and pick a record. Run stores the caller's arguments in fields, fills the
' grid, restores the saved layout and blocks in ShowDialog. It returns True only when a row was
' picked, and hands the picked ID back through its ByRef argument. RefreshData is the one place
' that reloads the grid and re-focuses a row by ID. Every change path calls it with the ID to keep
' in view.
Imports DevExpress.XtraGrid.Columns
Imports WfpNGgen.C_Selection
Imports WfpNGgen.C_Gen
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DorlaVex.C_Data
Imports LanviVo.C_MssgBox
Imports MidetorLocCore
Imports LanviVo
Imports DevExpress.XtraPrinting


Public Class F_KleinKunde_Suchen
    Private bolReadOnly As Boolean
    ''' <summary>
    ''' Set to True only by bbiAuswahl; Run resets it before showing the dialog and returns it
    ''' afterwards.
    ''' </summary>
    Private bolAuswahl As Boolean

    ''' <summary>
    ''' Holds the ID to focus on first load, then the picked ID that is written back to the caller.
    ''' </summary>
    Private IdAdrKK As Integer
    Private IdAcl As Integer
    ''' <summary>
    ''' Loaded once per form; every key RefreshData looks up must appear in this list.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(2, "97, 98, 711, 1005, 1006, 1007, 1008, 1009, 1010, 1011")

    ''' <summary>
    ''' The fields must be set before RefreshData and EnableButtons, which read IdAcl and
    ''' bolReadOnly. On cancel, pIdAdrKK gets back its own incoming value.
    ''' </summary>
    Public Function Run(pReadOnly As Boolean, ByRef pIdAdrKK As Integer, pIdAcl As Integer) As Boolean
        bolReadOnly = pReadOnly
        IdAdrKK = pIdAdrKK
        IdAcl = pIdAcl

        C_Loc.LoadFormStrings(Me)
        RefreshData(IdAdrKK)
        EnableButtons(True)
        C_Position.LoadFormDX(Me, gcData)

        bolAuswahl = False
        Me.ShowDialog()
        Run = bolAuswahl
        pIdAdrKK = IdAdrKK
    End Function

    Private Sub F_KLEINKUNDE_Auswahl_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including a selection, so the grid layout is always saved.
        C_Position.SaveFormDX(Me, gcData)
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' A zero ID refocuses nothing unless F_KleinKunde.Run fills IdNew through its ByRef
        ' argument.
        Dim IdNew As Integer = 0
        Dim F_KleinKunde As New F_KleinKunde

        If F_KleinKunde.Run(bolReadOnly, IdNew) Then RefreshData(IdNew)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Dim Id As Integer = gvdata.GetFocusedRowCellValue("ID")
        Dim F_KleinKunde As New F_KleinKunde

        If F_KleinKunde.Run(bolReadOnly, Id) Then
            RefreshData(Id)
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' The row is deleted and committed before the grid is touched, so a failed delete rolls
        ' back and leaves the grid as it was.
        If Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
            BeginTransaction()
            Try
                ExecuteSQL("DELETE FROM KLEINKUNDE WHERE ID = " & CInt(gvdata.GetFocusedRowCellValue("ID")))
                Commit()
            Catch ex As Exception
                Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}")
                Rollback()
                Exit Sub
            End Try
            Dim IdRow As Integer = 0
            ' Removing the local row moves focus to an adjacent row, and DoEvents lets the grid
            ' settle. That row's ID then reselects it after the reload. If the grid is empty, the
            ' handle is negative and 0 selects nothing.
            gvdata.GetFocusedDataRow.Delete()
            Application.DoEvents()
            Dim Row = gvdata.GetDataRow(gvdata.FocusedRowHandle)
            If gvdata.FocusedRowHandle < 0 Then
                IdRow = 0
            Else
                IdRow = CInt(Row("ID").ToString)
            End If
            Row = Nothing
            RefreshData(IdRow)
            EnableButtons(True)
        End If
    End Sub

    Private Sub RefreshData(pSelId As Integer)
        Dim strFROM As String = ""
        Dim strWHERE As String = ""
        Dim nRowHandle As Integer
        ' strFROM and strWHERE start empty. strFROM is then passed through GetFrom before the
        ' query is built.
        MainFromWhere("KLEINKUNDEN", strFROM, strWHERE, IdAcl)
        strFROM = GetFrom("KK", 7, strFROM)

        Dim strSQL As String = "SELECT KLEINKUNDE.ID," &
                               "KLEINKUNDE.NAME," &
                               "KLEINKUNDE.VORNAME," &
                               "KLEINKUNDE.ANREDE," &
                               "KLEINKUNDE.STRASSE," &
                               "KLEINKUNDE.PLZ," &
                               "T_NATIONEN.KURZ_NATIO," &
                               "KLEINKUNDE.ORT," &
                               "KLEINKUNDE.TELEFON," &
                               "KLEINKUNDE.TELEFAX," &
                               "KLEINKUNDE.UID_NUMMER" &
                               " FROM " & strFROM &
                               IIf(strWHERE = "", "", " WHERE " & strWHERE) &
                               " ORDER BY 1"

        gcData.DataSource = Table(strSQL)

        With gvdata
            Dim Idx As Integer = 0
            ' Columns come from the query. Only the listed fields get captions, and the others,
            ' such as ID, stay in the data but are hidden.
            For Idx = 0 To .Columns.Count - 1

                ';ID;NAME;VORNAME;ANREDE;STRASSE;PLZ;KURZ_NATIO;ORT;TELEFON;TELEFAX
                Select Case .Columns(Idx).FieldName
                    Case "NAME" : .Columns(Idx).Caption = ColString("1007")
                    Case "VORNAME" : .Columns(Idx).Caption = ColString("1006")
                    Case "ANREDE" : .Columns(Idx).Caption = ColString("1005")
                    Case "STRASSE" : .Columns(Idx).Caption = ColString("1008")
                    Case "PLZ" : .Columns(Idx).Caption = ColString("1009")
                    Case "KURZ_NATIO" : .Columns(Idx).Caption = ColString("1011")
                    Case "ORT" : .Columns(Idx).Caption = ColString("1010")
                    Case "TELEFON" : .Columns(Idx).Caption = ColString("97")
                    Case "TELEFAX" : .Columns(Idx).Caption = ColString("98")
                    Case "UID_NUMMER" : .Columns(Idx).Caption = ColString("711")
                    Case Else
                        .Columns(Idx).Visible = False
                End Select

            Next
        End With

        ' Forces the grid to build its rows, so the ID lookup below finds them.
        gcData.ForceInitialize()
        gvdata.OptionsSelection.EnableAppearanceFocusedCell = False

        If pSelId <> 0 Then
            ' nRowHandle is still 0, so the search starts at the first row. Integer.MinValue means
            ' no row shows that ID, and the focus is left unchanged.
            nRowHandle = gvdata.LocateByDisplayText(nRowHandle, gvdata.Columns("ID"), CStr(pSelId))
            If nRowHandle <> Integer.MinValue Then
                gvdata.FocusedRowHandle = nRowHandle
                ' Called directly because the focus event does not fire when the focused row is
                ' unchanged.
                gvdata_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub gvdata_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvdata.FocusedRowChanged
        EnableButtons(True)
    End Sub

    Private Sub EnableButtons(Value As Boolean)
        bbiNeu.Enabled = Not bolReadOnly And Value
        ' Edit and delete need a focused data row, since handles below zero have none.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value AndAlso gvdata.FocusedRowHandle >= 0
        bbiLoschen.Enabled = Not bolReadOnly And Value AndAlso gvdata.FocusedRowHandle >= 0
        bbiClose.Enabled = Value
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAuswahl_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        ' A click with no data row focused leaves IdAdrKK and bolAuswahl unchanged.
        If gvdata.FocusedRowHandle < 0 Then Exit Sub
        IdAdrKK = gvdata.GetFocusedRowCellValue("ID")
        bolAuswahl = True
        Me.Close()
    End Sub

End Class
