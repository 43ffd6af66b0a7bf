' Fills three grids on the form (Gemarkung, Quasator and documents) from stored procedures. It
' captions their known columns from localized strings, hides every other column, and refocuses a
' row whose ID matches the caller's SelID. Closing the form first settles pending edits through
' the save and cancel buttons. It then checks the files recorded in alOpenFile, refusing to close
' while one is in use and writing changed WPV_DOCUMENT files back to WPV_DOKUMENTE. Only then does
' it store the grid layout, release the record lock and report the close to the MDI host. The
' remaining handlers put the ribbon into edit mode on tab clicks, set the first focus and close
' the form.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports Microsoft.Data.SqlClient
Imports System.Windows.Forms
Imports LanviVo
Imports LanviVo.C_MssgBox
Imports DorlaVex.C_Data
Imports WfpLocCore
Imports System.IO

Imports JaldeRio.C_RibbonProgress
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class F_Waldpflegevertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' SelID 0 means no row is refocused after the reload; any other value is searched for in the
    ''' hidden ID column.
    ''' </summary>
    Private Sub RefreshNachweisGemarkung(ID_NACHWEIS As Integer, Optional SelID As Integer = 0)
        Dim view As GridView
        Dim Assign As Collection

        Dim intI As Integer
        Dim rowHandle As Integer

        ' The grid is rebound on each call, so any earlier row focus is lost until the SelID
        ' search below restores it.
        gcGemNachweis.DataSource = Table("wfp_WPV_NACHWEIS_T_GEMARKUNG_SEL", {ParBindInt32("ID_WPV_NACHWEIS", ID_NACHWEIS)})

        ' The captions are returned as a Collection keyed by the numbers as strings, so each Item
        ' lookup below must use a key that appears in this list.
        Assign = C_Loc.LoadColString(2, "324,325,328,329,619,922,923,924,925,989", "")

        view = gvGemNachweis
        For intI = 0 To view.Columns.Count - 1
            Select Case view.Columns(intI).FieldName
                Case "GEMEINDESCHLUESSEL"
                    view.Columns(intI).Caption = Assign.Item("924")
                Case "GEMEINDE"
                    view.Columns(intI).Caption = Assign.Item("619")
                Case "GEMARKUNGSKENNZAHL"
                    view.Columns(intI).Caption = Assign.Item("925")

                Case "GEMARKUNG"
                    view.Columns(intI).Caption = Assign.Item("328")
                Case "ZAEHLER"
                    view.Columns(intI).Caption = Assign.Item("922")
                Case "NENNER"
                    view.Columns(intI).Caption = Assign.Item("923")
                Case "FLURSTUECK"
                    view.Columns(intI).Caption = Assign.Item("329")
                Case "ORTSNAME"
                    view.Columns(intI).Caption = Assign.Item("324")
                Case "HEKTAR"
                    view.Columns(intI).Caption = Assign.Item("325")
                    ' A value of 1.5 is shown as 1.5000.
                    Call JalviVia.C_GridDX.gvColumnFormat(view.Columns(intI), "0.0000")

                Case Else
                    ' Columns not listed here, including ID, are hidden but stay in the view,
                    ' which lets the ID search below still use them.
                    view.Columns(intI).Visible = False
            End Select
        Next

        gvGemNachweis.ClearGrouping()
        gcGemNachweis.ForceInitialize()
        gvGemNachweis.OptionsSelection.EnableAppearanceFocusedCell = False

        If SelID <> 0 Then
            ' rowHandle is still 0 here, so the search starts at the first row and matches SelID
            ' against the ID column's display text.
            rowHandle = gvGemNachweis.LocateByDisplayText(rowHandle, gvGemNachweis.Columns("ID"), SelID)
            ' Integer.MinValue is the handle returned when no row matches, and in that case the
            ' current focus is left as it is.
            If rowHandle <> Integer.MinValue Then
                gvGemNachweis.FocusedRowHandle = rowHandle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as RefreshNachweisGemarkung, but uses the Quasator procedure and the WO1
    ''' to WO6 columns.
    ''' </summary>
    Private Sub RefreshNachweisQuasator(ID_NACHWEIS As Integer, Optional SelID As Integer = 0)
        Dim view As GridView
        Dim Assign As Collection

        Dim intI As Integer
        Dim rowHandle As Integer

        gcWaldNachweis.DataSource = Table("wfp_WPV_NACHWEIS_T_QUASATOR_SEL", {ParBindInt32("ID_WPV_NACHWEIS", ID_NACHWEIS)})

        Assign = C_Loc.LoadColString(0, "317,318,319,320,321,322,324,325", "")

        view = gvWaldNachweis
        For intI = 0 To view.Columns.Count - 1
            Select Case view.Columns(intI).FieldName
                Case "WO1"
                    view.Columns(intI).Caption = Assign.Item("317")
                Case "WO2"
                    view.Columns(intI).Caption = Assign.Item("318")
                Case "WO3"
                    view.Columns(intI).Caption = Assign.Item("319")
                Case "WO4"
                    view.Columns(intI).Caption = Assign.Item("320")
                Case "WO5"
                    view.Columns(intI).Caption = Assign.Item("321")
                Case "WO6"
                    view.Columns(intI).Caption = Assign.Item("322")
                Case "ORTSNAME"
                    view.Columns(intI).Caption = Assign.Item("324")
                Case "HEKTAR"
                    view.Columns(intI).Caption = Assign.Item("325")
                    Call JalviVia.C_GridDX.gvColumnFormat(view.Columns(intI), "0.0000")

                Case Else
                    view.Columns(intI).Visible = False
            End Select
        Next

        gvWaldNachweis.ClearGrouping()
        gcWaldNachweis.ForceInitialize()
        gvWaldNachweis.OptionsSelection.EnableAppearanceFocusedCell = False

        If SelID <> 0 Then
            rowHandle = gvWaldNachweis.LocateByDisplayText(rowHandle, gvWaldNachweis.Columns("ID"), SelID)
            If rowHandle <> Integer.MinValue Then
                gvWaldNachweis.FocusedRowHandle = rowHandle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the two Nachweis loaders, this one filters by the form's Id_Wpv rather than by a
    ''' parameter, and it shows only the DOKUMENT column.
    ''' </summary>
    Private Sub RefreshDokumente(SelID As Integer)
        Dim view As GridView
        Dim Assign As Collection

        Dim intI As Integer
        Dim rowHandle As Integer

        gcDokumente.DataSource = Table("wfp_WPV_DOKUMENTE_SEL", {ParBindInt32("ID_WPV", Id_Wpv)})

        Assign = C_Loc.LoadColString(2, "866", "")

        view = gvDokumente
        For intI = 0 To view.Columns.Count - 1
            Select Case view.Columns(intI).FieldName
                Case "DOKUMENT" : view.Columns(intI).Caption = Assign.Item("866")
                Case Else : view.Columns(intI).Visible = False
            End Select
        Next

        gvDokumente.ClearGrouping()
        gcDokumente.ForceInitialize()
        gvDokumente.OptionsSelection.EnableAppearanceFocusedCell = False

        If SelID <> 0 Then
            rowHandle = gvDokumente.LocateByDisplayText(rowHandle, gvDokumente.Columns("ID"), SelID)
            If rowHandle <> Integer.MinValue Then
                gvDokumente.FocusedRowHandle = rowHandle
            End If
        End If
    End Sub

    Private Sub F_Waldpflegevertrag_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim intI As Integer
        Dim fiStart As FileInfo
        Dim stream As FileStream
        Dim arrBinContent() As Byte

        '--- Check: unsaved changes ---
        If bbiSpeichern.Enabled Then
            ' Yes tries to save, No discards the pending edits, and Cancel keeps the form open.
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    Me.bbiSpeichern.PerformClick()
                    ' If the save button is still enabled after the click, the save did not
                    ' finish, so closing is stopped.
                    If Me.bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' Abbrechen is clicked only for a contract that already has an ID; a new,
                    ' unsaved contract is closed without it.
                    If Id_Wpv <> 0 Then
                        Me.bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Each entry holds the path at index 0, the timestamp recorded when the file was opened at
        ' 1, the row ID at 2 and the kind at 3. The loop runs backwards so that removing an entry
        ' does not shift entries still to be visited.
        For intI = alOpenFile.Count - 1 To 0 Step -1
            If File.Exists(alOpenFile(intI)(0)) Then
                If LanreTo.C_File.IsFileInUse(alOpenFile(intI)(0)) Then
                    ' Any single file still in use stops the whole close, and nothing is written
                    ' back.
                    LanviVo.C_MssgBox.Meldung("FE-G1-63", ucMssgBoxTyp.Info, "", "")
                    e.Cancel = True
                    Exit Sub
                End If
            Else
                ' Entries whose file has disappeared are dropped, so the write-back loop below
                ' sees only existing files.
                alOpenFile.Remove(alOpenFile(intI))
            End If
        Next

        For intI = alOpenFile.Count - 1 To 0 Step -1
            fiStart = New FileInfo(alOpenFile(intI)(0))

            ' The times are compared as text to the second, so a change within the same second as
            ' the opening is not detected. The user is asked only when the file changed and still
            ' exists and is a WPV_DOCUMENT entry, and only those entries are written back.
            If CalbeTra.c_format.to_string(fiStart.LastWriteTime, "dd.MM.yyyy HH:mm:ss") <> alOpenFile(intI)(1) _
                        AndAlso File.Exists(alOpenFile(intI)(0)) _
                        AndAlso alOpenFile(intI)(3) = "WPV_DOCUMENT" _
                        AndAlso LanviVo.C_MssgBox.Meldung("SI-GL-06{" & fiStart.Name & "}", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then

                '--- Save changed document ---
                stream = New FileStream(alOpenFile(intI)(0), FileMode.Open, FileAccess.Read)
                ' The buffer is sized to the file length converted with CInt, so it holds the
                ' whole file exactly.
                ReDim arrBinContent(CInt(stream.Length) - 1)
                stream.ReadExactly(arrBinContent, 0, stream.Length)
                stream.Close()
                ' The bytes are stored exactly as read, so IST_ZIP is set to 0 along with them.
                Call ExecuteSQL("UPDATE WPV_DOKUMENTE " _
                                & " SET IST_ZIP =0" _
                                & ", DOKUMENT_FILE =  @DOKUMENT_FILE " _
                                & " WHERE ID = @ID", _
                         ParBindVarBinary("DOKUMENT_FILE", arrBinContent), _
                         ParBindInt32("ID", alOpenFile(intI)(2)))
            End If
        Next

        ' This runs only once every check above has passed, and it hands the form and the
        ' gcNachweis and gcPlanung grids to SaveFormDX.
        Call LanviVo.C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcNachweis, gcPlanung})

        ' The ID_WPV lock is released only when the form was opened for editing.
        If Not bolReadOnly Then
            Call LanviVo.C_Lock.LockOff("ID_WPV", Id_Wpv)
        End If

        ' bolChange and Id_Wpv are passed on with the window handle when the close is reported to
        ' the MDI host.
        Call CalbeTra.c_mdi.MDIFormClose(Me.Handle, bolChange, Id_Wpv)
    End Sub


    ''' <summary>
    ''' Clicking the tab control while not already editing enables the buttons and refreshes the
    ''' ribbon caption.
    ''' </summary>
    Private Sub xtcWpv_Click(sender As Object, e As EventArgs) Handles xtcWpv.Click
        If Not bbiSpeichern.Enabled Then
            Call SetRibbonCaption()
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' This does the same as xtcWpv_Click for both table tab controls, but enables the buttons
    ''' before setting the caption.
    ''' </summary>
    Private Sub xtcTables_Click(sender As Object, e As EventArgs) Handles xtcPlanungTables.Click, xtcLNWTables.Click
        If Not bbiSpeichern.Enabled Then
            EnableButtons(True)
            Call SetRibbonCaption()
        End If
    End Sub

    Private Sub F_Waldpflegevertrag_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A new contract gets focus on the FWJ picker first, or on the Waldbesitzer field once FWJ
        ' already has a value.
        If Id_Wpv = 0 Then
            If uchFWJ.ValueID = "" Then
                uchFWJ.Focus()
            Else
                uchWaldbesitzer.Focus()
            End If
        Else
            Me.Focus()
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Closing goes through F_Waldpflegevertrag_FormClosing, so the unsaved-change and
        ' open-file checks still apply.
        Me.Close()
    End Sub
End Class
