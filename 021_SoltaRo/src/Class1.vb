' Runs a USERS query between 2 and 50 times, the count picked at random.
Imports C_Dal = SoltaRo.DALLogistik

Public Class Class1
    Public Shared Sub TestSQL()
        Dim _Nummbers As Integer = New Random().Next(1, 50)
        For i As Integer = 0 To _Nummbers
            C_Dal.C_Data.Table("select * from USERS ")
        Next

    End Sub
End Class
