<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAction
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
        Me.labelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.lcDruck = New DevExpress.XtraEditors.LabelControl()
        Me.lcProbedruck = New DevExpress.XtraEditors.LabelControl()
        Me.labelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.labelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lcGenPDF = New DevExpress.XtraEditors.LabelControl()
        Me.SuspendLayout()
        '
        'labelControl5
        '
        Me.labelControl5.AllowHtmlString = True
        Me.labelControl5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labelControl5.Location = New System.Drawing.Point(15, 75)
        Me.labelControl5.Name = "labelControl5"
        Me.labelControl5.Size = New System.Drawing.Size(137, 13)
        Me.labelControl5.TabIndex = 9
        Me.labelControl5.Text = "• <href>Send Faktura to Lieferant$</href>"
        '
        'lcDruck
        '
        Me.lcDruck.AllowHtmlString = True
        Me.lcDruck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lcDruck.Location = New System.Drawing.Point(15, 20)
        Me.lcDruck.Name = "lcDruck"
        Me.lcDruck.Size = New System.Drawing.Size(41, 13)
        Me.lcDruck.TabIndex = 8
        Me.lcDruck.Text = "• <href>Druck$</href>"
        '
        'lcProbedruck
        '
        Me.lcProbedruck.AllowHtmlString = True
        Me.lcProbedruck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lcProbedruck.Location = New System.Drawing.Point(15, 5)
        Me.lcProbedruck.Name = "lcProbedruck"
        Me.lcProbedruck.Size = New System.Drawing.Size(68, 13)
        Me.lcProbedruck.TabIndex = 7
        Me.lcProbedruck.Text = "• <href>Probedruck$</href>"
        '
        'labelControl2
        '
        Me.labelControl2.AllowHtmlString = True
        Me.labelControl2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labelControl2.Location = New System.Drawing.Point(15, 55)
        Me.labelControl2.Name = "labelControl2"
        Me.labelControl2.Size = New System.Drawing.Size(101, 13)
        Me.labelControl2.TabIndex = 6
        Me.labelControl2.Text = "• <href>Journale of Kunde$</href>"
        '
        'labelControl1
        '
        Me.labelControl1.AllowHtmlString = True
        Me.labelControl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labelControl1.Location = New System.Drawing.Point(15, 95)
        Me.labelControl1.Name = "labelControl1"
        Me.labelControl1.Size = New System.Drawing.Size(143, 13)
        Me.labelControl1.TabIndex = 5
        Me.labelControl1.Text = "• <href><b>Send Faktura to Kunde$</href></b>"
        '
        'lcGenPDF
        '
        Me.lcGenPDF.AllowHtmlString = True
        Me.lcGenPDF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lcGenPDF.Location = New System.Drawing.Point(15, 35)
        Me.lcGenPDF.Name = "lcGenPDF"
        Me.lcGenPDF.Size = New System.Drawing.Size(178, 13)
        Me.lcGenPDF.TabIndex = 10
        Me.lcGenPDF.Text = "• <href>PDF erzeugen und in DB schreiben$</href>"
        '
        'ucAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lcGenPDF)
        Me.Controls.Add(Me.labelControl5)
        Me.Controls.Add(Me.lcDruck)
        Me.Controls.Add(Me.lcProbedruck)
        Me.Controls.Add(Me.labelControl2)
        Me.Controls.Add(Me.labelControl1)
        Me.Name = "ucAction"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.Size = New System.Drawing.Size(402, 156)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents labelControl5 As DevExpress.XtraEditors.LabelControl
    Private WithEvents lcDruck As DevExpress.XtraEditors.LabelControl
    Private WithEvents lcProbedruck As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents labelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents lcGenPDF As DevExpress.XtraEditors.LabelControl

End Class
