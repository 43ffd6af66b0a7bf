Partial Public Class ucKeyBoard





End Class
