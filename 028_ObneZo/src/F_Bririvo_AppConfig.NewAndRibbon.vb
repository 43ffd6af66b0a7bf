' Declares this partial ribbon form's fields along with its construction and disposal:
' InitializeComponent builds the controls, and Dispose releases the components container.
Imports DevExpress.XtraBars.Ribbon
Imports WfpLocCore

''' <summary>
''' Application Config
''' </summary>
Partial Public Class F_Bririvo_AppConfig
    Inherits RibbonForm

    Private ReadOnly strRelation As String = "BRIRIVO_APP_CONFIG"
    ''' <summary>
    ''' Starts True, so a newly opened form begins in the saved state.
    ''' </summary>
    Private bolSaved As Boolean = True
    ''' <summary>
    ''' Loaded once per instance from a comma-separated id list, before the constructor body runs.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0,
        "11, 2698, 4261, 4262, 4263," &
        "2804,2179,2180,2178,2697," &
        "1169,1761,5408,5409", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Checks components for Nothing before disposing it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
