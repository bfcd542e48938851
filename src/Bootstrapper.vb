' Configures the Prism Unity bootstrapper: the shell window is resolved from the container, given
' its view model as data context, and shown, and an empty module catalog is supplied.
Imports System.Windows
Imports Microsoft.Practices.Composite.Modularity
Imports Microsoft.Practices.Composite.UnityExtensions

Public Class Bootstrapper
    Inherits UnityBootstrapper


    Protected Overrides Function CreateShell() As DependencyObject
        Dim shell = UnityContainerHelper.TryResolve(Of Shell)(Me.Container)
        ' Resolving through the container lets it supply ShellViewModel's IRegionManager
        ' constructor argument.
        shell.DataContext = UnityContainerHelper.TryResolve(Of ShellViewModel)(Me.Container)
        shell.Show()
        Return shell
    End Function


    Protected Overrides Function GetModuleCatalog() As IModuleCatalog
        Return New ModuleCatalog()
    End Function


End Class
