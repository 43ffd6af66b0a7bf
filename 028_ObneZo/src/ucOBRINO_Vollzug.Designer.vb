<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucOBRINO_Vollzug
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
    Me.gcArbeitsAuftrag = New DevExpress.XtraEditors.GroupControl()
    Me.xtcVollzug = New DevExpress.XtraTab.XtraTabControl()
    Me.xtpPlan = New DevExpress.XtraTab.XtraTabPage()
    Me.xtpFlache = New DevExpress.XtraTab.XtraTabPage()
    Me.ucFlache = New ucOBRINO_Flache()
    Me.xtpDokumente = New DevExpress.XtraTab.XtraTabPage()
    Me.ucDokumente = New ucOBRINO_Dokumente()
    CType(Me.gcArbeitsAuftrag, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gcArbeitsAuftrag.SuspendLayout()
    CType(Me.xtcVollzug, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.xtcVollzug.SuspendLayout()
    Me.xtpFlache.SuspendLayout()
    Me.xtpDokumente.SuspendLayout()
    Me.SuspendLayout()
    '
    'gcArbeitsAuftrag
    '
    Me.gcArbeitsAuftrag.Controls.Add(Me.xtcVollzug)
    Me.gcArbeitsAuftrag.Dock = System.Windows.Forms.DockStyle.Fill
    Me.gcArbeitsAuftrag.Location = New System.Drawing.Point(0, 0)
    Me.gcArbeitsAuftrag.Name = "gcArbeitsAuftrag"
    Me.gcArbeitsAuftrag.ShowCaption = False
    Me.gcArbeitsAuftrag.Size = New System.Drawing.Size(915, 675)
    Me.gcArbeitsAuftrag.TabIndex = 0
    Me.gcArbeitsAuftrag.Text = "GroupControl1"
    '
    'xtcVollzug
    '
    Me.xtcVollzug.Dock = System.Windows.Forms.DockStyle.Fill
    Me.xtcVollzug.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[True]
    Me.xtcVollzug.Location = New System.Drawing.Point(2, 2)
    Me.xtcVollzug.Name = "xtcVollzug"
    Me.xtcVollzug.SelectedTabPage = Me.xtpPlan
    Me.xtcVollzug.Size = New System.Drawing.Size(911, 671)
    Me.xtcVollzug.TabIndex = 5
    Me.xtcVollzug.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpPlan, Me.xtpFlache, Me.xtpDokumente})
    '
    'xtpPlan
    '
    Me.xtpPlan.Name = "xtpPlan"
    Me.xtpPlan.Size = New System.Drawing.Size(909, 646)
    Me.xtpPlan.Text = "Vollzug$"
    '
    'xtpFlache
    '
    Me.xtpFlache.Controls.Add(Me.ucFlache)
    Me.xtpFlache.Name = "xtpFlache"
    Me.xtpFlache.Size = New System.Drawing.Size(909, 646)
    Me.xtpFlache.Text = "Flache$"
    '
    'ucFlache
    '
    Me.ucFlache.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ucFlache.Id_AclOrg = 0
    Me.ucFlache.Id_Kopf = 0
    Me.ucFlache.Location = New System.Drawing.Point(0, 0)
    Me.ucFlache.Name = "ucFlache"
    Me.ucFlache.ShowGEM = False
    Me.ucFlache.ShowMap = False
    Me.ucFlache.ShowWO = False
    Me.ucFlache.Size = New System.Drawing.Size(909, 646)
    Me.ucFlache.TabIndex = 0
    '
    'xtpDokumente
    '
    Me.xtpDokumente.Controls.Add(Me.ucDokumente)
    Me.xtpDokumente.Name = "xtpDokumente"
    Me.xtpDokumente.Size = New System.Drawing.Size(909, 646)
    Me.xtpDokumente.Text = "Dokumente$"
    '
    'ucDokumente
    '
    Me.ucDokumente.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ucDokumente.Location = New System.Drawing.Point(0, 0)
    Me.ucDokumente.Name = "ucDokumente"
    Me.ucDokumente.Size = New System.Drawing.Size(909, 646)
    Me.ucDokumente.TabIndex = 0
    '
    'ucOBRINO_Vollzug
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.gcArbeitsAuftrag)
    Me.Name = "ucOBRINO_Vollzug"
    Me.Size = New System.Drawing.Size(915, 675)
    CType(Me.gcArbeitsAuftrag, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gcArbeitsAuftrag.ResumeLayout(False)
    CType(Me.xtcVollzug, System.ComponentModel.ISupportInitialize).EndInit()
    Me.xtcVollzug.ResumeLayout(False)
    Me.xtpFlache.ResumeLayout(False)
    Me.xtpDokumente.ResumeLayout(False)
    Me.ResumeLayout(False)

End Sub

    Friend WithEvents gcArbeitsAuftrag As DevExpress.XtraEditors.GroupControl
    Friend WithEvents xtcVollzug As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpPlan As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpFlache As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucFlache As ucOBRINO_Flache
    Friend WithEvents xtpDokumente As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ucDokumente As ucOBRINO_Dokumente
End Class
