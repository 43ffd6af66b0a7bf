' Helper code for the catalogue change form, in three parts. The first part turns colours and row
' values into SQL literal text, where GenINSField builds a comma-separated value list by running
' each column through FormatSQLfield. The second part handles the lookup events of the help
' controls: each ValueDataSource handler builds a SELECT scoped by access rights and passes it to
' C_Comm.uchSQL, and the ValuePressCtrl handlers open a search dialog. Several lookups use the
' organisation from uchACLorg.ValueID, or C_SharedData.ID_ACL when that is empty. In the price
' grid, IsEdit reads the unlockCells set, and both cell drawing and editor opening use it, so a
' locked cell is shown grey and cannot be edited.
Imports System.ComponentModel
Imports DevExpress.Skins
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports WfpNGgen
Imports LanviVo
Imports CalbeTra

Partial Class F_Warenkatalog_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "checks & Hilfs-Funktionen"

    ''' <summary>
    ''' Builds "#RRGGBB" from the red, green and blue bytes as two upper-case hex digits each,
    ''' ignoring alpha; for example R=255, G=128, B=0 gives "#FF8000".
    ''' </summary>
    Private Function ColorToHEX(ByVal c As Color) As String
        Try
            Return "#" & c.R.ToString("X2") &
                          c.G.ToString("X2") &
                          c.B.ToString("X2")
        Catch ex As Exception
            Return "NULL"
        End Try
    End Function

    'Formatiert aktuelle SQL-Felder
    Private Function FormatSQLfield(ByVal obj As Object) As String
        ' Starts as "NULL", so any type not matched below, which falls to Case Else, is written as
        ' SQL NULL.
        Dim str As String = "NULL"
        Select Case obj.GetType.Name
            Case "String"
                ' Single quotes are doubled inside the literal, so O'Neil becomes 'O''Neil'; an
                ' empty string becomes NULL rather than ''.
                str = IIf(obj.ToString = "", "NULL", String.Format("'{0}'", Replace(CStr(obj), "'", "''")))
            Case "DateTime"
                ' The value is first formatted as "dd.MM.yyyy", so any time of day is dropped
                ' before C_format.TransDate_toSQL converts it.
                str = If(obj.ToString = "", "NULL", c_format.TransDate_toSQL(c_format.to_string(obj, "dd.MM.yyyy")))
            Case "Int32", "Int64"
                str = IIf(obj.ToString = "", "NULL", obj)
            Case "Decimal", "Double"
                ' A decimal comma from the current culture is replaced by a point, so 12,5 is
                ' written as 12.5.
                str = IIf(obj.ToString = "", "NULL", obj.ToString.Replace(",", "."))
            Case "Boolean"
                ' Booleans are written as 1 or 0.
                str = IIf(obj = True, 1, 0)
            Case "DBNull"
                str = "NULL"
            Case Else
        End Select
        Return str
    End Function

    ''' <summary>
    ''' Splits the comma-separated column names and formats each value of dr in that order; for
    ''' example "A,B" with A = "x" and B = DBNull gives "'x',NULL". Split does not trim, so names
    ''' must match the row's columns exactly, without spaces.
    ''' </summary>
    Private Function GenINSField(ByVal strField As String, ByVal dr As DataRow) As String

        Dim strVal As String = ""
        Dim Fields() As String = Split(strField, ",")
        For i = 0 To Fields.Length - 1
            strVal = strVal & IIf(strVal = "", "", ",") & FormatSQLfield(dr(Fields(i)))
        Next
        Return strVal

    End Function

#End Region


#Region "Value/Press uchCtrlName"

    ''' <summary>
    ''' MainFromWhere fills strFrom and strWhere by reference for the supplier help key and the
    ''' user's ACL; WHERE is only appended when a condition came back.
    ''' </summary>
    Private Sub uchLieferant_ValueDataSource() Handles uchLieferant.ValueDataSource
#Disable Warning BC42105
        '=============================================
        Dim strFrom As String = ""
        Dim strWhere As String = ""

        ' Main from/where Clause bestimmen
        C_Selection.MainFromWhere("ADR_LIEFR_HELP", strFrom, strWhere, C_SharedData.ID_ACL)

        ' LookUp aufbauen
        C_Comm.uchSQL(Me.uchLieferant, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG" & " FROM " & strFrom &
                      IIf(strWhere = "", "", " WHERE " & strWhere))

#Enable Warning BC42105
    End Sub
    Private Sub uchLieferant_ValuePressCtrl() Handles uchLieferant.ValuePressCtrl
        Dim LiAdresse As New F_Adresse_Suchen
        Dim ucHelp As ObraBex.ucHelp = uchLieferant

        ' The search dialog starts from the control's current ID, and on success setting
        ' ValuePressCtrlOK to "ID" hands the choice back; the dialog is disposed in either case.
        If LiAdresse.Run(ucHelp.ValueID, "ADR_LIEFR_HELP", C_SharedData.ID_ACL) Then
            uchLieferant.ValuePressCtrlOK = "ID"
        End If
        LiAdresse.Dispose()
    End Sub

    ''' <summary>
    ''' Same as the supplier lookup, but with the customer help key.
    ''' </summary>
    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource
