' Declares the designer-managed members of a user control that implements IAdrTabControls: labels,
' date, number, text and checkbox editors, buttons, help controls and two SVG image collections.
' All of them are WithEvents fields, so handlers can bind to them with Handles clauses. Several
' editors come in repeating sets that share one name suffix. Dispose releases the designer's
' component container before the base control tears itself down. The class also exposes the
' interface's OnCustomAction event and keeps a private C_AdrFormParameter field.
Imports System.Resources
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.Utils.Diagnostics
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.Frames
Imports DevExpress.Utils.StoredObjects
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraLayout
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraTreeList
Imports CalbeTra.AclEnums
Imports CalbeTra.Enums
Imports CalbeTra.Configuration
Imports CalbeTra.Interfaces
Imports CalbeTra.Utilities
Imports JalviVia
Imports ObraBex
Imports ObraBex.ucControlCommonCore
Imports ObraBex.ucTreeListManager
Imports ValvaLia
Imports LanreTo
Imports MidetorNGgen
Imports Microsoft.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAdrTabLohn
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created no non-visual components, so this
        ' check avoids calling Dispose on Nothing. When disposing is False (the finalizer path),
        ' managed objects must not be touched, so only the base call below runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs unconditionally, so the base XtraUserControl releases its own resources on both the
        ' explicit and the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' lcLohngruppeBis is the label for the ucdLohngruppeBis date editor; unlike the sets below,
    ''' this pair has no button or number editor.
    ''' </summary>
    Friend WithEvents lcLohngruppeBis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucdLohngruppeBis As ObraBex.ucDate
    ''' <summary>
    ''' From here on the fields come in five sets of four that share a suffix: an sb button, an lc
    ''' label, a ucd date editor and a ucn number editor. For example, the FreiGutHaben2 set is
    ''' sbFreiGutHaben2, lcFreiGutHaben2, ucdFreiGutHaben2 and ucnFreiGutHaben2.
    ''' </summary>
    Friend WithEvents sbFreiGutHaben2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcFreiGutHaben2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucdFreiGutHaben2 As ObraBex.ucDate
    Friend WithEvents ucnFreiGutHaben2 As ObraBex.ucNumber
    Friend WithEvents sbFreiGutHaben1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcFreiGutHaben1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucdFreiGutHaben1 As ObraBex.ucDate
    Friend WithEvents ucnFreiGutHaben1 As ObraBex.ucNumber
    Friend WithEvents sbDienstAltersGeschenk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcDienstAltersGeschenk As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucdDienstAltersGeschenk As ObraBex.ucDate
    Friend WithEvents ucnDienstAltersGeschenk As ObraBex.ucNumber
    Friend WithEvents sbUeberzeit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcUeberzeit As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucdUeberzeit As ObraBex.ucDate
    Friend WithEvents ucnUeberzeit As ObraBex.ucNumber
    Friend WithEvents sbFerienGutHaben As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcFerienGutHaben As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucdFerienGutHaben As ObraBex.ucDate
    Friend WithEvents ucnFerienGutHaben As ObraBex.ucNumber
    ''' <summary>
    ''' Two standalone date editors with no matching lc label field.
    ''' </summary>
    Friend WithEvents ucdLohnAustritt As ObraBex.ucDate
    Friend WithEvents ucdLohnEintritt As ObraBex.ucDate
    Friend WithEvents uccFreiAuswahlLohn5 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiAuswahlLohn4 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiAuswahlLohn3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiAuswahlLohn2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiAuswahlLohn1 As ObraBex.ucCheckbox
    ''' <summary>
    ''' The numeric suffix, not the declaration order, identifies each free field. The block holds
    ''' ten ucn, five uct, five ucd and five ucc fields, declared in mixed order (10, 3, 2, 1, 6 and
    ''' so on).
    ''' </summary>
    Friend WithEvents ucnFreiNumLohn10 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumLohn3 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumLohn2 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumLohn1 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumLohn6 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumLohn5 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumLohn4 As ObraBex.ucNumber
    Friend WithEvents uctFreiTextLohn5 As ObraBex.ucText
    Friend WithEvents uctFreiTextLohn4 As ObraBex.ucText
    Friend WithEvents ucdFreiDatumLohn5 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatumLohn4 As ObraBex.ucDate
    Friend WithEvents ucnFreiNumLohn9 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumLohn8 As ObraBex.ucNumber
    Friend WithEvents uctFreiTextLohn3 As ObraBex.ucText
    Friend WithEvents ucnFreiNumLohn7 As ObraBex.ucNumber
    Friend WithEvents uctFreiTextLohn2 As ObraBex.ucText
    Friend WithEvents uctFreiTextLohn1 As ObraBex.ucText
    Friend WithEvents ucdFreiDatumLohn3 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatumLohn2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatumLohn1 As ObraBex.ucDate
    ''' <summary>
    ''' svgImageSmall and svgImageLarge are separate SvgImageCollection components, one for each
    ''' image size.
    ''' </summary>
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    ''' <summary>
    ''' Five ucHelp controls, uchRelTable1 to uchRelTable5, declared in descending order.
    ''' </summary>
    Friend WithEvents uchRelTable5 As ObraBex.ucHelp
    Friend WithEvents uchRelTable4 As ObraBex.ucHelp
    Friend WithEvents uchRelTable3 As ObraBex.ucHelp
    Friend WithEvents uchRelTable2 As ObraBex.ucHelp
    Friend WithEvents uchRelTable1 As ObraBex.ucHelp
    Friend WithEvents uccSaldoKommenGehen As ObraBex.ucCheckbox

#Region "Declarations"

    ''' <summary>
    ''' Declared with the DataAction delegate type and tied to IAdrTabControls.OnCustomAction
    ''' through Implements, so handlers attached through the interface receive whatever this control
    ''' raises.
    ''' </summary>
    Event OnCustomAction As DataAction Implements IAdrTabControls.OnCustomAction


    ''' <summary>
    ''' A private reference field that stays Nothing until it is assigned, so any code that reads it
    ''' must assign it first or handle Nothing.
    ''' </summary>
    Private frmParameter As C_AdrFormParameter
#End Region

End Class
