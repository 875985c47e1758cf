' Stand-in for the DevComponents DotNetBar controls, which no package registry serves. Each class
' is the plain Windows Forms control closest to it, with only the members the program calls.

Namespace DevComponents.DotNetBar

    Public Enum eDotNetBarStyle
        VS2005
        Office2007
    End Enum

    ''' <summary>A Button with a drawing style.</summary>
    Public Class ButtonX
        Inherits System.Windows.Forms.Button

        Public Property Style As eDotNetBarStyle
    End Class

    ''' <summary>The tab control; its tab pages are SuperTabItems.</summary>
    Public Class SuperTabControl
        Inherits System.Windows.Forms.TabControl
    End Class

    ''' <summary>One tab: its Text is the tab's caption, and it holds the page's controls.</summary>
    Public Class SuperTabItem
        Inherits System.Windows.Forms.TabPage
    End Class

    Public Class SuperTabControlPanel
        Inherits System.Windows.Forms.Panel
    End Class

    Public Class PanelEx
        Inherits System.Windows.Forms.Panel
    End Class

End Namespace

Namespace DevComponents.Editors

    Public Class IntegerInput
        Inherits System.Windows.Forms.NumericUpDown
    End Class

End Namespace
