<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucBellerelCtrlBellerel5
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
        uchObrinoMassnahme = New ObraBex.WfpHelpEdit()
        uchErlossGruppeBellerel = New ObraBex.WfpHelpEdit()
        uchBetriebsNrBellerel = New ObraBex.WfpHelpEdit()
        uchKostentragerBellerel = New ObraBex.WfpHelpEdit()
        uchProjektBellerel = New ObraBex.WfpHelpEdit()
        uchAuftrag_Kopf = New ObraBex.WfpHelpEdit()
        CType(gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        gcForm.SuspendLayout()
        SuspendLayout()
        ' 
        ' gcForm
        ' 
        gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        gcForm.Controls.Add(uchObrinoMassnahme)
        gcForm.Controls.Add(uchErlossGruppeBellerel)
        gcForm.Controls.Add(uchBetriebsNrBellerel)
        gcForm.Controls.Add(uchKostentragerBellerel)
        gcForm.Controls.Add(uchProjektBellerel)
        gcForm.Controls.Add(uchAuftrag_Kopf)
        gcForm.Dock = DockStyle.Fill
        gcForm.Location = New System.Drawing.Point(0, 0)
        gcForm.Name = "gcForm"
        gcForm.ShowCaption = False
        gcForm.Size = New System.Drawing.Size(370, 195)
        gcForm.TabIndex = 1
        gcForm.Text = "GroupControl1"
        ' 
        ' uchObrinoMassnahme
        ' 
        uchObrinoMassnahme.Location = New System.Drawing.Point(10, 160)
        uchObrinoMassnahme.Margin = New Padding(0)
        uchObrinoMassnahme.Name = "uchObrinoMassnahme"
        uchObrinoMassnahme.TabIndex = 128
        uchObrinoMassnahme.TabStop = False
        uchObrinoMassnahme.ValueCaption = "Massnahme$"
        uchObrinoMassnahme.ValueDataTableSQL = Nothing
        uchObrinoMassnahme.ValueLock = True
        ' 
        ' uchErlossGruppeBellerel
        ' 
        uchErlossGruppeBellerel.Location = New System.Drawing.Point(10, 100)
        uchErlossGruppeBellerel.Margin = New Padding(0)
        uchErlossGruppeBellerel.Name = "uchErlossGruppeBellerel"
        uchErlossGruppeBellerel.TabIndex = 126
        uchErlossGruppeBellerel.TabStop = False
        uchErlossGruppeBellerel.ValueCaption = "Erlösgruppe$"
        uchErlossGruppeBellerel.ValueDataTableSQL = Nothing
        uchErlossGruppeBellerel.ValueLock = True
        ' 
        ' uchBetriebsNrBellerel
        ' 
        uchBetriebsNrBellerel.Location = New System.Drawing.Point(10, 130)
        uchBetriebsNrBellerel.Margin = New Padding(0)
        uchBetriebsNrBellerel.Name = "uchBetriebsNrBellerel"
        uchBetriebsNrBellerel.TabIndex = 127
        uchBetriebsNrBellerel.TabStop = False
        uchBetriebsNrBellerel.ValueCaption = "Betriebsnummer$"
        uchBetriebsNrBellerel.ValueDataTableSQL = Nothing
        uchBetriebsNrBellerel.ValueLock = True
        ' 
        ' uchKostentragerBellerel
        ' 
        uchKostentragerBellerel.Location = New System.Drawing.Point(10, 40)
        uchKostentragerBellerel.Margin = New Padding(0)
        uchKostentragerBellerel.Name = "uchKostentragerBellerel"
        uchKostentragerBellerel.TabIndex = 35
        uchKostentragerBellerel.TabStop = False
        uchKostentragerBellerel.ValueCaption = "Kostenträger$"
        uchKostentragerBellerel.ValueDataTableSQL = Nothing
        uchKostentragerBellerel.ValueLock = True
        ' 
        ' uchProjektBellerel
        ' 
        uchProjektBellerel.Location = New System.Drawing.Point(10, 70)
        uchProjektBellerel.Margin = New Padding(0)
        uchProjektBellerel.Name = "uchProjektBellerel"
        uchProjektBellerel.TabIndex = 36
        uchProjektBellerel.TabStop = False
        uchProjektBellerel.ValueCaption = "Projekt$"
        uchProjektBellerel.ValueDataTableSQL = Nothing
        uchProjektBellerel.ValueLock = True
        ' 
        ' uchAuftrag_Kopf
        ' 
        uchAuftrag_Kopf.Location = New System.Drawing.Point(10, 10)
        uchAuftrag_Kopf.Margin = New Padding(0)
        uchAuftrag_Kopf.Name = "uchAuftrag_Kopf"
        uchAuftrag_Kopf.TabIndex = 34
        uchAuftrag_Kopf.TabStop = False
        uchAuftrag_Kopf.ValueCaption = "AuftragKopf$"
        uchAuftrag_Kopf.ValueDataTableSQL = Nothing
        uchAuftrag_Kopf.ValueLock = True
        ' 
        ' ucBellerelCtrlBellerel5
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(gcForm)
        MinimumSize = New System.Drawing.Size(370, 195)
        Name = "ucBellerelCtrlBellerel5"
        Size = New System.Drawing.Size(370, 195)
        CType(gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        gcForm.ResumeLayout(False)
        ResumeLayout(False)

    End Sub

    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchKostentragerBellerel As ObraBex.WfpHelpEdit
    Friend WithEvents uchProjektBellerel As ObraBex.WfpHelpEdit
    Friend WithEvents uchAuftrag_Kopf As ObraBex.WfpHelpEdit
    Friend WithEvents uchObrinoMassnahme As ObraBex.WfpHelpEdit
    Friend WithEvents uchErlossGruppeBellerel As ObraBex.WfpHelpEdit
    Friend WithEvents uchBetriebsNrBellerel As ObraBex.WfpHelpEdit
End Class
