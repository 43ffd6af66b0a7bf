Imports DorlaVex
Imports WfpNGgen.WfpGenComm

Namespace WfpNGgen.JaldeRio

''' <summary>
''' Wrapper pre integráciu nového generátora do existujúceho kódu
''' </summary>
Public Class C_Gen_Wrapper

    ''' <summary>
    ''' Nový generátor je zapnutý?
    ''' </summary>
    Private Shared _useNewGenerator As Boolean = True

    ''' <summary>
    ''' Moduly, pre ktoré sa používa nový generátor
    ''' </summary>
    Private Shared _enabledModules As New HashSet(Of String) From {"ADR", "SO"}

    ''' <summary>
    ''' Vráti výraz stĺpca pre SELECT/WHERE/ORDER BY
    ''' Nahradzuje: C_Gen_ADR_Fix_Class_Data.GetColumn()
    ''' </summary>
    Public Shared Function GetColumn(typ As String, id As Integer, agregate As Boolean, inGroupBy As Boolean) As String

        ' Skús nový generátor
        If _useNewGenerator AndAlso _enabledModules.Contains(typ.ToUpper) Then
            Try

                Dim [module] = GenModuleRegistry.GetModule(typ)
                Dim column = [module].GetColumn(id)

                ' An unknown id returns "", the same value a failure produces.
                If column Is Nothing Then Return ""

                ' The generator is built with no selected columns, only to resolve this one
                ' column's expression.
                Dim generator As New SqlGenerator(
                    [module],
                    New List(Of Integer)(),
                    True,
                    "",
                    "")

                Return generator.ResolveFieldExpression(column, agregate, inGroupBy)


            Catch ex As Exception
                Console.WriteLine($"Error in new generator: {ex.Message}")
                ' Any exception turns the new generator off for every module for the rest of the
                ' process. EnableModule does not turn it back on.
                _useNewGenerator = False
            End Try
        End If

        ' Fallback: vráti prázdny string, aby sme detekovali problém
        Return ""
    End Function

    ''' <summary>
    ''' Doplní FROM klauzulu
    ''' Nahradzuje: C_Gen_ADR_Fix_Class_Data.GetFrom()
    ''' </summary>
    Public Shared Function GetFrom(typ As String, id As Integer, strFrom As String) As String

        ' Skús nový generátor
        If _useNewGenerator AndAlso _enabledModules.Contains(typ.ToUpper) Then
            Try

                Dim [module] = GenModuleRegistry.GetModule(typ)
                Dim column = [module].GetColumn(id)

                If column Is Nothing Then Return strFrom

                ' Pridaj join dependencies (poradie dôležité!)
                For Each depId In column.JoinDependencies
                    strFrom = GetFrom(typ, depId, strFrom)
                Next

                ' Pridaj base table ak je prázdne
                If String.IsNullOrEmpty(strFrom) Then
                    ' The base table is added only when strFrom is empty. A non-empty strFrom from
                    ' the caller must already contain it.
                    strFrom = [module].BaseTable
                End If

                ' Pridaj vlastný join ak existuje
                If Not String.IsNullOrEmpty(column.JoinSQL) AndAlso strFrom.IndexOf(column.JoinSQL, StringComparison.OrdinalIgnoreCase) < 0 Then
                    strFrom &= " " & column.JoinSQL
                End If

                Return strFrom

            Catch ex As Exception
                Console.WriteLine($"Error in new generator GetFrom: {ex.Message}")
                _useNewGenerator = False
            End Try
        End If

        ' Fallback: vráti strFrom nezmenený
        Return strFrom
    End Function


    ''' <summary>
    ''' Povolí alebo zakáže nový generátor pre daný module
    ''' </summary>
    Public Shared Sub EnableModule(moduleType As String, enable As Boolean)
        If enable Then
            ' Stored upper-case to match the ToUpper lookups in GetColumn and GetFrom.
            _enabledModules.Add(moduleType.ToUpper)
        Else
            _enabledModules.Remove(moduleType.ToUpper)
        End If
    End Sub


End Class

End Namespace
