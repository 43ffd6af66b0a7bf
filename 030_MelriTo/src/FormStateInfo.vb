' Saved state of a form: the base placement, its window state and a list of saved child controls.
' Each entry in that list may be any ControlStateInfo subclass.
Imports System.Windows.Forms

<Serializable()> _
Public Class FormStateInfo
  Inherits ControlStateInfo

  Private myChildControlInfos As List(Of ControlStateInfo)
  Public Property ChildControlInfos() As List(Of ControlStateInfo)
    Set(value As List(Of ControlStateInfo))
      myChildControlInfos = value
    End Set
    Get
      Return myChildControlInfos
    End Get
  End Property
  Private myWindowState As FormWindowState
  Public Property WindowState() As FormWindowState
    Set(value As FormWindowState)
      myWindowState = value
    End Set
    Get
      Return myWindowState
    End Get
  End Property

  ''' <summary>
  ''' The child list starts empty rather than Nothing, so callers can Add to it right away.
  ''' </summary>
  Public Sub New()
    myChildControlInfos = New List(Of ControlStateInfo)()
  End Sub
End Class
