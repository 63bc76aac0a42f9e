' Formats that a custom property value can take, numbered without gaps from 0 through 14, so a
' variable left at its default value of 0 means Text.
Imports System.Runtime.InteropServices

Namespace Mindjet.MindManager.Interop

    <TypeIdentifier("1e1d4af9-6640-49c1-a33b-8ce8b47c9785", "Mindjet.MindManager.Interop.MmCustomPropertyFormatType")> _
    Public Enum MmCustomPropertyFormatType
        mmCustomPropertyFormatTypeText = 0
        mmCustomPropertyFormatTypeColor = 1
        mmCustomPropertyFormatTypeDate = 2
        mmCustomPropertyFormatTypeTime = 3
        mmCustomPropertyFormatTypeDateAndTime = 4
        mmCustomPropertyFormatTypeMaskedField = 5
        mmCustomPropertyFormatTypeMultiLineText = 6
        mmCustomPropertyFormatTypeBoolean = 7
        mmCustomPropertyFormatTypeInteger = 8
        mmCustomPropertyFormatTypeCurrency = 9
        mmCustomPropertyFormatTypePercentage = 10
        mmCustomPropertyFormatTypeFileOrFolderLink = 11
        mmCustomPropertyFormatTypeList = 12
        mmCustomPropertyFormatTypeReal = 13
        ''' <summary>
        ''' Custom, at 14, is the highest member, so a test that a value lies within 0 through 14
        ''' accepts exactly the named formats.
        ''' </summary>
        mmCustomPropertyFormatTypeCustom = 14

    End Enum

End Namespace
