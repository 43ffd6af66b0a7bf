''' <summary>
''' Declares an empty public class that has no fields, members or behavior.
''' </summary>
Public Class F_HAB_Ctrl

End Class
