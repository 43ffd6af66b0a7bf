Public Class ucPathChooserGALBEVIK
    Sub New()
        InitializeComponent()
    End Sub

    Private Sub ucPathChooser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtValue.Text = dlgBrowse.SelectedPath
    End Sub

    Private Sub btnChoose_Click(sender As Object, e As EventArgs) Handles btnChoose.Click
        ' Cancelling leaves the current text untouched.
        If dlgBrowse.ShowDialog = DialogResult.OK Then
            txtValue.Text = dlgBrowse.SelectedPath
        End If
    End Sub

    Public Property SelectedPath As String
        Get
            ' Returns whatever was typed, so the path is not checked for existence.
            Return txtValue.Text
        End Get
        Set(value As String)
            'nếu gán = "" cho chuối lỗi, nó tự mở popup để lấy thư mục. do đó phải kiểm tra giá trị gán.
            txtValue.Text = IIf(String.IsNullOrEmpty(value), "", value)
            ' Keeps the picker starting at the assigned folder.
            dlgBrowse.SelectedPath = txtValue.Text
        End Set
    End Property

    Public Property Caption As String
        Get
            Return lbCatpion.Text
        End Get
        Set(value As String)
            lbCatpion.Text = value
        End Set
    End Property
End Class
