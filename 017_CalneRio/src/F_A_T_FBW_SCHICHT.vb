Partial Public Class F_A_T_FBW_SCHICHT


    Dim isReadOnly As Boolean




    Dim gvMem As JalviVia.C_GridView_Menu


    ''' <summary>
    ''' Designer controls stay Nothing until InitializeComponent runs, so use them only afterwards.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub
End Class
