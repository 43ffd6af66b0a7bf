' Sets up a modal form around the gvGepAufgaben grid, shows the state of a Windows service in a
' ribbon item, and switches the form between browse and edit mode. Run fixes the call order: it
' stores the read-only flag, creates gvMem, loads localized strings, sets the service item, fills
' the grid and only then calls EnableButtons, which reads both the flag and the grid's focused
' row. RefreshGrid rebuilds the data source with a per-row status image, sets column captions and
' editors, and can refocus a row by its ID.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports C_GridView_Menu = JalviVia.C_GridView_Menu
Imports System.Drawing
Imports DevExpress.Images
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors


Partial Public Class F_A_GEPLANTE_AUFGABEN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ' READONLY



    Public Sub Run(ByVal pReadOnly As Boolean)
        ' EnableButtons reads bolReadOnly, so it has to be set before the first EnableButtons call
        ' below.
        bolReadOnly = pReadOnly

        'MENU LADEN
        gvMem = New C_GridView_Menu(gvGepAufgaben)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)


        With New C_FormAction(Me)
            .InitCustomActionMenu()
        End With

        ' False keeps the startup quiet: a missing service only changes the caption and icon, with
        ' no message box.
        RefreshServiceInfo(False)

        ' An Integer argument of 0 compares equal to Nothing inside RefreshGrid, so no row is
        ' refocused here.
        RefreshGrid(0)
        EnableButtons(True)
        LanviVo.C_Position.LoadFormDX(Me, gcGepAufgaben)

        ' ShowDialog blocks until the form closes, so Run returns only after that.
        Me.ShowDialog()
    End Sub

    Private Sub EnableButtons(ByVal pValue As Boolean)

        ' The group box takes the inverse of pValue, so its fields are enabled only in edit mode
        ' (pValue False).
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)
        bbiNeu.Enabled = Not bolReadOnly And pValue
        ' Edit and delete need write access, browse mode, a focused data row (handle >= 0) and a
        ' non-null ID. VB And does not short-circuit, so GetRowCellValue still runs when the
        ' handle is negative.
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvGepAufgaben.FocusedRowHandle >= 0 And Not IsDBNull(gvGepAufgaben.GetRowCellValue(gvGepAufgaben.FocusedRowHandle, "ID"))
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvGepAufgaben.FocusedRowHandle >= 0 And Not IsDBNull(gvGepAufgaben.GetRowCellValue(gvGepAufgaben.FocusedRowHandle, "ID"))
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        ' The first button of each of these two editors is visible only while editing.
        deErste.Properties.Buttons(0).Visible = Not pValue
        teErste.Properties.Buttons(0).Visible = Not pValue


        gvMem.SetValue(pValue)

    End Sub

    Private Sub RefreshServiceInfo(ByVal pShowError As Boolean)
        ' The texts for keys 953 to 956 become the status suffix of the service caption.
        Dim tmp As Collection = MidetorLocCore.C_Loc.LoadColString(2, "953,954,955,956", "")
        Try
            ' If Me.ServiceName names no installed service, reading Status throws and the Catch
            ' block below takes over.
            Using service As New ServiceProcess.ServiceController(Me.ServiceName)
            If service.Status = ServiceProcess.ServiceControllerStatus.Running Then

                bbiServiceInfo.Caption = "ObneZo_WinService " & tmp("953")
                bbiServiceInfo.ImageOptions.ImageKey = "Actions_Check"
                bbiServiceInfo.ImageOptions.LargeImageKey = "Actions_Check"
            ElseIf service.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                bbiServiceInfo.ImageOptions.ImageKey = "cancel"
                bbiServiceInfo.ImageOptions.LargeImageKey = "cancel"
                bbiServiceInfo.Caption = "ObneZo_WinService " & tmp("954")
            ElseIf service.Status = ServiceProcess.ServiceControllerStatus.Paused Then
                bbiServiceInfo.ImageOptions.ImageKey = "pause"
                bbiServiceInfo.ImageOptions.LargeImageKey = "pause"
                bbiServiceInfo.Caption = "ObneZo_WinService " & tmp("955")
            Else
                bbiServiceInfo.ImageOptions.ImageKey = "actions_deletecircled"
                bbiServiceInfo.ImageOptions.LargeImageKey = "actions_deletecircled"
                bbiServiceInfo.Caption = "ObneZo_WinService " & tmp("956")

            End If
            End Using


        Catch ex As Exception
            ' bolServiceExist is only cleared here; none of the status branches sets it back.
            bolServiceExist = False
            bbiServiceInfo.ImageOptions.ImageKey = "actions_deletecircled"
            bbiServiceInfo.ImageOptions.LargeImageKey = "actions_deletecircled"
            bbiServiceInfo.Caption = "ObneZo_WinService " & tmp("956")

            If pShowError Then LanviVo.C_MssgBox.ucMssgBox(ServiceName & vbCrLf & ex.Message, LanviVo.ucMssgBoxTyp.Critical, "", "")
        End Try

    End Sub

    Private Sub RefreshGrid(Optional pSelID As Integer = Nothing)
        Dim tbl As New DataTable
        tbl = DorlaVex.C_Data.Table("midetor_GEPLANTE_AUFGABEN_SEL")
        ' Clone copies the schema but not the rows, so ICON can still be retyped to Image before
        ' any data is imported.
        Dim tblNew As DataTable = tbl.Clone
        tblNew.Columns("ICON").DataType = GetType(Image)


        For Each r As DataRow In tbl.Rows
            tblNew.ImportRow(r)
        Next


        ' Index i works for both tables because ImportRow kept the row order.
        For i As Integer = 0 To tbl.Rows.Count - 1
            With tbl.Rows(i)
                Dim im As Image
                ' A DBNull LETZTE_AUSFUHRUNG yields "" from ToString, so a row that never ran gets
                ' the remove icon and CHKFEHLER is not read. A row that has run with CHKFEHLER 0
                ' gets the apply icon.
                If .Item("LETZTE_AUSFUHRUNG").ToString = "" Then
                    im = ImageResourceCache.Default.GetImage("images/actions/remove_16x16.png")
                ElseIf .Item("CHKFEHLER") = 1 Then
                    im = ImageResourceCache.Default.GetImage("images/actions/cancel_16x16.png")
                Else
                    im = ImageResourceCache.Default.GetImage("images/actions/apply_16x16.png")
                End If
                tblNew.Rows(i).Item("ICON") = im
            End With
        Next
        gcGepAufgaben.DataSource = tblNew


        Dim tmp As Collection = MidetorLocCore.C_Loc.LoadColString(2, "60,61,62,63", "")
        With gvGepAufgaben
            ' Any field not listed is hidden, including ID, but it stays in the view so the lookup
            ' below can still use it.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ICON"
                        .Columns(i).Caption = lcStatus.Text
                    Case "USERS_KURZ"
                        .Columns(i).Caption = tmp("60")
                    Case "DATUM"
                        .Columns(i).Caption = tmp("62")
                    Case "USERS_ANDERUNG_KURZ"
                        .Columns(i).Caption = tmp("61")
                    Case "DATUM_ANDERUNG"
                        .Columns(i).Caption = tmp("63")
                    Case "SQL_COMMAND"
                        .Columns(i).Caption = ucrSQL.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "ERSTE_AUSFUHRUNG"
                        .Columns(i).Caption = lcErste.Text
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColDateTime
                    Case "MINUTEN"
                        .Columns(i).Caption = lcMinutes.Text
                    Case "LETZTE_AUSFUHRUNG"
                        .Columns(i).Caption = lcLetzte.Text
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColDateTime
                    Case "NACHSTE_AUSFUHRUNG"
                        .Columns(i).Caption = lcNachste.Text
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColDateTime
                    Case "OHNE_TRANS"
                        .Columns(i).Caption = uccOhneTran.ValueCaption
                    Case "CHKFEHLER"
                        .Columns(i).Caption = ucrFehler.ValueCaption
                        ' The check editor takes its type from the DataTable column at the same
                        ' index i. This relies on grid columns matching the table's column order.
                        .Columns(i).ColumnEdit = JalviVia.C_GridDX.FormatColChc(CType(gcGepAufgaben.DataSource.columns(i), DataColumn).DataType)
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvGepAufgaben.ClearGrouping()
        gcGepAufgaben.ForceInitialize()
        gvGepAufgaben.OptionsSelection.EnableAppearanceFocusedCell = False

        ' For Integer, Nothing is 0, so this means "pSelID is not 0".
        If pSelID <> Nothing Then
            Dim iRow = gvGepAufgaben.LocateByDisplayText(Nothing, gvGepAufgaben.Columns("ID"), pSelID)
            ' LocateByDisplayText returns Integer.MinValue when no row shows that ID.
            If iRow <> Integer.MinValue Then
                Me.gvGepAufgaben.FocusedRowHandle = iRow
                gvGepAufgaben.MakeRowVisible(iRow, False)
                ' With the "NEW" tag, focus goes to the last row and then one step further.
                If bbiNeu.Tag = "NEW" Then
                    gvGepAufgaben.MoveLast()
                    gvGepAufgaben.MoveNext()
                End If
            End If
        End If

        ' Passing Nothing runs the focus-change handler for the current row even when the focus
        ' did not change.
        gvGepAufgaben_FocusedRowChanged(Nothing, Nothing)

    End Sub
End Class
