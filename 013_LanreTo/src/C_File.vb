Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports LanviVo

''' <summary>
''' Written for the build: no part holds C_File (its callers name it LanreTo.C_File). CheckFileSize as its callers
''' use it, the shared form of 017's F_A_GTO.CheckFileSize: True if the file may be stored (at most MAX_FILE_SIZE MB,
''' 20 when that is 0, rounded to one decimal); an image over the limit is scaled down to 2560x1920 into the temp
''' folder and strFilePath then names that copy.
''' </summary>
Public Class C_File

    ''' <summary>The bytes of a file (028's settings form stores images so).</summary>
    Public Shared Function GetBytesFromFile(ByVal strFilePath As String) As Byte()
        Return File.ReadAllBytes(strFilePath)
    End Function

    ''' <summary>True when another process holds the file open (it can't be opened exclusively); False for a file not there.</summary>
    Public Shared Function IsFileInUse(ByVal pFileName As String) As Boolean
        If Not File.Exists(pFileName) Then Return False
        Try
            File.Open(pFileName, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
            Return False
        Catch ex As IOException
            Return True
        End Try
    End Function

    Public Shared Function CheckFileSize(ByRef strFilePath As String) As Boolean
        Dim intMaxSize As Integer = C_Optionen.GetNumber("MAX_FILE_SIZE")
        If intMaxSize = 0 Then intMaxSize = 20
        Dim fi As New FileInfo(strFilePath)
        If Math.Round(fi.Length / 1024 / 1024, 1, MidpointRounding.AwayFromZero) <= intMaxSize Then Return True

        Select Case fi.Extension.ToLower
            Case ".png", ".jpg", ".bmp", ".tif", ".jpeg", ".gif"
                Try
                    Dim strFileNewPath As String = Path.Combine(If(WindowsTempPath = "", Path.GetTempPath(), WindowsTempPath), fi.Name)
                    Using fs As New FileStream(strFilePath, FileMode.Open, FileAccess.Read), img As Image = Image.FromStream(fs)
                        Dim format As ImageFormat = If(img.RawFormat.Equals(ImageFormat.Jpeg) OrElse img.RawFormat.Equals(ImageFormat.Bmp) OrElse img.RawFormat.Equals(ImageFormat.Png) OrElse img.RawFormat.Equals(ImageFormat.Gif) OrElse img.RawFormat.Equals(ImageFormat.Tiff), img.RawFormat, ImageFormat.Jpeg)
                        JalviVia.C_Images.ResizeImage(img, New Size(2560, 1920), True).Save(strFileNewPath, format)
                    End Using
                    If Math.Round(New FileInfo(strFileNewPath).Length / 1024 / 1024, 1, MidpointRounding.AwayFromZero) > intMaxSize Then
                        C_MssgBox.Meldung("FE-GL-89{" & intMaxSize & "}", ucMssgBoxTyp.Fehler, "", "")
                        Return False
                    End If
                    strFilePath = strFileNewPath
                    C_MssgBox.Meldung("IN-GL-45", ucMssgBoxTyp.Info, "", "")
                    Return True
                Catch ex As Exception
                    C_MssgBox.ucMssgBox(strFilePath & vbNewLine & ex.Message, ucMssgBoxTyp.Fehler, "", "")
                    Return False
                End Try
            Case Else
                C_MssgBox.Meldung("FE-GL-89{" & intMaxSize & "}", ucMssgBoxTyp.Fehler, "", "")
                Return False
        End Select
    End Function

    ''' <summary>
    ''' The whole text of a file, as the text imports (C_Imp_WFP, C_Imp_Steh) read it before splitting it into lines.
    ''' With pAnsi the file is read in the Windows ANSI code page (1252) that the devices write; otherwise as UTF-8,
    ''' a byte order mark deciding when present.
    ''' </summary>
    Public Shared Function GetFileContent(ByVal pFileName As String, ByVal pAnsi As Boolean) As String
        If pAnsi Then Return File.ReadAllText(pFileName, System.Text.Encoding.GetEncoding(1252))
        Return File.ReadAllText(pFileName, System.Text.Encoding.UTF8)
    End Function

End Class
