Imports Microsoft.Practices.Composite.Regions
Imports TabControlAndPrism
Imports Xunit

Public Class ShellViewModelTests

    ''' <summary>
    ''' Region telRegion of a region manager, recording the view that was activated.
    ''' </summary>
    Private Class RegionDouble
        Implements IRegionManager, IRegion

        Private ReadOnly _views As New Dictionary(Of String, Object)
        Public Activated As Object

        Public ReadOnly Property Regions(regionName As String) As IRegion Implements IRegionManager.Regions
            Get
                ' Any other name gives Nothing, so only a request for telRegion reaches the
                ' recorded views.
                Return If(regionName = "telRegion", Me, Nothing)
            End Get
        End Property

        Public Sub Add(view As Object, viewName As String) Implements IRegion.Add
            _views.Add(viewName, view)
        End Sub

        Public Function GetView(viewName As String) As Object Implements IRegion.GetView
            ' Unlike Region.GetView, an unknown name throws KeyNotFoundException here instead of
            ' giving Nothing.
            Return _views(viewName)
        End Function

        Public Sub Activate(view As Object) Implements IRegion.Activate
            Activated = view
        End Sub
    End Class

    <Fact>
    Public Sub SelectView1SelectsAndActivatesTheViewUnderView1()
        Dim region = New RegionDouble()
        Dim view1 = New Object()
        region.Add(view1, "view1")
        ' A second view means SelectedView being view1 cannot come from the region holding only
        ' one view.
        region.Add(New Object(), "view2")
        Dim viewModel = New ShellViewModel(region)
        Dim raised = 0
        AddHandler viewModel.PropertyChanged, Sub(sender, e) raised += 1

        ' Selecting twice checks that picking the view already selected raises no further
        ' PropertyChanged: the final assertion expects one event in all.
        viewModel.SelectView1()
        viewModel.SelectView1()

        Assert.Same(view1, viewModel.SelectedView)
        ' This shows the view model goes through IRegion.Activate as well as setting SelectedView.
        Assert.Same(view1, region.Activated)
        Assert.Equal(1, raised)
    End Sub

End Class
