' Wraps one TextEdit that fills this control, so it follows the inherited size modes. Editor hands
' the inner editor to code, and Text is redirected to it, so reading or writing Text works on the
' editor's value rather than the user control's own text.
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository

Public Class MidetorControlTextEdit
    Inherits MidetorControlBase

    Private textEdit As TextEdit

    <Browsable(False)>
    Public Shadows ReadOnly Property Editor As TextEdit
        Get
            Return textEdit
        End Get
    End Property

    <Category("Data")>
    <Description("Text v editore")>
    Public Shadows Property Text As String
        Get
            Return textEdit.Text
        End Get
        Set(value As String)
            textEdit.Text = value
        End Set
    End Property

    Public Sub New()
        InitializeTextEdit()
    End Sub

    Private Sub InitializeTextEdit()
        textEdit = New TextEdit()
        With textEdit
            .Dock = DockStyle.Fill
            ' With automatic height off, the docked editor fills the control's full height instead
            ' of sizing to its font.
            .Properties.AutoHeight = False
            .Properties.NullText = ""
        End With
        Controls.Add(textEdit)
    End Sub

End Class
