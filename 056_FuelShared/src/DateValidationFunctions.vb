Option Strict On
Option Explicit On
Imports System.Globalization
Imports System.Windows.Forms

''' <summary>
''' Checks typed date text against the current culture. Call ValidateDateString, then read
''' IsValidDate, ValidDate and ErrorMessage. Each call resets the stored date, so one instance
''' holds one result at a time.
''' </summary>
Public Class DateValidationFunctions

    Private dDateValue As DateTime = New DateTime()
    Private clsMessageText As New FuelStrings.MessageText
    Private bValidKeyPressed As Boolean = True
    Private bIsValidDate As Boolean = True
    Private strDatePattern As String
    Private bValidateDateRange As Boolean = False
    ''' <summary>
    ''' Both bounds are exclusive in the range test, so 1753-01-01 and 9999-12-31 themselves are
    ''' rejected.
    ''' </summary>
    Private constMinDate As DateTime = CDate("1753-01-01")
    Private constMaxDate As DateTime = CDate("9999-12-31")
    Private strValidDate As String = Space(0)
    Private strErrorMessage As String = Space(0)

    ''' <summary>
    ''' Get the users short date pattern from the system, replaces the 
    ''' seperators with '-' to simplify the parsing
    ''' </summary>
    Private Sub GetDatePattern()
        'Set the date seperator to '-' then replace all other seperators with '-'
        'Get the controlpanel date pattern
        Try
            Dim myCI = CultureInfo.CurrentCulture
            ' Passing False ignores the user's Control Panel overrides, so the culture's
            ' default short pattern is used rather than a customized one.
            Dim myDTFI As DateTimeFormatInfo = New CultureInfo(myCI.ToString, False).DateTimeFormat
            ' Upper-casing plus the replacements below turn "d/M/yyyy" into "D-M-YYYY", the
            ' form the Select Case labels in ParseDate expect.
            Dim pattern As String = myDTFI.ShortDatePattern.ToUpper
            pattern = pattern.Replace(" ", "-")
            pattern = pattern.Replace(".", "-")
            pattern = pattern.Replace(",", "-")
            pattern = pattern.Replace(";", "-")
            pattern = pattern.Replace(":", "-")
            pattern = pattern.Replace("/", "-")
            strDatePattern = pattern
        Catch ex As Exception
            ' On failure strDatePattern stays Nothing, which matches no case in ParseDate, so
            ' digit-only entries then pass through unchanged.
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Make fast simple date entry easy!
    ''' </summary>
    Private Function ParseDate(ByVal strText As String) As String
        'We needed date what is easy to type and this is it
        Dim intLength As Integer = strText.Length

        ' Splits a digit-only entry into parts by position, following strDatePattern. Fewer
        ' than four characters, or any exception, gives an empty result. A pattern matching no
        ' case returns the text unchanged.
        Try
            If intLength >= 4 Then
                Select Case strDatePattern  'we have to change the date pattern to include the entire year 1981 vs 81
                    Case "M-D-YY", "M-D-YYYY", "MM-DD-YY", "MM-DD-YYYY" 'US Date Format
                        ' Examples: "1225" gives "1-2-25", "121525" gives "12-15-25",
                        ' "12152025" gives "12-15-2025".
                        If intLength = 4 Then
                            strText = strText.Substring(0, 1) & "-" & strText.Substring(1, 1) & "-" & strText.Substring(2) 'M-D
                        ElseIf intLength = 5 Then
                            ' With five digits, a two-digit month is read only for 11 and 12.
                            ' "11525" gives "11-5-25", "31525" gives "3-15-25" and "10525"
                            ' gives "1-05-25".
                            If strText.Substring(0, 2) = "11" Or strText.Substring(0, 2) = "12" Then
                                strText = strText.Substring(0, 2) & "-" & strText.Substring(2, 1) & "-" & strText.Substring(3)
                            Else
                                strText = strText.Substring(0, 1) & "-" & strText.Substring(1, 2) & "-" & strText.Substring(3) 'M-DD
                            End If
                        Else
                            strText = strText.Substring(0, 2) & "-" & strText.Substring(2, 2) & "-" & strText.Substring(4) 'MM-DD
                        End If
                    Case "D-M-YY", "D-M-YYYY", "DD-MM-YY", "DD-MM-YYYY" 'European version; a bit tricky
                        If intLength = 4 Then
                            strText = strText.Substring(0, 1) & "-" & strText.Substring(1, 1) & "-" & strText.Substring(2) 'D-M
                        ElseIf intLength = 5 Then
                            ' Here the month is taken from the second and third digits:
                            ' "51125" gives "5-11-25", "15325" gives "15-3-25".
                            If strText.Substring(1, 2) = "11" Or strText.Substring(1, 2) = "12" Then
                                strText = strText.Substring(0, 1) & "-" & strText.Substring(1, 2) & "-" & strText.Substring(3)
                            Else
                                strText = strText.Substring(0, 2) & "-" & strText.Substring(2, 1) & "-" & strText.Substring(3) 'DD-M
                            End If
                        Else
                            strText = strText.Substring(0, 2) & "-" & strText.Substring(2, 2) & "-" & strText.Substring(4) 'DD-MM
                        End If
                    Case "YY-M-D", "YYYY-M-D", "YY-MM-DD", "YYYY-MM-DD" 'ISO Standard (other version with year first)
                        'Turns out year can have multipe formats like or 1980 or 80 so we have two add some logic
                        'either we will use 1-1-80 or 19-11-80  
                        If intLength = 4 Then
                            ' Four digits are read as YY-M-D: "2512" gives "25-1-2".
                            strText = strText.Substring(0, 2) & "-" & strText.Substring(2, 1) & "-" & strText.Substring(3) 'YY-M
                        ElseIf intLength = 5 Then
                            ' "25115" gives "25-11-5"; "25315" gives "25-3-15".
                            If strText.Substring(2, 2) = "11" Or strText.Substring(2, 2) = "12" Then
                                strText = strText.Substring(0, 2) & "-" & strText.Substring(2, 2) & "-" & strText.Substring(4)
                            Else
                                strText = strText.Substring(0, 2) & "-" & strText.Substring(2, 1) & "-" & strText.Substring(3) 'YY-M
                            End If
                        ElseIf intLength = 6 Then
                            strText = strText.Substring(0, 2) & "-" & strText.Substring(2, 2) & "-" & strText.Substring(4) 'YY-MM-DD
                        Else
                            ' Seven or more digits take a four-digit year: "20250315" gives
                            ' "2025-03-15".
                            strText = strText.Substring(0, 4) & "-" & strText.Substring(4, 2) & "-" & strText.Substring(6) 'YYYY-MM-DD
                        End If
                End Select
            Else
                strText = Space(0)
            End If

            Return strText

        Catch ex As Exception
            Return Space(0)
        End Try

    End Function

    ''' <summary>
    ''' Get the validated date
    ''' </summary>
    ''' <value> PRop will return a true or fals as to whether the date entered in a valid date </value>
    ''' <returns> Boolean value </returns>
    Public ReadOnly Property IsValidDate() As Boolean
        Get
            ' Reads dDateValue, not bIsValidDate. Empty, null and rejected input all leave the
            ' default date, so this is False for them. A date outside the ValidateDateRange
            ' window is still True, alongside a non-empty ErrorMessage.
            If dDateValue = Nothing Then Return False
            If Not IsDate(dDateValue) Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Returns the calidated date in a Date object
    ''' </summary>
    ''' <returns>DateTime</returns>
    Public ReadOnly Property ValidDate() As DateTime
        Get
            Return dDateValue
        End Get
    End Property

    ''' <summary>
    ''' Returns a string in universal date format 
    ''' </summary>
    ''' <returns>String</returns>
    Public ReadOnly Property UniversalDate() As String
        Get
            If dDateValue <> Nothing Then
                ' There is no zero padding: 5 March 2025 gives "2025-3-5".
                Return CStr(dDateValue.Year) & "-" & CStr(dDateValue.Month) & "-" & CStr(dDateValue.Day)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Get the error message
    ''' </summary>
    ''' <returns>String</returns>
    Public ReadOnly Property ErrorMessage() As String
        Get
            Return strErrorMessage
        End Get
    End Property

    ''' <summary>
    ''' set the bValidateDateRange to true or false
    ''' </summary>
    Public WriteOnly Property ValidateDateRange() As Boolean
        Set(ByVal Value As Boolean)
            bValidateDateRange = Value
        End Set
    End Property

    ''' <summary>
    ''' Receives date text, tests it for validation
    ''' </summary>
    ''' <param name="objText">Date Text</param>
    ''' <remarks>
    ''' 1. Test the date for validation; if it is a valid
    '''    date, place it in the internal string.
    '''    Otherwise, do not place anything in the internal
    '''    string.
    ''' </remarks>
    Public Sub ValidateDateString(ByVal objText As Object)
        Dim strWorkingDate As String = Space(0)

        ' Any exception is shown in a message box and not rethrown. The caller sees only the
        ' state set before the failure.
        Try
            bIsValidDate = False
            strErrorMessage = Space(0)
            dDateValue = Nothing

            'Return nothing if there is no date
            If IsNothing(objText) Or IsDBNull(objText) Then
                dDateValue = Nothing
                strValidDate = Space(0)
                Exit Sub
            Else
                strWorkingDate = CStr(objText)
            End If

            ' Empty text is accepted as a valid blank date with no error.
            If strWorkingDate = Space(0) Then
                bIsValidDate = True
                strValidDate = Space(0)
                dDateValue = Nothing
                Exit Sub 'no errors, no data nothing to see here folks
            End If

            'Think of the end user and make entry simple and easy to read
            If Not IsDate(strWorkingDate) Then 'Keep it simple look just for accepted seperators
                ' Separators are normalized only when IsDate rejects the raw text, so text
                ' already accepted in the current culture is kept as typed.
                strWorkingDate = strWorkingDate.Replace(" ", "-")
                strWorkingDate = strWorkingDate.Replace(".", "-")
                strWorkingDate = strWorkingDate.Replace(",", "-")
                strWorkingDate = strWorkingDate.Replace(";", "-")
                strWorkingDate = strWorkingDate.Replace(":", "-")
                strWorkingDate = strWorkingDate.Replace("/", "-")
            End If

            ' Only entries without a separator reach ParseDate. Text that has separators but
            ' is still not a date goes straight to the error branch.
            If Not IsDate(strWorkingDate) And Not strWorkingDate.Contains("-") Then
                strWorkingDate = ParseDate(strWorkingDate)
            End If

            'Look for the valid date
            If IsDate(strWorkingDate) Then 'Date is entered in a valid format
                ' CDate parses with the current culture, the same rules IsDate applied above.
                If CDate(strWorkingDate) > constMinDate And CDate(strWorkingDate) < constMaxDate Then 'Date is in the acceptable range
                    dDateValue = CDate(strWorkingDate)
                    strValidDate = FormatDateTime(dDateValue, DateFormat.ShortDate)
                    'Check to see if we want to validate the date range   Dates outside the range return an error message
                    'Also date that are not valid return a null date object (Nothing) 
                    If bValidateDateRange Then
                        ' The window applies only when ValidateDateRange is set. A date more
                        ' than 30 days before now, or more than 180 days after, sets a
                        ' message, but the date is still stored and counted as valid.
                        If DateDiff(DateInterval.Day, dDateValue, Now) > 30 Then 'Date is too old
                            strErrorMessage = clsMessageText.OldDateErrorMessage        'Date entered is to old; old date message to user
                        ElseIf DateDiff(DateInterval.Day, Now, dDateValue) > 180 Then 'Date is too far in the future
                            strErrorMessage = clsMessageText.NewDateErrorMessage        'Date entered is to new; new date message to user
                        Else 'All is good with the day
                            strErrorMessage = Space(0)
                        End If
                    Else
                        strErrorMessage = Space(0)
                    End If

                    bIsValidDate = True
                    Exit Sub 'no more to do exit
                Else

                    strErrorMessage = clsMessageText.DateRangeErrorMessage
                    bIsValidDate = False
                    Exit Sub 'no more to do exit
                End If

            Else
                'Not a date or a nullable date
                If strWorkingDate = Space(0) Then
                    ' Reached when ParseDate returned empty, that is for fewer than four
                    ' characters or a parse failure, so such text ends as no date with no
                    ' error.
                    strValidDate = Space(0)
                    dDateValue = Nothing
                    bIsValidDate = True
                    strErrorMessage = Space(0)
                    Exit Sub 'No error
                End If

                strErrorMessage = clsMessageText.DateValidErrorMessage
                strValidDate = Space(0)
                dDateValue = Nothing
                bIsValidDate = False
            End If

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try

    End Sub

    ''' <summary>
    ''' The pattern is read once here; a culture change after construction is not seen by this
    ''' instance.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Get the date pattern
        GetDatePattern()
    End Sub

End Class
