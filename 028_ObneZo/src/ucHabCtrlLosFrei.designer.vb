<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabCtrlLosFrei
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.uccFreiBit5Los = New ObraBex.WfpCheckEdit()
        Me.uccFreiBit4Los = New ObraBex.WfpCheckEdit()
        Me.uccFreiBit3Los = New ObraBex.WfpCheckEdit()
        Me.uccFreiBit2Los = New ObraBex.WfpCheckEdit()
        Me.uccFreiBit1Los = New ObraBex.WfpCheckEdit()
        Me.ucnFreiNum5Los = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum4Los = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum3Los = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum2Los = New ObraBex.MidetorNumberEdit()
        Me.ucnFreiNum1Los = New ObraBex.MidetorNumberEdit()
        Me.ucdFreiDatum5Los = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum4Los = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum3Los = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum2Los = New ObraBex.MidetorDateEdit()
        Me.ucdFreiDatum1Los = New ObraBex.MidetorDateEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.uccFreiBit5Los)
        Me.gcForm.Controls.Add(Me.uccFreiBit4Los)
        Me.gcForm.Controls.Add(Me.uccFreiBit3Los)
        Me.gcForm.Controls.Add(Me.uccFreiBit2Los)
        Me.gcForm.Controls.Add(Me.uccFreiBit1Los)
        Me.gcForm.Controls.Add(Me.ucnFreiNum5Los)
        Me.gcForm.Controls.Add(Me.ucnFreiNum4Los)
        Me.gcForm.Controls.Add(Me.ucnFreiNum3Los)
        Me.gcForm.Controls.Add(Me.ucnFreiNum2Los)
        Me.gcForm.Controls.Add(Me.ucnFreiNum1Los)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum5Los)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum4Los)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum3Los)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum2Los)
        Me.gcForm.Controls.Add(Me.ucdFreiDatum1Los)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 2
        Me.gcForm.Text = "GroupControl1"
        '
        'uccFreiBit5Los
        '
        Me.uccFreiBit5Los.Location = New System.Drawing.Point(10, 280)
        Me.uccFreiBit5Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit5Los.Name = "uccFreiBit5Los"
        Me.uccFreiBit5Los.TabIndex = 14
        Me.uccFreiBit5Los.ValueCaption = "Freibit5$"
        '
        'uccFreiBit4Los
        '
        Me.uccFreiBit4Los.Location = New System.Drawing.Point(10, 250)
        Me.uccFreiBit4Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4Los.Name = "uccFreiBit4Los"
        Me.uccFreiBit4Los.TabIndex = 13
        Me.uccFreiBit4Los.ValueCaption = "Freibit4$"
        '
        'uccFreiBit3Los
        '
        Me.uccFreiBit3Los.Location = New System.Drawing.Point(10, 220)
        Me.uccFreiBit3Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3Los.Name = "uccFreiBit3Los"
        Me.uccFreiBit3Los.TabIndex = 12
        Me.uccFreiBit3Los.ValueCaption = "Freibit3$"
        '
        'uccFreiBit2Los
        '
        Me.uccFreiBit2Los.Location = New System.Drawing.Point(10, 190)
        Me.uccFreiBit2Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2Los.Name = "uccFreiBit2Los"
        Me.uccFreiBit2Los.TabIndex = 11
        Me.uccFreiBit2Los.ValueCaption = "Freibit2$"
        '
        'uccFreiBit1Los
        '
        Me.uccFreiBit1Los.Location = New System.Drawing.Point(10, 160)
        Me.uccFreiBit1Los.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1Los.Name = "uccFreiBit1Los"
        Me.uccFreiBit1Los.TabIndex = 10
        Me.uccFreiBit1Los.ValueCaption = "Freibit1$"
        '
        'ucnFreiNum5Los
        '
        Me.ucnFreiNum5Los.Location = New System.Drawing.Point(190, 130)
        Me.ucnFreiNum5Los.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5Los.Name = "ucnFreiNum5Los"
        Me.ucnFreiNum5Los.TabIndex = 9
        Me.ucnFreiNum5Los.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5Los.ValueDecimal = CType(2, Short)
        Me.ucnFreiNum5Los.ValueMinus = True
        '
        'ucnFreiNum4Los
        '
        Me.ucnFreiNum4Los.Location = New System.Drawing.Point(190, 100)
        Me.ucnFreiNum4Los.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4Los.Name = "ucnFreiNum4Los"
        Me.ucnFreiNum4Los.TabIndex = 8
        Me.ucnFreiNum4Los.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4Los.ValueDecimal = CType(2, Short)
        Me.ucnFreiNum4Los.ValueMinus = True
        '
        'ucnFreiNum3Los
        '
        Me.ucnFreiNum3Los.Location = New System.Drawing.Point(190, 70)
        Me.ucnFreiNum3Los.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3Los.Name = "ucnFreiNum3Los"
        Me.ucnFreiNum3Los.TabIndex = 7
        Me.ucnFreiNum3Los.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3Los.ValueDecimal = CType(2, Short)
        Me.ucnFreiNum3Los.ValueMinus = True
        '
        'ucnFreiNum2Los
        '
        Me.ucnFreiNum2Los.Location = New System.Drawing.Point(190, 40)
        Me.ucnFreiNum2Los.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2Los.Name = "ucnFreiNum2Los"
        Me.ucnFreiNum2Los.TabIndex = 6
        Me.ucnFreiNum2Los.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2Los.ValueDecimal = CType(2, Short)
        Me.ucnFreiNum2Los.ValueMinus = True
        '
        'ucnFreiNum1Los
        '
        Me.ucnFreiNum1Los.Location = New System.Drawing.Point(190, 10)
        Me.ucnFreiNum1Los.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1Los.Name = "ucnFreiNum1Los"
        Me.ucnFreiNum1Los.TabIndex = 5
        Me.ucnFreiNum1Los.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1Los.ValueDecimal = CType(2, Short)
        Me.ucnFreiNum1Los.ValueMinus = True
        '
        'ucdFreiDatum5Los
        '
        Me.ucdFreiDatum5Los.Location = New System.Drawing.Point(10, 130)
        Me.ucdFreiDatum5Los.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum5Los.Name = "ucdFreiDatum5Los"
        Me.ucdFreiDatum5Los.TabIndex = 4
        Me.ucdFreiDatum5Los.Value = ""
        Me.ucdFreiDatum5Los.ValueCaption = "Freidatum5$"
        '
        'ucdFreiDatum4Los
        '
        Me.ucdFreiDatum4Los.Location = New System.Drawing.Point(10, 100)
        Me.ucdFreiDatum4Los.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum4Los.Name = "ucdFreiDatum4Los"
        Me.ucdFreiDatum4Los.TabIndex = 3
        Me.ucdFreiDatum4Los.Value = ""
        Me.ucdFreiDatum4Los.ValueCaption = "Freidatum4$"
        '
        'ucdFreiDatum3Los
        '
        Me.ucdFreiDatum3Los.Location = New System.Drawing.Point(10, 70)
        Me.ucdFreiDatum3Los.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum3Los.Name = "ucdFreiDatum3Los"
        Me.ucdFreiDatum3Los.TabIndex = 2
        Me.ucdFreiDatum3Los.Value = ""
        Me.ucdFreiDatum3Los.ValueCaption = "Freidatum3$"
        '
        'ucdFreiDatum2Los
        '
        Me.ucdFreiDatum2Los.Location = New System.Drawing.Point(10, 40)
        Me.ucdFreiDatum2Los.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum2Los.Name = "ucdFreiDatum2Los"
        Me.ucdFreiDatum2Los.TabIndex = 1
        Me.ucdFreiDatum2Los.Value = ""
        Me.ucdFreiDatum2Los.ValueCaption = "Freidatum2$"
        '
        'ucdFreiDatum1Los
        '
        Me.ucdFreiDatum1Los.Location = New System.Drawing.Point(10, 10)
        Me.ucdFreiDatum1Los.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdFreiDatum1Los.Name = "ucdFreiDatum1Los"
        Me.ucdFreiDatum1Los.TabIndex = 0
        Me.ucdFreiDatum1Los.Value = ""
        Me.ucdFreiDatum1Los.ValueCaption = "Freidatum1$"
        '
        'ucHabCtrlLosFrei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlLosFrei"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdFreiDatum5Los As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum4Los As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum3Los As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum2Los As ObraBex.MidetorDateEdit
    Friend WithEvents ucdFreiDatum1Los As ObraBex.MidetorDateEdit
    Friend WithEvents ucnFreiNum5Los As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum4Los As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum3Los As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum2Los As ObraBex.MidetorNumberEdit
    Friend WithEvents ucnFreiNum1Los As ObraBex.MidetorNumberEdit
    Friend WithEvents uccFreiBit5Los As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit4Los As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit3Los As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit2Los As ObraBex.WfpCheckEdit
    Friend WithEvents uccFreiBit1Los As ObraBex.WfpCheckEdit

End Class
