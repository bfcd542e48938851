' Stand-in for Telerik's RadTabControl (Telerik UI for WPF), which no registry serves: the framework's
' tab control under the name and XML namespace that the shell uses.
Imports System.Windows.Controls
Imports System.Windows.Markup

<Assembly: XmlnsDefinition("http://schemas.telerik.com/2008/xaml/presentation", "Telerik.Windows.Controls.Navigation")>

Namespace Telerik.Windows.Controls.Navigation

    Public Class RadTabControl
        Inherits TabControl
    End Class

End Namespace
