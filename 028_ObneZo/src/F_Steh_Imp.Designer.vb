<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Steh_Imp
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
    'Die Codebearbeitung mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Steh_Imp))
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.sbCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.sbOK = New DevExpress.XtraEditors.SimpleButton()
        Me.uctNummer = New ObraBex.ucText()
        Me.rgOption = New DevExpress.XtraEditors.RadioGroup()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.rgOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcMain
        '
        Me.gcMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcMain.Controls.Add(Me.sbCancel)
        Me.gcMain.Controls.Add(Me.sbOK)
        Me.gcMain.Controls.Add(Me.uctNummer)
        Me.gcMain.Controls.Add(Me.rgOption)
        Me.gcMain.Location = New System.Drawing.Point(5, 5)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.Size = New System.Drawing.Size(663, 182)
        Me.gcMain.TabIndex = 0
        Me.gcMain.Text = "Protkol Nr."
        '
        'sbCancel
        '
        Me.sbCancel.Location = New System.Drawing.Point(400, 145)
        Me.sbCancel.Name = "sbCancel"
        Me.sbCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbCancel.TabIndex = 4
        Me.sbCancel.Text = "Abbrechen$"
        '
        'sbOK
        '
        Me.sbOK.Location = New System.Drawing.Point(315, 145)
        Me.sbOK.Name = "sbOK"
        Me.sbOK.Size = New System.Drawing.Size(75, 23)
        Me.sbOK.TabIndex = 3
        Me.sbOK.Text = "OK$"
        '
        'uctNummer
        '
        Me.uctNummer.Location = New System.Drawing.Point(485, 80)
        Me.uctNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNummer.Name = "uctNummer"
        Me.uctNummer.Size = New System.Drawing.Size(170, 20)
        Me.uctNummer.TabIndex = 1
        Me.uctNummer.ValueCaption = "Nummer$"
        Me.uctNummer.ValueLongVisible = False
        Me.uctNummer.ValueMaxLenght = 12
        Me.uctNummer.ValueRequired = True
        '
        'rgOption
        '
        Me.rgOption.Location = New System.Drawing.Point(10, 25)
        Me.rgOption.Name = "rgOption"
        Me.rgOption.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Stämme anschließen$"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Protokoll überschreiben$"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Ein Protokol mit diesem Nummer existiert bereits. Bitte geben sie einen ander" & _
        "en Nummer ein.$"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Nur neue stämme anhängen$")})
        Me.rgOption.Size = New System.Drawing.Size(470, 110)
        Me.rgOption.TabIndex = 0
        '
        'F_Steh_Imp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(673, 197)
        Me.Controls.Add(Me.gcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("F_Steh_Imp.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(497, 222)
        Me.Name = "F_Steh_Imp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "F_Steh_Imp"
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        CType(Me.rgOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rgOption As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents uctNummer As ObraBex.ucText
    Friend WithEvents sbCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sbOK As DevExpress.XtraEditors.SimpleButton
End Class
