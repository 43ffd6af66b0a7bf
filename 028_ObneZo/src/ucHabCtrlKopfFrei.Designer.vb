<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlKopfFrei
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
        Me.uccFreiBit5 = New ObraBex.WfpCheckEdit()
        Me.uccFreiBit4 = New ObraBex.WfpCheckEdit()
        Me.ucdFreiDatum1 = New ObraBex.MidetorDateEdit()
        Me.uccFreiBit3 = New ObraBex.WfpCheckEdit()
        Me.ucdFreiDatum2 = New ObraBex.MidetorDateEdit()
        Me.uccFreiBit2 = New ObraBex.WfpCheckEdit()
        Me.ucdFreiDatum3 = New ObraBex.MidetorDateEdit()
        Me.uccFreiBit1 = New ObraBex.WfpCheckEdit()
        Me.ucdFreiDatum4 = New ObraBex.MidetorDateEdit()
        Me.ucnFreiNum5 = New ObraBex.MidetorNumberEdit()
        Me.ucdFreiDatum5 = New ObraBex.MidetorDateEdit()
        Me.ucnFreiNum4 = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum1 = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum3 = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum2 = New ObraBex.MidetorNumberEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.uccFreiBit5)
        Me.gcForm.Controls.Add(Me.uccFreiBit4)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum1)
        Me.gcForm.Controls.Add(Me.uccFreiBit3)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum2)
        Me.gcForm.Controls.Add(Me.uccFreiBit2)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum3)
        Me.gcForm.Controls.Add(Me.uccFreiBit1)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum4)
        Me.gcForm.Controls.Add(Me.ucnFreiNum5)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum5)
        Me.gcForm.Controls.Add(Me.ucnFreiNum4)
        Me.gcForm.Controls.Add(Me.ucnFreiNum1)
        Me.gcForm.Controls.Add(Me.ucnFreiNum3)
        Me.gcForm.Controls.Add(Me.ucnFreiNum2)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'uccFreiBit5
        '
        Me.uccFreiBit5.Location = New System.Drawing.Point(10, 280)
        Me.uccFreiBit5.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit5.Name = "uccFreiBit5"
        Me.uccFreiBit5.TabIndex = 14
        Me.uccFreiBit5.ValueCaption = "Freibit5$"
        '
        'uccFreiBit4
        '
        Me.uccFreiBit4.Location = New System.Drawing.Point(10, 250)
        Me.uccFreiBit4.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4.Name = "uccFreiBit4"
        Me.uccFreiBit4.TabIndex = 13
        Me.uccFreiBit4.ValueCaption = "Freibit4$"
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(10, 10)
        Me.ucdFreiDatum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.TabIndex = 0
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(10, 220)
        Me.uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.TabIndex = 12
        Me.uccFreiBit3.ValueCaption = "Freibit3$"
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(10, 40)
        Me.ucdFreiDatum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.TabIndex = 1
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(10, 190)
        Me.uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.TabIndex = 11
        Me.uccFreiBit2.ValueCaption = "Freibit2$"
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(10, 70)
        Me.ucdFreiDatum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.TabIndex = 2
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.Location = New System.Drawing.Point(10, 160)
        Me.uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.TabIndex = 10
        Me.uccFreiBit1.ValueCaption = "Freibit1$"
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(10, 100)
        Me.ucdFreiDatum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.TabIndex = 3
        Me.ucdFreiDatum4.Value = ""
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(190, 130)
        Me.ucnFreiNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.TabIndex = 9
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueDecimal = CType(2, Byte)
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(10, 130)
        Me.ucdFreiDatum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.TabIndex = 4
        Me.ucdFreiDatum5.Value = ""
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(190, 100)
        Me.ucnFreiNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.TabIndex = 8
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueDecimal = CType(2, Byte)
        Me.ucnFreiNum4.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(190, 10)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.TabIndex = 5
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = CType(2, Byte)
        Me.ucnFreiNum1.ValueMinus = True
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(190, 70)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.TabIndex = 7
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = CType(2, Byte)
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(190, 40)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.TabIndex = 6
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = CType(2, Byte)
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucHabCtrlKopfFrei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlKopfFrei"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccFreiBit5 As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit4 As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit3 As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit2 As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit1 As ObraBex.WfpCheckEdit
    Friend WithEvents ucnFreiNum5 As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum4 As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum3 As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum2 As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum1 As ObraBex.MidetorNumberEdit
    Friend WithEvents ucdFreiDatum5 As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum4 As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum3 As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum2 As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum1 As ObraBex.MidetorDateEdit
End Class
