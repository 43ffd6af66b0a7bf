' My.Resources.Images of the program: the resource file with its images is not in the repository; the application
' icons the forms show (NG, NG_weiß) are the system's application icon.
Namespace My.Resources
    Friend Module Images
        Friend ReadOnly Property NG As System.Drawing.Bitmap
            Get
                Return System.Drawing.SystemIcons.Application.ToBitmap()
            End Get
        End Property
        Friend ReadOnly Property NG_weiß As System.Drawing.Bitmap
            Get
                Return NG
            End Get
        End Property
    End Module
End Namespace
