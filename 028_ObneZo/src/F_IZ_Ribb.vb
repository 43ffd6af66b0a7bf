' Declares the fields of a partial form class and a constructor that builds its designer-made
' controls; the field initializers, including the load of ColString, run before that constructor
' body.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.Utils.Behaviors
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports CalbeTra
Imports MidetorLocCore

Partial Public Class F_IZ_Ribb

    Private Const Leer = "<leer>"
    Private TypIZ As String
    Private cbMain As ModuleConfig = New ModuleConfig
    ''' <summary>
    ''' Filled once, when the instance is created, from C_Loc.LoadColString with a comma-separated
    ''' list of numeric keys; being ReadOnly, it cannot be replaced later.
    ''' </summary>
    Private ReadOnly ColString As Microsoft.VisualBasic.Collection = C_Loc.LoadColString(0, "6, 157, 205, 223, 311, 214, 215, 222, 225, 254, 295, 573, 567, 576" & _
                                                                   ", 857, 997, 1140, 1277, 1460, 2513, 3583,4707,432,434,331,435,2255,4800", "")
    Private ModelKod As String
    ''' <summary>
    ''' Starts as Nothing, meaning no grid hit is held yet.
    ''' </summary>
    Private downHitInfo As GridHitInfo = Nothing
    Private SpecialAnderung As Boolean

    Private SelFieldID As Integer = 0
    Private UpdFieldValue As Integer = 0
    Private bolChange As Boolean
    Private bolReadOnly As Boolean
    Private bolRun As Boolean

    ''' <summary>
    ''' InitializeComponent builds the controls, so any code that touches them must run after this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
