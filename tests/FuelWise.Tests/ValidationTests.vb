Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports FuelControls
Imports FuelShared
Imports FuelStrings

' Date, number and time entry rules of 056 DateValidationFunctions and 045 FuelDate, FuelNumber and
' FuelTime, read in the US culture whose short date pattern the parser expects.
Public Class ValidationTests
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run before the constructor body, so this holds the culture in effect
    ''' before the switch to en-US below, and Dispose puts it back.
    ''' </summary>
    Private ReadOnly oldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly msg As New MessageText

    Public Sub New()
        ' xUnit builds a fresh instance for each test and disposes it afterwards, so every test
        ' parses in the US culture and leaves the thread's culture as it found it.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = oldCulture
    End Sub

    ' Raises the control's Validating event the way leaving the field does.
    Private Class NumberBox : Inherits FuelNumber
        Public Function LeaveField() As Boolean
            Dim e As New CancelEventArgs
            ' OnValidating is protected, which is why the subclass exists; a True Cancel means the
            ' control refuses to let focus leave.
            OnValidating(e)
            Return e.Cancel
        End Function
    End Class

    Private Shared Function ErrorText(ByVal ctl As Control) As String
        ' The error provider is a non-public instance property, so it is read through reflection
        ' to see the message the user would see.
        Dim p = ctl.GetType().GetProperty("ErrorProvider1", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return CType(p.GetValue(ctl), ErrorProvider).GetError(ctl)
    End Function

    Private Shared Function Us(ByVal d As Date) As String
        ' The invariant culture with a fixed pattern gives month/day/year whatever the thread
        ' culture is, e.g. 15 March 2024 becomes "3/15/2024".
        Return d.ToString("M/d/yyyy", CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub DateRangeWindowWarnsButKeepsTheDate()
        Dim v As New DateValidationFunctions
        v.ValidateDateRange = True
        ' Sixty days back is outside the accepted window, so it draws the old-date warning while
        ' IsValidDate stays True.
        v.ValidateDateString(Us(Now.AddDays(-60)))
        Assert.True(v.IsValidDate)
        Assert.Equal(msg.OldDateErrorMessage, v.ErrorMessage)
        v.ValidateDateString(Us(Now.AddDays(200)))
        Assert.True(v.IsValidDate)
        Assert.Equal(msg.NewDateErrorMessage, v.ErrorMessage)
        v.ValidateDateString(Us(Now))
        ' Trim lets a blank or space-padded message count as no warning.
        Assert.Equal("", v.ErrorMessage.Trim())
    End Sub

    <Fact>
    Public Sub BadOrOutOfRangeDatesAreRefused()
        Dim v As New DateValidationFunctions
        ' This date parses but falls outside the accepted years, so it gets the range message
        ' rather than the validity one.
        v.ValidateDateString("1/1/1700")
        Assert.False(v.IsValidDate)
        Assert.Equal(msg.DateRangeErrorMessage, v.ErrorMessage)
        v.ValidateDateString("13/45/2020")
        Assert.False(v.IsValidDate)
        Assert.Equal(msg.DateValidErrorMessage, v.ErrorMessage)
        ' Digits alone are split by the culture's pattern: month, day, year.
        v.ValidateDateString("12152025")
        Assert.Equal(New Date(2025, 12, 15), v.ValidDate)
    End Sub

    <Fact>
    Public Sub FuelDateShowsTheValidatorsMessage()
        Using ctl As New FuelDate
            ' The range check is off so that the fixed 2024 date is not flagged by the window
            ' around today.
            ctl.ValidateDateRange = False
            ctl.ValidText = "03152024"
            Assert.Equal("3/15/2024", ctl.Text)
            ctl.ValidText = "99/99/2020"
            ' Invalid text clears the box, and the validator's message moves to the error
            ' provider.
            Assert.Equal("", ctl.Text.Trim())
            Assert.Equal(msg.DateValidErrorMessage, ErrorText(ctl))
        End Using
    End Sub

    <Fact>
    Public Sub FuelNumberOutOfRangeOrNotANumberKeepsFocus()
        Using ctl As New NumberBox
            ctl.TypeNumber = 5
            ctl.Text = "12345"
            ' Under type 5 the limit is 0 to 9999, so five digits keep focus.
            Assert.True(ctl.LeaveField())
            Assert.Equal("Enter a number between 0 and 9999.", ErrorText(ctl))
            ctl.Text = "42"
            Assert.False(ctl.LeaveField())
            Assert.Equal("", ErrorText(ctl).Trim())
            ' Only a type the formatter does not know keeps raw text in the box.
            ctl.TypeNumber = 9
            ctl.Text = "abc"
            Assert.True(ctl.LeaveField())
            Assert.Equal(msg.NumberValidError, ErrorText(ctl))
            ' Text that is not a number is replaced with zero after it is refused.
            Assert.Equal("0", ctl.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FuelTimeShorthandIsExpanded()
        Using ctl As New FuelTime
            ctl.ValidText = "930"
            Assert.Equal("9:30 AM", ctl.Text)
            ' The hour is read as 24-hour, so 14 becomes 2 PM.
            ctl.ValidText = "1430"
            Assert.Equal("2:30 PM", ctl.Text)
            ctl.ValidText = "4p"
            Assert.Equal("4:00 PM", ctl.Text)
            Assert.True(ctl.IsValidTime)
        End Using
    End Sub

End Class