#Disable Warning BC42105
        '=============================================
        Dim strFrom As String = ""
        Dim strWhere As String = ""

        ' Main from/where Clause bestimmen
        C_Selection.MainFromWhere("ADR_KUNDE_HELP", strFrom, strWhere, C_SharedData.ID_ACL)

        ' LookUp aufbauen
        C_Comm.uchSQL(Me.uchKunde, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG" & " FROM " & strFrom &
                      IIf(strWhere = "", "", " WHERE " & strWhere))

#Enable Warning BC42105
    End Sub
    Private Sub uchKunde_ValuePressCtrl() Handles uchKunde.ValuePressCtrl
        Dim KAdresse As New F_Adresse_Suchen
        Dim ucHelp As ObraBex.ucHelp = uchKunde

        ' Same handshake as the supplier search, using the customer help key.
        If KAdresse.Run(ucHelp.ValueID, "ADR_KUNDE_HELP", C_SharedData.ID_ACL) Then
            uchKunde.ValuePressCtrlOK = "ID"
        End If
        KAdresse.Dispose()
    End Sub

    Private Sub uchKostenTraeger_ValueDataSource() Handles uchKostenTraeger.ValueDataSource
        ' Cost carriers with no ID_ACL are always listed; Mid from position 6 drops the first five
        ' characters of the ACL clause before it is joined after OR.
        Dim strSQL As String = "SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER, T_KLR_KOSTENTRAEGER.LANG AS KURZ" & " FROM T_KLR_KOSTENTRAEGER" &
                               " WHERE T_KLR_KOSTENTRAEGER.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_KOSTENTRAEGER", C_SharedData.ID_ACL), 6) &
                               " ORDER BY T_KLR_KOSTENTRAEGER.NUMMER"

        C_Comm.uchSQL(Me.uchKostenTraeger, strSQL)
    End Sub
    Private Sub uchTaetigKeit_ValueDataSource() Handles uchTaetigKeit.ValueDataSource
        ' ISNULL lets activities without an organisation match the chosen one; for example with
        ' uchACLorg empty and ID_ACL 7 the condition becomes ISNULL(ID_ACL_ORG,7) = 7.
        Dim strSQL As String = "Select T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG As KURZ " &
                     "From T_KLR_TAETIGKEIT " &
                     "WHERE ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & IIf(uchACLorg.ValueID = "", C_SharedData.ID_ACL, uchACLorg.ValueID) & ") = " &
                     IIf(uchACLorg.ValueID = "", C_SharedData.ID_ACL, uchACLorg.ValueID) &
                     " ORDER BY T_KLR_TAETIGKEIT.NUMMER"
        C_Comm.uchSQL(Me.uchTaetigKeit, strSQL)
    End Sub

    Private Sub uchKontoErlos_ValueDataSource() Handles uchKontoErlos.ValueDataSource
        ' Revenue accounts are KONTOART 3, excluding barred accounts, filtered by the organisation
        ' clause and ordered by LDNR.
        C_Comm.uchSQL(Me.uchKontoErlos, "SELECT T_KONTO.ID, T_KONTO.NUMMER, T_KONTO.LANG, T_KONTO.STANDART AS _STANDART" & " FROM T_KONTO" & " WHERE T_KONTO.UNZULASSIG=0 AND KONTOART=3 " &
                     C_Selection.ACL_ORG("T_KONTO", IIf(uchACLorg.ValueID = "", C_SharedData.ID_ACL, uchACLorg.ValueID)) &
                      " ORDER BY T_KONTO.LDNR")
    End Sub
    Private Sub uchKontoAufwand_ValueDataSource() Handles uchKontoAufwand.ValueDataSource
        ' Same query as the revenue lookup, but for expense accounts with KONTOART 4.
        C_Comm.uchSQL(Me.uchKontoAufwand, "SELECT T_KONTO.ID, T_KONTO.NUMMER, T_KONTO.LANG, T_KONTO.STANDART AS _STANDART" & " FROM T_KONTO" & " WHERE T_KONTO.UNZULASSIG=0 AND KONTOART=4 " &
                     C_Selection.ACL_ORG("T_KONTO", IIf(uchACLorg.ValueID = "", C_SharedData.ID_ACL, uchACLorg.ValueID)) &
                      " ORDER BY T_KONTO.LDNR")
    End Sub
    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource
        ' ISNULL treats a missing UNZULASSIG as allowed, so only entries explicitly marked 1 are
        ' hidden.
        C_Comm.uchSQL(Me.uchQuasator, " SELECT T_QUASATOR.ID, " & "T_QUASATOR.WO_KURZ KURZ, " & "  T_QUASATOR.WO_LANG  LANG " &
                       " FROM T_QUASATOR " &
                       " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) = 0 " &
                       " ORDER BY T_QUASATOR.LDNR ")
    End Sub
    Private Sub uchQuasator_ValuePressCtrl() Handles uchQuasator.ValuePressCtrl

        Dim frmA_T_QUASATOR As New F_A_T_QUASATOR
        Dim ucHelp As ObraBex.ucHelp = uchQuasator

        ' RunHelp gets the current ID, an empty second argument and the same organisation fallback
        ' as the lookups.
        If frmA_T_QUASATOR.RunHelp(ucHelp.ValueID, "", IIf(uchACLorg.ValueID = "", C_SharedData.ID_ACL, uchACLorg.ValueID)) = True Then
            uchQuasator.ValuePressCtrlOK = "ID"
        End If

        frmA_T_QUASATOR.Dispose()
    End Sub
