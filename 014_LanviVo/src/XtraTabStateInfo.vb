' Saved tab control state: header orientation, starting at TabOrientation.Default.
Imports DevExpress.XtraTab

<Serializable()>
Public Class XtraTabStateInfo : Inherits ControlStateInfo
    Public Property HeaderOrientation() As TabOrientation = TabOrientation.Default

End Class
