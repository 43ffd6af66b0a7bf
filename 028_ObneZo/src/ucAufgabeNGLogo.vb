''' <summary>
''' Shows a greeting with the user's short name and a localized message built from the open count,
''' each wrapped in size tags, and keeps that label vertically centered by resetting the top padding
''' whenever the text or control size changes.
''' </summary>
Public Class ucAufgabeNGLogo

    Private Const DoubleLineBreak As String = "<br><br>"

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub SetGreeting(pOpenCount As Integer)

        lcInfo.Text = HtmlSize($"Hallo {LanviVo.C_SharedData.User_Kurz}!", 4) & DoubleLineBreak &
                               HtmlSize(MidetorLocCore.C_Loc.MeldungText("IN-G1-28{" & CStr(pOpenCount) & "}"), 2) & DoubleLineBreak
        CenterInfo()
    End Sub

    Protected Overrides Sub OnSizeChanged(e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        CenterInfo()
    End Sub

    Private Sub CenterInfo()
        If lcInfo Is Nothing Then Exit Sub
        ' A client height of 300 and a label height of 100 give a top pad of 100; a taller label
        ' clamps it to 0.
        Dim topPad As Integer = Math.Max(0, (Me.ClientSize.Height - lcInfo.Height) \ 2)
        If Me.Padding.Top <> topPad Then
            Me.Padding = New Padding(0, topPad, 0, 0)
        End If
    End Sub

    Private Shared Function HtmlSize(pText As String, pDelta As Integer) As String
        Return $"<size=+{pDelta}>{pText}</size>"
    End Function
End Class
