' Sorts MindManager topics by the value of one custom property, the one whose name is held in
' s_Property, which is read again on every comparison. A TopicPropertyComparer is built with a
' TopicPropertyCompareType that stays fixed for its life and picks which branch of Compare runs,
' so one instance gives one kind of ordering. Each branch reads both topics the same way. If the
' topic's data container holds custom properties, it walks them until one matches by name and
' takes its display value, converted to the branch's type; otherwise it uses a placeholder meant
' to sort after ordinary values. The result is the sign from String.Compare or CompareTo, which
' suits sort routines that take an IComparer.
Imports Mindjet.MindManager.Interop

Namespace CydeTor
Module M_CompareProperties
    ''' <summary>
    ''' Each member selects one Case in Compare. Date, DateTime and Time are all read as Date and
    ''' share one placeholder, and Percentage and Currency are read as Double, like Real.
    ''' </summary>
    Public Enum TopicPropertyCompareType
        TextType
        IntegerType
        RealType
        DateType
        PercentageType
        CurrencyType
        BooleanType
        DateTimeType
        TimeType
    End Enum

    ' ----------------------------------------------------------------------------
    ' Compare MindManager topic properties - only
    '   Text
    '   Integer
    '   Real
    '   Date
    '   Date/Time
    '   Time
    '   Percentage
    '   Currency
    '   Boolean
    ' ----------------------------------------------------------------------------
    Public Class TopicPropertyComparer
        Implements IComparer

        ''' <summary>
        ''' Set only by the constructor and exposed read-only, so the ordering kind cannot change
        ''' partway through a sort.
        ''' </summary>
        Private _CompareType As TopicPropertyCompareType

        Public ReadOnly Property CompareType As TopicPropertyCompareType
            Get
                Return _CompareType
            End Get
        End Property

        ''' <summary>
        ''' No check is made that the value is a defined member. A value outside the enum matches no
        ''' Case, so Compare ends without a Return and yields the default 0, and every pair counts
        ''' as equal.
        ''' </summary>
        Public Sub New(ByVal propertyCompareType As TopicPropertyCompareType)
            _CompareType = propertyCompareType
        End Sub

        ''' <summary>
        ''' Returns a negative number when x goes first, zero when equal, and a positive number when
        ''' y goes first. Both arguments go through identical steps, so two topics that both lack
        ''' the property get the same placeholder and compare as 0.
        ''' </summary>
        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            ' Implicit conversion from Object: an argument that is not a Topic raises an invalid
            ' cast before any Case runs.
            Dim xTopic As Topic = x : Dim yTopic As Topic = y

            Select Case CompareType
                Case TopicPropertyCompareType.TextType
                    Dim xValue As String : Dim yValue As String

                    ' Only a container of the custom-properties type is searched; any other
                    ' container type goes straight to the placeholder.
                    If xTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        ' The Else resets the value to the placeholder for each non-matching entry
                        ' before a match, and Exit For stops at the first match. The result is the
                        ' first property whose name equals s_Property, or the placeholder if none
                        ' does. An empty collection runs no pass and leaves the variable at its
                        ' default, which is Nothing for a String.
                        For Each [Property] As CustomProperty In xTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                xValue = [Property].DisplayValue() : Exit For
                            Else
                                ' "zzz" sorts after most ordinary words, for example "apple", so
                                ' topics missing the property go near the end; a value such as
                                ' "zzzz" still sorts after it.
                                xValue = "zzz"
                            End If
                        Next
                    Else
                        xValue = "zzz"
                    End If

                    If yTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In yTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                yValue = [Property].DisplayValue() : Exit For
                            Else
                                yValue = "zzz"
                            End If
                        Next
                    Else
                        yValue = "zzz"
                    End If

                    ' String.Compare is culture-sensitive and case-sensitive, and it treats
                    ' Nothing as less than any string. A topic whose custom-properties collection
                    ' is empty therefore sorts first, ahead of topics that have values.
                    Return String.Compare(xValue, yValue)

                Case TopicPropertyCompareType.IntegerType
                    Dim xInteger As Integer : Dim yInteger As Integer

                    If xTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In xTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                ' The display string goes through Visual Basic's implicit
                                ' conversion to Integer, so "42" becomes 42 and fractional text is
                                ' rounded to even, with "2.5" giving 2.
                                xInteger = [Property].DisplayValue() : Exit For
                            Else
                                ' 99999999 fits in Integer and sorts after every smaller value,
                                ' but a real value above it sorts after topics that lack the
                                ' property. An empty collection leaves 0 instead, placing such a
                                ' topic among zero values.
                                xInteger = 99999999
                            End If
                        Next
                    Else
                        xInteger = 99999999
                    End If

                    If yTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In yTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                yInteger = [Property].DisplayValue() : Exit For
                            Else
                                yInteger = 99999999
                            End If
                        Next
                    Else
                        yInteger = 99999999
                    End If

                    ' Example: a topic holding 5 against one without the property compares 5 with
                    ' 99999999 and gives a negative result, so the topic holding 5 comes first.
                    Return xInteger.CompareTo(yInteger)

                Case TopicPropertyCompareType.RealType
                    ' Read as Double, so fractional display values keep their fraction. An empty
                    ' collection leaves 0.0.
                    Dim xReal As Double : Dim yReal As Double

                    If xTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In xTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                xReal = [Property].DisplayValue() : Exit For
                            Else
                                xReal = 99999999
                            End If
                        Next
                    Else
                        xReal = 99999999
                    End If

                    If yTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In yTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                yReal = [Property].DisplayValue() : Exit For
                            Else
                                yReal = 99999999
                            End If
                        Next
                    Else
                        yReal = 99999999
                    End If

                    ' Example: 3.5 against 99999999 gives a negative result, and two missing
                    ' values give 0.
                    Return xReal.CompareTo(yReal)

                Case TopicPropertyCompareType.DateType
                    ' Display values are converted to Date with Visual Basic's implicit
                    ' string-to-date rules, which follow the current culture's date format.
                    Dim xDate As Date : Dim yDate As Date

                    If xTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In xTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                xDate = [Property].DisplayValue() : Exit For
                            Else
                                ' The placeholder date sorts after any earlier date. An empty
                                ' collection leaves Date.MinValue, which sorts first.
                                xDate = New Date(2200, 1, 1)
                            End If
                        Next
                    Else
                        xDate = New Date(2200, 1, 1)
                    End If

                    If yTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In yTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                yDate = [Property].DisplayValue() : Exit For
                            Else
                                yDate = New Date(2200, 1, 1)
                            End If
                        Next
                    Else
                        yDate = New Date(2200, 1, 1)
                    End If

                    Return xDate.CompareTo(yDate)

                Case TopicPropertyCompareType.DateTimeType
                    ' The placeholder carries midnight, so a real value later on 1 January 2200
                    ' sorts after topics that lack the property.
                    Dim xDateTime As Date : Dim yDateTime As Date

                    If xTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In xTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                xDateTime = [Property].DisplayValue() : Exit For
                            Else
                                xDateTime = New Date(2200, 1, 1)
                            End If
                        Next
                    Else
                        xDateTime = New Date(2200, 1, 1)
                    End If

                    If yTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In yTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                yDateTime = [Property].DisplayValue() : Exit For
                            Else
                                yDateTime = New Date(2200, 1, 1)
                            End If
                        Next
                    Else
                        yDateTime = New Date(2200, 1, 1)
                    End If

                    Return xDateTime.CompareTo(yDateTime)

                Case TopicPropertyCompareType.TimeType
                    ' A display value holding only a time converts to a Date on 1 January of year
                    ' 1. Every such value sorts before the 2200 placeholder and, because all share
                    ' that day, they order by time of day.
                    Dim xTime As Date : Dim yTime As Date

                    If xTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In xTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                ' An empty collection leaves Date.MinValue, midnight on that same
                                ' first day, so such a topic sorts ahead of any time value.
                                xTime = [Property].DisplayValue() : Exit For
                            Else
                                xTime = New Date(2200, 1, 1)
                            End If
                        Next
                    Else
                        xTime = New Date(2200, 1, 1)
                    End If

                    If yTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In yTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                yTime = [Property].DisplayValue() : Exit For
                            Else
                                yTime = New Date(2200, 1, 1)
                            End If
                        Next
                    Else
                        yTime = New Date(2200, 1, 1)
                    End If

                    Return xTime.CompareTo(yTime)

                Case TopicPropertyCompareType.PercentageType
                    ' Read as Double, so percentages are compared numerically rather than as text.
                    Dim xPercentage As Double : Dim yPercentage As Double

                    If xTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In xTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                xPercentage = [Property].DisplayValue() : Exit For
                            Else
                                ' 101 sits just above 100, so values from 0 to 100 come before
                                ' topics without the property, while a value above 101 sorts after
                                ' them. An empty collection leaves 0 and sorts with the lowest
                                ' values.
                                xPercentage = 101
                            End If
                        Next
                    Else
                        xPercentage = 101
                    End If

                    If yTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In yTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                yPercentage = [Property].DisplayValue() : Exit For
                            Else
                                yPercentage = 101
                            End If
                        Next
                    Else
                        yPercentage = 101
                    End If

                    ' Example: 75 against 101 gives a negative result, so the topic holding 75
                    ' comes first.
                    Return xPercentage.CompareTo(yPercentage)

                Case TopicPropertyCompareType.CurrencyType
                    ' Compared as Double, so amounts with cents keep their fractional part.
                    Dim xCurrency As Double : Dim yCurrency As Double

                    If xTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In xTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                xCurrency = [Property].DisplayValue() : Exit For
                            Else
                                ' 9999999999 is beyond Integer range but is held exactly in a
                                ' Double, so larger ordinary amounts still sort before it.
                                xCurrency = 9999999999
                            End If
                        Next
                    Else
                        xCurrency = 9999999999
                    End If

                    If yTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In yTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                yCurrency = [Property].DisplayValue() : Exit For
                            Else
                                yCurrency = 9999999999
                            End If
                        Next
                    Else
                        yCurrency = 9999999999
                    End If

                    Return xCurrency.CompareTo(yCurrency)

                Case TopicPropertyCompareType.BooleanType
                    ' Read and compared as text, not as True/False values, so the order follows
                    ' the display strings.
                    Dim xBoolean As String : Dim yBoolean As String

                    If xTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In xTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                xBoolean = [Property].DisplayValue() : Exit For
                            Else
                                ' "zzzzz" is meant to sort after typical display text. An empty
                                ' collection leaves Nothing, which sorts before every string.
                                xBoolean = "zzzzz"
                            End If
                        Next
                    Else
                        xBoolean = "zzzzz"
                    End If

                    If yTopic.DataContainer.DataContainerType = MmDataContainerType.mmDataContainerTypeCustomProperties Then
                        For Each [Property] As CustomProperty In yTopic.DataContainer.CustomProperties.CustomPropertyCollection
                            If [Property].CustomPropertyName = s_Property Then
                                yBoolean = [Property].DisplayValue() : Exit For
                            Else
                                yBoolean = "zzzzz"
                            End If
                        Next
                    Else
                        yBoolean = "zzzzz"
                    End If

                    ' The comparison is culture-sensitive and case-sensitive, as in the text
                    ' branch, so two display strings that differ only in case do not compare as
                    ' equal.
                    Return String.Compare(xBoolean, yBoolean)

            End Select
        End Function
    End Class

End Module
End Namespace
