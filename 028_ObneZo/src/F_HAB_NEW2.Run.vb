' Run finds every named MidetorText anywhere in the form's control tree. It switches each one's
' editor to advanced mode, labelled with the control's name, and then shows the form modally.
Imports ObneZo.MidetorControls
Imports DevExpress.XtraEditors.Repository

Partial Public Class F_HAB_NEW2
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public Sub Run()
        Dim ctrls As New List(Of Control)
        ctrls.AddRange(GetAllControls(Me, GetType(ObneZo.MidetorControls.MidetorText)).ToList)
        For Each ctrl In ctrls
            ' Each match is handled as a WfpText to reach its editor Properties.
            Dim txt As WfpText = ctrl
            txt.Properties.UseAdvancedMode = DevExpress.Utils.DefaultBoolean.True
            Dim props As RepositoryItemTextEdit = txt.Properties
            props.AdvancedModeOptions.Label = ctrl.Name
        Next
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Matches the exact type only, so subclasses are left out, and skips unnamed controls. A
    ''' child's descendants come before the direct children, e.g. a panel holding text A beside a
    ''' text B gives [A, B].
    ''' </summary>
    Private Function GetAllControls(Control As Control, type As System.Type) As IEnumerable(Of Control)
        Dim controls = Control.Controls.Cast(Of Control)()
        Return controls.SelectMany(Function(ctrl) GetAllControls(ctrl, type)).Concat(controls).Where(Function(c) c.GetType() = type And c.Name <> "")
    End Function

    ''' <summary>
    ''' ShowDialog does not dispose a form when it closes, so it is disposed here.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Dim f_hab As New F_HAB_NEW
        f_hab.ShowDialog()
        f_hab.Dispose()
    End Sub

    Private Sub GroupControl1_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub GroupControl3_Paint(sender As Object, e As PaintEventArgs)

    End Sub
End Class
