<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabCtrlLos2
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.uchAbfuhrLos = New ObraBex.WfpHelpEdit()
        Me.uchRueckeartLos = New ObraBex.WfpHelpEdit()
        Me.uchEinschlagsartLos = New ObraBex.WfpHelpEdit()
        Me.uchLieferartEkLos = New ObraBex.WfpHelpEdit()
        Me.uchZugangsartLos = New ObraBex.WfpHelpEdit()
        Me.uchLieferartVkLos = New ObraBex.WfpHelpEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.uchAbfuhrLos)
        Me.gcForm.Controls.Add(Me.uchRueckeartLos)
        Me.gcForm.Controls.Add(Me.uchEinschlagsartLos)
        Me.gcForm.Controls.Add(Me.uchLieferartEkLos)
        Me.gcForm.Controls.Add(Me.uchZugangsartLos)
        Me.gcForm.Controls.Add(Me.uchLieferartVkLos)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 2
        Me.gcForm.Text = "GroupControl1"
        '
        'uchAbfuhrLos
        '
        Me.uchAbfuhrLos.Location = New System.Drawing.Point(5, 160)
        Me.uchAbfuhrLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbfuhrLos.Name = "uchAbfuhrLos"
        Me.uchAbfuhrLos.TabIndex = 5
        Me.uchAbfuhrLos.ValueCaption = "Abfuhr$"
        Me.uchAbfuhrLos.ValueDataTableSQL = Nothing
        '
        'uchRueckeartLos
        '
        Me.uchRueckeartLos.Location = New System.Drawing.Point(5, 130)
        Me.uchRueckeartLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRueckeartLos.Name = "uchRueckeartLos"
        Me.uchRueckeartLos.TabIndex = 4
        Me.uchRueckeartLos.ValueCaption = "Rückeart$"
        Me.uchRueckeartLos.ValueDataTableSQL = Nothing
        '
        'uchEinschlagsartLos
        '
        Me.uchEinschlagsartLos.Location = New System.Drawing.Point(5, 100)
        Me.uchEinschlagsartLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinschlagsartLos.Name = "uchEinschlagsartLos"
        Me.uchEinschlagsartLos.TabIndex = 3
        Me.uchEinschlagsartLos.ValueCaption = "Einschlagsart$"
        Me.uchEinschlagsartLos.ValueDataTableSQL = Nothing
        '
        'uchLieferartEkLos
        '
        Me.uchLieferartEkLos.Location = New System.Drawing.Point(5, 70)
        Me.uchLieferartEkLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferartEkLos.Name = "uchLieferartEkLos"
        Me.uchLieferartEkLos.TabIndex = 2
        Me.uchLieferartEkLos.ValueCaption = "Lieferart-Einkauf$"
        Me.uchLieferartEkLos.ValueDataTableSQL = Nothing
        '
        'uchZugangsartLos
        '
        Me.uchZugangsartLos.Location = New System.Drawing.Point(5, 10)
        Me.uchZugangsartLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchZugangsartLos.Name = "uchZugangsartLos"
        Me.uchZugangsartLos.TabIndex = 0
        Me.uchZugangsartLos.ValueCaption = "Zugangsart$"
        Me.uchZugangsartLos.ValueDataTableSQL = Nothing
        '
        'uchLieferartVkLos
        '
        Me.uchLieferartVkLos.Location = New System.Drawing.Point(5, 40)
        Me.uchLieferartVkLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferartVkLos.Name = "uchLieferartVkLos"
        Me.uchLieferartVkLos.TabIndex = 1
        Me.uchLieferartVkLos.ValueCaption = "Lieferart-Verkauf$"
        Me.uchLieferartVkLos.ValueDataTableSQL = Nothing
        '
        'ucHabCtrlLos2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlLos2"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchLieferartEkLos As ObraBex.WfpHelpEdit
    Friend WithEvents uchZugangsartLos As ObraBex.WfpHelpEdit
    Friend WithEvents uchLieferartVkLos As ObraBex.WfpHelpEdit
    Friend WithEvents uchAbfuhrLos As ObraBex.WfpHelpEdit
    Friend WithEvents uchRueckeartLos As ObraBex.WfpHelpEdit
    Friend WithEvents uchEinschlagsartLos As ObraBex.WfpHelpEdit
End Class
