' Lets the user pick columns for a type key in a dialog and store per-language display texts for
' those columns. Run prepares the embedded selector control, shows the form modally and, on OK,
' returns the chosen IDs through arlID and writes any edited texts back to the _FELDS_CUST table.
' F_FieldsRun first makes sure every combo-box item has a row in that table for the generated
' type, then joins the items with the table to get their current texts. The window position is
' loaded before showing and saved on closing.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports LanviVo
Imports DorlaVex
Imports WfpNGgen
Imports WfpLocCore
Imports ValvaLia


Public Class F_ColumnSelect2
    Inherits XtraForm

    Public Function Run(ByVal _TypIZ As String, ByRef arlID As ArrayList, ByRef cb As ComboBox) As Boolean
        Return Run(_TypIZ, arlID, cb, "", "")
    End Function
    ''' <summary>
    ''' The selector is fully set up before ShowDialog. Without OK, arlID keeps its incoming value
    ''' and the result is False.
    ''' </summary>
    Public Function Run(ByVal _TypIZ As String, ByRef arlID As ArrayList, ByRef cb As ComboBox, ByVal strCaption As String, ByVal _AdditionInfo As String) As Boolean
        ' The extra button is shown only when exactly one USERS row matches the current user with
        ' SPALTEN_BESCHREIBUNG = 1.
        UcColumnSelect1.ShowAnderButton = C_Data.Table("SELECT ID FROM USERS WHERE SPALTEN_BESCHREIBUNG = 1 AND ID = " & C_SharedData.ID_User).Rows.Count = 1
        UcColumnSelect1.Column1 = F_FieldsRun(_TypIZ, cb)
        UcColumnSelect1.AditionalInfo = _AdditionInfo
        UcColumnSelect1.Run(arlID, cb)

        C_Loc.LoadFormStrings(Me, True)
        Dim tC_FormAction As New C_FormAction(Me)
        tC_FormAction.InitCustomActionMenu()
        C_Position.LoadFormDX(Me)
        If strCaption <> "" Then
            Me.Text = strCaption
        End If

        Run = False
        Select Case MyBase.ShowDialog()
            Case DialogResult.OK
                ' arlID is replaced only on OK, so callers see the selection only after
                ' confirmation.
                arlID = UcColumnSelect1.OK()
                Dim TypIZ As String = C_Gen.TypGen(_TypIZ)
                With UcColumnSelect1.Ander
                    Dim i As Integer
                    For i = 0 To UcColumnSelect1.Ander.Count - 1

                        ' Each Ander entry holds the field ID at index 0 and the new text at index
                        ' 1. Single quotes are doubled so the text stays one SQL literal.
                        C_Data.ExecuteSQL("UPDATE " & C_Loc.StringTable & "_FELDS_CUST  SET LANG_" & C_Loc.Language & " = '" & .Item(i)(1).ToString.Replace("'", "''") & "' WHERE ID_FELD= " & .Item(i)(0) & " AND GEN_TYP = '" & TypIZ & "'")

                    Next
                End With

                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Returns one {ID, text} pair for each combo item that has a matching row. Any item that is
    ''' missing a row gets one inserted first.
    ''' </summary>
    Private Function F_FieldsRun(ByVal TypIZ As String, ByRef cb As ComboBox) As ArrayList

        Dim TypG As String = WfpNGgen.C_Gen.TypGen(TypIZ)
        Dim bInser As Boolean = False
        Dim strID_Field(2, 0) As String
        Dim UseDatasource As Boolean = False
        ' For example, with items 5 and 7 and a table holding only 5, the first pass inserts 7 and
        ' sets bInser. The second pass reloads both rows and exits at the bInser check, before
        ' scanning again.
        Do
            Dim dtF As DataTable = C_Data.Table("SELECT ID,ID_FELD,LANG_" & C_Loc.Language & " FROM " & C_Loc.StringTable & "_FELDS_CUST WHERE GEN_TYP = '" & TypG & "'")

            If dtF.Rows.Count > 0 Then
                UseDatasource = True
                ' Rows are stored column-wise: index 0 is the row ID, 1 is ID_FELD and 2 is the
                ' localized text.
                ReDim strID_Field(2, dtF.Rows.Count - 1)
                Dim i_F As Integer
                For i_F = 0 To dtF.Rows.Count - 1
                    strID_Field(0, i_F) = dtF.Rows(i_F).Item(0).ToString
                    strID_Field(1, i_F) = dtF.Rows(i_F).Item(1).ToString
                    strID_Field(2, i_F) = dtF.Rows(i_F).Item(2).ToString
                Next
            End If
            dtF = Nothing

            If bInser Then Exit Do
            Dim i_A As Integer
            For i_A = 0 To cb.Items.Count - 1
                Dim gefunden As Boolean = False
                If UseDatasource Then
                    Dim i_S As Integer
                    For i_S = 0 To UBound(strID_Field, 2)

                        If strID_Field(1, i_S) = cb.Items(i_A).id Then
                            gefunden = True
                            Exit For
                        End If
                    Next
                End If
                If Not gefunden Then
                    Dim Sql As String
                    Sql = "INSERT INTO " & C_Loc.StringTable & "_FELDS_CUST (GEN_TYP,ID_FELD) VALUES ('" & TypG & "'," & cb.Items(i_A).id & ")"
                    C_Data.ExecuteSQL(Sql)
                    bInser = True
                End If

            Next

        Loop While bInser

        'System erstellen
        Dim STR_SQLU As String = ""
        Dim i As Integer
        Dim i2 As Integer
        ' The items are chained with UNION ALL into a derived table that pairs each ID with the
        ' item's name.
        For i = 0 To cb.Items.Count - 1
            For i2 = 0 To UBound(strID_Field, 2)
                If strID_Field(1, i2) = cb.Items(i).id Then

                    Dim SQLU As String
                    SQLU = STR_SQLU & IIf(STR_SQLU = "", "", " UNION ALL ") & "SELECT " & strID_Field(1, i2) & " AS ID,'" & Replace(CStr(cb.Items(i).name), "'", "''") & "' AS SHORT"

                    'Uni aufbauen
                    STR_SQLU = SQLU
                    Exit For

                End If
            Next

        Next

        Dim arl As New ArrayList
        ' The inner join keeps only IDs that have a row for this type, and the text is taken from
        ' the current language column.
        STR_SQLU = "SELECT A.ID,A.SHORT,S.LANG_" & C_Loc.Language & " FROM (" & STR_SQLU & ") A INNER JOIN " & C_Loc.StringTable & "_FELDS_CUST S ON S.ID_FELD = A.ID WHERE S.GEN_TYP = '" & TypG & "'"
        Dim dt As DataTable = C_Data.Table(STR_SQLU)

        For i = 0 To dt.Rows.Count - 1
            arl.Add(New Object() {dt.Rows(i).Item(0), dt.Rows(i).Item(2).ToString})
        Next
        dt = Nothing
        Return arl

    End Function

    ''' <summary>
    ''' Saves the window position, matching the LoadFormDX call in Run.
    ''' </summary>
    Private Sub F_ColumnSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub bOk_Click(sender As Object, e As EventArgs) Handles bOk.Click

    End Sub

    Private Sub bCancel_Click(sender As Object, e As EventArgs) Handles bCancel.Click

    End Sub

End Class
