Namespace My.Resources

    ''' <summary>
    ''' The program's image resources that its files read. The resource file with the program images
    ''' (NG1, NG, NG_weiß, signet_LB) is not in the repo: NG1 is a plain blank image of the same use (window icon),
    ''' NG, NG_weiß and the logo signet_LB the system's application icon.
    ''' </summary>
    Friend Class Images
        Private Shared m_NG1 As System.Drawing.Bitmap

        Friend Shared ReadOnly Property NG1 As System.Drawing.Bitmap
            Get
                If m_NG1 Is Nothing Then m_NG1 = New System.Drawing.Bitmap(32, 32)
                Return m_NG1
            End Get
        End Property

        Friend Shared ReadOnly Property NG As System.Drawing.Bitmap
            Get
                Return System.Drawing.SystemIcons.Application.ToBitmap()
            End Get
        End Property

        Friend Shared ReadOnly Property NG_weiß As System.Drawing.Bitmap
            Get
                Return NG
            End Get
        End Property

        Friend Shared ReadOnly Property signet_LB As System.Drawing.Bitmap
            Get
                Return NG
            End Get
        End Property
    End Class
End Namespace
