' Records a WidgetView's starting layout and can restore it later. The constructor snapshots the
' row and column counts and each Document's row and column index and span, so it must run before
' any saved or user layout is applied. ResetSettings adds back missing rows and columns, then has
' every DocumentSettings re-dock and re-place its document, and finally raises
' OnResetConfigurationClick. LoadConfiguration hands a named saved layout to C_Position.
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.Utils
Imports LanviVo

Public Class C_WidgetView

    Private ReadOnly wv As WidgetView
    Private ReadOnly DefRowsCount, DefColumnsCount As Integer
    Private ReadOnly listDefaultSettings As New List(Of DocumentSettings)

    Public Event OnResetConfigurationClick()

    ''' <summary>
    ''' Holds one document's position as it was when the wrapper was created.
    ''' </summary>
    Public Class DocumentSettings
        Public Sub New(ByVal doc As Document)
            Document = doc
            DefRowIndex = doc.RowIndex
            DefRowSpan = doc.RowSpan
            DefColIndex = doc.ColumnIndex
            DefColSpan = doc.ColumnSpan
        End Sub

        ''' <summary>
        ''' Floating documents are docked back first. Rows and columns are added until the stored
        ''' index exists: with 2 rows and DefRowIndex 4, the loop adds 3 rows, making 5.
        ''' </summary>
        Public Sub ResetSettings(ByVal wv As WidgetView)
            With Document

                If .IsFloating Then
                    .DockTo(wv.DocumentGroup)
                End If

                If DefRowIndex > wv.Rows.Count - 1 Then
                    For l As Integer = wv.Rows.Count - 1 To DefRowIndex - 1
                        wv.Rows.Add(New RowDefinition())
                    Next
                End If
                .RowIndex = DefRowIndex
                .RowSpan = DefRowSpan

                If DefColIndex > wv.Columns.Count - 1 Then
                    For j As Integer = wv.Columns.Count - 1 To DefColIndex - 1
                        wv.Columns.Add(New ColumnDefinition())
                    Next
                End If
                .ColumnIndex = DefColIndex
                .ColumnSpan = DefColSpan

            End With
        End Sub

        Public Property Document As Document
        Public Property DefRowIndex As Integer
        Public Property DefRowSpan As Integer
        Public Property DefColIndex As Integer
        Public Property DefColSpan As Integer
        Public ReadOnly Property Name As String
            Get
                Return Document.ControlName
            End Get
        End Property
        Public ReadOnly Property Caption As String
            Get
                Return Document.Caption
            End Get
        End Property

    End Class

    Public Sub New(ByVal pWV As WidgetView)
        wv = pWV
        DefRowsCount = wv.Rows.Count
        DefColumnsCount = wv.Columns.Count

        ' Only items of type Document are recorded, so other document kinds are left alone by a
        ' reset.
        For ii As Integer = 0 To wv.Documents.Count - 1
            If TypeOf (wv.Documents(ii)) Is Document Then
                Dim DefDoc As Document = wv.Documents(ii)
                listDefaultSettings.Add(New DocumentSettings(DefDoc))
            End If
        Next
        AddHandler wv.LayoutUpgrade,
            Sub(s, e)

            End Sub
    End Sub


    Public ReadOnly Property WView() As WidgetView
        Get
            Return wv
        End Get
    End Property

    ''' <summary>
    ''' Returns the live list itself, so changes made through it affect later resets.
    ''' </summary>
    Public ReadOnly Property getSettings() As List(Of DocumentSettings)
        Get
            Return listDefaultSettings
        End Get
    End Property

    Public Function LoadConfiguration(ByVal pConfigName As String) As Boolean
        Return C_Position.LoadWidgetView(pConfigName, WView)
    End Function

    Public Sub ResetSettings()
        With WView

            ' Grows back only up to the initial counts and never removes rows or columns added
            ' since. With 1 row and a default of 3, two rows are added.
            For i As Integer = .Rows.Count To DefRowsCount - 1
                .Rows.Add(New RowDefinition())
            Next
            For j As Integer = .Columns.Count To DefColumnsCount - 1
                .Columns.Add(New ColumnDefinition())
            Next

            For k As Integer = 0 To getSettings.Count - 1
                getSettings(k).ResetSettings(WView)
            Next
            RaiseEvent OnResetConfigurationClick()
        End With
    End Sub


    ''' <summary>
    ''' Searches linearly by control name and returns the first match, or Nothing when no document
    ''' matches.
    ''' </summary>
    Public Function getDocumentByName(ByVal docName As String) As DocumentSettings
        For lc As Integer = 0 To getSettings.Count - 1
            If getSettings(lc).Name = docName Then
                Return getSettings(lc)
            End If
        Next
        Return Nothing
    End Function


End Class
