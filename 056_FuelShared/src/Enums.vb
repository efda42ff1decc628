' Nests six enums inside Enums, so callers write Enums.FormModes and so on; FormModes and
' MenuModes are stored as Short, and the others use the default Integer.
Option Strict On
Option Explicit On

Public Class Enums

#Region "Public enums"
#Region "Public enums for Form Modes"
    ''' <summary>
    ''' No member sets a value, so each is numbered from zero in the order written; inserting or
    ''' reordering members changes any saved or compared number.
    ''' </summary>
    Public Enum FormModes As Short
        SaveMode
        BrowseMode
        DisabledMode
        SubFormEditMode
    End Enum
#End Region

#Region "Menu/Tool Enum "
    Public Enum MenuModes As Short
        SaveMode
        BrowseEmpty
        BrowseFull
    End Enum
#End Region

#Region "SearchEnum "
    Public Enum TypeCriteria
        CharacterCriteria
        NumericCriteria
        DateCriteria
    End Enum

    Public Enum TypeFilter
        BooleanFilter
        StringFilter
    End Enum

    Public Enum TypeNumber
        IntergerType
        DecimalType
        CurrencyType
        PercentType
        GeneralType
        YearType
    End Enum

    Public Enum TypesDateTime
        ShortDateType
        ShortTimeType
    End Enum
#End Region
#End Region

End Class
