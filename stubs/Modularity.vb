' Stand-in for Prism 2's module catalog (Microsoft.Practices.Composite.Modularity), which no registry serves.
Namespace Microsoft.Practices.Composite.Modularity

    Public Interface IModuleCatalog
    End Interface

    ''' <summary>
    ''' A catalog that lists no modules.
    ''' </summary>
    Public Class ModuleCatalog
        Implements IModuleCatalog
    End Class

End Namespace
