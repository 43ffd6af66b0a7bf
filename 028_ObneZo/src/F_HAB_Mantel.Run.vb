' Runs a modal dialog for the rows that share one Mantel_ID, shown in a grid with a detail panel
' and a total piece count. The caller's values go into form fields before the dialog opens, and
' the change flag, the ID and the total come back through ByRef after it closes. RefreshGrid loads
' and formats the rows, and gvMantel_FocusedRowChanged copies the focused row into the detail
' controls. EnableButtons switches between browse mode (True) and edit mode (False). On closing,
' pending edits are saved, discarded or kept, and a form that is not read-only must then pass
' CheckMantel.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports LanreTo
Imports CalneRio
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports WfpLocCore
Imports C_Layout = JalviVia.C_Layout

Partial Public Class F_HAB_Mantel
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Blocks in ShowDialog until the form closes, then returns bolChange; pMantel_IDByRef and
    ''' pStuck carry values both in and out.
    ''' </summary>
    Public Function run(ByVal pReadOnly As Boolean, ByRef pMantel_IDByRef As String, pIdT_ErffasungsArt As String, pHabDatum As String, ByRef pStuck As Integer) As Boolean

        ' These fields are set before any grid or button work, because EnableButtons, RefreshGrid
        ' and CheckMantel read them.
        bolReadOnly = pReadOnly
        Mantel_ID = pMantel_IDByRef
        IdT_ErffasungsArt = pIdT_ErffasungsArt
        HabDatum = pHabDatum

        C_Loc.LoadFormStrings(Me, True)

        Call New C_FormAction(Me).InitCustomActionMenu()


        ' ValueDecimal ends up equal to LAENGE_DEC. For example, LAENGE_DEC 2 gives ValueSize 7
        ' and ValueDecimal 2.
        ucnLaenge.ValueSize = 5 + C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC")
        ucnLaenge.ValueDecimal = ucnLaenge.ValueSize - 5
        ' Val turns a non-numeric kind into 0, and Rows(0) needs a matching T_ERFASSUNGSART row to
        ' exist.
        Me.Text = C_Data.Table("SELECT LANG FROM T_ERFASSUNGSART WHERE ID = " & Val(pIdT_ErffasungsArt)).Rows(0)(0).ToString

        ValueData()
        RefreshGrid(0)
        EnableSerien(False)
        EnableButtons(True)

        ' The handler ignores sender and e, so it is called directly here to fill the detail
        ' fields for whatever row has focus.
        gvMantel_FocusedRowChanged(Nothing, Nothing)


        C_Position.LoadFormDX(Me)
        ' A passed count of 0 leaves ucnGesamtstk unchanged.
        If pStuck <> 0 Then
            ucnGesamtstk.Value = pStuck
        End If
        Me.ShowDialog()

        run = bolChange
        pMantel_IDByRef = Mantel_ID
        ' An empty total is returned to the caller as 0.
        pStuck = IIf(ucnGesamtstk.Value = "", 0, ucnGesamtstk.Value)
    End Function


    ''' <summary>
    ''' pValue True means browse mode and False means edit mode; gcMain is enabled only in edit
    ''' mode. Edit, delete and btsiEdit also need a focused data row (handle &gt;= 0), and most
    ''' actions are blocked while bciSerien is checked.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)

        C_Layout.EnabledGroupBoxDX(Not pValue, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And pValue AndAlso Not bciSerien.Checked
        bbiBearbeiten.Enabled = Not bolReadOnly And pValue And gvMantel.FocusedRowHandle >= 0 AndAlso Not bciSerien.Checked
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue AndAlso Not bciSerien.Checked
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not bolReadOnly And pValue And gvMantel.FocusedRowHandle >= 0 AndAlso Not bciSerien.Checked

        ' The total count is locked only when the form is read-only and series mode is off.
        ucnGesamtstk.ValueLock = bolReadOnly AndAlso Not bciSerien.Checked 'Aktualisieren gesamtstk

        bciSerien.Enabled = Not bolReadOnly And pValue AndAlso Not bciSerien.Checked
        btsiEdit.Enabled = Not bolReadOnly And pValue And gvMantel.FocusedRowHandle >= 0 AndAlso Not bciSerien.Checked

        ' FormClosing reads a disabled bbiClose as the sign of a pending edit or series state.
        bbiClose.Enabled = pValue AndAlso Not bciSerien.Checked

    End Sub

    Private Sub ValueData()

    End Sub

    Private Sub RefreshGrid(ByVal pSelID As Integer)

        Dim row As Integer

        ' Prefixing "0" keeps an empty Mantel_ID bindable, so "" becomes "0" and "42" becomes
        ' "042".
        gcMantel.DataSource = C_Data.Table("wfp_HAB_MANTEL_SEL", {C_Data.ParBindInt32("ID_MANTEL", "0" & Mantel_ID)})

        With gvMantel
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID_T_HOLZART"
                        ' The all-NULL first row gives the lookup a blank entry so the cell can be
                        ' emptied. Only entries with UNZULASSIG null or 0 are offered, ordered by
                        ' LDNR.
                        Dim tmpNCmd As String = "  SELECT ID,KURZ,LANG FROM " &
                        "( SELECT NULL AS ID, NULL AS KURZ , NULL  AS LANG, NULL AS LDNR " &
                        "UNION ALL SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG, LDNR FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 ) A " &
                        " ORDER BY A.LDNR"
                        .Columns(i).Caption = uchHolzart.ValueCaption
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(tmpNCmd))
                        gvMantel.Columns(i).OptionsColumn.AllowEdit = True

                    Case "ID_T_HOLZSORTE"
                        Dim tmpNCmd As String = "  SELECT ID,KURZ,LANG FROM " &
                        "( SELECT NULL AS ID, NULL AS KURZ , NULL  AS LANG, NULL AS LDNR " &
                        "UNION ALL SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG, LDNR FROM T_HOLZSORTE WHERE ISNULL(T_HOLZSORTE.UNZULASSIG,0)=0 ) A " &
                        " ORDER BY A.LDNR"
                        .Columns(i).Caption = uchHolzsorte.ValueCaption
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(tmpNCmd))
                        gvMantel.Columns(i).OptionsColumn.AllowEdit = True
                    Case "ID_T_GKL"
                        Dim tmpNCmd As String = "  SELECT ID,KURZ,LANG FROM " &
                        "( SELECT NULL AS ID, NULL AS KURZ , NULL  AS LANG, NULL AS LDNR " &
                        "UNION ALL SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG, LDNR FROM T_GKL WHERE ISNULL(T_GKL.UNZULASSIG,0)=0 ) A " &
                        " ORDER BY A.LDNR"
                        .Columns(i).Caption = uchGkl.ValueCaption
                        gvMantel.Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(tmpNCmd))

                    Case "ID_T_STKL"
                        Dim tmpNCmd As String = "  SELECT ID,KURZ,LANG FROM " &
                        "( SELECT NULL AS ID, NULL AS KURZ , NULL  AS LANG, NULL AS LDNR " &
                        "UNION ALL SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG, LDNR FROM T_STKL WHERE ISNULL(T_STKL.UNZULASSIG,0)=0 ) A " &
                        " ORDER BY A.LDNR"
                        .Columns(i).Caption = uchStkl.ValueCaption
                        gvMantel.Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(tmpNCmd))

                    Case "LAENGE"
                        .Columns(i).Caption = ucnLaenge.ValueCaption
                        gvMantel.Columns(i).OptionsColumn.AllowEdit = True
                        ' The number of decimals follows LAENGE_DEC; for example, 2 gives the mask
                        ' "##,##0.00", matching ucnLaenge.
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##,##0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))

                    Case "DM"
                        .Columns(i).Caption = lcDm.Text
                        gvMantel.Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##0")

                    Case "ID_T_RINDENKENNZ"
                        Dim tmpNCmd As String = "  SELECT ID,KURZ,LANG FROM " &
                                                "( SELECT NULL AS ID, NULL AS KURZ , NULL  AS LANG, NULL AS LDNR " &
                                                "UNION ALL SELECT T_RINDENKENNZ.ID, T_RINDENKENNZ.KURZ,T_RINDENKENNZ.LANG, LDNR FROM T_RINDENKENNZ WHERE ISNULL(T_RINDENKENNZ.UNZULASSIG,0)=0 ) A " &
                                                " ORDER BY A.LDNR"
                        .Columns(i).Caption = uchRindenkennz.ValueCaption
                        gvMantel.Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = C_GridDX.FormatLookUpEdit(C_Data.Table(tmpNCmd))

                    Case "RINDE_WERT"
                        .Columns(i).Caption = ucnRindeWert.ValueCaption
                        gvMantel.Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#0")

                    Case "STK"
                        .Columns(i).Caption = ucnStk.ValueCaption
                        gvMantel.Columns(i).OptionsColumn.AllowEdit = True
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,##0")


                    ' Kubatur is shown with three decimals but cannot be edited in the grid.
                    Case "KUBATUR"
                        .Columns(i).Caption = ucnKubatur.ValueCaption
                        gvMantel.Columns(i).OptionsColumn.AllowEdit = False
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("##,##0.000")

                    ' Any other column is hidden, including ID, which is still used below to find
                    ' the row.
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next

        End With
        gvMantel.ClearGrouping()
        gcMantel.ForceInitialize()

        gvMantel.OptionsSelection.EnableAppearanceFocusedCell = False
        ' Passing 0 skips reselection, and focus stays where the new data source puts it.
        If pSelID <> 0 Then
            ' row is still 0 here, so the search starts at the first row. Int32.MinValue is the
            ' result when no row shows pSelID.
            row = gvMantel.LocateByDisplayText(row, gvMantel.Columns("ID"), pSelID)
            If row <> Int32.MinValue Then
                gvMantel.FocusedRowHandle = row
                ' After a save that came from bbiNeu, focus is moved past the located row to the
                ' end of the grid.
                If bbiNeu.Tag = "NEW" Then
                    gvMantel.MoveLast()
                    gvMantel.MoveNext()
                End If
            End If
        End If
        ' Called explicitly so the detail panel matches the grid even if no focus-change event
        ' fired.
        gvMantel_FocusedRowChanged(Nothing, Nothing)
    End Sub

    '''''''''''''''''''''''''
    '   Eventhandler
    Private Sub gvMantel_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvMantel.FocusedRowChanged

        ' The handler is also called directly with Nothing arguments from run and RefreshGrid.
        Dim NewData As DataRow
        NewData = gvMantel.GetDataRow(gvMantel.FocusedRowHandle)

        ' A negative handle means no data row has focus, so every detail field is cleared and
        ' NewData is not read.
        If gvMantel.FocusedRowHandle < 0 Then
            uchHolzart.ValueID = ""
            uchHolzart.Value = ""
            uchHolzart.ValueLong = ""
            uchHolzsorte.ValueID = ""
            uchHolzsorte.Value = ""
            uchHolzsorte.ValueLong = ""
            uchGkl.ValueID = ""
            uchGkl.Value = ""
            uchGkl.ValueLong = ""
            uchStkl.ValueID = ""
            uchStkl.Value = ""
            uchStkl.ValueLong = ""
            ucnDm.Text = ""
            ucnDm.Tag = ""
            ucnKubatur.Value = ""
            ucnLaenge.Value = ""
            ucnRindeWert.Value = ""
            ucnStk.Value = ""
            uchRindenkennz.ValueID = ""
            uchRindenkennz.Value = ""
            uchRindenkennz.ValueLong = ""
        Else
            uchHolzart.ValueID = NewData("ID_T_HOLZART").ToString
            uchHolzart.Value = NewData("T_HOLZART_KURZ").ToString
            uchHolzart.ValueLong = NewData("T_HOLZART_LANG").ToString

            uchHolzsorte.ValueID = NewData("ID_T_HOLZSORTE").ToString
            uchHolzsorte.Value = NewData("T_HOLZSORTE_KURZ").ToString
            uchHolzsorte.ValueLong = NewData("T_HOLZSORTE_LANG").ToString

            uchGkl.ValueID = NewData("ID_T_GKL").ToString
            uchGkl.Value = NewData("T_GKL_KURZ").ToString
            uchGkl.ValueLong = NewData("T_GKL_LANG").ToString

            uchStkl.ValueID = NewData("ID_T_STKL").ToString
            uchStkl.Value = NewData("T_STKL_KURZ").ToString
            uchStkl.ValueLong = NewData("T_STKL_LANG").ToString

            ucnDm.Text = NewData("DM").ToString
            ucnDm.Tag = ucnDm.Text
            ucnKubatur.Value = NewData("KUBATUR").ToString
            ucnLaenge.Value = NewData("LAENGE").ToString
            ucnRindeWert.Value = NewData("RINDE_WERT").ToString
            ucnStk.Value = NewData("STK").ToString


            uchRindenkennz.ValueID = NewData("ID_T_RINDENKENNZ").ToString
            uchRindenkennz.Value = NewData("T_RINDENKENNZ_KURZ").ToString
            uchRindenkennz.ValueLong = NewData("T_RINDENKENNZ_LANG").ToString


        End If

        ' The diameter label turns bold whenever the diameter is empty, including when no row is
        ' focused.
        If ucnDm.Text = "" Then
            lcDm.Font = New Drawing.Font(lcDm.Font.FontFamily, lcDm.Font.Size, FontStyle.Bold)
        Else
            lcDm.Font = New Drawing.Font(lcDm.Font.FontFamily, lcDm.Font.Size, FontStyle.Regular)
        End If
    End Sub

    Private Sub F_HAB_Mangel_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' A disabled bbiClose means an edit or series state is open, so the user is asked what to
        ' do with it first.
        If Not bbiClose.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    ' If bbiSpeichern is still enabled after its click, the save did not finish,
                    ' and the close is cancelled to keep the edit.
                    If bbiSpeichern.Enabled Then
                        bbiSpeichern.PerformClick()
                        If bbiSpeichern.Enabled Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    Else
                        ' If no save is possible, btsiEdit is unchecked instead; if it stays
                        ' checked, the close is cancelled.
                        If btsiEdit.Checked Then
                            btsiEdit.Checked = False
                            If btsiEdit.Checked Then
                                e.Cancel = True : Exit Sub
                            End If
                        End If
                    End If

                Case MsgBoxResult.No
                    ' No discards the pending edit through the cancel button and lets the close go
                    ' on.
                    bbiAbbrechen.PerformClick()

                Case MsgBoxResult.Cancel
                    e.Cancel = True : Exit Sub

            End Select
        End If

        ' Once pending edits are settled, a form that is not read-only must pass the sample check
        ' before it may close.
        If Not bolReadOnly AndAlso Not CheckMantel() Then
            ucnGesamtstk.Focus()
            e.Cancel = True
            Exit Sub

        End If
        ' Position and grid layout are saved only on the path where the close actually proceeds.
        C_Position.SaveFormDX(Me, {gcMantel})

    End Sub

    ''' <summary>
    ''' Returns True when the form may close. It compares the sum of STK in HAB_MANTEL for this
    ''' Mantel_ID (stkv) with the total entered in ucnGesamtstk. Every error-message branch returns
    ''' the initial False.
    ''' </summary>
    Private Function CheckMantel() As Boolean
        CheckMantel = False
        Dim stkv As Integer = 0
        Dim dtb As DataTable = C_Data.Table("SELECT SUM(STK),COUNT(ID) CNT FROM HAB_MANTEL WHERE MANTEL_ID = " & Val("0" & Mantel_ID))

        If dtb.Rows.Count > 0 Then
            ' The string "0" & CNT is compared numerically, so "00" equals 0. With no rows stored,
            ' the total is not checked at all.
            If "0" & dtb.Rows(0)("CNT").ToString = 0 Then
                Return True
            Else
                If Not IsDBNull(dtb.Rows(0)(0)) Then
                    stkv = dtb.Rows(0)(0)
                End If
            End If
        End If

        ' The total is rejected if it is not numeric, contains a comma or a dot, is not positive,
        ' or is below stkv. For example, a total of 80 against stkv 100 shows FE-HE-04.
        If Not IsNumeric(ucnGesamtstk.Value) Then
            C_MssgBox.Meldung("FE-HE-03", ucMssgBoxTyp.Critical, "", "")
        ElseIf Not IsNumeric(ucnGesamtstk.Value) Or InStr(ucnGesamtstk.Value, ",") <> 0 Or InStr(ucnGesamtstk.Value, ".") <> 0 Then
            C_MssgBox.Meldung("FE-HE-03", ucMssgBoxTyp.Critical, "", "")
        ElseIf CDbl(ucnGesamtstk.Value) <= 0 Then
            C_MssgBox.Meldung("FE-HE-03", ucMssgBoxTyp.Critical, "", "")
        ElseIf CDbl(ucnGesamtstk.Value) < stkv Then
            C_MssgBox.Meldung("FE-HE-04", ucMssgBoxTyp.Critical, "", "")
        ElseIf CDbl(ucnGesamtstk.Value) <= 500 Then
            If stkv / CDbl(ucnGesamtstk.Value) >= 0.25 Then
                Return True
            Else
                ' The percentage is appended in braces, so stkv 100 of 500 gives "SI-HE-12{20.0}".
                ' Answering No returns True and allows the close; Yes keeps the form open.
                Return C_MssgBox.Meldung("SI-HE-12" & "{" & c_format.to_string(stkv / CDbl(ucnGesamtstk.Value) * 100, "#,##0.0") & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No
            End If
        ElseIf CDbl(ucnGesamtstk.Value) <= 1500 Then
            ' For a total from 501 to 1500 the share must be at least 20%. For example, stkv 150
            ' of 1000 is 15%, which prompts with "{15.0}{150}".
            If stkv / CDbl(ucnGesamtstk.Value) >= 0.2 And CDbl(ucnGesamtstk.Value) >= 125 Then
                Return True
            Else
                Return C_MssgBox.Meldung("SI-HE-13" & "{" & c_format.to_string(stkv / CDbl(ucnGesamtstk.Value) * 100, "#,##0.0") & "}" &
                                                         "{" & stkv & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No
            End If
        Else
            ' For a total above 1500 the share must be at least 15%. For example, stkv 300 of 2000
            ' passes, while 250 of 2000 (12.5%) prompts.
            If stkv / CDbl(ucnGesamtstk.Value) >= 0.15 And CDbl(ucnGesamtstk.Value) >= 300 Then
                Return True
            Else
                Return C_MssgBox.Meldung("SI-HE-14" & "{" & c_format.to_string(stkv / CDbl(ucnGesamtstk.Value) * 100, "#,##0.0") & "}" &
                                                         "{" & stkv & "}", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.No
            End If

        End If

    End Function

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' The "NEW" tag tells RefreshGrid, after the save, to move focus past the saved row.
        bbiNeu.Tag = "NEW"

        EnableButtons(False)
        ucnDm.Text = ""
        ucnDm.Tag = ucnDm.Text
        ' The diameter is cleared and its Validated handler is run so the form reacts to the empty
        ' value in the same way as user input.
        ucnDm_Validated(Nothing, Nothing)
        C_Focus.SetFocus(Me, uchGkl)

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' Clearing the tag makes RefreshGrid keep focus on the edited row after the save.
        bbiNeu.Tag = ""
        uchHolzart.Focus()

    End Sub

End Class
