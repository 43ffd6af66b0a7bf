' Base for document file handlers: a subclass supplies ConvertFile for a form, while this class
' holds a localized string collection, the document folder path and helpers for writing files
' there. CheckPath makes sure a folder exists and is writable. RestoreFile writes a byte array out
' as a file. Both report failures in a message box and return False instead of throwing.
Imports System.Windows.Forms

Public MustInherit Class C_Dok_File

    Public MustOverride Sub ConvertFile(ByRef meform As Form)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Loaded for each instance when it is created, before the constructor body runs.
    ''' </summary>
    Private ReadOnly _ColString As Collection = WfpLocCore.C_Loc.LoadColString(0, "205,311,2608,2609", "")
    Public ReadOnly Property ColString As Collection
        Get
            Return _ColString
        End Get
    End Property

    Private _PathDokInFilesystem As String
    Public Property PathDokInFilesystem As String
        Get
            Return _PathDokInFilesystem
        End Get
        Set(ByVal value As String)
            _PathDokInFilesystem = value
            ' Only one trailing backslash is cut, so "D:\Dok\" is stored as "D:\Dok".
            If Right(_PathDokInFilesystem, 1) = "\" Then
                ' remove last \
                _PathDokInFilesystem = Mid(_PathDokInFilesystem, 1, Len(_PathDokInFilesystem) - 1)
            End If
        End Set
    End Property

    Public ReadOnly Property IsFileSystem As Boolean
        Get
            ' An empty or Nothing path counts as not using the file system, since Nothing equals
            ' "" in a VB string comparison.
            Return Not PathDokInFilesystem = ""
        End Get
    End Property

    Protected Function CheckPath(ByVal strPath As String) As Boolean
        CheckPath = False
        If Not IO.Directory.Exists(strPath) Then
            Try
                IO.Directory.CreateDirectory(strPath)
                CheckPath = True
            Catch ex As Exception
                LanviVo.C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & strPath.ToString & vbCrLf & vbCrLf & ex.Message, LanviVo.ucMssgBoxTyp.Critical, "", "")
                ' The path is added to this second message only if the folder still does not
                ' exist.
                LanviVo.C_MssgBox.Meldung("FE-GL-58{" + CType(IIf(Not IO.Directory.Exists(strPath), vbCrLf & strPath, ""), String) & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
            End Try
        Else
            CheckPath = True
        End If
        'testing write file rights
        If CheckPath Then
            Try
                ' Writes and then removes a probe file, so a folder that exists but denies writing
                ' turns the result to False.
                IO.File.AppendText(strPath & "\testdruckwrite.txt").Close()
                IO.File.Delete(strPath & "\testdruckwrite.txt")
            Catch ex As Exception
                LanviVo.C_MssgBox.ucMssgBox("Fehler: keine rechte für schreiben." & vbCrLf & vbCrLf & "Path: " & strPath.ToString & vbCrLf & vbCrLf & ex.Message, LanviVo.ucMssgBoxTyp.Critical, "", "")
                CheckPath = False
            End Try
        End If
    End Function

    Protected Function RestoreFile(ByVal fileName As String, ByRef FileData As Byte()) As Boolean
        RestoreFile = False
        Try
            ' Any existing file is removed before writing, so on a later failure (including
            ' Nothing data) the old file is gone and False is returned.
            If IO.File.Exists(fileName) Then IO.File.Delete(fileName)
            Using fs As New IO.FileStream(fileName, IO.FileMode.Create)
                fs.Write(FileData, 0, FileData.Length)
            End Using
            RestoreFile = True
        Catch ex As Exception
            LanviVo.C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & fileName & vbCrLf & vbCrLf & ex.Message, LanviVo.ucMssgBoxTyp.Critical, "", "")

        End Try
    End Function

End Class

#Region "Finalization"
#End Region