#End Region

#Region "abgvEinh/VkPreise"

    Private Sub abgvEinhPreise_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles abgvEinhPreise.CustomDrawCell

        ' Only real data rows are handled, since group and new-item rows have negative handles;
        ' cells IsEdit allows are drawn normally.
        If e.RowHandle >= 0 AndAlso Not IsEdit(e.RowHandle, e.Column.FieldName) Then
            Dim cell As GridCellInfo = e.Cell
            Select Case e.Column.FieldName
                Case "EINKAUF_PERC", "EINKAUF_ABSL", "EINKAUF_WERT"
                    ' A locked purchase cell is shown in the skin's disabled colour and any value
                    ' it holds is cleared to DBNull, so locked columns never keep a value.
                    cell.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                    If e.CellValue.ToString = "" Then
                    Else
                        abgvEinhPreise.SetRowCellValue(e.RowHandle, e.Column, DBNull.Value)
                    End If

                Case "VERKAUF_PERC", "VERKAUF_ABSL", "VERKAUF_WERT"
                    ' Sales columns follow the same rule, checked against the "V" key instead of
                    ' "E".
                    cell.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
                    If e.CellValue.ToString() <> "" Then
                        abgvEinhPreise.SetRowCellValue(e.RowHandle, e.Column, DBNull.Value)
                    End If
            End Select

        End If

    End Sub
    Private Sub abgvEinhPreise_ShowingEditor(sender As Object, e As CancelEventArgs) Handles abgvEinhPreise.ShowingEditor

        ' Uses the same rule as drawing, so a cell drawn as locked can never be opened for
        ' editing.
        e.Cancel = Not IsEdit(abgvEinhPreise.FocusedRowHandle, abgvEinhPreise.FocusedColumn.FieldName)
    End Sub
    ''' <summary>
    ''' Purchase columns are unlocked by the key "E" plus the row ID, sales columns by "V" plus the
    ''' ID; for example row ID 42 may edit EINKAUF_WERT only if unlockCells contains "E42". Every
    ''' other column returns False, so it cannot be edited in this grid.
    ''' </summary>
    Private Function IsEdit(rowHandle As Int32, ColumnName As String) As Boolean
        Select Case ColumnName

            Case "EINKAUF_PERC", "EINKAUF_ABSL", "EINKAUF_WERT"
                IsEdit = unlockCells.Contains("E" & abgvEinhPreise.GetRowCellValue(rowHandle, "ID"))

            Case "VERKAUF_PERC", "VERKAUF_ABSL", "VERKAUF_WERT"
                IsEdit = unlockCells.Contains("V" & abgvEinhPreise.GetRowCellValue(rowHandle, "ID"))
            Case Else
                IsEdit = False
        End Select
    End Function

#End Region

#Region "Load_..."

    Private Sub Load_Hilfen()
    End Sub

#End Region

End Class
