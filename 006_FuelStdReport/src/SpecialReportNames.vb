' Holds fixed report titles as shared string constants, so callers can compare or show a title
' without creating an instance.
Option Explicit On

Public Class SpecialReportNames

    Public Const DuePMsReport As String = "DUE PM'S REPORT"
    Public Const VehicleLicenseExpirationReport As String = "VEHICLE LICENSE EXPIRATION REPORT"
    Public Const DueTicklersReport As String = "DUE TICKLERS REPORT"
    Public Const TankCodeList As String = "TANK CODE LIST"
    ''' <summary>
    ''' Without an As clause the constant takes its type from the literal, so it is a String like
    ''' the others.
    ''' </summary>
    Public Const PumpCodeList = "PUMP CODE LIST"
    Public Const TimeTrackerList As String = "TIME TRACKER LIST"
    Public Const PayrollList As String = "PAYROLL LIST"

End Class
