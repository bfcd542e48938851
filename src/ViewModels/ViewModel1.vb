' Data context for View1, holding the display name set by ShellViewModel.
Namespace ViewModels
Public Class ViewModel1
  Public Property DisplayName As String

End Class
End Namespace
