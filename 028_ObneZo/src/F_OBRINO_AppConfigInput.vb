' Shows a modal dialog for editing one text value, optionally read-only. Run fills the editor,
' blocks in ShowDialog, copies the text back into Value and returns whether save was clicked. The
' window position is restored before showing and stored on closing.
Imports System.ComponentModel

Public Class F_OBRINO_AppConfigInput
    Private bolChange As Boolean
    ''' <summary>
    ''' Read by Run, so IsReadOnly has to be set before Run is called.
    ''' </summary>
    Private bolReadOnly As Boolean = False
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property IsReadOnly As Boolean
        Set(value As Boolean)
            bolReadOnly = value
        End Set
    End Property

    Private Sub F_InputBoxRtf_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '// Closing Form
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

    Public Function Run(ByVal Caption As String, ByVal BemerkungCaption As String, ByVal maxLength As Integer, ByRef Value As String)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Call New CalneRio.C_FormAction(Me).InitCustomActionMenu()

        Me.Text = Caption
        ucrBemerkung.ValueCaption = BemerkungCaption
        ucrBemerkung.Value = Value

        ' Zero or a negative maxLength leaves the editor's own length limit unchanged.
        If (maxLength > 0) Then
            ucrBemerkung.ValueMaxLenght = maxLength
        End If
        ucrBemerkung.ValueEnabled = Not bolReadOnly
        bbiSpeichern.Visibility = If(bolReadOnly, DevExpress.XtraBars.BarItemVisibility.Never, DevExpress.XtraBars.BarItemVisibility.Always)

        meExampe.Text = MidetorLocCore.C_Loc.MeldungText("IN-MP-03")
        meExampe.Enabled = True
        meExampe.ReadOnly = True

        LanviVo.C_Position.LoadFormDX(Me)
        Me.ShowDialog()
        ' Value is copied back after a cancel too, so callers must check the returned flag before
        ' using it.
        Value = ucrBemerkung.Value

        Return bolChange
    End Function

#Region "Ribbon Events"
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' The flag is set before closing, because Run reads it only after ShowDialog returns.
        bolChange = True
        bbiAbbrechen.PerformClick()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Me.Close()
    End Sub

#End Region
End Class
