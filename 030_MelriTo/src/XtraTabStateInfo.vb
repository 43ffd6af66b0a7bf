' Saved state of a DevExpress tab control: the base placement plus the orientation of the tab
' headers.
Imports DevExpress.XtraTab

<Serializable()> _
Public Class XtraTabStateInfo
  Inherits ControlStateInfo

  ''' <summary>
  ''' Stays at TabOrientation.Default until it is assigned.
  ''' </summary>
  Private myHeaderOrientation As TabOrientation = DevExpress.XtraTab.TabOrientation.Default
  Public Property HeaderOrientation() As TabOrientation
    Set(value As TabOrientation)
      myHeaderOrientation = value
    End Set
    Get
      Return myHeaderOrientation
    End Get
  End Property
End Class
