' Both public entry points hand their arguments to a four-argument Run overload, passing True from
' RunModal and False from the three-argument Run, and only RunModal returns a result.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Ribbon

Partial Public Class F_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private bolLoad As Boolean = True
    ''' <summary>
    ''' Loaded once per form instance; being ReadOnly, it cannot be reassigned afterwards.
    ''' </summary>
    Private ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "24, 214, 637, 787, 796, 797, 798, 799, 800, 801, 814, 839, 894, 1146, 1147, 2138, 2139,1419,294,4595,2172,3324,4070", "")

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Public Function RunModal(ByVal pIdVertragKopf As Integer, ByVal pReadOnly As Boolean, ByVal pTyp As String) As Boolean
        Run(pIdVertragKopf, pReadOnly, pTyp, True)
        ' The result is bolChange as it stands once Run returns.
        Return bolChange
    End Function

    Public Sub Run(ByVal pIdVertragKopf As Integer, ByVal pReadOnly As Boolean, ByVal pTyp As String)
        Run(pIdVertragKopf, pReadOnly, pTyp, False)
    End Sub
End Class
