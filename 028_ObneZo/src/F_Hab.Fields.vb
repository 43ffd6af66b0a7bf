' Holds the per-instance state of the F_HAB ribbon form: helper objects, edit flags, and option
' values and localized strings that are read whenever a form instance is built. All field
' initializers run before InitializeComponent in the constructor, so each option value, database
' lookup and string collection is fixed for the life of that form. Dispose releases the designer
' component container and then hands off to the ribbon form base.
Imports DevExpress.XtraScheduler
Imports System.Math
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPdfViewer
Imports ObneZo.F_MEIN
Imports DevExpress.XtraRichEdit
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private cl_Menge As New c_HAB_UFakt
    Private cl_ColumnCaptionHab As New C_ColumnCaptionHab
    Private cl_HabDll As New WfpTimber.TimberCalculator

    Dim _IdHabKopf As Integer = 0
    Dim bolChange As Boolean = False
    Dim bolReadOnly As Boolean = False
    Dim isReadOnlyMain As Boolean = False
    Dim strfelder As String = ""
    Dim Erfassungsart_TYP As String = ""
    Dim MapType As String = ""
    Dim ID_Mantel As String = ""
    Dim Mantel_GesamntStk As Integer = 0
    Dim strHabEditMode As String = ""

    ''' <summary>
    ''' Option values are read once per form instance, so a later change to MAP_ALLOW or
    ''' HAB_NEU_AUFTRAG_KOPIE only takes effect in a newly opened form.
    ''' </summary>
    Dim bolMAP_ALLOW As Boolean = (C_Optionen.GetText("MAP_ALLOW") = "1")

    ''' <summary>
    ''' The one-row dummy table LEFT JOINed to T_KLST guarantees that Rows(0) exists even when no
    ''' row has IST_FSTUCK = 1; the ID is then null and ToString gives empty text. With several
    ''' matches, only the first returned row is used.
    ''' </summary>
    Dim IdKlstFstuck As String = C_DATA.Table("SELECT T_KLST.ID FROM (SELECT NULL AS ID) A LEFT JOIN T_KLST ON T_KLST.IST_FSTUCK = 1").Rows(0)(0).ToString
    ''' <summary>
    ''' A stored 0 falls back to 3, so 0 gives 3 and 2 gives 2. IIf evaluates both branches, so the
    ''' option is always read twice, and a value outside 0 to 255 fails the Byte conversion while
    ''' the form is being created.
    ''' </summary>
    Dim MengeRundungEinzel As Byte = IIf(C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL") = 0, 3, C_Optionen.GetNumber("HAB_MENGE_RUNDUNG_EINZEL"))

    Dim bolHAB_NEU_AUFTRAG_KOPIE As Boolean = (C_Optionen.GetNumber("HAB_NEU_AUFTRAG_KOPIE") <> 0)

    Dim bolFromRun As Boolean = True

    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, _
                                                                                "157, 214, 312, 317, 318, 319, 320, 321, 322, 324, " _
                                                                              & "431, 442, 486, 490, 494, 498," _
                                                                              & "502, 506, 510, 514, 518, " _
                                                                              & "727, 754, 910, 911, 912, 913, 914, 950," _
                                                                              & "1021, 1041, 1042, 1111, 1160, 1198, 1199, 1200, 1238, 1239, 1431, " _
                                                                              & " 1772, 1825, 1826, 1827, 2098, 2095, 2101, 2141," _
                                                                              & "1419," _
                                                                              & "2259," _
                                                                              & "2806,2807," _
                                                                              & "3518,3519," _
                                                                              & "33,34," _
                                                                              & "1877,196,197,1969,165,3586" _
                                                                              , "")

    ''' <summary>
    ''' Unlike ColString, this collection is not ReadOnly and is loaded with first argument 2
    ''' instead of 0.
    ''' </summary>
    Private ColString2 As Collection = C_Loc.LoadColString(2, "489,490,491,494,497,498,501,502,571,728, 950, 2926, 3317, 4476,4477,4478,4479,4480,4481", "")


    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer container is disposed only on an explicit Dispose call, not during
        ' finalization, and the base call runs in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
