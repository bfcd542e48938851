' Data context for View2, holding the display name set by ShellViewModel.
Namespace ViewModels
Public Class ViewModel2
  Public Property DisplayName As String

End Class
End Namespace
