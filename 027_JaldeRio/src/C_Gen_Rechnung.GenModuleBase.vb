Imports System.Data.Common
Imports CalbeTra

Partial Public Class C_Gen_Rechnung
    Inherits GenModule

End Class
