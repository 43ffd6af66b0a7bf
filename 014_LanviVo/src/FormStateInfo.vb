' Saved state of a form: its window state plus the saved states of its child controls.
Imports System.Collections.Generic
Imports System.Windows.Forms

<Serializable()>
Public Class FormStateInfo : Inherits ControlStateInfo

    Public Property ChildControlInfos() As List(Of ControlStateInfo) = New List(Of ControlStateInfo)()

    Public Property WindowState() As FormWindowState
End Class
