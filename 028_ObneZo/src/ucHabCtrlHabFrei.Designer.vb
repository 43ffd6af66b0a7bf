<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlHabFrei
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.uccFreiBit5Hab = New ObraBex.WfpCheckEdit()
        Me.uccFreiBit4Hab = New ObraBex.WfpCheckEdit()
        Me.uccFreiBit3Hab = New ObraBex.WfpCheckEdit()
        Me.uccFreiBit2Hab = New ObraBex.WfpCheckEdit()
        Me.uccFreiBit1Hab = New ObraBex.WfpCheckEdit()
        Me.ucnFreiNum5Hab = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum4Hab = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum3Hab = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum2Hab = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum1Hab = New ObraBex.MidetorNumberEdit()
        Me.ucdFreiDatum5Hab = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum4Hab = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum3Hab = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum2Hab = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum1Hab = New ObraBex.MidetorDateEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.uccFreiBit5Hab)
        Me.gcForm.Controls.Add(Me.uccFreiBit4Hab)
        Me.gcForm.Controls.Add(Me.uccFreiBit3Hab)
        Me.gcForm.Controls.Add(Me.uccFreiBit2Hab)
        Me.gcForm.Controls.Add(Me.uccFreiBit1Hab)
        Me.gcForm.Controls.Add(Me.ucnFreiNum5Hab)
        Me.gcForm.Controls.Add(Me.ucnFreiNum4Hab)
        Me.gcForm.Controls.Add(Me.ucnFreiNum3Hab)
        Me.gcForm.Controls.Add(Me.ucnFreiNum2Hab)
        Me.gcForm.Controls.Add(Me.ucnFreiNum1Hab)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum5Hab)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum4Hab)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum3Hab)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum2Hab)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum1Hab)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'uccFreiBit5Hab
        '
        Me.uccFreiBit5Hab.Location = New System.Drawing.Point(10, 280)
        Me.uccFreiBit5Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit5Hab.Name = "uccFreiBit5Hab"
        Me.uccFreiBit5Hab.TabIndex = 14
        Me.uccFreiBit5Hab.ValueCaption = "Freibit5$"
        '
        'uccFreiBit4Hab
        '
        Me.uccFreiBit4Hab.Location = New System.Drawing.Point(10, 250)
        Me.uccFreiBit4Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4Hab.Name = "uccFreiBit4Hab"
        Me.uccFreiBit4Hab.TabIndex = 13
        Me.uccFreiBit4Hab.ValueCaption = "Freibit4$"
        '
        'uccFreiBit3Hab
        '
        Me.uccFreiBit3Hab.Location = New System.Drawing.Point(10, 220)
        Me.uccFreiBit3Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3Hab.Name = "uccFreiBit3Hab"
        Me.uccFreiBit3Hab.TabIndex = 12
        Me.uccFreiBit3Hab.ValueCaption = "Freibit3$"
        '
        'uccFreiBit2Hab
        '
        Me.uccFreiBit2Hab.Location = New System.Drawing.Point(10, 190)
        Me.uccFreiBit2Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2Hab.Name = "uccFreiBit2Hab"
        Me.uccFreiBit2Hab.TabIndex = 11
        Me.uccFreiBit2Hab.ValueCaption = "Freibit2$"
        '
        'uccFreiBit1Hab
        '
        Me.uccFreiBit1Hab.Location = New System.Drawing.Point(10, 160)
        Me.uccFreiBit1Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1Hab.Name = "uccFreiBit1Hab"
        Me.uccFreiBit1Hab.TabIndex = 10
        Me.uccFreiBit1Hab.ValueCaption = "Freibit1$"
        '
        'ucnFreiNum5Hab
        '
        Me.ucnFreiNum5Hab.Location = New System.Drawing.Point(190, 130)
        Me.ucnFreiNum5Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5Hab.Name = "ucnFreiNum5Hab"
        Me.ucnFreiNum5Hab.TabIndex = 9
        Me.ucnFreiNum5Hab.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5Hab.ValueDecimal = 2
        Me.ucnFreiNum5Hab.ValueMinus = True
        '
        'ucnFreiNum4Hab
        '
        Me.ucnFreiNum4Hab.Location = New System.Drawing.Point(190, 100)
        Me.ucnFreiNum4Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4Hab.Name = "ucnFreiNum4Hab"
        Me.ucnFreiNum4Hab.TabIndex = 8
        Me.ucnFreiNum4Hab.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4Hab.ValueDecimal = 2
        Me.ucnFreiNum4Hab.ValueMinus = True
        '
        'ucnFreiNum3Hab
        '
        Me.ucnFreiNum3Hab.Location = New System.Drawing.Point(190, 70)
        Me.ucnFreiNum3Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3Hab.Name = "ucnFreiNum3Hab"
        Me.ucnFreiNum3Hab.TabIndex = 7
        Me.ucnFreiNum3Hab.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3Hab.ValueDecimal = 2
        Me.ucnFreiNum3Hab.ValueMinus = True
        '
        'ucnFreiNum2Hab
        '
        Me.ucnFreiNum2Hab.Location = New System.Drawing.Point(190, 40)
        Me.ucnFreiNum2Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2Hab.Name = "ucnFreiNum2Hab"
        Me.ucnFreiNum2Hab.TabIndex = 6
        Me.ucnFreiNum2Hab.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2Hab.ValueDecimal = 2
        Me.ucnFreiNum2Hab.ValueMinus = True
        '
        'ucnFreiNum1Hab
        '
        Me.ucnFreiNum1Hab.Location = New System.Drawing.Point(190, 10)
        Me.ucnFreiNum1Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1Hab.Name = "ucnFreiNum1Hab"
        Me.ucnFreiNum1Hab.TabIndex = 5
        Me.ucnFreiNum1Hab.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1Hab.ValueDecimal = 2
        Me.ucnFreiNum1Hab.ValueMinus = True
        '
        'ucdFreiDatum5Hab
        '
        Me.ucdFreiDatum5Hab.Location = New System.Drawing.Point(10, 130)
        Me.ucdFreiDatum5Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum5Hab.Name = "ucdFreiDatum5Hab"
        Me.ucdFreiDatum5Hab.TabIndex = 4
        Me.ucdFreiDatum5Hab.Value = ""
        Me.ucdFreiDatum5Hab.ValueCaption = "Freidatum5$"
        '
        'ucdFreiDatum4Hab
        '
        Me.ucdFreiDatum4Hab.Location = New System.Drawing.Point(10, 100)
        Me.ucdFreiDatum4Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum4Hab.Name = "ucdFreiDatum4Hab"
        Me.ucdFreiDatum4Hab.TabIndex = 3
        Me.ucdFreiDatum4Hab.Value = ""
        Me.ucdFreiDatum4Hab.ValueCaption = "Freidatum4$"
        '
        'ucdFreiDatum3Hab
        '
        Me.ucdFreiDatum3Hab.Location = New System.Drawing.Point(10, 70)
        Me.ucdFreiDatum3Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum3Hab.Name = "ucdFreiDatum3Hab"
        Me.ucdFreiDatum3Hab.TabIndex = 2
        Me.ucdFreiDatum3Hab.Value = ""
        Me.ucdFreiDatum3Hab.ValueCaption = "Freidatum3$"
        '
        'ucdFreiDatum2Hab
        '
        Me.ucdFreiDatum2Hab.Location = New System.Drawing.Point(10, 40)
        Me.ucdFreiDatum2Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum2Hab.Name = "ucdFreiDatum2Hab"
        Me.ucdFreiDatum2Hab.TabIndex = 1
        Me.ucdFreiDatum2Hab.Value = ""
        Me.ucdFreiDatum2Hab.ValueCaption = "Freidatum2$"
        '
        'ucdFreiDatum1Hab
        '
        Me.ucdFreiDatum1Hab.Location = New System.Drawing.Point(10, 10)
        Me.ucdFreiDatum1Hab.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum1Hab.Name = "ucdFreiDatum1Hab"
        Me.ucdFreiDatum1Hab.TabIndex = 0
        Me.ucdFreiDatum1Hab.Value = ""
        Me.ucdFreiDatum1Hab.ValueCaption = "Freidatum1$"
        '
        'ucHabCtrlHabFrei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlHabFrei"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccFreiBit5Hab As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit4Hab As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit3Hab As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit2Hab As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit1Hab As ObraBex.WfpCheckEdit
    Friend WithEvents ucnFreiNum5Hab As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum4Hab As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum3Hab As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum2Hab As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum1Hab As ObraBex.MidetorNumberEdit
    Friend WithEvents ucdFreiDatum5Hab As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum4Hab As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum3Hab As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum2Hab As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum1Hab As ObraBex.MidetorDateEdit
End Class
