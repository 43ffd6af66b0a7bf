<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabCtrlLos1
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
        Me.uctLagerortLos = New ObraBex.MidetorTextEdit()
        Me.ucrBemerkungLos = New ObraBex.MidetorRtfEdit()
        Me.uctAbfOrtNameLos = New ObraBex.MidetorTextEdit()
        Me.uchObjektLos = New ObraBex.WfpHelpEdit()
        Me.uchProjektLos = New ObraBex.WfpHelpEdit()
        Me.uchVertragLos = New ObraBex.WfpHelpEdit()
        Me.uchWaldbesitzerLos = New ObraBex.WfpHelpEdit()
        Me.ucdLos = New ObraBex.MidetorDateEdit()
        Me.uctLosNr = New ObraBex.MidetorTextEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.uctLagerortLos)
        Me.gcForm.Controls.Add(Me.ucrBemerkungLos)
        Me.gcForm.Controls.Add(Me.uctAbfOrtNameLos)
        Me.gcForm.Controls.Add(Me.uchObjektLos)
        Me.gcForm.Controls.Add(Me.uchProjektLos)
        Me.gcForm.Controls.Add(Me.uchVertragLos)
        Me.gcForm.Controls.Add(Me.uchWaldbesitzerLos)
        Me.gcForm.Controls.Add(Me.ucdLos)
        Me.gcForm.Controls.Add(Me.uctLosNr)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 1
        Me.gcForm.Text = "GroupControl1"
        '
        'uctLagerortLos
        '
        Me.uctLagerortLos.Location = New System.Drawing.Point(10, 190)
        Me.uctLagerortLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLagerortLos.Name = "uctLagerortLos"
        Me.uctLagerortLos.TabIndex = 6
        Me.uctLagerortLos.ValueCaption = "Lagerort$"
        Me.uctLagerortLos.ValueMaxLenght = 50
        '
        'ucrBemerkungLos
        '
        Me.ucrBemerkungLos.Location = New System.Drawing.Point(5, 250)
        Me.ucrBemerkungLos.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkungLos.Name = "ucrBemerkungLos"
        Me.ucrBemerkungLos.Size = New System.Drawing.Size(360, 60)
        Me.ucrBemerkungLos.TabIndex = 8
        Me.ucrBemerkungLos.ValueCaption = "Bemerkung$"
        Me.ucrBemerkungLos.ValueMaxLenght = 2000
        '
        'uctAbfOrtNameLos
        '
        Me.uctAbfOrtNameLos.Location = New System.Drawing.Point(10, 220)
        Me.uctAbfOrtNameLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAbfOrtNameLos.Name = "uctAbfOrtNameLos"
        Me.uctAbfOrtNameLos.TabIndex = 7
        Me.uctAbfOrtNameLos.ValueCaption = "Abfr. Ort Name$"
        Me.uctAbfOrtNameLos.ValueMaxLenght = 50
        '
        'uchObjektLos
        '
        Me.uchObjektLos.Location = New System.Drawing.Point(10, 160)
        Me.uchObjektLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchObjektLos.Name = "uchObjektLos"
        Me.uchObjektLos.TabIndex = 5
        Me.uchObjektLos.ValueCaption = "Objekt$"
        Me.uchObjektLos.ValueDataTableSQL = Nothing
        '
        'uchProjektLos
        '
        Me.uchProjektLos.Location = New System.Drawing.Point(10, 130)
        Me.uchProjektLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjektLos.Name = "uchProjektLos"
        Me.uchProjektLos.TabIndex = 4
        Me.uchProjektLos.ValueCaption = "Projekt$"
        Me.uchProjektLos.ValueDataTableSQL = Nothing
        '
        'uchVertragLos
        '
        Me.uchVertragLos.Location = New System.Drawing.Point(10, 100)
        Me.uchVertragLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertragLos.Name = "uchVertragLos"
        Me.uchVertragLos.TabIndex = 3
        Me.uchVertragLos.ValueCaption = "Vertrag$"
        Me.uchVertragLos.ValueDataTableSQL = Nothing
        Me.uchVertragLos.ValueEditorSize = ObraBex.MidetorEditorSize.Large
        '
        'uchWaldbesitzerLos
        '
        Me.uchWaldbesitzerLos.Location = New System.Drawing.Point(10, 70)
        Me.uchWaldbesitzerLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uchWaldbesitzerLos.Name = "uchWaldbesitzerLos"
        Me.uchWaldbesitzerLos.TabIndex = 2
        Me.uchWaldbesitzerLos.ValueCaption = "Waldbesitzer$"
        Me.uchWaldbesitzerLos.ValueDataTableSQL = Nothing
        '
        'ucdLos
        '
        Me.ucdLos.Location = New System.Drawing.Point(10, 40)
        Me.ucdLos.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdLos.Name = "ucdLos"
        Me.ucdLos.TabIndex = 1
        Me.ucdLos.Value = ""
        Me.ucdLos.ValueCaption = "Losdatum$"
        Me.ucdLos.ValueRequired = True
        '
        'uctLosNr
        '
        Me.uctLosNr.Location = New System.Drawing.Point(10, 10)
        Me.uctLosNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLosNr.Name = "uctLosNr"
        Me.uctLosNr.TabIndex = 0
        Me.uctLosNr.ValueCaption = "Losnummer$"
        Me.uctLosNr.ValueMaxLenght = 20
        Me.uctLosNr.ValueRequired = True
        '
        'ucHabCtrlLos1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlLos1"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctLosNr As ObraBex.MidetorTextEdit
    Friend WithEvents ucdLos As ObraBex.MidetorDateEdit
    Friend WithEvents uchWaldbesitzerLos As ObraBex.WfpHelpEdit
    Friend WithEvents uchVertragLos As ObraBex.WfpHelpEdit
    Friend WithEvents uchProjektLos As ObraBex.WfpHelpEdit
    Friend WithEvents uchObjektLos As ObraBex.WfpHelpEdit
    Friend WithEvents uctAbfOrtNameLos As ObraBex.MidetorTextEdit
    Friend WithEvents ucrBemerkungLos As ObraBex.MidetorRtfEdit
    Friend WithEvents uctLagerortLos As ObraBex.MidetorTextEdit
End Class
