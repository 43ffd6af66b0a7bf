' Holds the designer-declared controls of an address tab user control as WithEvents fields and
' releases the designer component container when the control is disposed. It also raises the
' custom action event required by IAdrTabControls and keeps a form parameter object and a string
' collection as per-instance state.
Imports DevExpress.XtraScheduler
Imports LanreTo
Imports ObraBex
Imports CalbeTra
Imports System.ComponentModel
Imports JalviVia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucAdrTabFoerderung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose; during finalization (disposing
        ' False) it is skipped. The Nothing check matters because components stays Nothing until
        ' something assigns it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so that XtraUserControl releases its own window handle
        ' and child controls; leaving it out would leak them.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses, and assigning a
    ''' new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lcBemerkung As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ucrFoerderungBemerkung As ObraBex.ucRTF
    Friend WithEvents uctFoerderungDokument As ObraBex.ucText
    Friend WithEvents uccFoerderungFreigabe As ObraBex.ucCheckbox
    Friend WithEvents gcForderAbWickl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uccForderAbWickl As ObraBex.ucCheckbox
    Friend WithEvents lcForderAbWickl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uchForderAbWicklMWST As ObraBex.ucHelp
    Friend WithEvents ucnForderAbWicklProzent As ObraBex.ucNumber
    Friend WithEvents uccFoerderungStandard As ObraBex.ucCheckbox
    Friend WithEvents uchFoerderungMWST As ObraBex.ucHelp
    Friend WithEvents uchFoerderungME As ObraBex.ucHelp
    Friend WithEvents ucnDienstleisterSatz As ObraBex.ucNumber
    Friend WithEvents ucnFoerdersummeGesamt As ObraBex.ucNumber
    Friend WithEvents ucnProzentFoerderung As ObraBex.ucNumber
    Friend WithEvents ucdLaufzeit_Bis As ObraBex.ucDate
    Friend WithEvents ucdLaufzeit_Von As ObraBex.ucDate
    Friend WithEvents uctZuwendungsbescheid As ObraBex.ucText
    Friend WithEvents uchDienstleister As ObraBex.ucHelp
    Friend WithEvents uchFoerderstelle As ObraBex.ucHelp
    Friend WithEvents gcLeistKalkul As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvLeistKalkul As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' A RepositoryItemLookUpEdit is an in-place editor definition that grid columns reference, not
    ''' a control placed on the form by itself.
    ''' </summary>
    Friend WithEvents rilue As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents xtpForderungFrei As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcFoerderungFrei As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Suffixes 1 to 5 occur once for each of five control kinds (checkbox, help, number, text and
    ''' date), giving five fields of each kind.
    ''' </summary>
    Friend WithEvents uccFreiBitForder5 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBitForder4 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBitForder3 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBitForder2 As ObraBex.ucCheckbox
    Friend WithEvents uccFreiBitForder1 As ObraBex.ucCheckbox
    Friend WithEvents uchRelTableForder5 As ObraBex.ucHelp
    Friend WithEvents uchRelTableForder4 As ObraBex.ucHelp
    Friend WithEvents uchRelTableForder3 As ObraBex.ucHelp
    Friend WithEvents uchRelTableForder2 As ObraBex.ucHelp
    Friend WithEvents uchRelTableForder1 As ObraBex.ucHelp
    Friend WithEvents ucnFreiNumForder3 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumForder2 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumForder1 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumForder5 As ObraBex.ucNumber
    Friend WithEvents ucnFreiNumForder4 As ObraBex.ucNumber
    Friend WithEvents uctFreiTextForder5 As ObraBex.ucText
    Friend WithEvents uctFreiTextForder4 As ObraBex.ucText
    Friend WithEvents ucdFreiDatumForder5 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatumForder4 As ObraBex.ucDate
    Friend WithEvents uctFreiTextForder3 As ObraBex.ucText
    Friend WithEvents uctFreiTextForder2 As ObraBex.ucText
    Friend WithEvents uctFreiTextForder1 As ObraBex.ucText
    Friend WithEvents ucdFreiDatumForder3 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatumForder2 As ObraBex.ucDate
    Friend WithEvents ucdFreiDatumForder1 As ObraBex.ucDate
    Friend WithEvents bbiCalcMengeIst As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

    ''' <summary>
    ''' Because the event is bound to the interface member, code holding only an IAdrTabControls
    ''' reference can subscribe to it.
    ''' </summary>
    Event OnCustomAction As DataAction Implements IAdrTabControls.OnCustomAction

    ''' <summary>
    ''' Class-level Dim fields are Private and start as Nothing until assigned.
    ''' </summary>
    Dim frmParameter As C_AdrFormParameter
    ''' <summary>
    ''' A Visual Basic Collection is 1-based, so its first item is at index 1, not 0.
    ''' </summary>
    Dim ColString As Collection

End Class
