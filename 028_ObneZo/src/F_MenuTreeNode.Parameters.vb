' Event handlers for a ribbon form that edits a menu tree node's settings. Two handlers insert
' text at the caret: a chosen parameter into tbParameter, or a group button's Tag into
' meSQLCommand. Both act only while bbiBearbeiten is disabled, which is the state
' bbiBearbeiten_ItemClick starts through EnableButtons(False). Checkbox handlers enable, clear or
' lock the controls that depend on them. CheckSyntax rejects a few inputs, then runs the SQL
' inside a transaction that is always rolled back.
Imports System.Drawing.Imaging
Imports LanviVo

Partial Public Class F_MenuTreeNode
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Inserts the selected item's Value at the caret and moves the caret just past it. For
    ''' example, text "abcd" with caret 2 and value "X" gives "abXcd" with caret 3. A caret at
    ''' position 0 is not treated as an insert point: the value is appended to the end after a space
    ''' instead.
    ''' </summary>
    Private Sub cmbParameters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbParameters.SelectedIndexChanged
        If bbiBearbeiten.Enabled = False Then
            If cmbParameters.SelectedIndex >= 0 Then

                Dim iCursorStart As Integer = tbParameter.SelectionStart
                Dim strParameter As String = CType(cmbParameters.Properties.Items(cmbParameters.SelectedIndex), DevExpress.XtraEditors.Controls.ComboBoxItem).Value.ToString

                If iCursorStart > 0 Then
                    tbParameter.Text = tbParameter.Text.Insert(iCursorStart, strParameter)
                    tbParameter.SelectionStart = Len(strParameter) + iCursorStart
                Else
                    tbParameter.Text = tbParameter.Text + " " + strParameter
                    tbParameter.SelectionStart = Len(tbParameter.Text) + 1
                End If
            End If
            ' Resetting to -1 lets the same item be picked again. It also raises this event once
            ' more, and the SelectedIndex >= 0 guard makes that second call do nothing.
            cmbParameters.SelectedIndex = -1
        End If
    End Sub

    Private Sub uccForTile_ValueChanged() Handles uccForTile.ValueChanged
        If uccForTile.ValueChecked Then
            cpeFarbe.Enabled = True
            sbTileAdd.Enabled = True
            sbTileDel.Enabled = True
        Else
            cpeFarbe.Enabled = False
            sbTileAdd.Enabled = False
            sbTileDel.Enabled = False
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        Me.gcMain.Focus()
        Me.uctName.Focus()
    End Sub

    Private Sub bbiAbfragePrufen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbfragePrufen.ItemClick
        If CheckSyntax() Then
            C_MssgBox.Meldung("IN-GL-44", ucMssgBoxTyp.Information, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when saving is enabled, the SQL text is non-empty, it does not start with
    ''' DEL or INS, and the query executes without throwing. Each failed check shows its own message
    ''' and leaves the result False.
    ''' </summary>
    Private Function CheckSyntax() As Boolean
        CheckSyntax = False

        If bbiSpeichern.Enabled = False Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Function
        End If

        If Me.meSQLCommand.Text = "" Then
            C_MssgBox.Meldung("FE-G1-12", ucMssgBoxTyp.Critical, "", "")
            Exit Function
        End If

        ' Only the first three characters of the trimmed, upper-cased text are compared, so "
        ' insert into t" is rejected here.
        If Microsoft.VisualBasic.Left(Me.meSQLCommand.Text.Trim.ToUpper, 3) = "DEL" Or Microsoft.VisualBasic.Left(Me.meSQLCommand.Text.Trim.ToUpper, 3) = "INS" Then
            C_MssgBox.Meldung("FE-G1-08{DEL or INS sind ungültig}", ucMssgBoxTyp.Critical, "", "")
            Exit Function
        End If

        ' All earlier exits return before the transaction opens, so only this path needs the
        ' Rollback below.
        DorlaVex.C_Data.BeginTransaction()
        Dim iZeileAnzahl As Integer
        Try
            ' The result depends only on whether this call throws; if it does, the Catch shows the
            ' exception text and the function stays False.
            iZeileAnzahl = DorlaVex.C_Data.Table(C_Comm.SpecialStrUpd(Me.meSQLCommand.Text)).Rows.Count
            CheckSyntax = True
        Catch exError As Exception
            C_MssgBox.Meldung("FE-G1-08{" & vbCrLf & vbCrLf & exError.Message & "}", ucMssgBoxTyp.Critical, "", "")
        End Try
        ' Reached on both success and failure because the Catch swallows the exception, so the
        ' test query never commits changes.
        DorlaVex.C_Data.Rollback()
    End Function

    ''' <summary>
    ''' Unchecking clears the SQL and makes it read-only, and forces multi-select off and locked.
    ''' Checking makes both editable again.
    ''' </summary>
    Private Sub uccVerzeichnisse_ValueChanged() Handles uccVerzeichnisse.ValueChanged
        If Me.uccVerzeichnisse.ValueChecked Then
            Me.meSQLCommand.ReadOnly = False
            Me.uccAllowMultiSelect.ValueLock = False
        Else
            Me.meSQLCommand.Text = ""
            Me.meSQLCommand.ReadOnly = True
            Me.uccAllowMultiSelect.ValueChecked = False
            Me.uccAllowMultiSelect.ValueLock = True
        End If
    End Sub


    ''' <summary>
    ''' The folder dialog starts at the current working directory if one is set. Otherwise it starts
    ''' at the folder of the command file, if that file exists.
    ''' </summary>
    Private Sub uctWorkingDir_ValuePressCtrl() Handles uctWorkingDir.ValuePressCtrl
        Dim browserDlg As New FolderBrowserDialog()

        If Me.uctWorkingDir.Value = "" Then
            If System.IO.File.Exists(Me.uctCommand.Value) Then
                browserDlg.SelectedPath = System.IO.Path.GetDirectoryName(Me.uctCommand.Value)
            End If
        Else
            browserDlg.SelectedPath = Me.uctWorkingDir.Value
        End If

        If browserDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.uctWorkingDir.Value = browserDlg.SelectedPath
        End If
    End Sub


    Private Sub sbChooseExe_Click(sender As Object, e As EventArgs) Handles sbChooseExe.Click
        Dim opfdDlg As New OpenFileDialog()
        opfdDlg.Filter = ""

        If opfdDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.uctCommand.Value = opfdDlg.FileName
        End If
    End Sub

    Private Sub sbChooseDir_Click(sender As Object, e As EventArgs) Handles sbChooseDir.Click
        Dim browserDlg As New FolderBrowserDialog()

        If Me.uctWorkingDir.Value = "" Then
            If System.IO.File.Exists(Me.uctCommand.Value) Then
                browserDlg.SelectedPath = System.IO.Path.GetDirectoryName(Me.uctCommand.Value)
            End If
        Else
            browserDlg.SelectedPath = Me.uctWorkingDir.Value
        End If

        If browserDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.uctWorkingDir.Value = browserDlg.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Refresh data can only be chosen while waiting for the process. Unchecking wait clears
    ''' refresh first and then locks it.
    ''' </summary>
    Private Sub uccWaitProcess_ValueChanged() Handles uccWaitProcess.ValueChanged
        If uccWaitProcess.ValueChecked = False Then
            uccRefreshData.ValueChecked = False
        End If
        uccRefreshData.ValueLock = Not uccWaitProcess.ValueChecked
    End Sub

    ''' <summary>
    ''' Uses the same caret rule as cmbParameters. With the caret at 0, the Tag is appended after a
    ''' space and the caret moves to the new end.
    ''' </summary>
    Private Sub gcSQLCommand_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles gcSQL.CustomButtonClick
        If bbiBearbeiten.Enabled = False Then

            Dim iCursorStart As Integer = meSQLCommand.SelectionStart

            If iCursorStart > 0 Then
                Me.meSQLCommand.Text = Me.meSQLCommand.Text.Insert(iCursorStart, e.Button.Properties.Tag.ToString)
                Me.meSQLCommand.SelectionStart = Len(e.Button.Properties.Tag.ToString) + iCursorStart
            Else
                Me.meSQLCommand.Text = Me.meSQLCommand.Text + " " + e.Button.Properties.Tag.ToString
                Me.meSQLCommand.SelectionStart = Len(Me.meSQLCommand.Text)
            End If
        End If
    End Sub


End Class
