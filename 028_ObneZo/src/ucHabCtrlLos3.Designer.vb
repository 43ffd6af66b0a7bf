<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHabCtrlLos3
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
        Me.ucdDatum = New ObraBex.MidetorDateEdit()
        Me.ucdDatumAnderun = New ObraBex.MidetorDateEdit()
        Me.uctUserCreate = New ObraBex.MidetorTextEdit()
        Me.uctUserAnderung = New ObraBex.MidetorTextEdit()
        Me.ucdDatumFreigabeLos = New ObraBex.MidetorDateEdit()
        Me.ucdDatumGesperrtLos = New ObraBex.MidetorDateEdit()
        Me.uctFreigabeNameLos = New ObraBex.MidetorTextEdit()
        Me.uctGesperrtNameLos = New ObraBex.MidetorTextEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.ucdDatum)
        Me.gcForm.Controls.Add(Me.ucdDatumAnderun)
        Me.gcForm.Controls.Add(Me.uctUserCreate)
        Me.gcForm.Controls.Add(Me.uctUserAnderung)
        Me.gcForm.Controls.Add(Me.ucdDatumFreigabeLos)
        Me.gcForm.Controls.Add(Me.ucdDatumGesperrtLos)
        Me.gcForm.Controls.Add(Me.uctFreigabeNameLos)
        Me.gcForm.Controls.Add(Me.uctGesperrtNameLos)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 2
        Me.gcForm.Text = "GroupControl1"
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
        'ucdDatumFreigabeLos
        '
        Me.ucdDatumFreigabeLos.Location = New System.Drawing.Point(10, 160)
        Me.ucdDatumFreigabeLos.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDatumFreigabeLos.Name = "ucdDatumFreigabeLos"
        Me.ucdDatumFreigabeLos.TabIndex = 5
        Me.ucdDatumFreigabeLos.TabStop = False
        Me.ucdDatumFreigabeLos.Value = ""
        Me.ucdDatumFreigabeLos.ValueCaption = "Freigabedatum$"
        Me.ucdDatumFreigabeLos.ValueLock = True
        '
        'ucdDatumGesperrtLos
        '
        Me.ucdDatumGesperrtLos.Location = New System.Drawing.Point(10, 220)
        Me.ucdDatumGesperrtLos.Margin = New System.Windows.Forms.Padding(0)
        Me.ucdDatumGesperrtLos.Name = "ucdDatumGesperrtLos"
        Me.ucdDatumGesperrtLos.TabIndex = 7
        Me.ucdDatumGesperrtLos.TabStop = False
        Me.ucdDatumGesperrtLos.Value = ""
        Me.ucdDatumGesperrtLos.ValueCaption = "Sperr-datum$"
        Me.ucdDatumGesperrtLos.ValueLock = True
        '
        'uctFreigabeNameLos
        '
        Me.uctFreigabeNameLos.Location = New System.Drawing.Point(10, 130)
        Me.uctFreigabeNameLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreigabeNameLos.Name = "uctFreigabeNameLos"
        Me.uctFreigabeNameLos.TabIndex = 4
        Me.uctFreigabeNameLos.TabStop = False
        Me.uctFreigabeNameLos.ValueCaption = "Freigegeben von$"
        Me.uctFreigabeNameLos.ValueLock = True
        Me.uctFreigabeNameLos.ValueMaxLenght = 10
        '
        'uctGesperrtNameLos
        '
        Me.uctGesperrtNameLos.Location = New System.Drawing.Point(10, 190)
        Me.uctGesperrtNameLos.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGesperrtNameLos.Name = "uctGesperrtNameLos"
        Me.uctGesperrtNameLos.TabIndex = 6
        Me.uctGesperrtNameLos.TabStop = False
        Me.uctGesperrtNameLos.ValueCaption = "Gesperrt von$"
        Me.uctGesperrtNameLos.ValueLock = True
        Me.uctGesperrtNameLos.ValueMaxLenght = 10
        '
        'ucHabCtrlLos3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlLos3"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctFreigabeNameLos As ObraBex.MidetorTextEdit
    Friend WithEvents uctGesperrtNameLos As ObraBex.MidetorTextEdit
    Friend WithEvents ucdDatumFreigabeLos As ObraBex.MidetorDateEdit
    Friend WithEvents ucdDatumGesperrtLos As ObraBex.MidetorDateEdit
    Friend WithEvents ucdDatum As ObraBex.MidetorDateEdit
    Friend WithEvents ucdDatumAnderun As ObraBex.MidetorDateEdit
    Friend WithEvents uctUserCreate As ObraBex.MidetorTextEdit
    Friend WithEvents uctUserAnderung As ObraBex.MidetorTextEdit

End Class
