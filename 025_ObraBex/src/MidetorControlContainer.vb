' Hosts a single control inside a borderless panel that fills this control, so the hosted control
' takes the width set by the inherited size modes. The panel is created in the constructor and
' exposed to code but hidden from the designer's property list.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel

Public Class MidetorControlContainer
    Inherits MidetorControlBase

    Private _contentPanel As PanelControl

    <Browsable(False)>
    Public ReadOnly Property ContentPanel As PanelControl
        Get
            Return _contentPanel
        End Get
    End Property

    Public Sub New()
        InitializeContainer()
    End Sub

    Private Sub InitializeContainer()
        _contentPanel = New PanelControl With {
            .Dock = DockStyle.Fill,
            .BorderStyle = BorderStyles.NoBorder
        }
        Controls.Add(ContentPanel)
    End Sub

    ''' <summary>
    ''' Pripraví míesto pre editor. Napr. datumový editor, textedit atď.
    ''' </summary>
    Public Sub SetEditor(editor As Control)
        ' Clearing before adding keeps at most one editor in the panel; passing Nothing only
        ' empties it.
        ContentPanel.Controls.Clear()
        If editor IsNot Nothing Then
            editor.Dock = DockStyle.Fill
            ContentPanel.Controls.Add(editor)
        End If
    End Sub

End Class
