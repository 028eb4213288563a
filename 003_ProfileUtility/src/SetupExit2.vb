Imports MBAXPLib
Imports Microsoft.VisualBasic.FileIO
Imports ProcessView.StaticClass
Imports ProcessView.StaticClass.CommonMethods
Imports ProcessView.StaticClass.BackupTablePath


Partial Public Class SetupExit2

End Class
