' Declares the class's private Boolean flag, view model and grid menu fields.
Option Explicit On

Partial Public Class F_A_T_TableUni

    ''' <summary>
    ''' Starts as False until some code sets it.
    ''' </summary>
    Private bolReadOnly As Boolean

    Private viewModel As T_TableItemUni_ViewModel
    Private gvMem As JalviVia.C_GridView_Menu

End Class
