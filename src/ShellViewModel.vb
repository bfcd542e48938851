' Drives the shell's view state: CreateViews fills the telRegion region with two named views, each
' with its own view model, and SelectView1 looks view1 up by name, activates it and exposes it
' through SelectedView. CreateViews has to run first so that the view1 name exists.
Imports System.ComponentModel
Imports System.Windows.Controls
Imports Microsoft.Practices.Composite.Regions
Imports TabControlAndPrism.ViewModels

Public Class ShellViewModel
    Implements INotifyPropertyChanged

    Private _regionManager As IRegionManager
    Private _selectedView As Object

    Public Sub New(ByVal regionManager As IRegionManager)
        _regionManager = regionManager
    End Sub

    Public Sub CreateViews()
        Dim reg As IRegion = _regionManager.Regions("telRegion")

        Dim view1 As UserControl = New View1() With {.DataContext = New ViewModel1() With {.DisplayName = "View1"}}
        ' The second argument is the name that GetView looks up later.
        reg.Add(view1, "view1")

        Dim view2 As UserControl = New View2() With {.DataContext = New ViewModel2() With {.DisplayName = "View2"}}
        reg.Add(view2, "view2")
    End Sub

    Public Sub SelectView1()
        Dim reg As IRegion = _regionManager.Regions("telRegion")
        ' Assigning through the property, not the field, raises PropertyChanged for bindings.
        SelectedView = reg.GetView("view1")
        reg.Activate(SelectedView)
    End Sub

    Public Property SelectedView() As Object
        Get
            Return _selectedView
        End Get
        Set(ByVal value As Object)
            ' Reference comparison: assigning the same object again raises no notification.
            If (_selectedView IsNot value) Then
                _selectedView = value
                OnPropertyChanged("SelectedView")
            End If

        End Set
    End Property

#Region "Implement INotifyPropertyChanged"
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
#End Region
End Class
