' Object kinds within a document, as returned by IDocumentObject.Type. Unknown is 0, so a variable
' that was never assigned reads as Unknown.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <TypeIdentifier("1e1d4af9-6640-49c1-a33b-8ce8b47c9785", "Mindjet.MindManager.Interop.MmDocumentObjectType")> _
    Public Enum MmDocumentObjectType
        mmDocumentObjectTypeUnknown = 0
        mmDocumentObjectTypeTopic = 1
        mmDocumentObjectTypeBoundary = 2
        mmDocumentObjectTypeRelationship = 3


    End Enum

End Namespace
