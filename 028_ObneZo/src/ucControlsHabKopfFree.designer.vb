<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucControlsHabKopfFree
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.gcHABKopfDef_Rel = New DevExpress.XtraEditors.GroupControl()
        Me.uchRelTable5 = New ObraBex.ucHelp()
        Me.uchRelTable4 = New ObraBex.ucHelp()
        Me.uchRelTable3 = New ObraBex.ucHelp()
        Me.uchRelTable2 = New ObraBex.ucHelp()
        Me.uchRelTable1 = New ObraBex.ucHelp()
        Me.gcHABKopfDef_Frei = New DevExpress.XtraEditors.GroupControl()
        Me.uccFreiBit5 = New ObraBex.ucCheckbox()
        Me.uccFreiBit4 = New ObraBex.ucCheckbox()
        Me.uccFreiBit3 = New ObraBex.ucCheckbox()
        Me.uccFreiBit2 = New ObraBex.ucCheckbox()
        Me.uccFreiBit1 = New ObraBex.ucCheckbox()
        Me.ucnFreiNum5 = New ObraBex.ucNumber()
        Me.ucnFreiNum4 = New ObraBex.ucNumber()
        Me.ucnFreiNum3 = New ObraBex.ucNumber()
        Me.ucnFreiNum2 = New ObraBex.ucNumber()
        Me.ucnFreiNum1 = New ObraBex.ucNumber()
        Me.uctFreiText5 = New ObraBex.ucText()
        Me.uctFreiText4 = New ObraBex.ucText()
        Me.uctFreiText3 = New ObraBex.ucText()
        Me.uctFreiText2 = New ObraBex.ucText()
        Me.uctFreiText1 = New ObraBex.ucText()
        Me.ucdFreiDatum5 = New ObraBex.ucDate()
        Me.ucdFreiDatum4 = New ObraBex.ucDate()
        Me.ucdFreiDatum3 = New ObraBex.ucDate()
        Me.ucdFreiDatum2 = New ObraBex.ucDate()
        Me.ucdFreiDatum1 = New ObraBex.ucDate()
        CType(Me.gcHABKopfDef_Rel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHABKopfDef_Rel.SuspendLayout()
        CType(Me.gcHABKopfDef_Frei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcHABKopfDef_Frei.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcHABKopfDef_Rel
        '
        Me.gcHABKopfDef_Rel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHABKopfDef_Rel.AutoSize = True
        Me.gcHABKopfDef_Rel.Controls.Add(Me.uchRelTable5)
        Me.gcHABKopfDef_Rel.Controls.Add(Me.uchRelTable4)
        Me.gcHABKopfDef_Rel.Controls.Add(Me.uchRelTable3)
        Me.gcHABKopfDef_Rel.Controls.Add(Me.uchRelTable2)
        Me.gcHABKopfDef_Rel.Controls.Add(Me.uchRelTable1)
        Me.gcHABKopfDef_Rel.Location = New System.Drawing.Point(5, 5)
        Me.gcHABKopfDef_Rel.Name = "gcHABKopfDef_Rel"
        Me.gcHABKopfDef_Rel.ShowCaption = False
        Me.gcHABKopfDef_Rel.Size = New System.Drawing.Size(716, 70)
        Me.gcHABKopfDef_Rel.TabIndex = 16
        Me.gcHABKopfDef_Rel.Text = "GroupControl1"
        '
        'uchRelTable5
        '
        Me.uchRelTable5.Location = New System.Drawing.Point(350, 25)
        Me.uchRelTable5.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable5.Name = "uchRelTable5"
        Me.uchRelTable5.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable5.TabIndex = 32
        Me.uchRelTable5.ValueCaption = "Reltable5$"
        Me.uchRelTable5.valueDataTableSQL = Nothing
        Me.uchRelTable5.ValueModel = Nothing
        '
        'uchRelTable4
        '
        Me.uchRelTable4.Location = New System.Drawing.Point(350, 5)
        Me.uchRelTable4.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable4.Name = "uchRelTable4"
        Me.uchRelTable4.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable4.TabIndex = 31
        Me.uchRelTable4.ValueCaption = "Reltable4$"
        Me.uchRelTable4.valueDataTableSQL = Nothing
        Me.uchRelTable4.ValueModel = Nothing
        '
        'uchRelTable3
        '
        Me.uchRelTable3.Location = New System.Drawing.Point(5, 45)
        Me.uchRelTable3.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable3.Name = "uchRelTable3"
        Me.uchRelTable3.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable3.TabIndex = 30
        Me.uchRelTable3.ValueCaption = "Reltable3$"
        Me.uchRelTable3.valueDataTableSQL = Nothing
        Me.uchRelTable3.ValueModel = Nothing
        '
        'uchRelTable2
        '
        Me.uchRelTable2.Location = New System.Drawing.Point(5, 25)
        Me.uchRelTable2.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable2.Name = "uchRelTable2"
        Me.uchRelTable2.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable2.TabIndex = 29
        Me.uchRelTable2.ValueCaption = "Reltable2$"
        Me.uchRelTable2.valueDataTableSQL = Nothing
        Me.uchRelTable2.ValueModel = Nothing
        '
        'uchRelTable1
        '
        Me.uchRelTable1.Location = New System.Drawing.Point(5, 5)
        Me.uchRelTable1.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRelTable1.Name = "uchRelTable1"
        Me.uchRelTable1.Size = New System.Drawing.Size(340, 20)
        Me.uchRelTable1.TabIndex = 28
        Me.uchRelTable1.ValueCaption = "Reltable1$"
        Me.uchRelTable1.valueDataTableSQL = Nothing
        Me.uchRelTable1.ValueModel = Nothing
        '
        'gcHABKopfDef_Frei
        '
        Me.gcHABKopfDef_Frei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcHABKopfDef_Frei.AutoSize = True
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uccFreiBit5)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uccFreiBit4)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uccFreiBit3)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uccFreiBit2)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uccFreiBit1)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucnFreiNum5)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucnFreiNum4)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucnFreiNum3)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucnFreiNum2)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucnFreiNum1)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uctFreiText5)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uctFreiText4)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uctFreiText3)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uctFreiText2)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.uctFreiText1)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucdFreiDatum5)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucdFreiDatum4)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucdFreiDatum3)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucdFreiDatum2)
        Me.gcHABKopfDef_Frei.Controls.Add(Me.ucdFreiDatum1)
        Me.gcHABKopfDef_Frei.Location = New System.Drawing.Point(5, 80)
        Me.gcHABKopfDef_Frei.Name = "gcHABKopfDef_Frei"
        Me.gcHABKopfDef_Frei.ShowCaption = False
        Me.gcHABKopfDef_Frei.Size = New System.Drawing.Size(716, 215)
        Me.gcHABKopfDef_Frei.TabIndex = 17
        Me.gcHABKopfDef_Frei.Text = "GroupControl1"
        '
        'uccFreiBit5
        '
        Me.uccFreiBit5.Location = New System.Drawing.Point(350, 185)
        Me.uccFreiBit5.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit5.Name = "uccFreiBit5"
        Me.uccFreiBit5.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit5.TabIndex = 52
        Me.uccFreiBit5.ValueCaption = "Freibit5$"
        Me.uccFreiBit5.ValueLongVisible = False
        '
        'uccFreiBit4
        '
        Me.uccFreiBit4.Location = New System.Drawing.Point(350, 165)
        Me.uccFreiBit4.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit4.Name = "uccFreiBit4"
        Me.uccFreiBit4.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit4.TabIndex = 51
        Me.uccFreiBit4.ValueCaption = "Freibit4$"
        Me.uccFreiBit4.ValueLongVisible = False
        '
        'uccFreiBit3
        '
        Me.uccFreiBit3.Location = New System.Drawing.Point(350, 145)
        Me.uccFreiBit3.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit3.Name = "uccFreiBit3"
        Me.uccFreiBit3.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit3.TabIndex = 50
        Me.uccFreiBit3.ValueCaption = "Freibit3$"
        Me.uccFreiBit3.ValueLongVisible = False
        '
        'uccFreiBit2
        '
        Me.uccFreiBit2.Location = New System.Drawing.Point(350, 125)
        Me.uccFreiBit2.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit2.Name = "uccFreiBit2"
        Me.uccFreiBit2.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit2.TabIndex = 49
        Me.uccFreiBit2.ValueCaption = "Freibit2$"
        Me.uccFreiBit2.ValueLongVisible = False
        '
        'uccFreiBit1
        '
        Me.uccFreiBit1.Location = New System.Drawing.Point(350, 105)
        Me.uccFreiBit1.Margin = New System.Windows.Forms.Padding(0)
        Me.uccFreiBit1.Name = "uccFreiBit1"
        Me.uccFreiBit1.Size = New System.Drawing.Size(170, 20)
        Me.uccFreiBit1.TabIndex = 48
        Me.uccFreiBit1.ValueCaption = "Freibit1$"
        Me.uccFreiBit1.ValueLongVisible = False
        '
        'ucnFreiNum5
        '
        Me.ucnFreiNum5.Location = New System.Drawing.Point(350, 85)
        Me.ucnFreiNum5.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum5.Name = "ucnFreiNum5"
        Me.ucnFreiNum5.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum5.TabIndex = 47
        Me.ucnFreiNum5.ValueCaption = "Freinum5$"
        Me.ucnFreiNum5.ValueDecimal = 2
        Me.ucnFreiNum5.ValueMinus = True
        '
        'ucnFreiNum4
        '
        Me.ucnFreiNum4.Location = New System.Drawing.Point(350, 65)
        Me.ucnFreiNum4.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum4.Name = "ucnFreiNum4"
        Me.ucnFreiNum4.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum4.TabIndex = 46
        Me.ucnFreiNum4.ValueCaption = "Freinum4$"
        Me.ucnFreiNum4.ValueDecimal = 2
        Me.ucnFreiNum4.ValueMinus = True
        '
        'ucnFreiNum3
        '
        Me.ucnFreiNum3.Location = New System.Drawing.Point(350, 45)
        Me.ucnFreiNum3.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum3.Name = "ucnFreiNum3"
        Me.ucnFreiNum3.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum3.TabIndex = 45
        Me.ucnFreiNum3.ValueCaption = "Freinum3$"
        Me.ucnFreiNum3.ValueDecimal = 2
        Me.ucnFreiNum3.ValueMinus = True
        '
        'ucnFreiNum2
        '
        Me.ucnFreiNum2.Location = New System.Drawing.Point(350, 25)
        Me.ucnFreiNum2.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum2.Name = "ucnFreiNum2"
        Me.ucnFreiNum2.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum2.TabIndex = 44
        Me.ucnFreiNum2.ValueCaption = "Freinum2$"
        Me.ucnFreiNum2.ValueDecimal = 2
        Me.ucnFreiNum2.ValueMinus = True
        '
        'ucnFreiNum1
        '
        Me.ucnFreiNum1.Location = New System.Drawing.Point(350, 5)
        Me.ucnFreiNum1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFreiNum1.Name = "ucnFreiNum1"
        Me.ucnFreiNum1.Size = New System.Drawing.Size(340, 20)
        Me.ucnFreiNum1.TabIndex = 43
        Me.ucnFreiNum1.ValueCaption = "Freinum1$"
        Me.ucnFreiNum1.ValueDecimal = 2
        Me.ucnFreiNum1.ValueMinus = True
        '
        'uctFreiText5
        '
        Me.uctFreiText5.Location = New System.Drawing.Point(5, 185)
        Me.uctFreiText5.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText5.Name = "uctFreiText5"
        Me.uctFreiText5.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText5.TabIndex = 42
        Me.uctFreiText5.ValueCaption = "Freitext5$"
        Me.uctFreiText5.ValueMaxLenght = 50
        Me.uctFreiText5.ValueSizeLong = True
        '
        'uctFreiText4
        '
        Me.uctFreiText4.Location = New System.Drawing.Point(5, 165)
        Me.uctFreiText4.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText4.Name = "uctFreiText4"
        Me.uctFreiText4.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText4.TabIndex = 41
        Me.uctFreiText4.ValueCaption = "Freitext4$"
        Me.uctFreiText4.ValueMaxLenght = 50
        Me.uctFreiText4.ValueSizeLong = True
        '
        'uctFreiText3
        '
        Me.uctFreiText3.Location = New System.Drawing.Point(5, 145)
        Me.uctFreiText3.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText3.Name = "uctFreiText3"
        Me.uctFreiText3.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText3.TabIndex = 40
        Me.uctFreiText3.ValueCaption = "Freitext3$"
        Me.uctFreiText3.ValueMaxLenght = 50
        Me.uctFreiText3.ValueSizeLong = True
        '
        'uctFreiText2
        '
        Me.uctFreiText2.Location = New System.Drawing.Point(5, 125)
        Me.uctFreiText2.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText2.Name = "uctFreiText2"
        Me.uctFreiText2.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText2.TabIndex = 39
        Me.uctFreiText2.ValueCaption = "Freitext2$"
        Me.uctFreiText2.ValueMaxLenght = 50
        Me.uctFreiText2.ValueSizeLong = True
        '
        'uctFreiText1
        '
        Me.uctFreiText1.Location = New System.Drawing.Point(5, 105)
        Me.uctFreiText1.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFreiText1.Name = "uctFreiText1"
        Me.uctFreiText1.Size = New System.Drawing.Size(340, 20)
        Me.uctFreiText1.TabIndex = 38
        Me.uctFreiText1.ValueCaption = "Freitext1$"
        Me.uctFreiText1.ValueMaxLenght = 50
        Me.uctFreiText1.ValueSizeLong = True
        '
        'ucdFreiDatum5
        '
        Me.ucdFreiDatum5.Location = New System.Drawing.Point(5, 85)
        Me.ucdFreiDatum5.Name = "ucdFreiDatum5"
        Me.ucdFreiDatum5.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum5.TabIndex = 37
        Me.ucdFreiDatum5.Value = ""
        Me.ucdFreiDatum5.ValueCaption = "Freidatum5$"
        Me.ucdFreiDatum5.ValueLongVisible = False
        '
        'ucdFreiDatum4
        '
        Me.ucdFreiDatum4.Location = New System.Drawing.Point(5, 65)
        Me.ucdFreiDatum4.Name = "ucdFreiDatum4"
        Me.ucdFreiDatum4.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum4.TabIndex = 36
        Me.ucdFreiDatum4.Value = ""
        Me.ucdFreiDatum4.ValueCaption = "Freidatum4$"
        Me.ucdFreiDatum4.ValueLongVisible = False
        '
        'ucdFreiDatum3
        '
        Me.ucdFreiDatum3.Location = New System.Drawing.Point(5, 45)
        Me.ucdFreiDatum3.Name = "ucdFreiDatum3"
        Me.ucdFreiDatum3.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum3.TabIndex = 35
        Me.ucdFreiDatum3.Value = ""
        Me.ucdFreiDatum3.ValueCaption = "Freidatum3$"
        Me.ucdFreiDatum3.ValueLongVisible = False
        '
        'ucdFreiDatum2
        '
        Me.ucdFreiDatum2.Location = New System.Drawing.Point(5, 25)
        Me.ucdFreiDatum2.Name = "ucdFreiDatum2"
        Me.ucdFreiDatum2.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum2.TabIndex = 34
        Me.ucdFreiDatum2.Value = ""
        Me.ucdFreiDatum2.ValueCaption = "Freidatum2$"
        Me.ucdFreiDatum2.ValueLongVisible = False
        '
        'ucdFreiDatum1
        '
        Me.ucdFreiDatum1.Location = New System.Drawing.Point(5, 5)
        Me.ucdFreiDatum1.Name = "ucdFreiDatum1"
        Me.ucdFreiDatum1.Size = New System.Drawing.Size(170, 20)
        Me.ucdFreiDatum1.TabIndex = 33
        Me.ucdFreiDatum1.Value = ""
        Me.ucdFreiDatum1.ValueCaption = "Freidatum1$"
        Me.ucdFreiDatum1.ValueLongVisible = False
        '
        'ucControlsHabKopfFree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcHABKopfDef_Frei)
        Me.Controls.Add(Me.gcHABKopfDef_Rel)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "ucControlsHabKopfFree"
        Me.Size = New System.Drawing.Size(726, 300)
        CType(Me.gcHABKopfDef_Rel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABKopfDef_Rel.ResumeLayout(False)
        CType(Me.gcHABKopfDef_Frei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcHABKopfDef_Frei.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gcHABKopfDef_Rel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRelTable5 As ObraBex.ucHelp
    Friend WithEvents uchRelTable4 As ObraBex.ucHelp
    Friend WithEvents uchRelTable3 As ObraBex.ucHelp
    Friend WithEvents uchRelTable2 As ObraBex.ucHelp
    Friend WithEvents uchRelTable1 As ObraBex.ucHelp
    Friend WithEvents gcHABKopfDef_Frei As DevExpress.XtraEditors.GroupControl

    Friend WithEvents uccFreiBit5 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit4 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBit1 As ObraBex.ucCheckbox
    Friend WithEvents ucnFreiNum5 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum4 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum3 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum2 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNum1 As ObraBex.ucNumber
    Friend WithEvents uctFreiText5 As ObraBex.ucText
    Friend WithEvents uctFreiText4 As ObraBex.ucText
    Friend WithEvents uctFreiText3 As ObraBex.ucText
    Friend WithEvents uctFreiText2 As ObraBex.ucText
    Friend WithEvents uctFreiText1 As ObraBex.ucText
    Friend WithEvents ucdFreiDatum5 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum4 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum3 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatum1 As ObraBex.ucDate

End Class
