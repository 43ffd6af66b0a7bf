' Ribbon form that keeps selection state in private fields and builds its designer controls when
' constructed.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports MidetorCommGl.BasicStrConstants
Imports MidetorCommGl.C_GetData
Imports MidetorLocCore
Imports MidetorLocCore.Inputline

Partial Public Class F_Selection
    Inherits RibbonForm

    Private strRelation As String
    Private bolOK As Boolean

    Private strComboTypFill As String

    ''' <summary>
    ''' Loaded once per form instance, before the constructor body calls InitializeComponent.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "214,1277,1278", "")
    Private bolModelSaved As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
