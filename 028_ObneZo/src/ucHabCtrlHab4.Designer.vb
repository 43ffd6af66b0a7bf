<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucHabCtrlHab4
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
        Me.uchObrinoMassnahme = New ObraBex.WfpHelpEdit()
        Me.uchErlossGruppeHab = New ObraBex.WfpHelpEdit()
        Me.uchBetriebsNrHab = New ObraBex.WfpHelpEdit()
        Me.uchKostentragerHab = New ObraBex.WfpHelpEdit()
        Me.uchProjektHab = New ObraBex.WfpHelpEdit()
        Me.uchAuftrag_Kopf = New ObraBex.WfpHelpEdit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.uchObrinoMassnahme)
        Me.gcForm.Controls.Add(Me.uchErlossGruppeHab)
        Me.gcForm.Controls.Add(Me.uchBetriebsNrHab)
        Me.gcForm.Controls.Add(Me.uchKostentragerHab)
        Me.gcForm.Controls.Add(Me.uchProjektHab)
        Me.gcForm.Controls.Add(Me.uchAuftrag_Kopf)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 0)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(370, 315)
        Me.gcForm.TabIndex = 1
        Me.gcForm.Text = "GroupControl1"
        '
        'uchObrinoMassnahme
        '
        Me.uchObrinoMassnahme.Location = New System.Drawing.Point(10, 160)
        Me.uchObrinoMassnahme.Margin = New System.Windows.Forms.Padding(0)
        Me.uchObrinoMassnahme.Name = "uchObrinoMassnahme"
        Me.uchObrinoMassnahme.TabIndex = 128
        Me.uchObrinoMassnahme.TabStop = False
        Me.uchObrinoMassnahme.ValueCaption = "Massnahme$"
        Me.uchObrinoMassnahme.ValueDataTableSQL = Nothing
        Me.uchObrinoMassnahme.ValueLock = True
        '
        'uchErlossGruppeHab
        '
        Me.uchErlossGruppeHab.Location = New System.Drawing.Point(10, 100)
        Me.uchErlossGruppeHab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchErlossGruppeHab.Name = "uchErlossGruppeHab"
        Me.uchErlossGruppeHab.TabIndex = 126
        Me.uchErlossGruppeHab.TabStop = False
        Me.uchErlossGruppeHab.ValueCaption = "Erlösgruppe$"
        Me.uchErlossGruppeHab.ValueDataTableSQL = Nothing
        Me.uchErlossGruppeHab.ValueLock = True
        '
        'uchBetriebsNrHab
        '
        Me.uchBetriebsNrHab.Location = New System.Drawing.Point(10, 130)
        Me.uchBetriebsNrHab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBetriebsNrHab.Name = "uchBetriebsNrHab"
        Me.uchBetriebsNrHab.TabIndex = 127
        Me.uchBetriebsNrHab.TabStop = False
        Me.uchBetriebsNrHab.ValueCaption = "Betriebsnummer$"
        Me.uchBetriebsNrHab.ValueDataTableSQL = Nothing
        Me.uchBetriebsNrHab.ValueLock = True
        '
        'uchKostentragerHab
        '
        Me.uchKostentragerHab.Location = New System.Drawing.Point(10, 40)
        Me.uchKostentragerHab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKostentragerHab.Name = "uchKostentragerHab"
        Me.uchKostentragerHab.TabIndex = 35
        Me.uchKostentragerHab.TabStop = False
        Me.uchKostentragerHab.ValueCaption = "Kostenträger$"
        Me.uchKostentragerHab.ValueDataTableSQL = Nothing
        Me.uchKostentragerHab.ValueLock = True
        '
        'uchProjektHab
        '
        Me.uchProjektHab.Location = New System.Drawing.Point(10, 70)
        Me.uchProjektHab.Margin = New System.Windows.Forms.Padding(0)
        Me.uchProjektHab.Name = "uchProjektHab"
        Me.uchProjektHab.TabIndex = 36
        Me.uchProjektHab.TabStop = False
        Me.uchProjektHab.ValueCaption = "Projekt$"
        Me.uchProjektHab.ValueDataTableSQL = Nothing
        Me.uchProjektHab.ValueLock = True
        '
        'uchAuftrag_Kopf
        '
        Me.uchAuftrag_Kopf.Location = New System.Drawing.Point(10, 10)
        Me.uchAuftrag_Kopf.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAuftrag_Kopf.Name = "uchAuftrag_Kopf"
        Me.uchAuftrag_Kopf.TabIndex = 34
        Me.uchAuftrag_Kopf.TabStop = False
        Me.uchAuftrag_Kopf.ValueCaption = "AuftragKopf$"
        Me.uchAuftrag_Kopf.ValueDataTableSQL = Nothing
        Me.uchAuftrag_Kopf.ValueLock = True
        '
        'ucHabCtrlHab5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcForm)
        Me.MinimumSize = New System.Drawing.Size(370, 315)
        Me.Name = "ucHabCtrlHab5"
        Me.Size = New System.Drawing.Size(370, 315)
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchKostentragerHab As ObraBex.WfpHelpEdit
    Friend WithEvents uchProjektHab As ObraBex.WfpHelpEdit
    Friend WithEvents uchAuftrag_Kopf As ObraBex.WfpHelpEdit
    Friend WithEvents uchObrinoMassnahme As ObraBex.WfpHelpEdit
    Friend WithEvents uchErlossGruppeHab As ObraBex.WfpHelpEdit
    Friend WithEvents uchBetriebsNrHab As ObraBex.WfpHelpEdit
End Class
