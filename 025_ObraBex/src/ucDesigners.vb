Imports System.Windows.Forms.Design

' Designer classes named by the controls' Designer attributes. Written for the build: they were missing from
' the first commit; they add nothing to the plain control designer.
Public Class ucDateDesigner
    Inherits ControlDesigner
End Class

Public Class ucTextDesigner
    Inherits ControlDesigner
End Class

Public Class ucCheckboxDesigner
    Inherits ControlDesigner
End Class

Public Class ucDateGALBEVIKDesigner
    Inherits ControlDesigner
End Class

Public Class ucTextGALBEVIKDesigner
    Inherits ControlDesigner
End Class
