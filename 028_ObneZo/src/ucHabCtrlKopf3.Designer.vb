<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlKopf3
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
        Me.ucdDatumAbgeschl = New ObraBex.MidetorDateEdit()
        Me.uctAbgeschlName = New ObraBex.MidetorTextEdit()
        Me.ucdDatum = New ObraBex.MidetorDateEdit()
        Me.ucdDatumAnderun = New ObraBex.MidetorDateEdit()
        Me.uctUserCreate = New ObraBex.MidetorTextEdit()
        Me.uctUserAnderung = New ObraBex.MidetorTextEdit()
        Me.ucdDatumFreigabe = New ObraBex.MidetorDateEdit()
        Me.ucdDatumGesperrt = New ObraBex.MidetorDateEdit()
        Me.uctFreigabeName = New ObraBex.MidetorTextEdit()
        Me.uctGesperrtName = New ObraBex.MidetorTextEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.ucdDatumAbgeschl)
        Me.gcForm.Controls.Add(Me.uctAbgeschlName)
        Me.gcForm.Controls.Add(Me.ucdDatum)
        Me.gcForm.Controls.Add(Me.ucdDatumAnderun)
        Me.gcForm.Controls.Add(Me.uctUserCreate)
        Me.gcForm.Controls.Add(Me.uctUserAnderung)
        Me.gcForm.Controls.Add(Me.ucdDatumFreigabe)
        Me.gcForm.Controls.Add(Me.ucdDatumGesperrt)
        Me.gcForm.Controls.Add(Me.uctFreigabeName)
        Me.gcForm.Controls.Add(Me.uctGesperrtName)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 3
        Me.gcForm.Text = "GroupControl1"
        '
        'ucdDatumAbgeschl
        '
        Me.ucdDatumAbgeschl.Location = New System.Drawing.Point(10, 280)
        Me.ucdDatumAbgeschl.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDatumAbgeschl.Name = "ucdDatumAbgeschl"
        Me.ucdDatumAbgeschl.TabIndex = 9
        Me.ucdDatumAbgeschl.TabStop = False
        Me.ucdDatumAbgeschl.Value = ""
        Me.ucdDatumAbgeschl.ValueCaption = "Abgeschl.-datum$"
        Me.ucdDatumAbgeschl.ValueLock = True
        '
        'uctAbgeschlName
        '
        Me.uctAbgeschlName.Location = New System.Drawing.Point(10, 250)
        Me.uctAbgeschlName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAbgeschlName.Name = "uctAbgeschlName"
        Me.uctAbgeschlName.TabIndex = 8
        Me.uctAbgeschlName.TabStop = False
        Me.uctAbgeschlName.ValueCaption = "Abgeschl. von$"
        Me.uctAbgeschlName.ValueLock = True
        Me.uctAbgeschlName.ValueMaxLenght = 10
        '
        'ucdDatum
        '
        Me.ucdDatum.Location = New System.Drawing.Point(10, 40)
        Me.ucdDatum.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDatum.Name = "ucdDatum"
        Me.ucdDatum.TabIndex = 1
        Me.ucdDatum.TabStop = False
        Me.ucdDatum.Value = ""
        Me.ucdDatum.ValueCaption = "Erstellt am$"
        Me.ucdDatum.ValueLock = True
        '
        'ucdDatumAnderun
        '
        Me.ucdDatumAnderun.Location = New System.Drawing.Point(10, 100)
        Me.ucdDatumAnderun.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDatumAnderun.Name = "ucdDatumAnderun"
        Me.ucdDatumAnderun.TabIndex = 3
        Me.ucdDatumAnderun.TabStop = False
        Me.ucdDatumAnderun.Value = ""
        Me.ucdDatumAnderun.ValueCaption = "Anderun-datum$"
        Me.ucdDatumAnderun.ValueLock = True
        '
        'uctUserCreate
        '
        Me.uctUserCreate.Location = New System.Drawing.Point(10, 10)
        Me.uctUserCreate.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUserCreate.Name = "uctUserCreate"
        Me.uctUserCreate.TabIndex = 0
        Me.uctUserCreate.TabStop = False
        Me.uctUserCreate.ValueCaption = "Erstellt von$"
        Me.uctUserCreate.ValueLock = True
        Me.uctUserCreate.ValueMaxLenght = 10
        '
        'uctUserAnderung
        '
        Me.uctUserAnderung.Location = New System.Drawing.Point(10, 70)
        Me.uctUserAnderung.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUserAnderung.Name = "uctUserAnderung"
        Me.uctUserAnderung.TabIndex = 2
        Me.uctUserAnderung.TabStop = False
        Me.uctUserAnderung.ValueCaption = "Anderung von$"
        Me.uctUserAnderung.ValueLock = True
        Me.uctUserAnderung.ValueMaxLenght = 10
        '
        'ucdDatumFreigabe
        '
        Me.ucdDatumFreigabe.Location = New System.Drawing.Point(10, 160)
        Me.ucdDatumFreigabe.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDatumFreigabe.Name = "ucdDatumFreigabe"
        Me.ucdDatumFreigabe.TabIndex = 5
        Me.ucdDatumFreigabe.TabStop = False
        Me.ucdDatumFreigabe.Value = ""
        Me.ucdDatumFreigabe.ValueCaption = "Freigabedatum$"
        Me.ucdDatumFreigabe.ValueLock = True
        '
        'ucdDatumGesperrt
        '
        Me.ucdDatumGesperrt.Location = New System.Drawing.Point(10, 220)
        Me.ucdDatumGesperrt.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDatumGesperrt.Name = "ucdDatumGesperrt"
        Me.ucdDatumGesperrt.TabIndex = 7
        Me.ucdDatumGesperrt.TabStop = False
        Me.ucdDatumGesperrt.Value = ""
        Me.ucdDatumGesperrt.ValueCaption = "Sperr-datum$"
        Me.ucdDatumGesperrt.ValueLock = True
        '
        'uctFreigabeName
        '
        Me.uctFreigabeName.Location = New System.Drawing.Point(10, 130)
        Me.uctFreigabeName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreigabeName.Name = "uctFreigabeName"
        Me.uctFreigabeName.TabIndex = 4
        Me.uctFreigabeName.TabStop = False
        Me.uctFreigabeName.ValueCaption = "Freigegeben von$"
        Me.uctFreigabeName.ValueLock = True
        Me.uctFreigabeName.ValueMaxLenght = 10
        '
        'uctGesperrtName
        '
        Me.uctGesperrtName.Location = New System.Drawing.Point(10, 190)
        Me.uctGesperrtName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGesperrtName.Name = "uctGesperrtName"
        Me.uctGesperrtName.TabIndex = 6
        Me.uctGesperrtName.TabStop = False
        Me.uctGesperrtName.ValueCaption = "Gesperrt von$"
        Me.uctGesperrtName.ValueLock = True
        Me.uctGesperrtName.ValueMaxLenght = 10
        '
        'ucHabCtrlKopf3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlKopf3"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucdDatum As ObraBex.MidetorDateEdit
    Friend WithEvents ucdDatumAnderun As ObraBex.MidetorDateEdit
    Friend WithEvents uctUserCreate As ObraBex.MidetorTextEdit
    Friend WithEvents uctUserAnderung As ObraBex.MidetorTextEdit
    Friend WithEvents ucdDatumFreigabe As ObraBex.MidetorDateEdit
    Friend WithEvents ucdDatumGesperrt As ObraBex.MidetorDateEdit
    Friend WithEvents uctFreigabeName As ObraBex.MidetorTextEdit
    Friend WithEvents uctGesperrtName As ObraBex.MidetorTextEdit
    Friend WithEvents uctAbgeschlName As ObraBex.MidetorTextEdit
    Friend WithEvents ucdDatumAbgeschl As ObraBex.MidetorDateEdit

End Class
