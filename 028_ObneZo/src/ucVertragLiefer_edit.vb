' Declares per-instance state for this partial user control: two flags, a status value, an earlier
' interval text, the current skin, and a collection loaded by ID list when the instance is
' created.
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraTreeList.Data
Imports MidetorLocCore

Partial Public Class ucVertragLiefer_edit


#Region "Declarations"
    Private bolReadOnly As Boolean = False
    Private bolChange As Boolean = False
    Private Status As Integer
    Private oldLieferintervall As String

    Private currentSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
    ''' <summary>
    ''' ReadOnly stops this field from being reassigned, but the collection's contents can still
    ''' change.
    ''' </summary>
    Private ReadOnly ColString As Collection = C_Loc.LoadColString(0, "6,367,752,783,786,888,889,890,891,892,893,2168,2316,2317,3026", "")

#End Region

End Class
