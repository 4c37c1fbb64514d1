' Stand-in for the commercial DevComponents DotNetBar control library, which no registry here
' serves. It holds just the types Form1 declares and the members its InitializeComponent sets:
' each control is the nearest Windows Forms control, and the ribbon and menu items are plain
' components that keep what the designer gives them. Nothing here draws a ribbon.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class ButtonX
    Inherits Button
End Class

Public Class LabelX
    Inherits Label
End Class

Public Class PanelEx
    Inherits Panel
End Class

Public Class RibbonControl
    Inherits Panel

    Public ReadOnly Property Items As New List(Of Component)
    Public ReadOnly Property QuickToolbarItems As New List(Of Component)
End Class

Public Class RibbonPanel
    Inherits Panel
End Class

Public Class RibbonBar
    Inherits Panel
End Class

Public Class RibbonTabItem
    Inherits Component

    Public Property Text As String
    Public Property Panel As RibbonPanel
End Class

Public Class Office2007StartButton
    Inherits Component

    Public Property Text As String
    Public ReadOnly Property SubItems As New List(Of Component)
End Class

Public Class ItemContainer
    Inherits Component

    Public ReadOnly Property SubItems As New List(Of Component)
End Class

Public Class GalleryContainer
    Inherits Component

    Public ReadOnly Property SubItems As New List(Of Component)
End Class

Public Class ButtonItem
    Inherits Component
End Class

Public Class LabelItem
    Inherits Component

    Public Property Text As String
End Class

Public Class QatCustomizeItem
    Inherits Component
End Class

Namespace Controls

    Public Class ReflectionLabel
        Inherits Label
    End Class
End Namespace
