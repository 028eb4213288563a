''' <summary>
''' Busy window shown by the Database form while it creates a database on the server; the form
''' closes it when the CREATE DATABASE command returns.
''' </summary>
Public Class DatabaseCopy

End Class
