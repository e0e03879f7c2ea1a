' Stand-in for the DevComponents DotNetBar control library, which no package registry here
' serves. It holds only what DuplicateFinder's Designer uses: ButtonX, drawn as a plain Windows
' Forms button, and the two enums that it sets on it, which change nothing here.
Namespace DevComponents.DotNetBar

    Public Enum eButtonColor
        None = 0
    End Enum

    Public Enum eDotNetBarStyle
        Office2010
    End Enum

    Public Class ButtonX
        Inherits System.Windows.Forms.Button

        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle

    End Class

End Namespace
