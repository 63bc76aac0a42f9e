' Selectors passed to IDocument.Range, numbered 1 to 4. mmRangeAll is 1, so a variable left at its
' default value of 0 matches no member.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop


    <TypeIdentifier("1e1d4af9-6640-49c1-a33b-8ce8b47c9785", "Mindjet.MindManager.Interop.MmRange")> _
    Public Enum MmRange
        mmRangeAll = 1
        mmRangeAllTopics = 2
        mmRangeAllBoundaries = 3
        mmRangeAllRelationships = 4
    End Enum

End Namespace
