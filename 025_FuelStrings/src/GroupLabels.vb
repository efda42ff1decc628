''' <summary>
''' Returns localized strings from the GroupLabels resource table, one parameterless function per
''' entry, each reading its string through the strongly typed My.Resources.GroupLabels accessor. The
''' class has no fields, so every instance gives the same results and callers can create one
''' wherever they need it. Nothing is cached: each call asks the accessor, which looks the text up
''' for the accessor's Culture or, when that is unset, the current UI culture. The accessor
''' properties are generated from the resource keys, so deleting or renaming a key breaks
''' compilation at the matching line instead of failing at run time.
''' </summary>
Public Class GroupLabels

    Public Function CurrentValues() As String
        ' The string comes from the resource accessor on every call, so a caller that switches the
        ' UI culture between calls gets the caption in the new language.
        Return My.Resources.GroupLabels.grpCurrentValues
    End Function

    Public Function CostInfo() As String
        Return My.Resources.GroupLabels.grpCostInfo
    End Function

    Public Function DataEntryConstants() As String
        Return My.Resources.GroupLabels.grpDataEntryConstants
    End Function

    Public Function Fuel() As String
        Return My.Resources.GroupLabels.grpFuel
    End Function

    Public Function FuelInformation() As String
        Return My.Resources.GroupLabels.grpFuelInformation
    End Function

    Public Function FuelConstants() As String
        Return My.Resources.GroupLabels.grpFuelConstants
    End Function

    Public Function GeneralInfo() As String
        Return My.Resources.GroupLabels.grpGeneralInfo
    End Function

    Public Function MeterInfo() As String
        ' The key is grpMeterInformation, not grpMeterInfo, so search for the full key when
        ' tracing where this caption's text is defined.
        Return My.Resources.GroupLabels.grpMeterInformation
    End Function

    Public Function Meters() As String
        Return My.Resources.GroupLabels.grpMeters
    End Function

    Public Function Maintenance() As String
        Return My.Resources.GroupLabels.grpMaintenance
    End Function

    Public Function Miscellaneous() As String
        Return My.Resources.GroupLabels.grpMiscellaneous
    End Function

    Public Function NewValues() As String
        Return My.Resources.GroupLabels.grpNewValues
    End Function

    Public Function OldValues() As String
        Return My.Resources.GroupLabels.grpOldValues
    End Function

    Public Function Options() As String
        Return My.Resources.GroupLabels.grpOptions
    End Function

    Public Function OtherConstants() As String
        Return My.Resources.GroupLabels.grpOtherConstants
    End Function

    Public Function ReadOnlyInfo() As String
        Return My.Resources.GroupLabels.grpReadOnlyInfo
    End Function

    Public Function RemindersSection() As String
        Return My.Resources.GroupLabels.grpRemindersSection
    End Function

    Public Function Status() As String
        Return My.Resources.GroupLabels.grpStatus
    End Function

    Public Function UnitInformation() As String
        Return My.Resources.GroupLabels.grpUnitInformation
    End Function

End Class
