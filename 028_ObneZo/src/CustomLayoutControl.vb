' Turns on child scaling for LayoutControl by always returning True.
Imports DevExpress.XtraLayout
Public Class CustomLayoutControl
	Inherits LayoutControl

	Protected Overrides ReadOnly Property ScaleChildren As Boolean
		Get
			Return True
		End Get
	End Property
End Class
