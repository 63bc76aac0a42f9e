' Document kinds reported by IDocument.Type. The values are the odd numbers from 1 to 11, so a
' loop or range check must not step through them by one.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <TypeIdentifier("1e1d4af9-6640-49c1-a33b-8ce8b47c9785", "Mindjet.MindManager.Interop.MmDocumentType")> _
    Public Enum MmDocumentType
        mmDocumentTypeMap = 1
        mmDocumentTypeMapTemplate = 3
        mmDocumentTypeMapPart = 5
        mmDocumentTypeStyle = 7
        mmDocumentTypeMarkersSet = 9
        mmDocumentTypeMagicMarkupTemplate = 11

    End Enum

End Namespace
