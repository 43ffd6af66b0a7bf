' Loads the Bahn price editor for one contract header. Run stores the id and flags in inherited
' state, loads the form strings and action menu, then calls valuedata. When not editing, it reads
' the header's unit-as-billing flag into a checkbox and refreshes the grid. IsEditing comes from
' the Close button's enabled state.
Imports DevExpress.XtraBars.Ribbon
Imports ObraBex

Partial Public Class ucVertragPreisBahn_edit
    Inherits ucBaseVertragPreis_Edit

    Private WithEvents badcPreis As DevExpress.XtraBars.BarAndDockingController

#Region "privat Variable"


#End Region
#Region "Vordergrund Laden"
    Public Overrides Sub Run(ByRef pIdVertragKopfByRef As Integer, ByVal pReadOnly As Boolean, ByVal pIstNew As Boolean, ByVal pTypKatAdr As String)
        ' The ByRef id is only read here and is never written back.
        IdVertragKopf = pIdVertragKopfByRef
        bolReadOnly = pReadOnly
        bolNew = pIstNew
        TypKatAdr = pTypKatAdr

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim obj As New CalneRio.C_FormAction(Me)
        obj.InitCustomActionMenu()

        valuedata()

        ' IsEditing reads bbiClose.Enabled, so this test sees the button state left by valuedata.
        If Not IsEditing Then
            bolChange = False

            ' Hier wird ermittelt, ob Vp als Einheit zur Verrechnung hier aufgenommen werden.(Normal NEIN, oder bei Shuttle der Bus
            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT IST_EINHEIT_ALS_VERRECH FROM VERTRAG_KOPF WHERE ID = " & IdVertragKopf)
            bolLoad = True
            ' This needs at least one VERTRAG_KOPF row for the id. bolLoad is True only during
            ' this assignment.
            bciEinhAlsVerRechE.Checked = dt.Rows(0)("IST_EINHEIT_ALS_VERRECH") = True
            bolLoad = False
            dt = Nothing

            RefreshGrid(0)

            gvPreis.BestFitColumns()

        End If
        If pIstNew Then
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        Else
            bbiWeiter.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            bbiClose.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        End If

        ' Wenn er neu ist, starten wir direkt mit einem neuen Eintrag
        If pIstNew Then
            ' PerformClick raises the Neu button's click, so a new contract starts editing at
            ' once. Otherwise buttons are enabled only when not editing.
            bbiNeu.PerformClick()
        Else
            EnableButtons(Not IsEditing)
        End If

    End Sub

    Public Overrides ReadOnly Property IsChanged As Boolean
        Get
            Return bolChange
        End Get
    End Property

    Public Overrides ReadOnly Property IsEditing As Boolean
        Get
            Return Not bbiClose.Enabled
        End Get
    End Property

#End Region


End Class
