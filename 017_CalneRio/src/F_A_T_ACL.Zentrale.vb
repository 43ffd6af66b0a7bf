' Handles the ribbon and grid events of the central ACL view: address lookup, editing by
' double-click, creating a new entry, listing rows without level links, and raising or lowering
' the level count of a whole ACL group. ACL codes hold two characters per level, for at most five
' levels. Rows of one group share their first two characters and their code length. Each level
' shift rewrites every row of the group inside one transaction and rolls everything back on any
' error. The form field CntOrgLevels, the level count of the current entry, decides which shift is
' refused.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports CalbeTra
Imports ObraBex
Imports DorlaVex
Imports MidetorNGgen

Partial Public Class F_A_T_ACL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Opens the export popup menu at the current screen mouse position when the group's caption
    ''' button is clicked.
    ''' </summary>
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        Me.pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' MainFromWhere fills the FROM and WHERE parts for the "ADR_ORGEI_HELP" selection tied to the
    ''' current ACL. The lookup then lists ID, number and short name, sorted by number.
    ''' </summary>
    Private Sub uchAdr_ValueDataSource() Handles uchAdr.ValueDataSource
        Dim strFrom As String = ""
        Dim strWhere As String = ""
        C_Selection.MainFromWhere("ADR_ORGEI_HELP", strFrom, strWhere, C_SharedData.ID_ACL)
        C_Comm.uchSQL(Me.uchAdr, " SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & strFrom & " WHERE " & strWhere & " ORDER BY ADR.NUMMER")
    End Sub

    Private Sub uchAdr_ValuePressCtrl() Handles uchAdr.ValuePressCtrl
        Dim Ausw As New F_Adresse_Suchen()
        With Ausw
            ' Opens the address search seeded with the current address ID. On success,
            ' ValuePressCtrlOK is set to "ID" so the lookup takes the chosen row through its ID
            ' column.
            If .Run(uchAdr.ValueID, "ADR_ORGEI_HELP", C_SharedData.ID_ACL) Then
                uchAdr.ValuePressCtrlOK = "ID"
            End If
        End With
        ' The search form is disposed whether or not an address was chosen.
        Ausw.Dispose()
    End Sub

    Private Sub gvACL_DoubleClick(sender As Object, e As EventArgs) Handles gvACLZentral.DoubleClick
        ' Double-click stands in for the edit button only while that button is both enabled and
        ' visible.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = DirectCast(sender, GridView)
            ' MousePosition is in screen coordinates, so it is converted to the grid control's
            ' client space before the hit test.
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)

            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            ' Clicks on headers, empty space or other non-row areas do nothing.
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub bbiNeuZentrale_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeuZentrale.ItemClick
        bbiNeuZentrale.Tag = "NEW_ZENTRALE"

        Dim NewACO As New F_A_T_ACL_NEW

        Dim ACL As String = ""
        Dim Kurz As String = ""
        Dim Lang As String = ""
        ' The form switches to new mode only when the new-entry dialog is confirmed. The code,
        ' short text and long text come back through the three arguments.
        If NewACO.Run(ACL, Kurz, Lang) Then
            EnableButtons(False)
            bbiNeuSubLevel.Tag = "NEW"
            ' The new ID is one past the highest existing ID, or 1 when the ACL table is empty.
            Dim id As String = "SELECT  CASE WHEN  MAX(ACL.ID) IS NULL THEN 1 ELSE MAX(ACL.ID)+1 END AS NEW_ID FROM ACL "
            ucnID.Value = C_Data.Table(id).Rows(0)("NEW_ID")
            uchAdr.ValueID = ""
            uchAdr.Value = ""
            uchAdr.ValueLong = ""
            uctACL.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uccUnzulassig.ValueChecked = False
            uctVerm_Bezeich.Value = ""
            uctVerzeichnis.Value = ""

            uctKurz.Focus()

            uctACL.Value = ACL
            uctKurz.Value = Kurz
            uctLang.Value = Lang

            ' Each level takes two characters, so the code "0102" gives two levels.
            CntOrgLevels = CInt(uctACL.Value.Length / 2)
            ucnCntLevel.Value = CntOrgLevels

            Dim NewValues() As String = {"", "", "", "", ""}
            Dim cnt As Integer = CntOrgLevels - 1

            ' Pairs are stored from the highest used index downward. For "0102", NewValues(1) =
            ' "01" and NewValues(0) = "02", so index 0 holds the last pair and unused slots stay
            ' empty.
            For ip = 1 To Len(uctACL.Value) Step 2
                NewValues(cnt) = Mid(uctACL.Value, ip, 2)

                cnt -= 1
            Next

            ucnACL0.Value = NewValues(0)
            ucnACL1.Value = NewValues(1)
            ucnACL2.Value = NewValues(2)
            ucnACL3.Value = NewValues(3)
            ucnACL4.Value = NewValues(4)

            ' Only the editor at index CntOrgLevels - 1, which holds the code's first pair, stays
            ' editable. For two levels that is ucnACL1.
            ucnACL0.ValueLock = Not CntOrgLevels - 1 = 0
            ucnACL1.ValueLock = Not CntOrgLevels - 1 = 1
            ucnACL2.ValueLock = Not CntOrgLevels - 1 = 2
            ucnACL3.ValueLock = Not CntOrgLevels - 1 = 3
            ucnACL4.ValueLock = Not CntOrgLevels - 1 = 4
        End If
        NewACO.Dispose()
    End Sub

    Private Sub bbiPrufen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrufen.ItemClick
        ' Column aliases are taken from the editors' captions, so the result grid is labelled like
        ' the form.
        Dim Qry As String = "SELECT ACL.ID," &
   "ACL.ACL AS [" & uctACL.ValueCaption & "] " &
   " ,ACL.KURZ AS [" & uctKurz.ValueCaption & "], " &
   "ACL.LANG AS [" & uctLang.ValueCaption & "], " &
   "ADR.NUMMER  AS [" & uchAdr.ValueCaption & " Nr], " &
   "ADR.KURZBEZEICHNUNG  AS [" & uchAdr.ValueCaption & "], " &
   "ACL.UNZULASSIG AS [" & uccUnzulassig.ValueCaption & "] " &
    " FROM ACL " &
    " LEFT JOIN ADR ON ADR.ID = ACL.ID_ADR  " &
    " WHERE ID_ACL_0 IS NULL AND ID_ACL_1 IS NULL AND ID_ACL_2 IS NULL AND ID_ACL_3 IS NULL AND ID_ACL_4 IS NULL"

        ' Shows, in a help grid, every ACL row whose five level links are all NULL.
        C_Position.GridHelp(Me, "Ungültige ACL Struktur$", "", Qry)
    End Sub

    Private Sub bbiUp_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiUpACL.ItemClick
        ' A code that already has five levels cannot gain another.
        If CntOrgLevels = 5 Then
            C_MssgBox.Meldung("FE-G1-18", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        If gvACLZentral.FocusedRowHandle >= 0 Then
            Dim IDAktuallerEinträg As Integer = gvACLZentral.GetDataRow(gvACLZentral.FocusedRowHandle)("ID").ToString
            Dim Qry As String = " SELECT ACL FROM ACL WHERE ID =0" & IDAktuallerEinträg
            Dim dt As DataTable = C_Data.Table(Qry)
            ' If a row already holds the focused code with "00" appended, raising the level would
            ' collide with it, so the action stops.
            Qry = "SELECT COUNT(ID) FROM ACL WHERE ACL ='" & dt.Rows(0)("ACL").ToString.Replace("'", "''") & "00'"

            If C_Data.Table(Qry).Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-GL-14", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            Else

                ' Selects the whole group: rows with the same code length and the same first two
                ' characters. In SQL Server, SUBSTRING from position 0 with length 3 returns just
                ' those two characters.
                Qry = "SELECT ID, ACL, ID_ACL_0 ,ID_ACL_1,ID_ACL_2,ID_ACL_3 ,ID_ACL_4 " &
                           " FROM ACL WHERE LEN(ACL) = " & dt.Rows(0)("ACL").ToString.Length & " AND SUBSTRING(ACL, 0,3) ='" & dt.Rows(0)("ACL").ToString().Substring(0, 2).ToString.Replace("'", "''") & "'"

                dt = C_Data.Table(Qry)

                Try
                    C_Data.BeginTransaction()

                    For ip = 0 To dt.Rows.Count - 1
                        ' All links are cleared first, so any column the next update does not
                        ' write stays NULL. As a result, the old ID_ACL_4 is dropped and ID_ACL_0
                        ' ends up empty.
                        C_Data.ExecuteSQL("UPDATE ACL SET ID_ACL_0 = NULL, ID_ACL_1 = NULL, ID_ACL_2 = NULL, ID_ACL_3 = NULL, ID_ACL_4 = NULL " &
                                                    " WHERE ID = 0" & dt.Rows(ip)("ID").ToString)

                        Qry = ""

                        ' Each link moves up one slot and "00" is appended as the new last pair.
                        ' For example, "0102" with ID_ACL_0 = 5 and ID_ACL_1 = 9 becomes "010200"
                        ' with ID_ACL_1 = 5 and ID_ACL_2 = 9. IIf inserts a comma only once the
                        ' list is no longer empty.
                        If Not dt.Rows(ip)("ID_ACL_0").ToString = "" Then Qry = Qry & IIf(Qry = "", Qry, " , ") & " ID_ACL_1 =" & dt.Rows(ip)("ID_ACL_0").ToString
                        If Not dt.Rows(ip)("ID_ACL_1").ToString = "" Then Qry = Qry & IIf(Qry = "", Qry, " , ") & "  ID_ACL_2 =" & dt.Rows(ip)("ID_ACL_1").ToString
                        If Not dt.Rows(ip)("ID_ACL_2").ToString = "" Then Qry = Qry & IIf(Qry = "", Qry, " , ") & "  ID_ACL_3 =" & dt.Rows(ip)("ID_ACL_2").ToString
                        If Not dt.Rows(ip)("ID_ACL_3").ToString = "" Then Qry = Qry & IIf(Qry = "", Qry, " , ") & "  ID_ACL_4 =" & dt.Rows(ip)("ID_ACL_3").ToString

                        Qry = " UPDATE ACL SET " & Qry & " , ACL = '" & dt.Rows(ip)("ACL").ToString.Replace("'", "''") & "00' " &
                            " WHERE ID =0" & dt.Rows(ip)("ID").ToString

                        C_Data.ExecuteSQL(Qry)
                    Next

                    C_Data.Commit()

                    ' The grid is refreshed only after the commit succeeds, using the focused
                    ' entry's ID.
                    RefreshGrid(IDAktuallerEinträg, 0)
                Catch ex As Exception
                    ' Any failure undoes every row update of the group and shows the error text
                    ' inside the FE-GL-37 message.
                    C_Data.Rollback()
                    C_MssgBox.Meldung("FE-GL-37{" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                End Try
            End If
        End If
    End Sub

    Private Sub bbiDown_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDownACL.ItemClick
        ' A code with a single level cannot lose one.
        If CntOrgLevels = 1 Then
            C_MssgBox.Meldung("FE-G1-19", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        If gvACLZentral.FocusedRowHandle >= 0 Then
            Dim IDAktuallerEinträg As Integer = gvACLZentral.GetDataRow(gvACLZentral.FocusedRowHandle)("ID").ToString
            Dim Qry As String = " SELECT * FROM ACL WHERE ID =0" & IDAktuallerEinträg
            Dim dt As DataTable = C_Data.Table(Qry)
            ' Lowering would produce the code without its last pair. If a row with that code
            ' already exists, the action stops.
            Qry = "SELECT COUNT(ID) FROM ACL WHERE ACL ='" & dt.Rows(0)("ACL").ToString.Substring(0, dt.Rows(0)("ACL").ToString.Length - 2).Replace("'", "''") & "'"

            If C_Data.Table(Qry).Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("FE-GL-14", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            Else

                ' A level can only be removed when every row of the group ends in "00", because
                ' that last pair is discarded.
                Qry = "SELECT COUNT(ID) FROM ACL WHERE  LEN(ACL) = " & dt.Rows(0)("ACL").ToString.Length & " AND SUBSTRING(ACL, 0,3) ='" & dt.Rows(0)("ACL").ToString().Substring(0, 2).ToString.Replace("'", "''") & "'  AND  RIGHT(ACL,2) <> '00' "

                If C_Data.Table(Qry).Rows(0)(0) > 0 Then
                    C_MssgBox.Meldung("FE-G1-20", ucMssgBoxTyp.Critical, "", "")
                    Exit Sub
                Else

                    Qry = "SELECT ID, ACL, ID_ACL_0, ID_ACL_1, ID_ACL_2, ID_ACL_3, ID_ACL_4" &
                        " FROM ACL WHERE LEN(ACL) = " & dt.Rows(0)("ACL").ToString.Length & " AND SUBSTRING(ACL, 0,3) ='" & dt.Rows(0)("ACL").ToString().Substring(0, 2).ToString.Replace("'", "''") & "'"

                    dt = C_Data.Table(Qry)

                    Try
                        C_Data.BeginTransaction()

                        For ip = 0 To dt.Rows.Count - 1
                            ' All links are cleared first, so the old ID_ACL_0 is dropped and
                            ' ID_ACL_4 stays NULL after the shift.
                            C_Data.ExecuteSQL("UPDATE ACL SET ID_ACL_0 = NULL, ID_ACL_1 = NULL, ID_ACL_2 = NULL, ID_ACL_3 = NULL, ID_ACL_4 = NULL " &
                                                    " WHERE ID =0" & dt.Rows(ip)("ID").ToString)

                            Qry = ""

                            ' Each link moves down one slot and the last pair is trimmed. For
                            ' example, "010200" with ID_ACL_1 = 5 and ID_ACL_2 = 9 becomes "0102"
                            ' with ID_ACL_0 = 5 and ID_ACL_1 = 9.
                            If Not dt.Rows(ip)("ID_ACL_4").ToString = "" Then Qry = Qry & IIf(Qry = "", Qry, " , ") & " ID_ACL_3 =" & dt.Rows(ip)("ID_ACL_4").ToString
                            If Not dt.Rows(ip)("ID_ACL_3").ToString = "" Then Qry = Qry & IIf(Qry = "", Qry, " , ") & "  ID_ACL_2 =" & dt.Rows(ip)("ID_ACL_3").ToString
                            If Not dt.Rows(ip)("ID_ACL_2").ToString = "" Then Qry = Qry & IIf(Qry = "", Qry, " , ") & "  ID_ACL_1 =" & dt.Rows(ip)("ID_ACL_2").ToString
                            If Not dt.Rows(ip)("ID_ACL_1").ToString = "" Then Qry = Qry & IIf(Qry = "", Qry, " , ") & "  ID_ACL_0 =" & dt.Rows(ip)("ID_ACL_1").ToString

                            Qry = " UPDATE ACL SET " & Qry & " , ACL = '" & Strings.Left(dt.Rows(ip)("ACL").ToString, dt.Rows(ip)("ACL").ToString.Length - 2).Replace("'", "''") & "' " &
                                                    " WHERE ID =0" & dt.Rows(ip)("ID").ToString

                            C_Data.ExecuteSQL(Qry)
                        Next

                        C_Data.Commit()

                        RefreshGrid(IDAktuallerEinträg, 0)
                    Catch ex As Exception
                        C_Data.Rollback()
                        C_MssgBox.Meldung("FE-GL-37{" & vbCrLf & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub gvACLZentral_RowCountChanged(sender As Object, e As EventArgs) Handles gvACLZentral.RowCountChanged
        ' When the row count changes and a focused data row exists, the focused-row handler runs
        ' again so the form shows that row. The sender is used late-bound here.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvACL_FocusedRowChanged(gvACLZentral, Nothing)
        End If
    End Sub

    Private Sub uctVerzeichnis_ValueChanged() Handles uctVerzeichnis.ValueChanged
        ' Characters not allowed in file names are replaced with "_".
        uctVerzeichnis.Value = c_format.replaceIlegallCharFilename(uctVerzeichnis.Value, "_")
    End Sub
End Class
