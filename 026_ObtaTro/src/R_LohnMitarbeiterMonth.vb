' Holds the designer-managed declarations of a report class: its group bands, the labels placed in
' them, and three values fixed per instance.
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class R_LohnMitarbeiterMonth
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that methods in the class can handle this band's events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents ghGroupDay As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents gfSubTotalDay As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSubTotalEmptyStd As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSubTotalEmptyAuftrag As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSubTotalEmptyAufNr As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSubTotalDatum As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSubTotalTag As DevExpress.XtraReports.UI.XRLabel

    ''' <summary>
    ''' ReadOnly, so these three can be assigned only in a constructor or initializer of this class
    ''' and stay fixed afterwards.
    ''' </summary>
    Private ReadOnly strIDs As String
    Private ReadOnly pDateFrom As System.DateTime
    Private ReadOnly oDateTo As System.DateTime
End Class
