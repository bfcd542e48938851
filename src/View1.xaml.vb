Imports System.Windows
Imports System.Windows.Controls
Public Class View1

   ''' <summary>
   ''' Code that uses elements declared in View1.xaml must run after InitializeComponent.
   ''' </summary>
   Public Sub New()

      ' This call is required by the designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.

   End Sub
End Class
