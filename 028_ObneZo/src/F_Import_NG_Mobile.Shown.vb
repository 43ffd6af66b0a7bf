' Handles two import-form events: moving focus when the import-file grid's editor closes, and
' sizing grid columns when the form first appears.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Partial Public Class F_Import_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Buttons"


    ''' <summary>
    ''' HiddenEditor
    ''' </summary>
    Private Sub gvImpFile_HiddenEditor(sender As Object, e As EventArgs) Handles gvImpFile.HiddenEditor
        ' Ending an edit in the import-file grid moves focus to the other grid.
        gvHAB.Focus()
    End Sub


#End Region

    ''' <summary>
    ''' Form Shown
    ''' </summary>
    Private Sub F_Import_NG_mobile_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        '' Load 
        If Not LanviVo.C_Position.LoadFormDX(Me, New GridControl() {gcImpFile, gcHAB}) Then
            ' Runs only when LoadFormDX returns False; columns are then fitted to their content.
            gvImpFile.BestFitColumns()
            gvHAB.BestFitColumns()
        End If
    End Sub

End Class
