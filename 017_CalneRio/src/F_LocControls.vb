' Dialog that drafts two SQL Server INSERT statements tying a form's control to a text row: one
' for STRINGS and one for CONTROLS. Run loads the string types, proposes text and next IDs, then
' blocks modally. GenSQL rebuilds both statements after a type change, a button click or picking
' an existing string.
Imports LanviVo
Imports DorlaVex

Public Class F_LocControls

    Private strForm As String
    Private strControl As String

    Public Sub Run(ByVal _strForm As String, ByVal _strControl As String, ByVal strcaption As String)
        strControl = _strControl
        strForm = _strForm
        C_Comm.uchSQL(uchStringTyp, "SELECT ID, KURZ, BEMERKUNG FROM T_STRINGS_TYP ")
        lcControlnameValue.Text = strControl
        lcFormnameValue.Text = strForm
        ' An empty caption falls back to the control name.
        uctString.Value = If(strcaption = "", _strControl, strcaption)
        Dim ID_S, ID_C
        ' isnull lets an empty table start at 1; a highest ID of 41 proposes 42.
        ID_S = C_Data.Table("select isnull(MAX(ID),0) + 1 from  STRINGS").Rows(0)(0)
        ' All rows count towards the next control ID.
        ID_C = C_Data.Table("select isnull(MAX(ID),0) + 1 from  CONTROLS").Rows(0)(0)
        ucnStringID.Value = ID_S
        ucnControlID.Value = ID_C


        ShowDialog()
    End Sub

    Private Sub GenSQL()
        ' Doubling single quotes keeps text such as O'Neil valid inside the N'...' literal.
        Dim str = String.Format("INSERT [dbo].[STRINGS] ([ID], [STRING_FIX_DE],ID_T_STRINGS_TYP) values ({0}, N'{1}',{2})", ucnStringID.Value, Convert.ToString(uctString.Value).Replace("'", "''"), uchStringTyp.ValueID)
        meString.Text = str

        ' ID_STRINGS takes the current string ID, so after picking an existing string both
        ' statements share that ID.
        Dim strC = String.Format("INSERT INTO CONTROLS ( ID, FORM_NAME,CONTROL,ID_STRINGS) VALUES ( {0},N'{1}',N'{2}',{3})", ucnControlID.Value, strForm, strControl, ucnStringID.Value)
        meControls.Text = strC
    End Sub

    Private Sub uchStringTyp_ValueChanged() Handles uchStringTyp.ValueChanged
        GenSQL()
    End Sub

    Private Sub sbGenSQL_Click(sender As Object, e As EventArgs) Handles sbGenSQL.Click
        GenSQL()
    End Sub

    Private Sub uctString_ValuePressCtrl() Handles uctString.ValuePressCtrl
        ' The ID is appended after a literal 0, so type 3 yields =03.
        Dim strSQL = "SELECT  ID, STRING_FIX_DE From STRINGS where ID_T_STRINGS_TYP =0" & uchStringTyp.ValueID

        Dim strReturn As String = ""

        If C_Position.GridHelp(Me, "String", strReturn, strSQL) Then
            ' A non-empty returned ID replaces both the text and the string ID.
            If strReturn <> "" Then
                strSQL = " SELECT STRING_FIX_DE From STRINGS where ID =" & strReturn
                Dim dt As DataTable = C_Data.Table(strSQL)
                uctString.Value = dt.Rows(0).Item("STRING_FIX_DE").ToString
                ucnStringID.Value = strReturn
                GenSQL()
            End If
        End If
    End Sub

    Private Sub sbClipboard_Click(sender As Object, e As EventArgs) Handles sbClipboard.Click
        ' GO separates the two statements into batches for pasting into a script.
        System.Windows.Forms.Clipboard.SetText(meString.Text & vbCrLf & "GO" & vbCrLf & meControls.Text)
    End Sub
End Class
