Public Class 写频提示框

End Class
