''' <summary>
''' Signatures for pluggable handlers that receive a control and form name and return Boolean, plus
''' a grid-help-showing callback.
''' </summary>
Public Delegate Function ToolTipDelegate(ByVal Ctrl As Control, ByVal form As String) As Boolean
Public Delegate Function CustStringDelegate(ByVal Ctrl As Control, ByVal form As String) As Boolean
Public Delegate Function HelpSystemDelegate(ByVal Ctrl As Control, ByVal form As String) As Boolean
Public Delegate Sub OnGridHelpShowing(ByVal form As Form, ByVal grid As DevExpress.XtraGrid.GridControl)
