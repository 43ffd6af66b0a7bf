Namespace My.Resources

    ''' <summary>
    ''' The project's own resources that its files read. The resource file with the program image
    ''' (NG) is not in the repo: NG is a plain blank image of the same use (window and ribbon icon).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources
        Private m_NG As System.Drawing.Bitmap

        Friend ReadOnly Property NG As System.Drawing.Bitmap
            Get
                If m_NG Is Nothing Then m_NG = New System.Drawing.Bitmap(32, 32)
                Return m_NG
            End Get
        End Property
    End Module

    ''' <summary>
    ''' The tooltip images are WfpLocCore's resource set (WfpLocCore.res_Tooltip), read from that
    ''' assembly so that the image is kept once.
    ''' </summary>
    Friend Class res_Tooltip
        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WfpLocCore.res_Tooltip", GetType(WfpLocCore.C_Loc).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property Weitere_Infos24x24 As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Weitere_Infos24x24"), System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
