' Supplies tab captions from the TabLabels resource file through instance functions. Each function
' is a single stateless lookup of one resource key, so the text on tabs can be localized or
' reworded in resources without touching callers.
Option Strict On
Option Explicit On

Public Class TabLabels
  Public Function CompanyInfo() As String
    Return My.Resources.TabLabels.tabCompanyInfo
  End Function
  Public Function DataEntryConstants() As String
    Return My.Resources.TabLabels.tabDataEntryConstants
  End Function
  Public Function FuelMeters() As String
    Return My.Resources.TabLabels.tabFuelMeters
  End Function
  Public Function GeneralInfo() As String
    Return My.Resources.TabLabels.tabGeneralInfo
  End Function
  Public Function Information() As String
    Return My.Resources.TabLabels.tabInformation
  End Function
  Public Function License() As String
    Return My.Resources.TabLabels.tabLicense
  End Function
  ''' <summary>
  ''' These four functions read a separate key for each kind of meter, so each tab caption can be
  ''' worded on its own.
  ''' </summary>
  Public Function MeterFuelMeter() As String
    Return My.Resources.TabLabels.tabMeterFuelMeter
  End Function
  Public Function MeterHourMeter() As String
    Return My.Resources.TabLabels.tabMeterHourMeter
  End Function
  Public Function MeterOdometer() As String
    Return My.Resources.TabLabels.tabMeterOdometer
  End Function
  Public Function MeterOtherMeter() As String
    Return My.Resources.TabLabels.tabMeterOtherMeter
  End Function
  ''' <summary>
  ''' The function name is singular, but the key it reads is tabMetersAndCosts, with a plural
  ''' Meters.
  ''' </summary>
  Public Function MeterAndCosts() As String
    Return My.Resources.TabLabels.tabMetersAndCosts
  End Function
  Public Function Notes() As String
    Return My.Resources.TabLabels.tabNotes
  End Function
  Public Function Reminders() As String
    Return My.Resources.TabLabels.tabReminders
  End Function
  Public Function Status() As String
    Return My.Resources.TabLabels.tabStatus
  End Function

End Class
