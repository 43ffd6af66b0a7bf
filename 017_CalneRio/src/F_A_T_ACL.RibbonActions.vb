' Ribbon handlers for a form that maintains rows of the ACL table, where each row's code is a
' string of two-digit segments built from five segment editors, with the leftmost segment as the
' top level. The new sub-level and edit buttons put the form into edit mode and record the mode in
' the Tag of bbiNeuSubLevel or bbiNeuZentrale. The save handler reads those tags to choose between
' insert and update, checks the code against existing rows, fills the ID_ACL_0 to ID_ACL_4
' ancestor columns and rewrites the codes of descendant rows. Row navigation in both grids depends
' on the close button being enabled, and closing with a pending edit asks whether to save, discard
' or stay.
Option Explicit On

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports LanviVo.C_MssgBox
Imports DorlaVex.C_Data
Imports LanviVo.C_Layout
Imports LanviVo.C_Position
Imports JalviVia.C_PrintXtra

Partial Public Class F_A_T_ACL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Leaving a detail row is allowed only while the close button is enabled, so the focused
    ''' detail row cannot change while that button is off.
    ''' </summary>
    Private Sub childView_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub childView_RowCountChanged(sender As Object, e As EventArgs)
        ' When the detail view's row count changes and its focused handle still points at a data
        ' row, the focus-changed handler runs again with no event arguments so the editors show
        ' that row. The calls on sender are late-bound.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            childView_FocusedRowChanged(sender, Nothing)
        End If
    End Sub

    Private Sub bbiNeu_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeuSubLevel.ItemClick
        ' A focused master row is required because the save later treats the focused grid row as
        ' the parent whose ancestor columns the new row inherits.
        If gvACLZentral.FocusedRowHandle < 0 Then Exit Sub

        ' At AktOrgLevel 0 the unlocked index AktOrgLevel - 1 would be -1, so no segment editor
        ' could be opened. The error message stops that case.
        If AktOrgLevel = 0 Then
            Meldung("FE-G1-17", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        EnableButtons(False)

        ' The tag marks insert mode. The save handler, UniqueID and UniqueACL all read it.
        bbiNeuSubLevel.Tag = "NEW"

        ' The proposed ID is the highest ID plus one, or 1 for an empty table, so a highest ID of
        ' 41 gives 42. The value is only proposed here, and UniqueID checks it again on save.
        Dim SQL As String = " SELECT  CASE WHEN  MAX(ACL.ID) IS NULL THEN 1 ELSE MAX(ACL.ID)+1 END AS NEW_ID  FROM ACL "
        ucnID.Value = CStr(Table(SQL).Rows(0).Item("NEW_ID"))


        uchAdr.ValueID = ""
        uchAdr.Value = ""
        uchAdr.ValueLong = ""

        uctACL.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uccUnzulassig.ValueChecked = False

        uctVerm_Bezeich.Value = ""
        uctVerzeichnis.Value = ""

        ' Only the segment editor with index AktOrgLevel - 1 stays editable. For example,
        ' AktOrgLevel 3 unlocks ucnACL2 alone, so only that segment of the new code can be typed.
        ucnACL0.ValueLock = (AktOrgLevel - 1 <> 0)
        ucnACL1.ValueLock = (AktOrgLevel - 1 <> 1)
        ucnACL2.ValueLock = (AktOrgLevel - 1 <> 2)
        ucnACL3.ValueLock = (AktOrgLevel - 1 <> 3)
        ucnACL4.ValueLock = (AktOrgLevel - 1 <> 4)

        ' The first unlocked editor is cleared and focused. If none of ACL0 to ACL3 is unlocked,
        ' ACL4 is cleared and focused below, whatever its lock state.
        If Not ucnACL0.ValueLock Then
            ucnACL0.Value = ""
            ucnACL0.Focus()
            Exit Sub
        End If
        If Not ucnACL1.ValueLock Then
            ucnACL1.Value = ""
            ucnACL1.Focus()
            Exit Sub
        End If

        If Not ucnACL2.ValueLock Then
            ucnACL2.Value = ""
            ucnACL2.Focus()
            Exit Sub
        End If
        If Not ucnACL3.ValueLock Then
            ucnACL3.Value = ""
            ucnACL3.Focus()
            Exit Sub
        End If
        ucnACL4.Value = ""
        ucnACL4.Focus()



    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)

        ' Clearing both tags puts the save handler in update mode. There is no insert and the
        ' ancestor columns are left alone, while descendant codes are rewritten when AktOrgLevel
        ' is above 0.
        bbiNeuSubLevel.Tag = ""
        bbiNeuZentrale.Tag = ""

        uctKurz.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim cCount As Integer, IDakt As Integer


        ' Segments are joined with ACL4 leftmost. For example, ACL4 '01', ACL3 '02' and the rest
        ' '00' give '0102000000'.
        uctACL.Value = ucnACL4.Value + ucnACL3.Value + ucnACL2.Value + ucnACL1.Value + ucnACL0.Value

        ' IDakt starts as the ID of the focused row in whichever view has focus, master or detail.
        ' It stays 0 when the master grid has no focused row.
        If gvACLZentral.FocusedRowHandle >= 0 Then

            Dim fHndl As Integer = CType(gcACL.FocusedView, ColumnView).FocusedRowHandle
            IDakt = CInt(CType(gcACL.FocusedView, GridView).GetDataRow(fHndl)("ID").ToString)

        End If

        ' Nothing is saved unless the required-field check on gcAccessLevel passes, and the form
        ' then stays in edit mode.
        If RequiredCheckDX("", gcAccessLevel) Then
            If UniqueID() Then
                Meldung("FE-GL-03", LanviVo.ucMssgBoxTyp.Critical, "", "")
                ucnID.Focus()
                Exit Sub
            End If

            If UniqueACL() Then
                Meldung("FE-GL-15", LanviVo.ucMssgBoxTyp.Critical, "", "")
                uctACL.Focus()
                Exit Sub
            End If

            ' The code is validated on insert, or on update when it differs from the stored code.
            ' An unchanged code skips the three checks below.
            If bbiNeuSubLevel.Tag = "NEW" OrElse Table("SELECT ACL FROM ACL WHERE ID = " + IdLiteral(CStr(ucnID.Value))).Rows(0).Item("ACL").ToString <> uctACL.Value Then
                Dim ACL As String = uctACL.Value
                Dim OldStrNmb As String = ""
                ' Each pair must be two digits, and the first pair must not be '00'. Once a '00'
                ' pair appears, every later pair must be '00'. '0102000000' passes, '0100020000'
                ' fails at '02', and an odd-length code fails on its one-character last pair.
                For i As Integer = 1 To Len(ACL) Step 2
                    Dim NewStrNmb As String = Mid(ACL, i, 2)
                    If Len(NewStrNmb) <> 2 OrElse NewStrNmb.Replace("0", "").Replace("1", "").Replace("2", "").Replace("3", "").Replace("4", "").Replace("5", "").Replace("6", "").Replace("7", "").Replace("8", "").Replace("9", "") <> "" _
                       OrElse (OldStrNmb = "" And NewStrNmb = "00") OrElse (OldStrNmb = "00" And NewStrNmb <> "00") Then
                        Meldung("FE-GL-12", LanviVo.ucMssgBoxTyp.Critical, "", "")
                        uctACL.Focus()
                        Exit Sub
                    Else
                        OldStrNmb = NewStrNmb
                    End If
                Next

                Dim ParentAccessLevel As String = ""
                Dim ACL_old As String = ""
                ' Scanning from the right, the loop stops at the last pair that is not '00'.
                ' ACL_old becomes the code with that pair zeroed, which is the parent code.
                ' ParentAccessLevel becomes the code up to that pair, padded with '_' LIKE
                ' wildcards. '0102000000' gives ACL_old '0100000000' and the pattern '0102______'.
                ' The first-pair rule guarantees the loop stops by i = 2.
                For i As Integer = Len(ACL) To 1 Step -2
                    ACL_old = Mid(ACL, 1, i - 2) & StrDup(Len(ACL) - i + 2, "0")
                    If Mid(ACL, i - 1, 2) <> "00" Then
                        ParentAccessLevel = Mid(ACL, 1, i) & StrDup(CInt(Len(ACL) - i), "_")
                        Exit For
                    End If
                Next

                ' A top-level code yields an all-zero ACL_old, so it skips this check. Any other
                ' code needs a same-length row holding the parent code. In update mode the row
                ' itself is excluded, and the '0' prefix makes an empty ID read as 0.
                If ACL_old.Replace("0", "") <> "" AndAlso Table(" SELECT ACL.ID, ACL.ACL FROM ACL WHERE LEN(ACL.ACL)=" + ACL.Length.ToString() + " AND ACL.ACL LIKE '" + ACL_old + "'" & IIf(bbiNeuSubLevel.Tag = "NEW", "", " AND ACL.ID<>" + IdLiteral("0" & ucnID.Value))).Rows.Count = 0 Then
                    Meldung("FE-GL-13", LanviVo.ucMssgBoxTyp.Critical, "", "")
                    uctACL.Focus()
                    Exit Sub
                End If
                ' The save is rejected when another row of the same length already starts with
                ' this code's significant pairs, for example '0102030000' against '0102______'.
                If Table(" SELECT ACL.ID, ACL.ACL FROM ACL WHERE LEN(ACL.ACL)=" + ACL.Length.ToString() + " AND ACL.ACL LIKE '" + ParentAccessLevel + "'" & IIf(bbiNeuSubLevel.Tag = "NEW", "", " AND ACL.ID<>" + IdLiteral("0" & ucnID.Value))).Rows.Count <> 0 Then
                    Meldung("FE-GL-14", LanviVo.ucMssgBoxTyp.Critical, "", "")
                    uctACL.Focus()
                    Exit Sub
                End If
            End If

            ' The stored procedure inserts ID, code and long text first, so the update below has a
            ' row to write the remaining fields into.
            If bbiNeuSubLevel.Tag = "NEW" Then
                Dim StoredProc As String = "midetor_T_ACL_INS"

                Dim sqlParms As Microsoft.Data.SqlClient.SqlParameter() = {ParBindInt32("ID", ucnID.Value), ParBindNVarCh("ACL", 10, uctACL.Value), ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value)}
                Table(StoredProc, sqlParms)

                IDakt = ucnID.Value

            End If


            ' On both insert and update, the editor values are written to the row whose ID is
            ' IDakt.
            ExecuteFormatSQL("ACL", "ID", IDakt, {{"ACL", uctACL},
                                          {"KURZ", uctKurz},
                                          {"LANG", uctLang},
                                          {"ID_ADR", uchAdr},
                                          {"UNZULASSIG", uccUnzulassig},
                                          {"VERM_BEZEICH", uctVerm_Bezeich},
                                          {"VERZEICHNIS", uctVerzeichnis}})

            ' A new top-level entry points its own ID_ACL column for level CntOrgLevels - 1 at
            ' itself. A CntOrgLevels value outside 1 to 5 updates nothing.
            If bbiNeuZentrale.Tag = "NEW_ZENTRALE" Then
                If CntOrgLevels = 1 Then
                    ExecuteSQL("UPDATE ACL SET ID_ACL_0 =0" & IDakt & " WHERE ID =0" & IDakt)
                ElseIf CntOrgLevels = 2 Then
                    ExecuteSQL("UPDATE ACL SET ID_ACL_1 =0" & IDakt & " WHERE ID =0" & IDakt)
                ElseIf CntOrgLevels = 3 Then
                    ExecuteSQL("UPDATE ACL SET ID_ACL_2 =0" & IDakt & " WHERE ID =0" & IDakt)
                ElseIf CntOrgLevels = 4 Then
                    ExecuteSQL("UPDATE ACL SET ID_ACL_3 =0" & IDakt & " WHERE ID =0" & IDakt)
                ElseIf CntOrgLevels = 5 Then
                    ExecuteSQL("UPDATE ACL SET ID_ACL_4 =0" & IDakt & " WHERE ID =0" & IDakt)
                End If

            ElseIf bbiNeuSubLevel.Tag = "NEW" Then
                ' The focused row is taken as the parent of the new sub-level entry.
                Dim fHndl As Integer = CType(gcACL.FocusedView, ColumnView).FocusedRowHandle
                Dim REFkgr As String = CType(gcACL.FocusedView, GridView).GetDataRow(fHndl)("ID").ToString

                Dim dtACL As DataTable = Table(" SELECT ACL.ID, ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID=0" + REFkgr)
                ' UP picks the highest ID_ACL column, counting down from CntOrgLevels - 1, that
                ' the parent has empty, and falls back to ID_ACL_0. With CntOrgLevels 3, a filled
                ' ID_ACL_2 and an empty ID_ACL_1, the new row gets ID_ACL_1 set to its own ID.
                Dim UP As String = ""
                If CntOrgLevels = 1 Then
                    UP = " ID_ACL_0 =0" & IDakt
                ElseIf CntOrgLevels = 2 Then
                    If dtACL.Rows(0).Item("ID_ACL_1").ToString = "" Then
                        UP = " ID_ACL_1 =0" & IDakt
                    Else
                        UP = " ID_ACL_0 =0" & IDakt
                    End If
                ElseIf CntOrgLevels = 3 Then
                    If dtACL.Rows(0).Item("ID_ACL_2").ToString = "" Then
                        UP = " ID_ACL_2 =0" & IDakt
                    ElseIf dtACL.Rows(0).Item("ID_ACL_1").ToString = "" Then
                        UP = " ID_ACL_1 =0" & IDakt
                    Else
                        UP = " ID_ACL_0 =0" & IDakt
                    End If
                ElseIf CntOrgLevels = 4 Then
                    If dtACL.Rows(0).Item("ID_ACL_3").ToString = "" Then
                        UP = " ID_ACL_3 =0" & IDakt
                    ElseIf dtACL.Rows(0).Item("ID_ACL_2").ToString = "" Then
                        UP = " ID_ACL_2 =0" & IDakt
                    ElseIf dtACL.Rows(0).Item("ID_ACL_1").ToString = "" Then
                        UP = " ID_ACL_1 =0" & IDakt
                    Else
                        UP = " ID_ACL_0 =0" & IDakt
                    End If
                ElseIf CntOrgLevels = 5 Then
                    If dtACL.Rows(0).Item("ID_ACL_4").ToString = "" Then
                        UP = " ID_ACL_4 =0" & IDakt
                    ElseIf dtACL.Rows(0).Item("ID_ACL_3").ToString = "" Then
                        UP = " ID_ACL_3 =0" & IDakt
                    ElseIf dtACL.Rows(0).Item("ID_ACL_2").ToString = "" Then
                        UP = " ID_ACL_2 =0" & IDakt
                    ElseIf dtACL.Rows(0).Item("ID_ACL_1").ToString = "" Then
                        UP = " ID_ACL_1 =0" & IDakt
                    Else
                        UP = " ID_ACL_0 =0" & IDakt
                    End If
                End If

                ' The parent's five ancestor columns are copied first, with empty values written
                ' as NULL, and the new row's own column is set afterwards. In the other order the
                ' copy would overwrite it.
                With dtACL.Rows(0)
                    ExecuteSQL(" UPDATE ACL SET  ID_ACL_0 =" & IIf(.Item("ID_ACL_0").ToString = "", "NULL", .Item("ID_ACL_0").ToString) & " , " &
                                                   " ID_ACL_1 =" & IIf(.Item("ID_ACL_1").ToString = "", "NULL", .Item("ID_ACL_1").ToString) & " , " &
                                                   " ID_ACL_2 =" & IIf(.Item("ID_ACL_2").ToString = "", "NULL", .Item("ID_ACL_2").ToString) & " , " &
                                                   " ID_ACL_3 =" & IIf(.Item("ID_ACL_3").ToString = "", "NULL", .Item("ID_ACL_3").ToString) & " , " &
                                                   " ID_ACL_4 =" & IIf(.Item("ID_ACL_4").ToString = "", "NULL", .Item("ID_ACL_4").ToString) & " WHERE ID =" & IDakt)

                    ExecuteSQL(" UPDATE ACL SET " + UP + " WHERE ID =" & IDakt)
                End With

            End If


            ' After an edit or a new top-level save below the top level, the leading (CntOrgLevels
            ' - AktOrgLevel) * 2 characters of the saved code go into every row whose ID_ACL
            ' column for AktOrgLevel holds this ID. Each of those rows keeps its last AktOrgLevel
            ' * 2 characters. With CntOrgLevels 5, AktOrgLevel 2 and '0103050000' the prefix is
            ' '010305', so '0102070800' becomes '0103050800'.
            If bbiNeuSubLevel.Tag <> "NEW" AndAlso AktOrgLevel > 0 Then

                Dim dtParent As DataTable = Table("SELECT ID, ACL FROM ACL WHERE ID =0" & IDakt)
                Dim pAcl As String = dtParent.Rows(0).Item("ACL").ToString
                pAcl = Strings.Left(pAcl, (CntOrgLevels - AktOrgLevel) * 2)

                dtParent = Table(" SELECT ID, ACL FROM ACL WHERE ID_ACL_" + AktOrgLevel.ToString + "=0" & IDakt)
                For i As Integer = 0 To dtParent.Rows.Count - 1
                    ExecuteSQL(" UPDATE ACL SET  ACL = '" + (pAcl + Strings.Right(dtParent.Rows(i).Item("ACL").ToString, AktOrgLevel * 2)).Replace("'", "''") + "'  WHERE ID =" + IdLiteral("0" & dtParent.Rows(i).Item("ID").ToString))

                Next

            End If


            If gvACLZentral.FocusedRowHandle >= 0 Then
                ' cCount is the focused master row's ID, or 0 when no master row is focused.
                cCount = CInt(gvACLZentral.GetDataRow(gvACLZentral.FocusedRowHandle)("ID").ToString)
            End If

            EnableButtons(True)

            ' The first argument is the master row to reselect, which is the saved row when no
            ' master row was focused. The second is 0 when the saved row is that master row, and
            ' otherwise the saved ID.
            RefreshGrid(If(cCount = 0, IDakt, cCount), If(IDakt = cCount, 0, IDakt))
            bbiNeuZentrale.Tag = ""


        End If
    End Sub
    Private Sub bbiLoschen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim cCount As Integer


        If gvACLZentral.FocusedRowHandle < 0 Then Exit Sub
        cCount = CInt(gvACLZentral.GetDataRow(gvACLZentral.FocusedRowHandle)("ID").ToString)
        Dim fHndl As Integer = CType(gcACL.FocusedView, ColumnView).FocusedRowHandle


        ' The deleted row is the focused row of whichever view has focus. The master ID is passed
        ' to RefreshGrid unless that master row was the one deleted, in which case 0 is passed.
        Dim REFkgr As Integer = CInt(CType(gcACL.FocusedView, GridView).GetDataRow(fHndl)("ID").ToString)
        ' The grid is refreshed and the buttons re-enabled only when C_Delete.T_ACL reports
        ' success.
        If C_Delete.T_ACL(CStr(REFkgr)) Then
            Application.DoEvents()
            RefreshGrid(If(cCount = REFkgr, 0, cCount), 0)
            EnableButtons(True)
        End If

    End Sub
    Private Sub bbiClose_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Closing runs FormClosing below, which handles any unsaved edit.
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Running the focus handler with no arguments reloads the editors from the focused row,
        ' which drops the edits.
        gvACL_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub
    Private Sub gvACL_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvACLZentral.BeforeLeaveRow
        ' The master grid uses the same rule as the detail rows: its row stays fixed while the
        ' close button is disabled.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_ACL_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A pending edit shows as an enabled save button. Yes runs the save and cancels closing if
        ' the button is still enabled afterwards, meaning a check stopped the save. No discards
        ' the edit, and Cancel keeps the form open.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' The layout is saved and the view-change handler removed only when closing goes ahead.
        SaveFormDX(Me)

        RemoveHandler gcACL.FocusedViewChanged, AddressOf gcACL_FocusedViewChanged
    End Sub
    ''' <summary>
    ''' Returns True when another row already holds the entered ID, and False for an empty ID. In
    ''' update mode the focused row's ID is excluded. A non-numeric ID becomes NULL through
    ''' IdLiteral, matches no row and also returns False.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim isAlreadyUsed As Boolean = False
        If ucnID.Value <> "" Then
            Dim ExceptionAND As String
            If bbiNeuSubLevel.Tag = "NEW" Then
                ExceptionAND = ""
            Else
                Dim fHndl As Integer = CType(gcACL.FocusedView, ColumnView).FocusedRowHandle
                ExceptionAND = " AND ACL.ID <> " + CType(gcACL.FocusedView, GridView).GetDataRow(fHndl)("ID").ToString
            End If

            isAlreadyUsed = CBool(Table("SELECT COUNT(ACL.ID) AS POCET " & " FROM ACL " & " WHERE ACL.ID =" & IdLiteral(ucnID.Value) + ExceptionAND).Rows(0).Item("POCET"))
        End If
        Return isAlreadyUsed
    End Function
    ''' <summary>
    ''' Turns text into a plain integer literal for SQL, so ' 012' becomes '12'. Anything that does
    ''' not parse as a Long becomes NULL.
    ''' </summary>
    Private Shared Function IdLiteral(value As String) As String
        Dim id As Long
        If Long.TryParse(value, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, id) Then
            Return id.ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function
    ''' <summary>
    ''' Works like UniqueID but checks the code string, doubling apostrophes inside the quoted
    ''' literal. An empty code returns False.
    ''' </summary>
    Private Function UniqueACL() As Boolean
        Dim isAlreadyUsed As Boolean = False
        If uctACL.Value <> "" Then
            Dim ExceptionAND As String
            If bbiNeuSubLevel.Tag = "NEW" Then
                ExceptionAND = ""
            Else
                Dim fHndl As Integer = CType(gcACL.FocusedView, ColumnView).FocusedRowHandle
                ExceptionAND = " AND ACL.ID <> " + CType(gcACL.FocusedView, GridView).GetDataRow(fHndl)("ID").ToString
            End If
            isAlreadyUsed = CBool(Table("SELECT COUNT(ACL.ID) AS POCET " & " FROM ACL " & " WHERE ACL.ACL ='" & uctACL.Value.Replace("'", "''") & "'" + ExceptionAND).Rows(0).Item("POCET"))
        End If
        Return isAlreadyUsed
    End Function
    ''' <summary>
    ''' Loads other rows whose code has the same length, then strips trailing zeros and the last two
    ''' remaining characters from the given code, so '0102000000' gives '01'. Returns True only when
    ''' rows exist and none of them begins with that prefix. No rows, or an empty prefix, returns
    ''' False.
    ''' </summary>
    Private Function CheckParentAccessLevel(ACL As String) As Boolean
        Dim foundAccessLevel As Boolean = False
        Dim ParentAccessLevel As String
        Dim dtACL As DataTable = Table("SELECT ACL.ID, ACL.ACL FROM ACL WHERE LEN(ACL.ACL)=" + ACL.Length.ToString() + "AND ACL.ID <> " + IdLiteral("0" & ucnID.Value))
        If dtACL.Rows.Count > 0 Then
            ParentAccessLevel = ACL.TrimEnd("0"c)
            If ParentAccessLevel <> "" Then
                ParentAccessLevel = Strings.Left(ParentAccessLevel, ParentAccessLevel.Length - 2)
            End If
            If ParentAccessLevel = "" Then
                Exit Function
            End If
            For i As Integer = 0 To dtACL.Rows.Count - 1
                If Strings.Left(CStr(dtACL.Rows(i).Item("ACL")), ParentAccessLevel.Length).Contains(ParentAccessLevel) Then
                    foundAccessLevel = False
                    Exit For
                Else
                    foundAccessLevel = True
                End If
            Next
        End If
        Return foundAccessLevel
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        ' Warns about a duplicate ID as soon as the value changes, but unlike the save it does not
        ' block.
        If UniqueID() Then
            Meldung("FE-GL-03", LanviVo.ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
        End If
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick,
                                                                                                    bbiExportToHTML.ItemClick,
                                                                                                    bbiExportToMHT.ItemClick,
                                                                                                    bbiExportToText.ItemClick,
                                                                                                    bbiExportToRTF.ItemClick,
                                                                                                    bbiExportToXLS.ItemClick,
                                                                                                    bbiExportToXLSX.ItemClick
        ' One handler serves all seven export buttons. The clicked item is passed on, since it is
        ' the only thing that differs between them.
        LanviVo.c_grid.Export(gcACL, gvACLZentral, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Opens a print preview of the grid, passing the form caption.
        DruckPreview(gcACL, Me.Text, 1)
    End Sub

End Class
