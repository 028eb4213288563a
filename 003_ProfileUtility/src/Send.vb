Partial Public Class Send


End Class
