<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucKleinKunde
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
        gcMain = New DevExpress.XtraEditors.GroupControl()
        uctUID_Nr = New ObraBex.ucText()
        uctTelefax = New ObraBex.ucText()
        uctTelefon = New ObraBex.ucText()
        uchNationen = New ObraBex.ucHelp()
        uctORT = New ObraBex.ucText()
        uctPLZ = New ObraBex.ucText()
        uctStrasse = New ObraBex.ucText()
        uctName = New ObraBex.ucText()
        uctVorName = New ObraBex.ucText()
        uctAnrede = New ObraBex.ucText()
        CType(gcMain, ComponentModel.ISupportInitialize).BeginInit()
        gcMain.SuspendLayout()
        SuspendLayout()
        ' 
        ' gcMain
        ' 
        gcMain.Controls.Add(uctUID_Nr)
        gcMain.Controls.Add(uctTelefax)
        gcMain.Controls.Add(uctTelefon)
        gcMain.Controls.Add(uchNationen)
        gcMain.Controls.Add(uctORT)
        gcMain.Controls.Add(uctPLZ)
        gcMain.Controls.Add(uctStrasse)
        gcMain.Controls.Add(uctName)
        gcMain.Controls.Add(uctVorName)
        gcMain.Controls.Add(uctAnrede)
        gcMain.Dock = DockStyle.Fill
        gcMain.Location = New Point(0, 0)
        gcMain.Name = "gcMain"
        gcMain.ShowCaption = False
        gcMain.Size = New Size(346, 219)
        gcMain.TabIndex = 0
        gcMain.Text = "GroupControl1"
        ' 
        ' uctUID_Nr
        ' 
        uctUID_Nr.Location = New Point(5, 190)
        uctUID_Nr.Margin = New Padding(0)
        uctUID_Nr.Name = "uctUID_Nr"
        uctUID_Nr.Size = New Size(340, 20)
        uctUID_Nr.TabIndex = 9
        uctUID_Nr.ValueCaption = "UID-Nummer$"
        uctUID_Nr.ValueMaxLenght = 50
        uctUID_Nr.ValueSizeLong = True
        ' 
        ' uctTelefax
        ' 
        uctTelefax.Location = New Point(5, 170)
        uctTelefax.Margin = New Padding(0)
        uctTelefax.Name = "uctTelefax"
        uctTelefax.Size = New Size(340, 20)
        uctTelefax.TabIndex = 8
        uctTelefax.ValueCaption = "Telefax$"
        uctTelefax.ValueMaxLenght = 30
        uctTelefax.ValueSizeLong = True
        ' 
        ' uctTelefon
        ' 
        uctTelefon.Location = New Point(5, 150)
        uctTelefon.Margin = New Padding(0)
        uctTelefon.Name = "uctTelefon"
        uctTelefon.Size = New Size(340, 20)
        uctTelefon.TabIndex = 7
        uctTelefon.ValueCaption = "Telefon$"
        uctTelefon.ValueMaxLenght = 30
        uctTelefon.ValueSizeLong = True
        ' 
        ' uchNationen
        ' 
        uchNationen.Location = New Point(5, 110)
        uchNationen.Margin = New Padding(0)
        uchNationen.Name = "uchNationen"
        uchNationen.Size = New Size(340, 20)
        uchNationen.TabIndex = 5
        uchNationen.ValueCaption = "Nation$"
        uchNationen.ValueRequired = True
        ' 
        ' uctORT
        ' 
        uctORT.Location = New Point(5, 130)
        uctORT.Margin = New Padding(0)
        uctORT.Name = "uctORT"
        uctORT.Size = New Size(340, 20)
        uctORT.TabIndex = 6
        uctORT.ValueCaption = "ORT$"
        uctORT.ValueMaxLenght = 50
        uctORT.ValueRequired = True
        uctORT.ValueSizeLong = True
        ' 
        ' uctPLZ
        ' 
        uctPLZ.Location = New Point(5, 90)
        uctPLZ.Margin = New Padding(0)
        uctPLZ.Name = "uctPLZ"
        uctPLZ.Size = New Size(340, 20)
        uctPLZ.TabIndex = 4
        uctPLZ.ValueCaption = "PLZ$"
        uctPLZ.ValueMaxLenght = 5
        uctPLZ.ValueRequired = True
        ' 
        ' uctStrasse
        ' 
        uctStrasse.Location = New Point(5, 70)
        uctStrasse.Margin = New Padding(0)
        uctStrasse.Name = "uctStrasse"
        uctStrasse.Size = New Size(340, 20)
        uctStrasse.TabIndex = 3
        uctStrasse.ValueCaption = "Strasse$"
        uctStrasse.ValueMaxLenght = 50
        uctStrasse.ValueSizeLong = True
        ' 
        ' uctName
        ' 
        uctName.Location = New Point(5, 50)
        uctName.Margin = New Padding(0)
        uctName.Name = "uctName"
        uctName.Size = New Size(340, 20)
        uctName.TabIndex = 2
        uctName.ValueCaption = "Name$"
        uctName.ValueMaxLenght = 50
        uctName.ValueRequired = True
        uctName.ValueSizeLong = True
        ' 
        ' uctVorName
        ' 
        uctVorName.Location = New Point(5, 30)
        uctVorName.Margin = New Padding(0)
        uctVorName.Name = "uctVorName"
        uctVorName.Size = New Size(340, 20)
        uctVorName.TabIndex = 1
        uctVorName.ValueCaption = "Vorname$"
        uctVorName.ValueMaxLenght = 50
        uctVorName.ValueSizeLong = True
        ' 
        ' uctAnrede
        ' 
        uctAnrede.Location = New Point(5, 10)
        uctAnrede.Margin = New Padding(0)
        uctAnrede.Name = "uctAnrede"
        uctAnrede.Size = New Size(340, 20)
        uctAnrede.TabIndex = 0
        uctAnrede.ValueCaption = "Anrede$"
        uctAnrede.ValueMaxLenght = 50
        uctAnrede.ValueSizeLong = True
        ' 
        ' ucKleinKunde
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(gcMain)
        Name = "ucKleinKunde"
        Size = New Size(346, 219)
        CType(gcMain, ComponentModel.ISupportInitialize).EndInit()
        gcMain.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uctUID_Nr As ObraBex.ucText
    Friend WithEvents uctTelefax As ObraBex.ucText
    Friend WithEvents uctTelefon As ObraBex.ucText
    Friend WithEvents uchNationen As ObraBex.ucHelp
    Friend WithEvents uctORT As ObraBex.ucText
    Friend WithEvents uctPLZ As ObraBex.ucText
    Friend WithEvents uctStrasse As ObraBex.ucText
    Friend WithEvents uctName As ObraBex.ucText
    Friend WithEvents uctVorName As ObraBex.ucText
    Friend WithEvents uctAnrede As ObraBex.ucText
End Class
