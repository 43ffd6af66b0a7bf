Imports DevExpress.XtraBars.Ribbon

''' <summary>
''' Shared helpers of the uc* input controls: fonts, scale factor, caption marking, parent form and ribbon.
''' Written for the build: the class was missing from the first commit; its members are the ones its callers use.
''' </summary>
Public Module ucControls

    Private _scaleFactor As Single = 0

    ''' <summary>
    ''' Whether the context menus of the controls offer "copy" also on locked or disabled fields.
    ''' </summary>
    Public Property AllowCopyContent As Boolean = True

    ''' <summary>
    ''' Returns pFont if it already has this name, size and style, otherwise a new font that is also stored in pFont.
    ''' </summary>
    Public Function GetOrUpdateFont(ByRef pFont As Font, ByVal pName As String, ByVal pSize As Single, ByVal pStyle As FontStyle) As Font
        If pFont Is Nothing OrElse pFont.Name <> pName OrElse pFont.Size <> pSize OrElse pFont.Style <> pStyle Then
            pFont = New Font(pName, pSize, pStyle)
        End If
        Return pFont
    End Function

    ''' <summary>
    ''' Name of the form the control stands on ("" when it stands on none).
    ''' </summary>
    Public Function GetParentFormName(ByVal pControl As Control) As String
        Dim f As Form = pControl?.FindForm()
        Return If(f Is Nothing, "", f.Name)
    End Function

    ''' <summary>
    ''' The ribbon nearest to the control: a parent that is a ribbon, or a ribbon among a parent's children, else the
    ''' first ribbon on the form.
    ''' </summary>
    Public Function GetParentRibbon(ByVal pControl As Control) As RibbonControl
        Dim p As Control = pControl
        While p IsNot Nothing
            If TypeOf p Is RibbonControl Then Return p
            For Each c As Control In p.Controls
                If TypeOf c Is RibbonControl Then Return c
            Next
            p = p.Parent
        End While
        Dim f As Form = pControl?.FindForm()
        If f Is Nothing Then Return Nothing
        Return FindRibbon(f)
    End Function

    Private Function FindRibbon(ByVal pParent As Control) As RibbonControl
        For Each c As Control In pParent.Controls
            If TypeOf c Is RibbonControl Then Return c
            Dim r As RibbonControl = FindRibbon(c)
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Marks a caption as that of a required field that is still empty (red) or not (the label's own colour).
    ''' </summary>
    Public Sub SetRequiredFontStyle(ByVal pLabel As DevExpress.XtraEditors.LabelControl, ByVal pRequired As Boolean)
        If pLabel Is Nothing Then Exit Sub
        pLabel.Appearance.ForeColor = If(pRequired, Color.Red, Color.Empty)
        pLabel.Appearance.Options.UseForeColor = pRequired
        pLabel.ForeColor = If(pRequired, Color.Red, SystemColors.ControlText)
    End Sub

    ''' <summary>
    ''' Lays out the editor of a control with a hidden caption or a caption on top and fits the height to its visible children.
    ''' </summary>
    Public Sub SetSizeValue(ByVal pControl As Control)
        ' A control whose caption is hidden shows its editor alone, over the control's width;
        ' a caption on top spans the width, with the editor below it.
        Dim ed As Control = pControl.Controls("txtValue"), lb As Control = pControl.Controls("lbHeader")
        If ed IsNot Nothing AndAlso Not CallByName(pControl, "ValueCaptionVisible", CallType.Get) Then ed.SetBounds(0, 0, pControl.Width, ed.Height)
        If ed IsNot Nothing AndAlso lb IsNot Nothing AndAlso CallByName(pControl, "ValueCaptionOnTop", CallType.Get) Then
            lb.SetBounds(0, 0, pControl.Width, lb.Height)
            ed.SetBounds(0, lb.Height, pControl.Width, ed.Height)
        End If
        Dim h As Integer = 0
        For Each c As Control In pControl.Controls
            If c.Visible Then h = Math.Max(h, c.Bottom)
        Next
        If h > 0 AndAlso pControl.Height <> h Then pControl.Height = h
    End Sub

    ''' <summary>
    ''' The screen's DPI relative to 96 DPI.
    ''' </summary>
    Public ReadOnly Property getScaleFactor As Single
        Get
            If _scaleFactor = 0 Then
                Try
                    Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                        _scaleFactor = g.DpiX / 96.0F
                    End Using
                Catch ex As Exception
                    _scaleFactor = 1.0F
                End Try
            End If
            Return _scaleFactor
        End Get
    End Property

    ''' <summary>
    ''' A width in pixels at 96 DPI, scaled to the screen.
    ''' </summary>
    Public Function getScaleWidthSpecial(ByVal pWidth As Integer) As Integer
        Return CInt(pWidth * getScaleFactor)
    End Function

End Module
