' Dispatches a double-clicked tree-view node, identified by its key string, to the action behind
' it. Most keys create a form, call its Run method with the read-only flag and dispose the form as
' soon as Run returns. Other keys call shared helpers or database maintenance objects instead,
' passing the main form where they need it. The Boolean result stays False except for the keys
' whose form's Run result is handed back to the caller. Keys that match no listed case but start
' with "CN" go to a generic handler.
Imports ObneZo.c_mdiRun
Imports ObneZo.FileDirs
Imports ObneZo.FileDirs.FileDirs
Imports ObneZo.MidetorG
Imports Noky = ObneZo.C_EncryptDecrypt
Imports System.Web
Imports ObneZo.MidetorC
Imports ObneZo.MidetorC.CERPmessageStruct
Imports System.Xml.Serialization
Imports System.Threading.Timer
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Security.Cryptography
Imports System.CodeDom
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.Utils.VisualEffects
Imports System.Xml.Serialization.XmlSerializer
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraPrinting
Imports System.Collections.Concurrent
Imports ObneZo.MidetorG.modErrHandler
Imports Noky2 = ObneZo.MidetorG.Noky
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports DevExpress.XtraTreeList.Nodes
Imports Microsoft.Win32
Imports myF = CalneRio.C_mdiRun
Imports JalviVia.modGeneral
Imports ObneZo.MidetorC.clsSession
Imports JalviVia
Imports DevExpress.XtraBars
Imports ValvaLia
Imports DevExpress.XtraDataProcessing
Imports DevExpress.DXperience.Demos
Imports DevExpress.CodeParser

