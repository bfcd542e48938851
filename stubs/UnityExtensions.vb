' Stand-in for Prism 2's Unity bootstrapper (Microsoft.Practices.Composite.UnityExtensions), which no
' registry serves; the container's work is handed to the Unity package.
Imports System.Windows
Imports Microsoft.Practices.Composite.Modularity
Imports Microsoft.Practices.Composite.Regions
Imports Microsoft.Practices.Unity

Namespace Microsoft.Practices.Composite.UnityExtensions

    Public MustInherit Class UnityBootstrapper

        Protected Property Container As IUnityContainer

        ''' <summary>
        ''' Makes the container, registers the region manager and the catalog, creates the shell and
        ''' then the shell's regions.
        ''' </summary>
        Public Sub Run()
            Container = New UnityContainer()
            Dim regionManager = New RegionManager()
            Container.RegisterInstance(Of IRegionManager)(regionManager)
            Container.RegisterInstance(Of IModuleCatalog)(GetModuleCatalog())
            Dim shell = CreateShell()
            If shell IsNot Nothing Then regionManager.CreateRegions(shell)
        End Sub

        Protected MustOverride Function CreateShell() As DependencyObject

        Protected MustOverride Function GetModuleCatalog() As IModuleCatalog

    End Class

    Public Module UnityContainerHelper

        ''' <summary>
        ''' Resolves T from the container, or gives Nothing where the container cannot.
        ''' </summary>
        Public Function TryResolve(Of T)(container As IUnityContainer) As T
            Try
                Return container.Resolve(Of T)()
            Catch ex As ResolutionFailedException
                Return Nothing
            End Try
        End Function

    End Module

End Namespace
