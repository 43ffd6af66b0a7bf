' Design-time designer for ucRTF, built on the DevExpress control designer and adding no
' behaviour.
Imports System.ComponentModel.Design
Imports System.Windows.Forms

Public Class ucRTFDesigner : Inherits DevExpress.XtraEditors.Designer.Utils.DXControlDesigner

    Public Overrides Sub Initialize(ByVal component As System.ComponentModel.IComponent)
        MyBase.Initialize(component)
    End Sub

End Class
