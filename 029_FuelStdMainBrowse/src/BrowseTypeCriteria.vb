''' <summary>
''' Values for MainBrowseControl.TypeCriteria: unstructured text or a date.
''' </summary>
Public Enum BrowseTypeCriteria
    m_NoCriteria = 0
    m_DateCriteria_DateRange = 2
End Enum
