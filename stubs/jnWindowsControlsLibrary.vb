' Stand-in for jnWindowsControlsLibrary, the maker's own control library, which is not to be had:
' a plain clickable button that takes the properties the designers set.
Namespace jnWindowsControlsLibrary

    Public Class jnButtonControl
        Inherits Button

        Public Property ColorTable As DevComponents.DotNetBar.eButtonColor
        Public Property Style As DevComponents.DotNetBar.eDotNetBarStyle
    End Class

End Namespace
