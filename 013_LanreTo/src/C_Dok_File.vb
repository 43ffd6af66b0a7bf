' Abstract base for handling document files. Derived classes implement ConvertFile and inherit a
' localized string collection loaded at construction, a filesystem storage path kept without a
' trailing backslash, and two helpers. One helper makes sure a directory exists and is writable;
' the other writes a byte array to a file. Both helpers report failures in message boxes and
' return False instead of throwing, so callers branch on the result.
Imports CalbeTra
Imports DorlaVex
Imports WfpLocCore
Imports LanviVo
Imports DevExpress.XtraBars
Public MustInherit Class C_Dok_File
    Private _PathDokInFilesystem As String

    Public MustOverride Sub ConvertFile(ByRef meform As Form)

    Private ReadOnly _ColString As Microsoft.VisualBasic.Collection
    ReadOnly Property ColString() As Microsoft.VisualBasic.Collection
        Get
            Return _ColString
        End Get
    End Property

    ''' <summary>
    ''' The setter drops one trailing backslash, so "D:\Docs\" is stored as "D:\Docs" and callers
    ''' can append "\name" without doubling it.
    ''' </summary>
    Property PathDokInFilesystem() As String
        Get
            Return _PathDokInFilesystem
        End Get
        Set(ByVal value As String)
            _PathDokInFilesystem = value
            If Right(_PathDokInFilesystem, 1) = "\" Then
                _PathDokInFilesystem = Mid(_PathDokInFilesystem, 1, Len(_PathDokInFilesystem) - 1)
            End If
        End Set
    End Property
    ''' <summary>
    ''' In VB, Nothing compares equal to "", so an unset path also counts as no filesystem storage.
    ''' </summary>
    ReadOnly Property IsFileSystem() As Boolean
        Get
            Return PathDokInFilesystem <> ""
        End Get
    End Property

    Public Sub New()
        ' Loaded once for each instance and exposed read-only through ColString.
        _ColString = C_Loc.LoadColString(0, "205,311,2608,2609", "")

    End Sub

    ''' <summary>
    ''' Pfad verifizieren
    ''' </summary>
    Protected Function CheckPath(ByVal strPath As String) As Boolean
        Dim bRet As Boolean = False
        ' A missing directory is created; if that fails, two messages appear, and the second
        ' includes the path only if the directory still does not exist.
        If Not IO.Directory.Exists(strPath) Then
            ' create directory.
            Try
                IO.Directory.CreateDirectory(strPath)
                bRet = True
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: " & ControlChars.NewLine & ControlChars.NewLine & _
                                    "Path: " & strPath.ToString & ControlChars.NewLine & ControlChars.NewLine & _
                                    ex.Message, ucMssgBoxTyp.App_Error, "", "")
                C_MssgBox.Meldung("FE-GL-58{" & IIf(Not IO.Directory.Exists(strPath), ControlChars.NewLine & strPath, "") & "}", ucMssgBoxTyp.App_Error, "", "")
            End Try
        Else
            bRet = True
        End If
        'Test ob rechte zum schreiben da sind.
        If bRet Then
            ' Write probe: creates or appends to a test file and deletes it again. Writing "\name"
            ' assumes strPath has no trailing backslash, which the PathDokInFilesystem setter
            ' ensures.
            Try
                IO.File.AppendText(strPath & "\testdruckwrite.txt").Close()
                IO.File.Delete(strPath & "\testdruckwrite.txt")
            Catch ex As Exception
                C_MssgBox.ucMssgBox("Fehler: keine rechte für schreiben." & ControlChars.NewLine & _
                                    ControlChars.NewLine & _
                                    "Path: " & strPath.ToString & ControlChars.NewLine & ControlChars.NewLine & _
                                    ex.Message, ucMssgBoxTyp.App_Error, "", "")
                bRet = False
            End Try

        End If
        Return bRet
    End Function
    Protected Function RestoreFile(ByVal fileName As String, ByRef FileData As Byte()) As Boolean

        Dim strm As IO.FileStream = Nothing
        Dim bRet As Boolean = False
        Try
            ' Any existing file is deleted first, and FileMode.Create then creates a new one
            ' holding only FileData.
            If IO.File.Exists(fileName) Then
                IO.File.Delete(fileName)
            End If
            strm = New IO.FileStream(fileName, IO.FileMode.Create)

            strm.Write(FileData, 0, FileData.Length)
            strm.Close()
            bRet = True
        Catch ex As Exception
            C_MssgBox.ucMssgBox("Fehler: " & ControlChars.NewLine & ControlChars.NewLine & _
                                "Path: " & fileName & ControlChars.NewLine & ControlChars.NewLine & _
                                ex.Message, ucMssgBoxTyp.App_Error, "", "")
        Finally
            ' Finally closes the stream even when the write fails partway; after a successful
            ' write, a second Close on a FileStream does nothing.
            If strm IsNot Nothing Then
                strm.Close()
            End If
        End Try
        Return bRet
    End Function
End Class
