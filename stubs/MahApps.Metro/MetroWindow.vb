' Stand-in for MahApps.Metro, which the package registry does not serve: MetroWindow is a plain
' WPF Window, mapped to the xmlns that the windows' XAML uses.
<Assembly: System.Windows.Markup.XmlnsDefinition("http://metro.mahapps.com/winfx/xaml/controls", "MahApps.Metro.Controls")>

Namespace MahApps.Metro.Controls
    Public Class MetroWindow
        Inherits System.Windows.Window
    End Class
End Namespace
