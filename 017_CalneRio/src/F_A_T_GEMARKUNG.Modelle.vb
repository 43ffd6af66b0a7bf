' Manages the saved column layouts ("models") of the Gemarkung grid and defines a map marker that
' draws text. InitModelle_Spalten rebuilds the model submenu from a default entry plus the rows
' returned by the database for the current user, ACL and relation. It then either applies the
' chosen model through Model_Changed or only updates the submenu caption. Model_Changed keeps the
' selected Gemarkung row across the grid refresh and loads the layout through loaddx, which falls
' back to loaddxNull when loading fails. The bsiModel_Spalten Caption, Tag and Name always mirror
' the active entry, and its Name holds the model ID.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraLayout
Imports Microsoft.Data.SqlClient

Imports ObraBex
Imports WfpNGgen
Imports LanreTo
Imports LanviVo
Imports LanviVo.C_SharedData
Imports CalbeTra
Imports JalviVia
Imports GalleZa
Imports DorlaVex
Imports DorlaVex.C_Data
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Editors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports GMap.NET.WindowsForms
Imports DevExpress.XtraReports.UI
Imports DevExpress.Data

Partial Public Class F_A_T_GEMARKUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub InitModelle_Spalten(ByVal oldID_Model As Integer, ByVal ID_Model As Integer)
        ' The relation key picks which stored models apply; help mode uses a separate set, such as
        ' "F_GEMARKUNG_HELP".
        Dim sRelation As String = "F_GEMARKUNG" & If(bolHelp, "_HELP", "")

        ' An old ID of -1 marks the first load; starting from 0 lets the database's standard model
        ' be picked below.
        If oldID_Model = -1 Then ID_Model = 0
        ' The links are copied into an array first because clearing ItemLinks leaves no way to
        ' reach the old items to unhook and dispose them.
        Dim oldItems(bsiModel_Spalten.ItemLinks.Count - 1) As BarItem
        For iOld As Integer = 0 To oldItems.Length - 1
            oldItems(iOld) = bsiModel_Spalten.ItemLinks.Item(iOld).Item
        Next
        bsiModel_Spalten.ItemLinks.Clear()
        For Each oldItem As BarItem In oldItems
            RemoveHandler oldItem.ItemClick, AddressOf Model_Changed
            oldItem.Dispose()
        Next

        '**** Default Model Spalten *****
        Dim bi As New BarButtonItem(rcTabelle.Manager, ColString.Item("214"))
        bi.Tag = ""
        ' The Name holds the model ID as text, so "0" is the ID that selects this built-in layout.
        bi.Name = "0"
        bsiModel_Spalten.AddItem(bi) : AddHandler bi.ItemClick, AddressOf Model_Changed

        '***************** DB - Models *****************
        Dim i As Integer
        Dim dt As System.Data.DataTable
        Dim p() As SqlParameter = _
        {ParBindInt32("ID_USER", ID_User), ParBindInt32("ID_ACL", ID_ACL), ParBindNVarCh("RELATION", 70, sRelation)}
        dt = Table("wfp_MODELS_REL_SEL", p)
        For i = 0 To dt.Rows.Count - 1
            bi = New BarButtonItem(rcTabelle.Manager, dt.Rows(i).Item("NAME").ToString)
            AddHandler bi.ItemClick, AddressOf Model_Changed
            bi.Tag = dt.Rows(i).Item("MODEL").ToString
            bi.Name = dt.Rows(i).Item("ID").ToString
            bsiModel_Spalten.AddItem(bi)
            'Standartmodel = true?
            If oldID_Model = -1 AndAlso ID_Model = 0 AndAlso dt.Rows(i).Item("STANDART") Then
                ID_Model = dt.Rows(i).Item("ID").ToString
            End If
        Next : dt = Nothing

        Dim iIndex As Integer
        Dim ii As Integer = bsiModel_Spalten.ItemLinks.Count - 1
        iIndex = 0
        ' When no entry's Name matches, the loop finishes with iIndex equal to the link count,
        ' which the check below treats as not found.
        For iIndex = 0 To ii
            If bsiModel_Spalten.ItemLinks.Item(iIndex).Item.Name.ToString = ID_Model.ToString Then Exit For
        Next

        ' The layout is reloaded if the ID is missing, in which case the default entry at index 0
        ' is used, or if the ID differs from the old one. Otherwise only the submenu's caption,
        ' tag and name are brought in line.
        If iIndex = bsiModel_Spalten.ItemLinks.Count OrElse oldID_Model <> ID_Model Then
            ' Passing Nothing for the event args tells Model_Changed that the sender is a link
            ' whose Item must be read.
            Model_Changed(bsiModel_Spalten.ItemLinks.Item(IIf(iIndex = bsiModel_Spalten.ItemLinks.Count, 0, iIndex)), Nothing)
        Else
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks.Item(iIndex).Item.Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks.Item(iIndex).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks.Item(iIndex).Item.Name
        End If
    End Sub

    Private Sub Model_Changed(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' A direct call passes the bar item link as sender, and its Item is reached through late
        ' binding; a menu click supplies the item in the event args.
        If e Is Nothing Then
            bsiModel_Spalten.Caption = sender.Item.Caption
            bsiModel_Spalten.Tag = sender.Item.Tag
            bsiModel_Spalten.Name = sender.Item.Name
        Else
            bsiModel_Spalten.Caption = e.Item.Caption
            bsiModel_Spalten.Tag = e.Item.Tag
            bsiModel_Spalten.Name = e.Item.Name
        End If

        Dim ID_GEMARKUNG As Integer = 0
        If gcGemarkung.Visible Then
            For iZeile As Integer = 0 To gvGemarkung.SelectedRowsCount - 1
                ' Only the first selected row with a non-negative handle counts, so group rows
                ' with negative handles are skipped.
                If gvGemarkung.GetSelectedRows()(iZeile) >= 0 Then ID_GEMARKUNG = gvGemarkung.GetDataRow(gvGemarkung.GetSelectedRows()(iZeile))("ID") : Exit For
            Next
        End If

        ' Columns are cleared before the refresh so the model being loaded rebuilds them; the ID
        ' saved above lets RefreshGrid reselect the same row.
        gvGemarkung.Columns.Clear()
        ' RefreshGrid: selektierte Gemarkung finden
        Me.RefreshGrid(ID_GEMARKUNG)

        ' The Name string, for example "0", is converted to the Integer model ID.
        loaddx(bsiModel_Spalten.Name)
    End Sub

    Private Sub loaddx(ByVal ID_MODEL As Integer)
        loaddx(ID_MODEL, True)
    End Sub

    Private Sub loaddx(ByVal ID_MODEL As Integer, bolAllowReset As Boolean)
        Try
            Dim mody As New C_DxModel
            ' `And` does not short-circuit, so GridModelLoad always runs. A failed load with reset
            ' disallowed still falls through to caption every column.
            If mody.GridModelLoad(gcGemarkung, ID_MODEL) = False And bolAllowReset Then
                loaddxNull(gcGemarkung)
            Else
                With CType(gcGemarkung.MainView, GridView)
                    ' Columns are walked from last to first, giving each one its caption.
                    For j As Integer = .Columns.Count - 1 To 0 Step -1
                        ColumnGridCaption(.Columns.Item(j))
                    Next
                End With
            End If
        Catch ex As Exception
            loaddxNull(gcGemarkung)
        End Try
    End Sub

    ''' <summary>
    ''' Wipes grouping, filters, sorting, selection, summaries and errors. Each column is then sized
    ''' to its content and is shown only when ColumnGridCaption returns True.
    ''' </summary>
    Private Sub loaddxNull(ByRef gc As DevExpress.XtraGrid.GridControl)
        With CType(gc.MainView, GridView)
            .ClearGrouping()
            .ClearColumnsFilter()
            .ClearSorting()
            .ClearSelection()
            .ClearColumnErrors()
            .ClearDocument()
            .GroupSummary.Clear()

            For iSp As Integer = 0 To .Columns.Count - 1
                .Columns.Item(iSp).Summary.Clear()
                .Columns.Item(iSp).BestFit()
                If Not ColumnGridCaption(.Columns.Item(iSp)) Then
                    .Columns.Item(iSp).Visible = False
                    ' Hidden columns are also locked against moving.
                    .Columns.Item(iSp).OptionsColumn.AllowMove = False
                Else
                    .Columns.Item(iSp).Visible = True
                End If
            Next
            ' Auto width is turned off so columns keep their own widths instead of being stretched
            ' to fit the grid.
            .OptionsView.ColumnAutoWidth = False
        End With
    End Sub

    ''' <summary>
    ''' A GMap marker that draws an optional image and a line of text.
    ''' </summary>
    Private Class TextMarker
        Inherits GMapMarker

        'virutal bzw. protected
        Protected _MarkerImage As Image = Nothing
        Protected _Text As String = ""
        ''' <summary>
        ''' The font is Shared, so every marker uses the same instance.
        ''' </summary>
        Protected Shared Font As Font = New Font("Consolas", 11, FontStyle.Bold)
        Protected _FColor As Brush = Brushes.Orange
        'public
        Public Property Image As Image
            Get
                Return _MarkerImage
            End Get
            Set(value As Image)
                _MarkerImage = value
            End Set
        End Property
        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = value
            End Set
        End Property
        Public Property FontColor As Brush
            Get
                Return _FColor
            End Get
            Set(value As Brush)
                _FColor = value
            End Set
        End Property
        Public Bearing As Single?

        Sub New(p As GMap.NET.PointLatLng)
            MyBase.New(p)
            Size = New System.Drawing.Size(8, 8)
        End Sub
        Public Overrides Sub OnRender(ByVal g As System.Drawing.Graphics)
            If _MarkerImage IsNot Nothing Then g.DrawImage(_MarkerImage, LocalPosition)

            ' Text is centred on the image's lower-right corner. A 16×16 image at (100,50) centres
            ' the text at (116,66), and without an image it is centred at LocalPosition.
            Dim iWidth As Integer = If(_MarkerImage IsNot Nothing, _MarkerImage.Width, 0)
            Dim iHeight As Integer = If(_MarkerImage IsNot Nothing, _MarkerImage.Height, 0)
            Me.CenterTextAt(g, _Text, Me.LocalPosition.X + iWidth, Me.LocalPosition.Y + iHeight)
        End Sub

        Public Sub CenterTextAt(ByVal gr As Graphics, ByVal txt As String, ByVal x As Single, ByVal y As Single)
            ' Create string formatting options object.  
            Dim sf As New StringFormat()
            ' Center vertically  
            sf.LineAlignment = StringAlignment.Center
            ' Center horizontally  
            sf.Alignment = StringAlignment.Center
            ' The point (x,y) is the centre of the text because both alignments are Center. The
            ' StringFormat is disposed right after drawing.
            gr.DrawString(txt, Me.Font, Me.FontColor, x, y, sf)
            sf.Dispose()
        End Sub
    End Class
End Class
