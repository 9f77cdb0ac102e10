Public Class 读频提示框

End Class
