' Starts the application by running the Unity bootstrapper at startup.
Imports System.Windows

Partial Public Class App
    Inherits Application

    Protected Overrides Sub OnStartup(e As StartupEventArgs)
        Dim bs = New Bootstrapper()
        bs.Run()
    End Sub

End Class
