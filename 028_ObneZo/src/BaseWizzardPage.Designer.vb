<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class BaseWizzardPage
  Inherits DevExpress.XtraEditors.XtraUserControl
#Region "Components"
  Private components As System.ComponentModel.IContainer
  ' Component overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  ' Required by the Windows Form Designer
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    components = New System.ComponentModel.Container()
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
  End Sub

#End Region
End Class
