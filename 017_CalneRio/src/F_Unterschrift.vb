Imports DorlaVex
Imports Microsoft.Data.SqlClient

''' <summary>
''' The signature of one record: the image in column UNTERSCHRIFT of row pId of table pTable
''' (FOERDER_KOPF, USERS, the BRIRIVO signature tables, ...), shown, chosen from a file (an
''' image, or a PDF turned into one) or deleted, as ucVertragUnterschrift does for a contract.
''' Run blocks until the dialog closes and returns True when the signature was changed.
''' </summary>
Public Class F_Unterschrift
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents peUnterschrift As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.White}
    Friend WithEvents pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
    Friend WithEvents sbClose As New DevExpress.XtraEditors.SimpleButton With {.Text = "Schließen$"}
    Friend WithEvents sbDelete As New DevExpress.XtraEditors.SimpleButton With {.Text = "Löschen$"}
    Friend WithEvents sbSelect As New DevExpress.XtraEditors.SimpleButton With {.Text = "Auswählen$"}

    Private Id As Integer
    Private strTable As String = ""
    Private bolChange As Boolean

    ''' <summary>True when the record has a signature (read after Run).</summary>
    Public ReadOnly Property HasUnterschrift As Boolean
        Get
            Return peUnterschrift.Image IsNot Nothing
        End Get
    End Property

    Public Sub New()
        Text = "Unterschrift$"
        Size = New Size(480, 320)
        StartPosition = FormStartPosition.CenterParent
        pnlButtons.Controls.AddRange({sbClose, sbDelete, sbSelect})
        Controls.Add(peUnterschrift)
        Controls.Add(pnlButtons)
    End Sub

    Public Function Run(pId As Integer, pReadOnly As Boolean, pTable As String) As Boolean
        Id = pId
        strTable = pTable
        bolChange = False
        sbSelect.Enabled = Not pReadOnly
        sbDelete.Enabled = Not pReadOnly
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        RefreshData()
        ShowDialog()
        Return bolChange
    End Function

    Private Sub RefreshData()
        Dim dt As DataTable = C_Data.Table("SELECT UNTERSCHRIFT FROM " & strTable & " WHERE ID = @ID", {C_Data.ParBindInt32("ID", Id)})
        Dim data As Byte() = If(dt.Rows.Count = 0, Nothing, TryCast(dt.Rows(0)(0), Byte()))
        peUnterschrift.Image = If(data Is Nothing OrElse data.Length = 0, Nothing, Image.FromStream(New IO.MemoryStream(data)))
        sbDelete.Enabled = sbSelect.Enabled AndAlso HasUnterschrift
    End Sub

    Private Sub sbSelect_Click(sender As Object, e As EventArgs) Handles sbSelect.Click
        Using ofd As New OpenFileDialog With {.Filter = "Image files (*.jpg, *.jpeg, *.jpe, *.jfif, *.png, *.gif) | *.jpg; *.jpeg; *.jpe; *.jfif; *.png; *.gif | PDF files (*.pdf) | *.pdf"}
            If ofd.ShowDialog(Me) <> DialogResult.OK Then Return
            Dim btImage As Byte() = IO.File.ReadAllBytes(ofd.FileName)
            ' A PDF is stored as the image of its first page.
            If IO.Path.GetExtension(ofd.FileName).ToLower = ".pdf" Then btImage = JalviVia.c_convertFile.ToImage(ofd.FileName, btImage)
            C_Data.ExecuteSQL("UPDATE " & strTable & " SET UNTERSCHRIFT = @Unt WHERE ID = @ID", {C_Data.ParBindVarBinary("@Unt", btImage), C_Data.ParBindInt32("ID", Id)})
        End Using
        bolChange = True
        RefreshData()
    End Sub

    Private Sub sbDelete_Click(sender As Object, e As EventArgs) Handles sbDelete.Click
        C_Data.ExecuteSQL("UPDATE " & strTable & " SET UNTERSCHRIFT = NULL WHERE ID = @ID", {C_Data.ParBindInt32("ID", Id)})
        bolChange = True
        RefreshData()
    End Sub

    Private Sub sbClose_Click(sender As Object, e As EventArgs) Handles sbClose.Click
        Close()
    End Sub
End Class
