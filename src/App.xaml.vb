Imports System.Windows

Partial Public Class App
    Inherits Application

End Class
