''' <summary>
''' Three listing styles with fixed values: Unix 0, Windows 1, Unknown 2.
''' </summary>
Public Enum FtpDirectoryFormat
   [Unix] = 0
   [Windows] = 1
   [Unknown] = 2
End Enum
