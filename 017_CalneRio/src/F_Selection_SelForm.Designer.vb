<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Selection_SelForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvSelection = New System.Windows.Forms.ListView()
        Me.clm1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvSelection
        '
        Me.lvSelection.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lvSelection.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clm1, Me.ColumnHeader2})
        Me.lvSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvSelection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvSelection.FullRowSelect = True
        Me.lvSelection.GridLines = True
        Me.lvSelection.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvSelection.Location = New System.Drawing.Point(0, 0)
        Me.lvSelection.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lvSelection.MultiSelect = False
        Me.lvSelection.Name = "lvSelection"
        Me.lvSelection.Size = New System.Drawing.Size(248, 378)
        Me.lvSelection.TabIndex = 3
        Me.lvSelection.UseCompatibleStateImageBehavior = False
        Me.lvSelection.View = System.Windows.Forms.View.Details
        '
        'clm1
        '
        Me.clm1.Text = ""
        Me.clm1.Width = 208
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 0
        '
        'btnOK
        '
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(155, 378)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(0)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(93, 29)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'F_Selection_SelForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(248, 407)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lvSelection)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximumSize = New System.Drawing.Size(412, 767)
        Me.MinimumSize = New System.Drawing.Size(213, 329)
        Me.Name = "F_Selection_SelForm"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 29)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Feldauswahl"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents clm1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvSelection As ListView
    Friend WithEvents btnOK As Button
End Class
