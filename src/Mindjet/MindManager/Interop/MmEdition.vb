' Two-member enumeration of editions with values 0 and 1; a variable that was never assigned
' equals mmEdition18.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <TypeIdentifier("1e1d4af9-6640-49c1-a33b-8ce8b47c9785", "Mindjet.MindManager.Interop.MmEdition")> _
    Public Enum MmEdition
        mmEdition18 = 0
        mmEdition18Enterprise = 1
    End Enum

End Namespace
