' A modal picker form lists a DataTable in the embedded grid, lets the user choose a row and
' reports the chosen ID, value, long value and a layout string. Run stores the parent control and
' table, hands them to ucGrid, makes a grid double-click act as OK, and blocks in ShowDialog until
' OK or Cancel closes the form. On Shown, the saved layout restores size and position relative to
' the parent control. On OK, Model writes the current layout back into ValueModel.
Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Base

Public Class GridHelpGALBEVIKRibbon
    Protected Friend Event _ValueGridHelpShowing As OnGridHelpShowing
    Private ParentControl As Control
    Private DtSource As DataTable
    Private _ValueID As String
    Private _Value As String
    Private _ValueLong As String
    Private _ValueModel As String
    ''' <summary>
    ''' Set True only by OK with a selection; Run returns it.
    ''' </summary>
    Private bolChange As Boolean = False

    Public WriteOnly Property ValueCaptionbOK() As String
        Set(ByVal Value As String)
            bbiOk.Caption = Value
        End Set
    End Property

    Public WriteOnly Property ValueCaptionbCancel() As String
        Set(ByVal Value As String)
            bbiAbbrechen.Caption = Value
        End Set
    End Property

    Public WriteOnly Property SkinName() As String
        Set(ByVal Value As String)
            LookAndFeel.SkinName = Value
        End Set
    End Property

    Public WriteOnly Property ValueMultiselect() As Boolean
        Set(ByVal Value As Boolean)
            ucGrid.ValueMultiselect = Value
        End Set
    End Property

    Public ReadOnly Property ValueID() As String
        Get
            Return _ValueID
        End Get
    End Property

    Public ReadOnly Property Value() As String
        Get
            Return _Value
        End Get
    End Property

    Public ReadOnly Property ValueLong() As String
        Get
            Return _ValueLong
        End Get
    End Property

    Public ReadOnly Property ValueModel() As String
        Get
            Return _ValueModel
        End Get
    End Property


    ''' <summary>
    ''' Returns True only when OK was clicked and the grid reported a selection.
    ''' </summary>
    Public Function Run(ByVal pParentControl As Control, ByVal pCaption As String, ByVal pValueID As String, ByVal pDt As DataTable, pModelValue As String) As Boolean
        ParentControl = pParentControl
        DtSource = pDt
        _ValueModel = pModelValue
        Text = pCaption
        ucGrid.Run(pValueID, pDt, pModelValue)

        AddHandler ucGrid.OnGridDoubleClick, Sub()
                                                 bbiOk.PerformClick()
                                             End Sub
        ShowDialog()

        Return bolChange
    End Function

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bolChange = False
        Me.Close()
    End Sub

    Private Sub bbiOk_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOk.ItemClick
        ' When GetSelectedValue is False the previous results stay untouched, but the form still
        ' closes.
        If ucGrid.GetSelectedValue Then
            _ValueID = ucGrid.ValueID
            _Value = ucGrid.Value
            _ValueLong = ucGrid.ValueLong
            _ValueModel = Model()
            bolChange = True
        End If
        Me.Close()
    End Sub

    Private Sub ModelLoad()
        ' Expects "width;height;leftOffset;topOffset;gridPart" from Model. ReDim Preserve
        ' guarantees indices 0 to 4 exist, so a short string leaves Nothing parts that fail
        ' IsNumeric and clear _ValueModel.
        If Not _ValueModel = "" Then
            Dim A() As String = Split(_ValueModel, ";")
            ReDim Preserve A(4)
            If IsNumeric(A(0)) Then Me.Width = A(0) Else _ValueModel = ""
            If IsNumeric(A(1)) Then Me.Height = A(1) Else _ValueModel = ""
            Dim iX As Integer = 0
            Dim iY As Integer = 0
            ' Converts the parent control's location to screen coordinates. Any exception leaves
            ' iX and iY at 0.
            If Not ParentControl.Parent Is Nothing Then
                Try
                    iX = ParentControl.Parent.PointToScreen(ParentControl.Location).X
                    iY = ParentControl.Parent.PointToScreen(ParentControl.Location).Y
                Catch ex As Exception
                End Try
            End If
            ' A result of (0,0) falls back to ParentControl.Left and Top as the anchor. Otherwise,
            ' with "600;400;10;25;x" and the control at screen (200,300), the form lands at Left
            ' 210, Top 325.
            If iX = 0 And iY = 0 Then
                If IsNumeric(A(2)) Then Me.Left = ParentControl.Left + A(2) Else _ValueModel = ""
                If IsNumeric(A(3)) Then Me.Top = ParentControl.Top + A(3) Else _ValueModel = ""
            Else
                If IsNumeric(A(2)) Then Me.Left = iX + A(2) Else _ValueModel = ""
                If IsNumeric(A(3)) Then Me.Top = iY + A(3) Else _ValueModel = ""
            End If
        Else
            ' Without a saved layout, width grows 40 pixels per column, so 5 columns add 200.
            Me.Width = Me.MinimumSize.Width + (DtSource.Columns.Count * 40)
            Me.Height = Me.MinimumSize.Height
        End If
    End Sub

    ''' <summary>
    ''' Inverse of ModelLoad: offsets are the form position minus the same anchor, so reloading the
    ''' string restores the spot. The grid's own layout is appended as the fifth part.
    ''' </summary>
    Private Function Model() As String
        Dim strWert As String
        Dim iX As Integer = 0
        Dim iY As Integer = 0
        If Not ParentControl.Parent Is Nothing Then
            Try
                iX = ParentControl.Parent.PointToScreen(ParentControl.Location).X
                iY = ParentControl.Parent.PointToScreen(ParentControl.Location).Y
            Catch ex As Exception
            End Try
        End If
        If iX = 0 And iY = 0 Then
            strWert = Me.Width & ";" & Me.Height & ";" & (Me.Left - ParentControl.Left) & ";" & (Me.Top - ParentControl.Top)
        Else
            strWert = Me.Width & ";" & Me.Height & ";" & (Me.Left - iX) & ";" & (Me.Top - iY)
        End If
        strWert = strWert & ";" & ucGrid.ValueModel
        Return strWert
    End Function

    Private Sub GridHelpGALBEVIKRibbon_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Layout is applied before the grid is told it is showing and before listeners receive the
        ' grid.
        ModelLoad()
        ucGrid.OnShowing()
        RaiseEvent _ValueGridHelpShowing(Me, ucGrid.Grid)
    End Sub
End Class
