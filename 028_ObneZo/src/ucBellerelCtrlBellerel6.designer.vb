<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBellerelCtrlBellerel6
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
        gcForm = New DevExpress.XtraEditors.GroupControl()
        ucnSchale_Netto = New ObraBex.MidetorNumberEdit()
        ucnSchale_Brutto = New ObraBex.MidetorNumberEdit()
        ucnLKW_Tara = New ObraBex.MidetorNumberEdit()
        ucnLKW_Brutto = New ObraBex.MidetorNumberEdit()
        CType(gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        gcForm.SuspendLayout()
        SuspendLayout()
        ' 
        ' gcForm
        ' 
        gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        gcForm.Controls.Add(ucnSchale_Netto)
        gcForm.Controls.Add(ucnSchale_Brutto)
        gcForm.Controls.Add(ucnLKW_Tara)
        gcForm.Controls.Add(ucnLKW_Brutto)
        gcForm.Dock = DockStyle.Fill
        gcForm.Location = New System.Drawing.Point(0, 0)
        gcForm.Name = "gcForm"
        gcForm.ShowCaption = False
        gcForm.Size = New System.Drawing.Size(370, 75)
        gcForm.TabIndex = 2
        gcForm.Text = "GroupControl1"
        ' 
        ' ucnSchale_Netto
        ' 
        ucnSchale_Netto.Location = New System.Drawing.Point(190, 40)
        ucnSchale_Netto.Margin = New Padding(0)
        ucnSchale_Netto.Name = "ucnSchale_Netto"
        ucnSchale_Netto.TabIndex = 7
        ucnSchale_Netto.ValueCaption = "Schale Netto (g)$"
        ucnSchale_Netto.ValueSize = 5
        ' 
        ' ucnSchale_Brutto
        ' 
        ucnSchale_Brutto.Location = New System.Drawing.Point(190, 10)
        ucnSchale_Brutto.Margin = New Padding(0)
        ucnSchale_Brutto.Name = "ucnSchale_Brutto"
        ucnSchale_Brutto.TabIndex = 6
        ucnSchale_Brutto.ValueCaption = "Schale Brutto (g)$"
        ucnSchale_Brutto.ValueSize = 5
        ' 
        ' ucnLKW_Tara
        ' 
        ucnLKW_Tara.Location = New System.Drawing.Point(10, 40)
        ucnLKW_Tara.Margin = New Padding(0)
        ucnLKW_Tara.Name = "ucnLKW_Tara"
        ucnLKW_Tara.TabIndex = 5
        ucnLKW_Tara.ValueCaption = "LKW Tara (to)$"
        ucnLKW_Tara.ValueDecimal = 3
        ucnLKW_Tara.ValueSize = 5
        ' 
        ' ucnLKW_Brutto
        ' 
        ucnLKW_Brutto.Location = New System.Drawing.Point(10, 10)
        ucnLKW_Brutto.Margin = New Padding(0)
        ucnLKW_Brutto.Name = "ucnLKW_Brutto"
        ucnLKW_Brutto.TabIndex = 4
        ucnLKW_Brutto.ValueCaption = "LKW Brutto (to)$"
        ucnLKW_Brutto.ValueDecimal = 3
        ucnLKW_Brutto.ValueSize = 5
        ' 
        ' ucBellerelCtrlBellerel6
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(gcForm)
        MinimumSize = New System.Drawing.Size(370, 75)
        Name = "ucBellerelCtrlBellerel6"
        Size = New System.Drawing.Size(370, 75)
        CType(gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        gcForm.ResumeLayout(False)
        ResumeLayout(False)

    End Sub
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucnSchale_Netto As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnSchale_Brutto As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnLKW_Tara As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnLKW_Brutto As ObraBex.MidetorNumberEdit
End Class