Partial Public Class C_Main_TreeView
#Region "Treeview"

    ''' <summary>
    ''' MainForm is passed on to helpers and maintenance objects that take a parent; bolReadOnly is
    ''' forwarded to most forms, but not to every one.
    ''' </summary>
    Public Shared Function tvNode_DoubleClick(ByRef MainForm As Form, tvSelectedNode As String, bolReadOnly As Boolean) As Boolean
        ' The False default is what callers get for every key that does not assign the result,
        ' including keys that match nothing at all.
        tvNode_DoubleClick = False

        ' The first matching Case wins. A Nothing key matches none of the literals and reaches
        ' Case Else, where StartsWith throws NullReferenceException, so callers must pass a
        ' non-Nothing key.
        Select Case tvSelectedNode
            ' These seven keys share one runner and pass the key itself, so RunF_IZ receives which
            ' node was clicked.
            Case "AIZ" : Call RunF_IZ(tvSelectedNode)
            Case "HIZ" : Call RunF_IZ(tvSelectedNode)
            Case "ZIZ" : Call RunF_IZ(tvSelectedNode)
            Case "KIZ" : Call RunF_IZ(tvSelectedNode)
            Case "VIZ" : Call RunF_IZ(tvSelectedNode)
            Case "SIZ" : Call RunF_IZ(tvSelectedNode)
            Case "BIZ" : Call RunF_IZ(tvSelectedNode)
            Case "BEV_ABFRAGEN"
                ' The form is disposed right after Run returns, so Run is expected to finish all
                ' of its work before it returns.
                Dim frm As New F_BEVSchnitstelle : frm.Run(bolReadOnly) : frm.Dispose()
            Case "DBSICHERN"
                ' Maintenance work runs through a fresh C_DBmaintenance built around the main
                ' form, with no form of its own to dispose here.
                Dim Bup As New C_DBmaintenance(MainForm) : Bup.BackupDB(True)
            Case "DB_WARTUNG"
                Dim upd As New C_DBmaintenance(MainForm) : upd.UpdStatisics(True)
            Case "CALENDAR" : Call myF.RunF_Scheduler()
            Case "DOK_OFFICE" : Call RunF_DokumenteOffice(MainForm)
            Case "GEPLANTE" : Dim frm As New CalneRio.F_A_GEPLANTE_AUFGABEN : frm.Run(bolReadOnly) : frm.Dispose()
            Case "GLOB_EINSTEL" : Dim frm As New F_Einstellungen : frm.Run(bolReadOnly) : frm.Dispose()
            Case "GLOB_PFAND"

            ' Unlike the other cases, no new instance is created here; Run and Dispose are called
            ' through the F_A_Cursor name with the key as the first argument.
            Case "HAB_LOS" : F_A_Cursor.run("HAB_LOS", "") : F_A_Cursor.Dispose()
            Case "INTERNET" : Dim frm As New CalneRio.F_A_Internet : frm.Run(bolReadOnly) : frm.Dispose()
            Case "MELDUNGEN"
                Dim frm As New CalneRio.F_A_MELDUNGEN : frm.Run(bolReadOnly) : frm.Dispose()
            Case "RECHNUNG_JOURNAL" : Call RunF_RJ(bolReadOnly)
            ' Both STEHIMPAPR and STEHEXPREC go to the same helper, and the key string passed
            ' through decides the action.
            Case "STEHIMPAPR" : Call C_Steh.Winrec_Steh(MainForm, "STEHIMPAPR")
            Case "STEHEXPREC" : Call C_Steh.Winrec_Steh(MainForm, "STEHEXPREC")
            Case "STRINGS" : Dim frm As New CalneRio.F_A_STRINGS : frm.Run(bolReadOnly) : frm.Dispose()
            ' These forms get no read-only flag, so bolReadOnly has no effect for these nodes.
            Case "TERMINPLAN" : Dim frm As New F_Terminplan : frm.Run() : frm.Dispose()
            Case "TILES"
            Case "CURSORSTEUERUNG" : Dim frm As New F_A_HAB_CursorsteuerungN : frm.Run() : frm.Dispose()
            Case "FOLGEFELDER" : Dim frm As New F_A_HAB_Folgefelder : frm.Run() : frm.Dispose()
            ' This form takes the main form instead of the read-only flag.
            Case "EINGABEPLICHT" : Dim frm As New F_A_Eingabe_PlichtN : frm.Run(MainForm) : frm.Dispose()
            ' This is one of the cases whose form result becomes the return value; the same
            ' pattern appears for T_BEITRAGTYP, T_EIGENTUMSART, T_MITGLIEDSART, T_STEUERART,
            ' T_ZERT_ART and T_WEGEZUSTAND.
            Case "ZUGRIFFSRECHTE" : Dim frm As New F_ZugriffsRechteN : tvNode_DoubleClick = frm.Run(bolReadOnly) : frm.Dispose()
            Case "BRIRIVO_APP_CONFIG" : Call RunF_BRIRIVO_AppConfig()
            Case "OBRINO_APP_CONFIG" : Call RunF_OBRINO_AppConfig()
            Case "REPORT_CONVERT_EXE" : Call MidetorNGrep.C_Reports.RunReportExe()
            ' The wait cursor is shown before the form is built, and the form's Shown event is
            ' wired to a WaitCursor handler. Showing the cursor first means it is already visible
            ' while the form loads.
            Case "NEWS_CONFIG" : WaitCursor.Show(MainForm) : Dim awf As New F_NewsEdit : AddHandler awf.Shown, AddressOf WaitCursor.midetorG_Form_Shown : awf.Run(bolReadOnly) : awf.Dispose()
            Case "T_ABSCHLAG" : Dim frm As New CalneRio.F_A_T_ABSCHLAG : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_BEITRAGTYP" : Dim frm As New CalneRio.F_A_T_BEITRAGTYP : tvNode_DoubleClick = frm.Run(bolReadOnly) : frm.Dispose()
            ' This form's Run takes two extra numeric arguments, both fixed at 0 here.
            Case "T_BLZ" : Dim frm As New CalneRio.F_A_T_BLZ : frm.Run(bolReadOnly, 0, 0) : frm.Dispose()
            Case "T_EIGENTUMSART" : Dim frm As New CalneRio.F_A_T_EIGENTUMSART : tvNode_DoubleClick = frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_FWJ" : Dim frm As New CalneRio.F_A_T_FWJ : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_GEMARKUNG" : Dim frm As New CalneRio.F_A_T_GEMARKUNG : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_KLR_PROJEKT" : Dim frm As New CalneRio.F_A_T_KLR_PROJEKT : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_GESCHAEFTSFALL" : Dim frm As New CalneRio.F_A_T_GESCHAEFTSFALL : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_GR_ADRESS" : Dim frm As New CalneRio.F_A_T_GR_ADRESS : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_HOLZART" : Dim frm As New CalneRio.F_A_T_HOLZART : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_HOLZSORTE" : Dim frm As New CalneRio.F_A_T_HOLZSORTE : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_KAT_ADRESS" : Dim frm As New CalneRio.F_A_T_KAT_ADRESS : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_KAT_JOURNAL" : Dim frm As New CalneRio.F_A_T_KAT_JOURNAL : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_KAT_WPV" : Dim frm As New CalneRio.F_A_T_KAT_WPV : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_KONTO" : Dim frm As New CalneRio.F_A_T_KONTO : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_MASSNAHME" : Dim frm As New CalneRio.F_A_T_MASSNAHME : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_ME" : Dim frm As New CalneRio.F_A_T_ME : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_MITGLIEDSART" : Dim frm As New CalneRio.F_A_T_MITGLIEDSART : tvNode_DoubleClick = frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_MWST" : Dim frm As New CalneRio.F_A_T_MWST : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_NA" : Dim frm As New CalneRio.F_A_T_NA : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_STEUERART" : Dim frm As New CalneRio.F_A_T_STEUERART : tvNode_DoubleClick = frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_QUASATOR" : Dim frm As New CalneRio.F_A_T_QUASATOR : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_ZERT_ART" : Dim frm As New CalneRio.F_A_T_ZERT_ART : tvNode_DoubleClick = frm.Run(bolReadOnly) : frm.Dispose()
            Case "TSM_GKLG_WPV" : Dim frm As New CalneRio.F_A_TSM_GKLG_WPV : frm.Run(bolReadOnly) : frm.Dispose()
            Case "TSM_NAG" : Dim frm As New CalneRio.F_A_TSM_NAG : frm.Run(bolReadOnly) : frm.Dispose()
            Case "TSM_HAG_WPV" : Dim frm As New CalneRio.F_A_TSM_HAG_WPV : frm.Run(bolReadOnly) : frm.Dispose()
            Case "TSM_HSG_WPV" : Dim frm As New CalneRio.F_A_TSM_HSG_WPV : frm.Run(bolReadOnly) : frm.Dispose()
            Case "MODELS" : Dim frm As New CalneRio.F_A_MODELS : frm.Run(bolReadOnly) : frm.Dispose()
            Case "T_WEGEZUSTAND" : Dim frm As New CalneRio.F_A_T_WEGEZUSTAND : tvNode_DoubleClick = frm.Run(bolReadOnly) : frm.Dispose()

            ' Only keys not matched above reach this branch.
            Case Else
                ' The prefix test is case-sensitive, so "CN12" goes to RunCn with fixed extra
                ' arguments 0, False, False, while "cn12" or "XYZ" does nothing and returns False.
                If tvSelectedNode.StartsWith("CN") Then Call RunCn(tvSelectedNode, bolReadOnly, 0, False, False)
        End Select
    End Function

#End Region 'Treeview

End Class
