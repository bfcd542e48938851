Imports System.Windows.Controls
''' <summary>
''' Renaming this class requires the same change to x:Class in View2.xaml.
''' </summary>
Public Class View2

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
