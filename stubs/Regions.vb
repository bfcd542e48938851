' Stand-in for Prism 2's regions (Microsoft.Practices.Composite.Regions), which no registry serves.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Controls.Primitives
Imports System.Windows.Markup

<Assembly: XmlnsDefinition("http://www.codeplex.com/CompositeWPF", "Microsoft.Practices.Composite.Regions")>

Namespace Microsoft.Practices.Composite.Regions

    Public Interface IRegionManager
        ReadOnly Property Regions(regionName As String) As IRegion
    End Interface

    Public Interface IRegion
        Sub Add(view As Object, viewName As String)
        Function GetView(viewName As String) As Object
        Sub Activate(view As Object)
    End Interface

    ''' <summary>
    ''' A region shown by an items control: each view added is one of its items.
    ''' </summary>
    Public Class Region
        Implements IRegion

        Private ReadOnly _host As ItemsControl
        Private ReadOnly _views As New Dictionary(Of String, Object)

        Public Sub New(host As ItemsControl)
            _host = host
        End Sub

        Public Sub Add(view As Object, viewName As String) Implements IRegion.Add
            ' A repeated viewName throws ArgumentException from the dictionary here, where Prism
            ' throws InvalidOperationException.
            _views.Add(viewName, view)
            _host.Items.Add(view)
        End Sub

        Public Function GetView(viewName As String) As Object Implements IRegion.GetView
            Dim view As Object = Nothing
            _views.TryGetValue(viewName, view)
            Return view
        End Function

        ''' <summary>
        ''' This stub neither checks that the region holds view nor records it as active, unlike
        ''' Prism, which throws ArgumentException for a view it does not hold; a host that is not a
        ''' Selector ignores the call.
        ''' </summary>
        Public Sub Activate(view As Object) Implements IRegion.Activate
            Dim selector = TryCast(_host, Selector)
            If selector IsNot Nothing Then selector.SelectedItem = view
        End Sub
    End Class

    Public Class RegionManager
        Implements IRegionManager

        Public Shared ReadOnly RegionNameProperty As DependencyProperty =
            DependencyProperty.RegisterAttached("RegionName", GetType(String), GetType(RegionManager))

        Public Shared Function GetRegionName(element As DependencyObject) As String
            Return CStr(element.GetValue(RegionNameProperty))
        End Function

        Public Shared Sub SetRegionName(element As DependencyObject, value As String)
            element.SetValue(RegionNameProperty, value)
        End Sub

        Private ReadOnly _regions As New Dictionary(Of String, IRegion)

        Public ReadOnly Property Regions(regionName As String) As IRegion Implements IRegionManager.Regions
            Get
                Return _regions(regionName)
            End Get
        End Property

        ''' <summary>
        ''' Makes a region of each items control in the logical tree of element that names one.
        ''' </summary>
        Public Sub CreateRegions(element As DependencyObject)
            Dim name = GetRegionName(element)
            If Not String.IsNullOrEmpty(name) AndAlso TypeOf element Is ItemsControl Then
                _regions.Add(name, New Region(CType(element, ItemsControl)))
            End If
            For Each child In LogicalTreeHelper.GetChildren(element).OfType(Of DependencyObject)()
                CreateRegions(child)
            Next
        End Sub
    End Class

End Namespace
