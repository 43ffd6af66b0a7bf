Imports DorlaVex

' No piece held the form's code, and its designer pieces use fields declared nowhere (they stay out):
' Run, which ucAdrTab and F_AdresseDM call, is written from those callers. It edits the report text
' (RTF) of the address in the ADR column named by pKey and returns True when a change was saved.
Partial Class F_Adr_BerichtInfo
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Function Run(pReadOnly As Boolean, pIdAdr As Integer, pKey As String) As Boolean
        If Array.IndexOf({"ACL_ORG_BERICHTINFO", "ACL_ORG_BERICHTINFO_KOPF", "ACL_ORG_BERICHTINFO_FUSS"}, pKey) < 0 Then Return False
        Dim dt As DataTable = C_Data.Table("SELECT " & pKey & " FROM ADR WHERE ID = @ID", C_Data.ParBindInt32("ID", pIdAdr))
        If dt.Rows.Count = 0 Then Return False
        Dim recBericht As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = pReadOnly}
        Dim oldText As String = If(IsDBNull(dt.Rows(0)(0)), "", CStr(dt.Rows(0)(0)))
        If oldText.StartsWith("{\rtf") Then recBericht.Rtf = oldText Else recBericht.Text = oldText
        Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom, .Enabled = Not pReadOnly}
        Controls.Add(recBericht)
        Controls.Add(btnOK)
        Text = pKey
        If ShowDialog() <> DialogResult.OK OrElse recBericht.Rtf = oldText Then Return False
        C_Data.ExecuteSQL("UPDATE ADR SET " & pKey & " = @TEXT WHERE ID = @ID", C_Data.ParBindNVarCh("TEXT", -1, recBericht.Rtf), C_Data.ParBindInt32("ID", pIdAdr))
        Return True
    End Function
End Class
