Imports JaldeRio.C_SqlDataSource
Namespace WfpNGgen
Public Class C_Selection
    ' <summary>Get Main FROM and Main WHERE
    ' <para>NodeTag</para>
    ' <para>MainFrom as string - out parameter - Main FROM </para>
    ' <para>MainWhere as string - out parameter - Main WHERE </para>
    Public Shared Sub MainFromWhere(ByVal NodeTag As String, ByRef MainFrom As String, ByRef MainWhere As String, ID_ACL As Integer)
        ' ========= init
        MainFrom = ""
        MainWhere = ""

        ' Node tags with no generator type leave both outputs empty.
        If C_Gen.TypGen(NodeTag) = "" Then Exit Sub

        ' -- MainFrom, MainWhere
        Dim s = C_Gen.getGeneratorByNodeTag(NodeTag).GetMainFromWhere(NodeTag, ID_ACL)
        ' Item1 is the FROM part and Item2 the WHERE part, both built for ID_ACL.
        MainFrom = s.Item1
        MainWhere = s.Item2
    End Sub

    ''' <summary>
    ''' Passes straight through to C_SqlDataSource.
    ''' </summary>
    Public Shared Function ACL_ORG(table As String, ID_ACL As Integer) As String
        Return JaldeRio.C_SqlDataSource.ACL_ORG(table, ID_ACL)
    End Function

    Public Shared Function ACL(table As String, ID_ACL As Integer) As String
        Return JaldeRio.C_SqlDataSource.ACL(table, ID_ACL)
    End Function
End Class
End Namespace
