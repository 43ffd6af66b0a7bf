<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucOBRINO_PlanPfanzung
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
        gcControlsPflanz2 = New DevExpress.XtraEditors.GroupControl()
        lcIst = New DevExpress.XtraEditors.LabelControl()
        lcSoll = New DevExpress.XtraEditors.LabelControl()
        ucrPflanzNotice = New ObraBex.ucRTF()
        ucnPflanzAufwandIst = New ObraBex.ucNumber()
        ucnPflanzAufwandSoll = New ObraBex.ucNumber()
        ucnPflanzFlacheIst = New ObraBex.ucNumber()
        ucnPflanzFlacheSoll = New ObraBex.ucNumber()
        ucnPflanzMasseIst = New ObraBex.ucNumber()
        ucnPflanzMasseSoll = New ObraBex.ucNumber()
        gcControlsPflanz1 = New DevExpress.XtraEditors.GroupControl()
        uchPflanzSchutz = New ObraBex.ucHelp()
        uchPflanzArbeitstand = New ObraBex.ucHelp()
        uchPflanzVerbiss = New ObraBex.ucHelp()
        uchPflanzVerfahren = New ObraBex.ucHelp()
        uchPflanzPflegeZustand = New ObraBex.ucHelp()
        uchPflanzZusatz1 = New ObraBex.ucHelp()
        uctPflanzQualitat = New ObraBex.ucText()
        ucrPflanzBemerkung = New ObraBex.ucRTF()
        xsc = New DevExpress.XtraEditors.XtraScrollableControl()
        CType(gcMainPlan, ComponentModel.ISupportInitialize).BeginInit()
        gcMainPlan.SuspendLayout()
        CType(gcControlsPflanz2, ComponentModel.ISupportInitialize).BeginInit()
        gcControlsPflanz2.SuspendLayout()
        CType(gcControlsPflanz1, ComponentModel.ISupportInitialize).BeginInit()
        gcControlsPflanz1.SuspendLayout()
        xsc.SuspendLayout()
        SuspendLayout()
        ' 
        ' gcMainPlan
        ' 
        gcMainPlan.Controls.Add(ucGridMaterial)
        gcMainPlan.Controls.Add(ucGridFreiText)
        gcMainPlan.Controls.Add(gcControlsPflanz2)
        gcMainPlan.Controls.Add(gcControlsPflanz1)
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
        ucGridMaterial.Location = New Point(5, 440)
        ucGridMaterial.Name = "ucGridMaterial"
        ucGridMaterial.Size = New Size(810, 305)
        ucGridMaterial.TabIndex = 4
        ' 
        ' ucGridFreiText
        ' 
        ucGridFreiText.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucGridFreiText.Location = New Point(5, 190)
        ucGridFreiText.Name = "ucGridFreiText"
        ucGridFreiText.Size = New Size(810, 150)
        ucGridFreiText.TabIndex = 3
        ' 
        ' gcControlsPflanz2
        ' 
        gcControlsPflanz2.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcControlsPflanz2.Controls.Add(lcIst)
        gcControlsPflanz2.Controls.Add(lcSoll)
        gcControlsPflanz2.Controls.Add(ucrPflanzNotice)
        gcControlsPflanz2.Controls.Add(ucnPflanzAufwandIst)
        gcControlsPflanz2.Controls.Add(ucnPflanzAufwandSoll)
        gcControlsPflanz2.Controls.Add(ucnPflanzFlacheIst)
        gcControlsPflanz2.Controls.Add(ucnPflanzFlacheSoll)
        gcControlsPflanz2.Controls.Add(ucnPflanzMasseIst)
        gcControlsPflanz2.Controls.Add(ucnPflanzMasseSoll)
        gcControlsPflanz2.Location = New Point(5, 345)
        gcControlsPflanz2.Name = "gcControlsPflanz2"
        gcControlsPflanz2.ShowCaption = False
        gcControlsPflanz2.Size = New Size(810, 90)
        gcControlsPflanz2.TabIndex = 2
        gcControlsPflanz2.Text = "GroupControl1"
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
        ' ucrPflanzNotice
        ' 
        ucrPflanzNotice.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucrPflanzNotice.Location = New Point(360, 5)
        ucrPflanzNotice.Margin = New Padding(0)
        ucrPflanzNotice.Name = "ucrPflanzNotice"
        ucrPflanzNotice.Size = New Size(444, 80)
        ucrPflanzNotice.TabIndex = 6
        ucrPflanzNotice.ValueCaption = "Notice$"
        ucrPflanzNotice.ValueMaxLenght = 500
        ' 
        ' ucnPflanzAufwandIst
        ' 
        ucnPflanzAufwandIst.Location = New Point(190, 65)
        ucnPflanzAufwandIst.Margin = New Padding(0)
        ucnPflanzAufwandIst.Name = "ucnPflanzAufwandIst"
        ucnPflanzAufwandIst.Size = New Size(70, 20)
        ucnPflanzAufwandIst.TabIndex = 5
        ucnPflanzAufwandIst.TabStop = False
        ucnPflanzAufwandIst.ValueCaption = "Aufwand Ist$"
        ucnPflanzAufwandIst.ValueCaptionVisible = False
        ucnPflanzAufwandIst.ValueDecimal = 2
        ucnPflanzAufwandIst.ValueLock = True
        ucnPflanzAufwandIst.ValueLongVisible = False
        ucnPflanzAufwandIst.ValueSize = 9
        ucnPflanzAufwandIst.ValueWidth = 70
        ' 
        ' ucnPflanzAufwandSoll
        ' 
        ucnPflanzAufwandSoll.Location = New Point(10, 65)
        ucnPflanzAufwandSoll.Margin = New Padding(0)
        ucnPflanzAufwandSoll.Name = "ucnPflanzAufwandSoll"
        ucnPflanzAufwandSoll.Size = New Size(170, 20)
        ucnPflanzAufwandSoll.TabIndex = 4
        ucnPflanzAufwandSoll.ValueCaption = "Aufwand Soll$"
        ucnPflanzAufwandSoll.ValueDecimal = 2
        ucnPflanzAufwandSoll.ValueLongVisible = False
        ucnPflanzAufwandSoll.ValueSize = 9
        ' 
        ' ucnPflanzFlacheIst
        ' 
        ucnPflanzFlacheIst.Location = New Point(190, 45)
        ucnPflanzFlacheIst.Margin = New Padding(0)
        ucnPflanzFlacheIst.Name = "ucnPflanzFlacheIst"
        ucnPflanzFlacheIst.Size = New Size(70, 20)
        ucnPflanzFlacheIst.TabIndex = 3
        ucnPflanzFlacheIst.TabStop = False
        ucnPflanzFlacheIst.ValueCaption = "Fläche Ist$"
        ucnPflanzFlacheIst.ValueCaptionVisible = False
        ucnPflanzFlacheIst.ValueDecimal = 4
        ucnPflanzFlacheIst.ValueLock = True
        ucnPflanzFlacheIst.ValueLongVisible = False
        ucnPflanzFlacheIst.ValueSize = 8
        ucnPflanzFlacheIst.ValueWidth = 70
        ' 
        ' ucnPflanzFlacheSoll
        ' 
        ucnPflanzFlacheSoll.Location = New Point(10, 45)
        ucnPflanzFlacheSoll.Margin = New Padding(0)
        ucnPflanzFlacheSoll.Name = "ucnPflanzFlacheSoll"
        ucnPflanzFlacheSoll.Size = New Size(170, 20)
        ucnPflanzFlacheSoll.TabIndex = 2
        ucnPflanzFlacheSoll.ValueCaption = "Fläche Soll$"
        ucnPflanzFlacheSoll.ValueDecimal = 4
        ucnPflanzFlacheSoll.ValueLongVisible = False
        ucnPflanzFlacheSoll.ValueSize = 8
        ' 
        ' ucnPflanzMasseIst
        ' 
        ucnPflanzMasseIst.Location = New Point(190, 25)
        ucnPflanzMasseIst.Margin = New Padding(0)
        ucnPflanzMasseIst.Name = "ucnPflanzMasseIst"
        ucnPflanzMasseIst.Size = New Size(70, 20)
        ucnPflanzMasseIst.TabIndex = 1
        ucnPflanzMasseIst.TabStop = False
        ucnPflanzMasseIst.ValueCaption = "Masse Ist$"
        ucnPflanzMasseIst.ValueCaptionVisible = False
        ucnPflanzMasseIst.ValueDecimal = 2
        ucnPflanzMasseIst.ValueLock = True
        ucnPflanzMasseIst.ValueLongVisible = False
        ucnPflanzMasseIst.ValueSize = 9
        ucnPflanzMasseIst.ValueWidth = 70
        ' 
        ' ucnPflanzMasseSoll
        ' 
        ucnPflanzMasseSoll.Location = New Point(10, 25)
        ucnPflanzMasseSoll.Margin = New Padding(0)
        ucnPflanzMasseSoll.Name = "ucnPflanzMasseSoll"
        ucnPflanzMasseSoll.Size = New Size(170, 20)
        ucnPflanzMasseSoll.TabIndex = 0
        ucnPflanzMasseSoll.ValueCaption = "Masse Soll$"
        ucnPflanzMasseSoll.ValueDecimal = 2
        ucnPflanzMasseSoll.ValueLongVisible = False
        ucnPflanzMasseSoll.ValueSize = 9

        ' 
        ' gcControlsPflanz1
        ' 
        gcControlsPflanz1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        gcControlsPflanz1.Controls.Add(uchPflanzSchutz)
        gcControlsPflanz1.Controls.Add(uchPflanzArbeitstand)
        gcControlsPflanz1.Controls.Add(uchPflanzVerbiss)
        gcControlsPflanz1.Controls.Add(uchPflanzVerfahren)
        gcControlsPflanz1.Controls.Add(uchPflanzPflegeZustand)
        gcControlsPflanz1.Controls.Add(uchPflanzZusatz1)
        gcControlsPflanz1.Controls.Add(uctPflanzQualitat)
        gcControlsPflanz1.Controls.Add(ucrPflanzBemerkung)
        gcControlsPflanz1.Location = New Point(5, 5)
        gcControlsPflanz1.Name = "gcControlsPflanz1"
        gcControlsPflanz1.ShowCaption = False
        gcControlsPflanz1.Size = New Size(810, 180)
        gcControlsPflanz1.TabIndex = 1
        gcControlsPflanz1.Text = "GroupControl1"
        ' 
        ' uchPflanzSchutz
        ' 
        uchPflanzSchutz.Location = New Point(10, 10)
        uchPflanzSchutz.Margin = New Padding(0)
        uchPflanzSchutz.Name = "uchPflanzSchutz"
        uchPflanzSchutz.Size = New Size(340, 20)
        uchPflanzSchutz.TabIndex = 0
        uchPflanzSchutz.ValueCaption = "Pflanzschutz$"
        ' 
        ' uchPflanzArbeitstand
        ' 
        uchPflanzArbeitstand.Location = New Point(360, 10)
        uchPflanzArbeitstand.Margin = New Padding(0)
        uchPflanzArbeitstand.Name = "uchPflanzArbeitstand"
        uchPflanzArbeitstand.Size = New Size(340, 20)
        uchPflanzArbeitstand.TabIndex = 1
        uchPflanzArbeitstand.ValueCaption = "Arbeitsstand$"
        ' 
        ' uchPflanzVerbiss
        ' 
        uchPflanzVerbiss.Location = New Point(10, 30)
        uchPflanzVerbiss.Margin = New Padding(0)
        uchPflanzVerbiss.Name = "uchPflanzVerbiss"
        uchPflanzVerbiss.Size = New Size(340, 20)
        uchPflanzVerbiss.TabIndex = 2
        uchPflanzVerbiss.ValueCaption = "Verbiss$"
        ' 
        ' uchPflanzVerfahren
        ' 
        uchPflanzVerfahren.Location = New Point(360, 30)
        uchPflanzVerfahren.Margin = New Padding(0)
        uchPflanzVerfahren.Name = "uchPflanzVerfahren"
        uchPflanzVerfahren.Size = New Size(340, 20)
        uchPflanzVerfahren.TabIndex = 3
        uchPflanzVerfahren.ValueCaption = "Verfahren$"
        ' 
        ' uchPflanzPflegeZustand
        ' 
        uchPflanzPflegeZustand.Location = New Point(10, 50)
        uchPflanzPflegeZustand.Margin = New Padding(0)
        uchPflanzPflegeZustand.Name = "uchPflanzPflegeZustand"
        uchPflanzPflegeZustand.Size = New Size(340, 20)
        uchPflanzPflegeZustand.TabIndex = 4
        uchPflanzPflegeZustand.ValueCaption = "Pflegezustand$"
        ' 
        ' uchPflanzZusatz1
        ' 
        uchPflanzZusatz1.Location = New Point(360, 50)
        uchPflanzZusatz1.Margin = New Padding(0)
        uchPflanzZusatz1.Name = "uchPflanzZusatz1"
        uchPflanzZusatz1.Size = New Size(340, 20)
        uchPflanzZusatz1.TabIndex = 5
        uchPflanzZusatz1.ValueCaption = "Zusatz$"
        ' 
        ' uctPflanzQualitat
        ' 
        uctPflanzQualitat.Location = New Point(10, 70)
        uctPflanzQualitat.Margin = New Padding(0)
        uctPflanzQualitat.Name = "uctPflanzQualitat"
        uctPflanzQualitat.Size = New Size(340, 20)
        uctPflanzQualitat.TabIndex = 6
        uctPflanzQualitat.ValueCaption = "Qualität$"
        ' 
        ' ucrPflanzBemerkung
        ' 
        ucrPflanzBemerkung.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ucrPflanzBemerkung.Location = New Point(5, 95)
        ucrPflanzBemerkung.Margin = New Padding(0)
        ucrPflanzBemerkung.Name = "ucrPflanzBemerkung"
        ucrPflanzBemerkung.Size = New Size(800, 80)
        ucrPflanzBemerkung.TabIndex = 7
        ucrPflanzBemerkung.ValueCaption = "Bemerkung$"
        ucrPflanzBemerkung.ValueMaxLenght = 500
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
        ' ucOBRINO_PlanPfanzung
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(xsc)
        Name = "ucOBRINO_PlanPfanzung"
        Size = New Size(820, 750)
        CType(gcMainPlan, ComponentModel.ISupportInitialize).EndInit()
        gcMainPlan.ResumeLayout(False)
        CType(gcControlsPflanz2, ComponentModel.ISupportInitialize).EndInit()
        gcControlsPflanz2.ResumeLayout(False)
        gcControlsPflanz2.PerformLayout()
        CType(gcControlsPflanz1, ComponentModel.ISupportInitialize).EndInit()
        gcControlsPflanz1.ResumeLayout(False)
        xsc.ResumeLayout(False)
        ResumeLayout(False)

    End Sub

    Friend WithEvents gcMainPlan As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcControlsPflanz1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchPflanzSchutz As ObraBex.ucHelp
    Friend WithEvents uchPflanzArbeitstand As ObraBex.ucHelp
    Friend WithEvents uchPflanzVerbiss As ObraBex.ucHelp
    Friend WithEvents uchPflanzVerfahren As ObraBex.ucHelp
    Friend WithEvents uchPflanzPflegeZustand As ObraBex.ucHelp
    Friend WithEvents uchPflanzZusatz1 As ObraBex.ucHelp
    Friend WithEvents uctPflanzQualitat As ObraBex.ucText
    Friend WithEvents ucrPflanzBemerkung As ObraBex.ucRTF
    Friend WithEvents gcControlsPflanz2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrPflanzNotice As ObraBex.ucRTF
    Friend WithEvents ucnPflanzAufwandIst As ObraBex.ucNumber
    Friend WithEvents ucnPflanzAufwandSoll As ObraBex.ucNumber
    Friend WithEvents ucnPflanzFlacheIst As ObraBex.ucNumber
    Friend WithEvents ucnPflanzFlacheSoll As ObraBex.ucNumber
    Friend WithEvents ucnPflanzMasseIst As ObraBex.ucNumber
    Friend WithEvents ucnPflanzMasseSoll As ObraBex.ucNumber
    Friend WithEvents lcIst As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcSoll As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucGridMaterial As ucOBRINO_GridMaterial
    Friend WithEvents ucGridFreiText As ucOBRINO_GridFreiText
    Friend WithEvents xsc As DevExpress.XtraEditors.XtraScrollableControl

End Class
