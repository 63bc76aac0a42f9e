' Stand-in for the vendor's ButtonAdv control (its packages need a paid licence key): a plain WinForms Button that
' holds the properties the designers set.
Namespace Syncfusion.Windows.Forms

    Public Enum ButtonAppearance
        Metro
        Office2007
    End Enum

    Public Class ButtonAdv
        Inherits System.Windows.Forms.Button

        Public Property Appearance As ButtonAppearance
        Public Property BeforeTouchSize As Size
        Public Property IsBackStageButton As Boolean
        Public Property MetroColor As Color
        Public Property UseVisualStyle As Boolean
    End Class

End Namespace
