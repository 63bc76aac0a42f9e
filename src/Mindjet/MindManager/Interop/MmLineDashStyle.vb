' Line dash patterns numbered 1 through 8 with no zero member, so a variable left at its default
' value of 0 does not mean Solid and matches no style.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <TypeIdentifier("1e1d4af9-6640-49c1-a33b-8ce8b47c9785", "Mindjet.MindManager.Interop.MmLineDashStyle")> _
    Public Enum MmLineDashStyle
        mmLineDashStyleSolid = 1
        mmLineDashStyleRoundDot = 2
        mmLineDashStyleSquareDot = 3
        mmLineDashStyleDash = 4
        mmLineDashStyleDashDot = 5
        mmLineDashStyleLongDash = 6
        mmLineDashStyleLongDashDot = 7
        mmLineDashStyleLongDashDotDot = 8
    End Enum

End Namespace
