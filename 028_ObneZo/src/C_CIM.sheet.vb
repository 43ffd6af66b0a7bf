' The lock column of C_CIM that F_CIM's Run takes the lock on (F_CIM releases the same column); no part held it.
Partial Public Class C_CIM
    Public Const ColLockField As String = "ID_CIM_KOPF"
End Class
