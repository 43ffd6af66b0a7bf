''' <summary>
''' Callback delegates that pass an item ID with coordinates or an action name.
''' </summary>
Public Delegate Sub DataCoordinates(pItemId As Integer, pLatitude As Decimal, pLongitude As Decimal, pSRID As Integer)

Public Delegate Sub DataAction(pItemId As Integer, pActionName As String)
