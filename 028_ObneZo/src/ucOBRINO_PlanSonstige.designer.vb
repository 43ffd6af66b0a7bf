<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucOBRINO_PlanSonstige
    Inherits ucOBRINO_PlanBase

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
        gcMainPlan = New DevExpress.XtraEditors.GroupControl()
        ucGridMaterial = New ucOBRINO_GridMaterial()
        ucGridFreiText = New ucOBRINO_GridFreiText()
        gcControlsSonst2 = New DevExpress.XtraEditors.GroupControl()
        lcIst = New DevExpress.XtraEditors.LabelControl()
        lcSoll = New DevExpress.XtraEditors.LabelControl()
        ucrSonstNotice = New ObraBex.ucRTF()
        ucnSonstAufwandIst = New ObraBex.ucNumber()
        ucnSonstAufwandSoll = New ObraBex.ucNumber()
        ucnSonstFlacheIst = New ObraBex.ucNumber()
        ucnSonstFlacheSoll = New ObraBex.ucNumber()
        ucnSonstMasseIst = New ObraBex.ucNumber()
        ucnSonstMasseSoll = New ObraBex.ucNumber()
        gcControlsSonst1 = New DevExpress.XtraEditors.GroupControl()
        uchSonstMassnahme = New ObraBex.ucHelp()
        ucrSonstBemerkung = New ObraBex.ucRTF()
        xsc = New DevExpress.XtraEditors.XtraScrollableControl()
        CType(gcMainPlan, ComponentModel.ISupportInitialize).BeginInit()
        gcMainPlan.SuspendLayout()
        CType(gcControlsSonst2, ComponentModel.ISupportInitialize).BeginInit()
        gcControlsSonst2.SuspendLayout()
        CType(gcControlsSonst1, ComponentModel.ISupportInitialize).BeginInit()
        gcControlsSonst1.SuspendLayout()
        xsc.SuspendLayout()
        SuspendLayout()
        ' 
        ' gcMainPlan
        ' 
        gcMainPlan.Controls.Add(ucGridMaterial)
        gcMainPlan.Controls.Add(ucGridFreiText)
        gcMainPlan.Controls.Add(gcControlsSonst2)
        gcMainPlan.Controls.Add(gcControlsSonst1)
        gcMainPlan.Dock = DockStyle.Fill
        gcMainPlan.Location = New Point(0, 0)
        gcMainPlan.Name = "gcMainPlan"
        gcMainPlan.ShowCaption = False
        gcMainPlan.Size = New Size(820, 750)
        gcMainPlan.TabIndex = 0
        gcMainPlan.Text = "GroupControl1"
        ' 
        ' ucGridMaterial
        ' 
        ucGridMaterial.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ucGridMaterial.GridCaptionShow = True
        ucGridMaterial.Location = New Point(5, 380)
        ucGridMaterial.Name = "ucGridMaterial"
        ucGridMaterial.Size = New Size(810, 365)
        ucGridMaterial.TabIndex = 4
        ' 
        ' ucGridFreiText
        ' 
        ucGridFreiText.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucGridFreiText.Location = New Point(5, 130)
        ucGridFreiText.Name = "ucGridFreiText"
        ucGridFreiText.Size = New Size(810, 150)
        ucGridFreiText.TabIndex = 3
        ' 
        ' gcControlsSonst2
        ' 
        gcControlsSonst2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcControlsSonst2.Controls.Add(lcIst)
        gcControlsSonst2.Controls.Add(lcSoll)
        gcControlsSonst2.Controls.Add(ucrSonstNotice)
        gcControlsSonst2.Controls.Add(ucnSonstAufwandIst)
        gcControlsSonst2.Controls.Add(ucnSonstAufwandSoll)
        gcControlsSonst2.Controls.Add(ucnSonstFlacheIst)
        gcControlsSonst2.Controls.Add(ucnSonstFlacheSoll)
        gcControlsSonst2.Controls.Add(ucnSonstMasseIst)
        gcControlsSonst2.Controls.Add(ucnSonstMasseSoll)
        gcControlsSonst2.Location = New Point(5, 285)
        gcControlsSonst2.Name = "gcControlsSonst2"
        gcControlsSonst2.ShowCaption = False
        gcControlsSonst2.Size = New Size(810, 90)
        gcControlsSonst2.TabIndex = 2
        gcControlsSonst2.Text = "GroupControl1"
        ' 
        ' lcIst
        ' 
        lcIst.Location = New Point(190, 10)
        lcIst.Name = "lcIst"
        lcIst.Size = New Size(19, 13)
        lcIst.TabIndex = 12
        lcIst.Text = "Ist$"
        ' 
        ' lcSoll
        ' 
        lcSoll.Location = New Point(115, 10)
        lcSoll.Name = "lcSoll"
        lcSoll.Size = New Size(22, 13)
        lcSoll.TabIndex = 11
        lcSoll.Text = "Soll$"
        ' 
        ' ucrSonstNotice
        ' 
        ucrSonstNotice.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucrSonstNotice.Location = New Point(360, 5)
        ucrSonstNotice.Margin = New Padding(0)
        ucrSonstNotice.Name = "ucrSonstNotice"
        ucrSonstNotice.Size = New Size(444, 80)
        ucrSonstNotice.TabIndex = 6
        ucrSonstNotice.ValueCaption = "Notice$"
        ucrSonstNotice.ValueMaxLenght = 500
        ' 
        ' ucnSonstAufwandIst
        ' 
        ucnSonstAufwandIst.Location = New Point(190, 65)
        ucnSonstAufwandIst.Margin = New Padding(0)
        ucnSonstAufwandIst.Name = "ucnSonstAufwandIst"
        ucnSonstAufwandIst.Size = New Size(70, 20)
        ucnSonstAufwandIst.TabIndex = 5
        ucnSonstAufwandIst.TabStop = False
        ucnSonstAufwandIst.ValueCaption = "Aufwand Ist$"
        ucnSonstAufwandIst.ValueCaptionVisible = False
        ucnSonstAufwandIst.ValueDecimal = 2
        ucnSonstAufwandIst.ValueLock = True
        ucnSonstAufwandIst.ValueLongVisible = False
        ucnSonstAufwandIst.ValueSize = 9
        ucnSonstAufwandIst.ValueWidth = 70
        ' 
        ' ucnSonstAufwandSoll
        ' 
        ucnSonstAufwandSoll.Location = New Point(10, 65)
        ucnSonstAufwandSoll.Margin = New Padding(0)
        ucnSonstAufwandSoll.Name = "ucnSonstAufwandSoll"
        ucnSonstAufwandSoll.Size = New Size(170, 20)
        ucnSonstAufwandSoll.TabIndex = 4
        ucnSonstAufwandSoll.ValueCaption = "Aufwand Soll$"
        ucnSonstAufwandSoll.ValueDecimal = 2
        ucnSonstAufwandSoll.ValueLongVisible = False
        ucnSonstAufwandSoll.ValueSize = 9
        ' 
        ' ucnSonstFlacheIst
        ' 
        ucnSonstFlacheIst.Location = New Point(190, 45)
        ucnSonstFlacheIst.Margin = New Padding(0)
        ucnSonstFlacheIst.Name = "ucnSonstFlacheIst"
        ucnSonstFlacheIst.Size = New Size(70, 20)
        ucnSonstFlacheIst.TabIndex = 3
        ucnSonstFlacheIst.TabStop = False
        ucnSonstFlacheIst.ValueCaption = "Fläche Ist$"
        ucnSonstFlacheIst.ValueCaptionVisible = False
        ucnSonstFlacheIst.ValueDecimal = 4
        ucnSonstFlacheIst.ValueLock = True
        ucnSonstFlacheIst.ValueLongVisible = False
        ucnSonstFlacheIst.ValueSize = 8
        ucnSonstFlacheIst.ValueWidth = 70
        ' 
        ' ucnSonstFlacheSoll
        ' 
        ucnSonstFlacheSoll.Location = New Point(10, 45)
        ucnSonstFlacheSoll.Margin = New Padding(0)
        ucnSonstFlacheSoll.Name = "ucnSonstFlacheSoll"
        ucnSonstFlacheSoll.Size = New Size(170, 20)
        ucnSonstFlacheSoll.TabIndex = 2
        ucnSonstFlacheSoll.ValueCaption = "Fläche Soll$"
        ucnSonstFlacheSoll.ValueDecimal = 4
        ucnSonstFlacheSoll.ValueLongVisible = False
        ucnSonstFlacheSoll.ValueSize = 8
        ' 
        ' ucnSonstMasseIst
        ' 
        ucnSonstMasseIst.Location = New Point(190, 25)
        ucnSonstMasseIst.Margin = New Padding(0)
        ucnSonstMasseIst.Name = "ucnSonstMasseIst"
        ucnSonstMasseIst.Size = New Size(70, 20)
        ucnSonstMasseIst.TabIndex = 1
        ucnSonstMasseIst.TabStop = False
        ucnSonstMasseIst.ValueCaption = "Masse Ist$"
        ucnSonstMasseIst.ValueCaptionVisible = False
        ucnSonstMasseIst.ValueDecimal = 2
        ucnSonstMasseIst.ValueLock = True
        ucnSonstMasseIst.ValueLongVisible = False
        ucnSonstMasseIst.ValueSize = 9
        ucnSonstMasseIst.ValueWidth = 70
        ' 
        ' ucnSonstMasseSoll
        ' 
        ucnSonstMasseSoll.Location = New Point(10, 25)
        ucnSonstMasseSoll.Margin = New Padding(0)
        ucnSonstMasseSoll.Name = "ucnSonstMasseSoll"
        ucnSonstMasseSoll.Size = New Size(170, 20)
        ucnSonstMasseSoll.TabIndex = 0
        ucnSonstMasseSoll.ValueCaption = "Masse Soll$"
        ucnSonstMasseSoll.ValueDecimal = 2
        ucnSonstMasseSoll.ValueLongVisible = False
        ucnSonstMasseSoll.ValueSize = 9

        ' 
        ' gcControlsSonst1
        ' 
        gcControlsSonst1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcControlsSonst1.Controls.Add(uchSonstMassnahme)
        gcControlsSonst1.Controls.Add(ucrSonstBemerkung)
        gcControlsSonst1.Location = New Point(5, 5)
        gcControlsSonst1.Name = "gcControlsSonst1"
        gcControlsSonst1.ShowCaption = False
        gcControlsSonst1.Size = New Size(810, 120)
        gcControlsSonst1.TabIndex = 1
        gcControlsSonst1.Text = "GroupControl1"
        ' 
        ' uchSonstMassnahme
        ' 
        uchSonstMassnahme.Location = New Point(10, 10)
        uchSonstMassnahme.Margin = New Padding(0)
        uchSonstMassnahme.Name = "uchSonstMassnahme"
        uchSonstMassnahme.Size = New Size(340, 20)
        uchSonstMassnahme.TabIndex = 0
        uchSonstMassnahme.ValueCaption = "Massnahme$"
        ' 
        ' ucrSonstBemerkung
        ' 
        ucrSonstBemerkung.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucrSonstBemerkung.Location = New Point(5, 35)
        ucrSonstBemerkung.Margin = New Padding(0)
        ucrSonstBemerkung.Name = "ucrSonstBemerkung"
        ucrSonstBemerkung.Size = New Size(800, 80)
        ucrSonstBemerkung.TabIndex = 1
        ucrSonstBemerkung.ValueCaption = "Bemerkung$"
        ucrSonstBemerkung.ValueMaxLenght = 500
        ' 
        ' xsc
        ' 
        xsc.Controls.Add(gcMainPlan)
        xsc.Dock = DockStyle.Fill
        xsc.Location = New Point(0, 0)
        xsc.Name = "xsc"
        xsc.Size = New Size(820, 750)
        xsc.TabIndex = 1
        ' 
        ' ucOBRINO_PlanSonstige
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(xsc)
        Name = "ucOBRINO_PlanSonstige"
        Size = New Size(820, 750)
        CType(gcMainPlan, ComponentModel.ISupportInitialize).EndInit()
        gcMainPlan.ResumeLayout(False)
        CType(gcControlsSonst2, ComponentModel.ISupportInitialize).EndInit()
        gcControlsSonst2.ResumeLayout(False)
        gcControlsSonst2.PerformLayout()
        CType(gcControlsSonst1, ComponentModel.ISupportInitialize).EndInit()
        gcControlsSonst1.ResumeLayout(False)
        xsc.ResumeLayout(False)
        ResumeLayout(False)

    End Sub

    Friend WithEvents gcMainPlan As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcControlsSonst1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchSonstMassnahme As ObraBex.ucHelp
    Friend WithEvents ucrSonstBemerkung As ObraBex.ucRTF
    Friend WithEvents gcControlsSonst2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrSonstNotice As ObraBex.ucRTF
    Friend WithEvents ucnSonstAufwandIst As ObraBex.ucNumber
    Friend WithEvents ucnSonstAufwandSoll As ObraBex.ucNumber
    Friend WithEvents ucnSonstFlacheIst As ObraBex.ucNumber
    Friend WithEvents ucnSonstFlacheSoll As ObraBex.ucNumber
    Friend WithEvents ucnSonstMasseIst As ObraBex.ucNumber
    Friend WithEvents ucnSonstMasseSoll As ObraBex.ucNumber
    Friend WithEvents lcIst As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcSoll As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucGridMaterial As ucOBRINO_GridMaterial
    Friend WithEvents ucGridFreiText As ucOBRINO_GridFreiText
    Friend WithEvents xsc As DevExpress.XtraEditors.XtraScrollableControl

End Class
