<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_LizenzFirma
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_LizenzFirma))
        Me.uctFIRMA_ORT = New ObraBex.ucText()
        Me.uctFIRMA_PLZ = New ObraBex.ucText()
        Me.uctFIRMA_STRASSE = New ObraBex.ucText()
        Me.uctFIRMA_NAME = New ObraBex.ucText()
        Me.bAbrechen = New DevExpress.XtraEditors.SimpleButton()
        Me.bOK = New DevExpress.XtraEditors.SimpleButton()
        Me.gcLizenz_Key = New DevExpress.XtraEditors.GroupControl()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        CType(Me.gcLizenz_Key, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLizenz_Key.SuspendLayout()
        Me.SuspendLayout()
        '
        'uctFIRMA_ORT
        '
        Me.uctFIRMA_ORT.Location = New System.Drawing.Point(5, 65)
        Me.uctFIRMA_ORT.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFIRMA_ORT.Name = "uctFIRMA_ORT"
        Me.uctFIRMA_ORT.Size = New System.Drawing.Size(340, 20)
        Me.uctFIRMA_ORT.TabIndex = 3
        Me.uctFIRMA_ORT.ValueCaption = "ORT$"
        Me.uctFIRMA_ORT.ValueMaxLenght = 70
        Me.uctFIRMA_ORT.ValueSizeLong = True
        '
        'uctFIRMA_PLZ
        '
        Me.uctFIRMA_PLZ.Location = New System.Drawing.Point(5, 45)
        Me.uctFIRMA_PLZ.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFIRMA_PLZ.Name = "uctFIRMA_PLZ"
        Me.uctFIRMA_PLZ.Size = New System.Drawing.Size(340, 20)
        Me.uctFIRMA_PLZ.TabIndex = 2
        Me.uctFIRMA_PLZ.ValueCaption = "PLZ$"
        Me.uctFIRMA_PLZ.ValueMaxLenght = 10
        '
        'uctFIRMA_STRASSE
        '
        Me.uctFIRMA_STRASSE.Location = New System.Drawing.Point(5, 25)
        Me.uctFIRMA_STRASSE.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFIRMA_STRASSE.Name = "uctFIRMA_STRASSE"
        Me.uctFIRMA_STRASSE.Size = New System.Drawing.Size(340, 20)
        Me.uctFIRMA_STRASSE.TabIndex = 1
        Me.uctFIRMA_STRASSE.ValueCaption = "Straße$"
        Me.uctFIRMA_STRASSE.ValueMaxLenght = 70
        Me.uctFIRMA_STRASSE.ValueSizeLong = True
        '
        'uctFIRMA_NAME
        '
        Me.uctFIRMA_NAME.Location = New System.Drawing.Point(5, 5)
        Me.uctFIRMA_NAME.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFIRMA_NAME.Name = "uctFIRMA_NAME"
        Me.uctFIRMA_NAME.Size = New System.Drawing.Size(340, 20)
        Me.uctFIRMA_NAME.TabIndex = 0
        Me.uctFIRMA_NAME.ValueCaption = "Name$"
        Me.uctFIRMA_NAME.ValueMaxLenght = 70
        Me.uctFIRMA_NAME.ValueRequired = True
        Me.uctFIRMA_NAME.ValueSizeLong = True
        '
        'bAbrechen
        '
        Me.bAbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bAbrechen.Location = New System.Drawing.Point(270, 190)
        Me.bAbrechen.Name = "bAbrechen"
        Me.bAbrechen.Size = New System.Drawing.Size(80, 25)
        Me.bAbrechen.TabIndex = 5
        Me.bAbrechen.Text = "Abbrechen$"
        '
        'bOK
        '
        Me.bOK.Location = New System.Drawing.Point(185, 190)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(80, 25)
        Me.bOK.TabIndex = 4
        Me.bOK.Text = "OK$"
        '
        'gcLizenz_Key
        '
        Me.gcLizenz_Key.Controls.Add(Me.ucrBemerkung)
        Me.gcLizenz_Key.Controls.Add(Me.uctFIRMA_STRASSE)
        Me.gcLizenz_Key.Controls.Add(Me.uctFIRMA_NAME)
        Me.gcLizenz_Key.Controls.Add(Me.uctFIRMA_PLZ)
        Me.gcLizenz_Key.Controls.Add(Me.uctFIRMA_ORT)
        Me.gcLizenz_Key.Location = New System.Drawing.Point(5, 5)
        Me.gcLizenz_Key.Name = "gcLizenz_Key"
        Me.gcLizenz_Key.ShowCaption = False
        Me.gcLizenz_Key.Size = New System.Drawing.Size(350, 175)
        Me.gcLizenz_Key.TabIndex = 6
        Me.gcLizenz_Key.Text = "GroupControl1"
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(5, 90)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(335, 80)
        Me.ucrBemerkung.TabIndex = 7
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 300
        '
        'F_LizenzFirma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bAbrechen
        Me.ClientSize = New System.Drawing.Size(360, 228)
        Me.Controls.Add(Me.gcLizenz_Key)
        Me.Controls.Add(Me.bAbrechen)
        Me.Controls.Add(Me.bOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(360, 245)
        Me.Name = "F_LizenzFirma"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lizenziert für$"
        CType(Me.gcLizenz_Key, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLizenz_Key.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents uctFIRMA_ORT As ObraBex.ucText
    Friend WithEvents uctFIRMA_PLZ As ObraBex.ucText
    Friend WithEvents uctFIRMA_STRASSE As ObraBex.ucText
    Friend WithEvents uctFIRMA_NAME As ObraBex.ucText
    Friend WithEvents bAbrechen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcLizenz_Key As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ucrBemerkung As ObraBex.ucRTF
End Class
