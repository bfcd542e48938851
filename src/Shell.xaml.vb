Imports System.Windows
Imports Telerik.Windows.Controls.Navigation
Imports TabControlAndPrism.ViewModels

Partial Public Class Shell
    Inherits Window

    Public Sub New()
        InitializeComponent()
    End Sub

  Private Sub selectView1_Click(sender As Object, e As RoutedEventArgs)
    Dim viewModel = TryCast(Me.DataContext, ShellViewModel)
    viewModel.SelectView1()
  End Sub

    ''' <summary>
    ''' Select View1 stays disabled until this runs, because SelectView1 looks up the view
    ''' registered as view1. Create Views is disabled after it, since the region takes each view
    ''' name once.
    ''' </summary>
    Private Sub createViews_Click(sender As Object, e As RoutedEventArgs)
        Dim viewModel = TryCast(Me.DataContext, ShellViewModel)
        viewModel.CreateViews()
        selectView1.IsEnabled = True
        createViews.IsEnabled = False
    End Sub
End Class
