' Runs a modal dialog that takes a latitude and longitude string, lets the user edit them as
' decimal values and reruns two Calculate routines whenever either value changes. Run must go
' first: it stores the arguments in form fields, loads the EPSG list and calls FillData before the
' dialog opens. The save handler validates the pair and sets bolChange, which Run reads once the
' dialog closes. Only then are the caller's strings overwritten.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports MidetorLocCore
Imports GalleZa
Imports LanreTo

Imports ObraBex.MidetorControlLibConstants

Partial Public Class F_CoordConvert
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcColDx As DevExpress.XtraBars.BarAndDockingController

#Region "Variable"

#End Region

#Region "Form Constructor"

    ''' <summary>
    ''' Returns bolChange after the dialog closes. Only when it is True are the ByRef strings
    ''' replaced, with values rebuilt through C_CoordWGS84 from the edited fields. Otherwise the
    ''' caller keeps its original strings.
    ''' </summary>
    Public Function Run(_bolReadonly As Boolean,
                        ByRef _strLatitude As String,
                        ByRef _strLongitude As String) As Boolean

        Run = False
        bolReadonly = _bolReadonly
        strLatitude = _strLatitude
        strLongitude = _strLongitude

        C_Loc.LoadFormStrings(Me, True)

        Dim CFormAction = New C_FormAction(Me)
        CFormAction.InitCustomActionMenu()

        ' Lists permitted SRIDs except 4326. The STANDART_SRID app setting sorts first (key 0
        ' against 1), then rows flagged STANDART, then LDNR order. The setting is concatenated
        ' into the SQL text.
        C_Comm.uchSQL(Me.uchEPSG, " SELECT NUMMER AS ID , NUMMER, LANG " &
                                  "FROM T_GEO_SRID " &
                                  "WHERE ISNULL(UNZULASSIG,0)=0 AND NUMMER <> 4326  " &
                                  "ORDER BY  CASE WHEN NUMMER = '" & C_AppSettings.GetAppSettings(Of Integer)("STANDART_SRID") & "' THEN 0 ELSE 1 END ,  " &
                                  "STANDART DESC, T_GEO_SRID.LDNR")


        uchEPSG.ValueFillDefault()

        FillData()
        EnableButtons()
        C_Position.LoadFormDX(Me)
        ' ShowDialog blocks until the form closes, so bolChange already holds its final value on
        ' the next line.
        Me.ShowDialog()
        Run = bolChange

        If bolChange = True Then
            Dim C = New C_CoordWGS84(Me.ucnGeoPositionLat.Value, Me.ucnGeoPositionLng.Value)
            _strLatitude = C.Latitude
            _strLongitude = C.Longitude
        End If

        Return Run

    End Function

#End Region

#Region "StartFunction"

    ''' <summary>
    ''' Read-only mode only disables saving. Cancel stays usable and the input fields are not locked
    ''' here.
    ''' </summary>
    Private Sub EnableButtons()
        Me.bbiSpeichern.Enabled = Not bolReadonly
    End Sub

#End Region


#Region "aOneTime"

    ''' <summary>
    ''' If the stored strings do not form a valid coordinate, the fields keep their current values.
    ''' Both calculations still run on whatever the fields hold.
    ''' </summary>
    Private Sub FillData()

        Dim C = New C_CoordWGS84(strLatitude, strLongitude)
        If C.IsValid Then
            Me.ucnGeoPositionLat.Value = C.Latitude
            Me.ucnGeoPositionLng.Value = C.Longitude
        End If
        Calculate_WGS84_DMS_Coordinate(Me.ucnGeoPositionLat.Value, Me.ucnGeoPositionLng.Value)
        Calculate_Standart_Coordinate(Me.ucnGeoPositionLat.Value, Me.ucnGeoPositionLng.Value)

    End Sub

#End Region

#Region "usercontrol"

    ''' <summary>
    ''' Checks run in order: empty latitude, empty longitude, then the IsValidWGS84 check. Any
    ''' failure shows a message and returns with the dialog still open and bolChange untouched.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        If Me.ucnGeoPositionLat.Value = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & Me.ucnGeoPositionLat.ValueCaption & "}", ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If

        If Me.ucnGeoPositionLng.Value = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & Me.ucnGeoPositionLng.ValueCaption & "}", ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If

        Dim C = New C_CoordWGS84(Me.ucnGeoPositionLat.Value, Me.ucnGeoPositionLng.Value)
        If Not C.IsValidWGS84 Then
            C_MssgBox.Meldung("FE-GM-08", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        bolChange = True
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bolChange = False
        Close()
    End Sub

#End Region

#Region "Usercontrols Helping"


    Private Sub LockGroupBoxColntrols(bolLock As Boolean, ByVal gc As GroupControl)
        LockGBRecursive(bolLock, gc.Controls)
    End Sub

    ''' <summary>
    ''' Visits child collections before the control itself, so nested containers are handled at any
    ''' depth. Types are matched by name string and ValueLock is late-bound. Other control types are
    ''' skipped, but their children are still visited.
    ''' </summary>
    Private Shared Sub LockGBRecursive(bolLock As Boolean, ByVal ctrlCol As Control.ControlCollection)
        For Each ictrl In ctrlCol

            If ictrl.Controls.count <> 0 Then LockGBRecursive(bolLock, ictrl.Controls)

            Select Case ictrl.GetType.Name
                Case "ucText",
                    "ucDate",
                    "ucHelp",
                    "ucNumber",
                    "ucCheckbox",
                    "ucRTF",
                    "ucPathChooser"

                    ictrl.ValueLock = bolLock

            End Select
        Next

    End Sub

#End Region

#Region "rgCoordinationChange"
    Private Sub rgCoordinates_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub
#End Region

    ''' <summary>
    ''' Runs on every close, whether saved or cancelled, so the layout is stored either way.
    ''' </summary>
    Private Sub F_CoordConvert_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

#Region "Last Change"

    ''' <summary>
    ''' Both fields share this handler, so editing either one recalculates from the current pair. It
    ''' also fires when FillData assigns the fields.
    ''' </summary>
    Private Sub ucnGeoWGS4_Decimal_ValueChanged() Handles ucnGeoPositionLng.ValueChanged, ucnGeoPositionLat.ValueChanged
        Calculate_WGS84_DMS_Coordinate(Me.ucnGeoPositionLat.Value, Me.ucnGeoPositionLng.Value)
        Calculate_Standart_Coordinate(Me.ucnGeoPositionLat.Value, Me.ucnGeoPositionLng.Value)
    End Sub

#End Region

End Class
