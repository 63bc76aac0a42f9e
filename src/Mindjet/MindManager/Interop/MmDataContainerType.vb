' Data container kinds numbered from 1. Because None is 1 rather than 0, a variable left at its
' default value of 0 matches no member.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <TypeIdentifier("1e1d4af9-6640-49c1-a33b-8ce8b47c9785", "Mindjet.MindManager.Interop.MmDataContainerType")> _
    Public Enum MmDataContainerType
        mmDataContainerTypeNone = 1
        mmDataContainerTypeCustom = 2
        mmDataContainerTypeTable = 3
        mmDataContainerTypeCustomProperties = 4
    End Enum

End Namespace
