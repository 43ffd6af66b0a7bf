' Entry points that configure the form for plain, BEV, help or GIS use by setting read-only, ACL
' and context fields, then delegate to the two-argument Run overload, so each field must be set
' before that call.
Option Explicit On

Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Text
Imports DevExpress.Utils.Text.Internal
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Customization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraRichEdit.Layout
Imports GMap.NET.WindowsForms
Imports Newtonsoft.Json.Serialization
Imports LanviVo
Imports ObraBex
Imports GalleZa
Imports ZenroRa
Imports LanreTo.comm
Imports LanreTo.model
Imports ObneZoGen
Imports WfpNGgen.crtl
Imports WfpNGgen.frm
Imports JaldeRio
Imports ObneZoRep
Imports ObneZoServices.wsNote
Imports System.IO.Compression

Partial Public Class F_A_T_GEMARKUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private ReadOnly Property MapControl() As GMapControl
        Get
            ' Exposes the map embedded in the ucMap user control.
            Return Me.ucMap.Map
        End Get
    End Property
    Public Overloads Function Run(ByVal pReadOnly As Boolean) As Boolean
        ' The caller's flag decides read-only here, not the T_GEMARKUNG rights check used by the
        ' other entry points.
        bolReadOnly = pReadOnly
        uchACLOrg.ValueLock = False
        ' Empty ID and address strings open the form without a preselected record.
        Return Run("", "")
    End Function

    Public Sub RunBEV(ByVal pIdBevAbfragen As Integer, ByVal pIdAdr As Integer)

        bolReadOnly = C_Rights.IsNodeReadOnly("T_GEMARKUNG")
        Me.IdAdr = CStr(pIdAdr)

        ' An ID of 0 skips the automatic switch into edit mode below.
        Dim intID As Integer = InitNewGemarkung(pIdBevAbfragen, pIdAdr)

        If Not intID = 0 Then 'nur bei neuen Datensatz oder Datensatz mit Grund BEV-Kataster

            ' Registered before Run so the edit button is clicked only once the form is visible.
            AddHandler Me.Shown, Sub(s As Object, e As EventArgs)
                                     bbiBearbeiten.PerformClick()
                                 End Sub
        End If
        Run(intID, CStr(pIdAdr))

    End Sub

    Public Overloads Function RunHelp(ByRef pIdTGemarkungByRef As String, ByVal pIdAdr As String, ByVal pFrom As String) As Boolean
        Return RunHelp(pIdTGemarkungByRef, pIdAdr, pFrom, C_SharedData.ID_ACL)
    End Function
    Public Overloads Function RunHelp(ByRef pIdTGemarkungByRef As String, ByVal pIdAdr As String, ByVal pFrom As String, ByVal pID_ACL As Integer) As Boolean
        bolReadOnly = C_Rights.IsNodeReadOnly("T_GEMARKUNG")
        bolHelp = True
        Form = pFrom
        IdAdr = pIdAdr
        ' A 0 ACL falls back to the shared ACL, e.g. 0 gives C_SharedData.ID_ACL while 5 stays 5.
        IdACL = If(pID_ACL = 0, C_SharedData.ID_ACL, pID_ACL)
        ' Help mode locks the ACL organisation, unlike Run(pReadOnly), which unlocks it.
        uchACLOrg.ValueLock = True
        RunHelp = Run(pIdTGemarkungByRef, pIdAdr)
        Return RunHelp

    End Function
    Public Overloads Function RunGis(ByRef pIdTGemarkung As String, ByVal pIdAdr As String, ByVal pIdGeoPosition As String) As Boolean
        bolReadOnly = C_Rights.IsNodeReadOnly("T_GEMARKUNG")
        ' Stored before Run so the geo position is already set when the form loads.
        IdGeoPosition = pIdGeoPosition
        RunGis = Run(pIdTGemarkung, pIdAdr)
        Return RunGis

    End Function

End Class
