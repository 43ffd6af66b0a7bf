''' <summary>
''' Declares a public class; the body shown here adds no members.
''' </summary>
Public Class ucHabCtrlLosFrei

End Class
