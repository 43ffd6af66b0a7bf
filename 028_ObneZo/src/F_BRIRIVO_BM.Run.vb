' Opens the form for one record, either as an MDI window or as a modal dialog. Both entry points
' go through Run, which stores the ID and the read-only and modal flags, initialises the embedded
' controls with that ID and table, and loads data, pictures, status and reports. It then sets the
' buttons, focus, grid layout and caption before showing the form. Only the modal path tries to
' lock the record first.
Imports System.ComponentModel
Imports System.Net.Http.Headers
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraEditors
Imports LanviVo
Imports MidetorCommDxCore
Imports MidetorCommFrmCore
Imports GalleZa

Partial Public Class F_BRIRIVO_BM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "VARS"

#End Region


#Region "FUNKTION"
    ''' <summary>
    ''' Handed to the custom ribbon actions as a delegate, so they read the current ID as text.
    ''' </summary>
    Public Function GetSelectedIDs() As String
        Return ID_BereitsMeldung
    End Function

    '6'Starten Form als MDI
    Public Overloads Sub RunMDI(pID_BereitsMeldung As Integer, pReadonly As Boolean, pInEditMode As Boolean)
        Run(pID_BereitsMeldung, pReadonly, False, pInEditMode)
    End Sub
    '7'Starten Form als Modal
    Public Overloads Function RunModal(pID_BereitsMeldung As Integer, pReadonly As Boolean)
        ' ShowDialog inside Run blocks, so bolChange is read only after the dialog has closed.
        Run(pID_BereitsMeldung, pReadonly, True, False)
        Return bolChange
    End Function

    Private Sub Run(pID_BereitsMeldung As Integer, pReadonly As Boolean, pIsModal As Boolean, pInEditMode As Boolean)
        ' A new record (ID 0) is never locked; if the lock on an existing record fails, the form
        ' still opens, but read-only.
        If pIsModal AndAlso pID_BereitsMeldung > 0 Then If Not C_Lock.LockOn(NameOf(ID_BereitsMeldung), pID_BereitsMeldung) Then pReadonly = True
        bolReadonly = pReadonly
        ID_BereitsMeldung = pID_BereitsMeldung
        bolModal = pIsModal

        InitGmap()
        '2'Beim Start der from , Initialisieren
        ucLogistikStatus.Id_Kopf = ID_BereitsMeldung
        ucLogistikStatus.TableName = SoltaRo.JalveviaType.Bereitstellungsmeldung.Table

        'zert
        ucZert.Init(ID_BereitsMeldung, SoltaRo.JalveviaType.Bereitstellungsmeldung.Table)
        'Unterschriften
        ucUnterschrift.Init(ID_BereitsMeldung, SoltaRo.JalveviaType.Bereitstellungsmeldung.Table)

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        ucControlsBM.Init(ID_BereitsMeldung, False)
        ucControlsFrei.Init(ID_BereitsMeldung)
        ucEudrData.Init(ID_BereitsMeldung, SoltaRo.JalveviaType.Bereitstellungsmeldung.Table)

        Dim MyFormAction As New CalneRio.C_FormAction(Me)
        MyFormAction.InitCustomActionMenu()

        ValueData()
        RefreshData()
        RefreshBilder(0)
        RefreshStatus()
        InitReportsList()
        'Buttons freigeben
        If pInEditMode Then
            EnableButtons(False)
        Else
            EnableButtons(ID_BereitsMeldung)
        End If


        'Fokus setzen
        If ID_BereitsMeldung = 0 Then
            Me.ActiveControl = ucControlsBM.uctNummer
        Else
            rcBereitsMeldung.Focus()
        End If


        Call SetColumnTransportAufrag()

        'GridDesign laden
        If Not C_Position.LoadFormDX(Me, {gcTransport, ucEudrData.Grid}) Then
            gvTransport.BestFitColumns()
        End If

        RefreshCaption()

        MyFormAction.CustomRibbonAction("BRIRIVO_BM", AddressOf GetSelectedIDs)
        If bolModal Then
            MyBase.MinimizeBox = False
            ShowDialog()
        Else
            Show()
        End If
    End Sub

    Private Sub RefreshCaption()

        ' The caption is the ColString result, a space, then the current number value.
        Text = ColString("2178") & " " & ucControlsBM.uctNummer.Value

    End Sub


#End Region
End Class
