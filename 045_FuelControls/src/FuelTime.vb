Imports System.ComponentModel
Imports FuelStrings
''' <summary>
''' Time of day box. Loose entries such as "930p" are parsed into a short time string.
''' Validating keeps focus in the box while the entry is invalid.
''' </summary>
Public Class FuelTime

    Private clsMessageText As New MessageText
    Private dTimeValue As New Date
    Private bValidKeyPressed As Boolean = True
    ''' <summary>
    ''' Starts True so a control that was never edited does not block form validation.
    ''' </summary>
    Private bIsValidTime As Boolean = True 'Initialize valid until error

    Private strTimePattern As String

    ''' <summary>
    ''' The bounds hold only a time, so their date part is the default date. Time-only strings
    ''' given to CDate get that same date, which keeps the range checks a pure time-of-day test.
    ''' </summary>
    Private constMinTime As Date = "12:00:00 AM"
    Private constMaxTime As Date = "11:59:59 PM"

    Public Sub New()
        MyBase.New() 'Inherited object constructor

        'InitializeComponent in InheritedObject
        InitializeComponent()

        'Get time pattern to use for time field
        GetTimePattern()

    End Sub

    Private Sub FuelTime_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        clsMessageText = Nothing
    End Sub

    Private Sub FuelTime_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        Me.BackColor = Drawing.Color.White
    End Sub

    Private Sub FuelTime_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        Me.SelectionStart = 0
        Me.SelectAll()
    End Sub

    Private Sub FuelTime_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        bValidKeyPressed = True
        If e.Modifiers = Keys.Control Then
            bValidKeyPressed = True
        Else
            Select Case e.KeyCode
                Case Keys.Back, Keys.Delete, Keys.Decimal, _
                Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9, _
                Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, _
                Keys.OemSemicolon, Keys.OemMinus, Keys.OemPeriod, Keys.Divide, Keys.OemBackslash, Keys.OemQuestion, Keys.Subtract, Keys.Enter, Keys.Tab, Keys.Space, _
                Keys.A, Keys.M, Keys.P
                    bValidKeyPressed = True
                Case Else
                    bValidKeyPressed = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Typing A or P appends the whole "AM" or "PM" at the end, wherever the caret is, and
    ''' consumes the key. Example: "9" then "p" gives "9PM". The caret then moves to the end.
    ''' </summary>
    Private Sub FuelTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Not bValidKeyPressed Then
            e.Handled = True
            ErrorProvider1.SetError(Me, clsMessageText.NumberKeyPressError)
            Beep()
        End If

        'Append the strings to A:M
        If e.KeyChar = "A" Or e.KeyChar = "a" Then
            Me.Text = Me.Text & "AM"
            Me.SelectionStart = Me.Text.Length
            e.Handled = True
        ElseIf e.KeyChar = "P" Or e.KeyChar = "p" Then
            Me.Text = Me.Text & "PM"
            Me.SelectionStart = Me.Text.Length
            e.Handled = True
        End If

    End Sub

    Private Sub FuelTime_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize is forced back to 65 pixels.
        Me.Width = 65
    End Sub

    Private Sub FuelTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        ' ValidTime rewrites Text and sets bIsValidTime. A blank entry is parsed as "12:00
        ' AM", so clearing the box yields midnight.
        ValidTime(Me.Text)
        If Not bIsValidTime Then
            e.Cancel = True
        End If
    End Sub

    Public Overrides Property Text() As String
        Get
            Return MyBase.Text

        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
        End Set
    End Property

    Public ReadOnly Property IsValidTime() As Boolean
        Get
            Return bIsValidTime
        End Get
    End Property

    ''' <summary>
    ''' Always returns a time string and never an empty one. An unset dTimeValue equals
    ''' constMinTime, so it reports midnight.
    ''' </summary>
    Public Property ValidText() As Object
        Get
            'The form validation will call the property Me.ValidText and will set the Cancel property
            If dTimeValue >= constMinTime And dTimeValue <= constMaxTime Then
                Return dTimeValue.ToShortTimeString
            Else
                Return FormatDateTime(constMinTime, DateFormat.ShortTime)
            End If

        End Get
        Set(ByVal Value As Object)
            ' Nothing shows midnight. DBNull goes to ValidTime, which empties the box instead.
            If Not IsNothing(Value) Then
                ValidTime(Value)
            Else
                ValidTime(constMinTime)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Empty and invalid entries both leave this at the default Date, which has the same time
    ''' as midnight. Use IsValidTime or Text to tell them apart.
    ''' </summary>
    Public ReadOnly Property Value() As Date
        Get
            Return dTimeValue
        End Get
    End Property


    Private Sub GetTimePattern()
        'Use regional setting to determine the prefred layout for time display
        Dim culture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture()
        ' Passing False ignores user overrides from the regional settings, so the culture's
        ' default short time pattern is used. Example: "H.mm" is stored as "H:MM".
        Dim dateTimeInfo As System.Globalization.DateTimeFormatInfo = New System.Globalization.CultureInfo(culture.ToString, False).DateTimeFormat
        Dim strShortTimePattern As String = dateTimeInfo.ShortTimePattern.ToUpper
        'Replace any other delimters with common ":"
        strShortTimePattern = strShortTimePattern.Replace(".", ":")
        strShortTimePattern = strShortTimePattern.Replace(",", ":")
        strShortTimePattern = strShortTimePattern.Replace(";", ":")
        strShortTimePattern = strShortTimePattern.Replace(":", ":")
        strShortTimePattern = strShortTimePattern.Replace("/", ":")

        'Set module level variable
        strTimePattern = strShortTimePattern
    End Sub

    ''' <summary>
    ''' Fills out partial entries so IsDate can read them. Examples: "9a" gives "9:00 AM", "9
    ''' 30p" gives "9:30 PM", "" gives "12:00 AM".
    ''' </summary>
    Private Function ParseTime(ByVal strText As String) As String

        'Presently does not validate or test for [factional or Integer value - based AND combination does not work
        ' with military time notation - only regular time notation

        'Uppercase
        strText = strText.ToUpper

        'Trim any left and right buffer spaces
        strText = strText.Trim


        ' "A" is tested before "P", so an entry holding both letters is treated as AM.
        If strText.Contains("A") Then
            'Remove A & M
            strText = strText.Replace("A", "")
            strText = strText.Replace("M", "")
            strText = strText.Trim 'Re-trim again after removing A & M for accuracy
            'Replace any time delimeter with ":"
            strText = strText.Replace(" ", ":")
            'Add proper end characters if user does not enter any ":" delimeter or "A" or "M"
            If strText = Space(0) Then
                strText = "12:00 AM"
            ElseIf strText.Length = 1 Then
                'User enter only a single digit -- return "4:00 AM"
                strText = strText & ":00 AM"
            ElseIf strText.Length = 2 And Not strText.Contains(":") Then
                'User enters 2 digits, thus an hour value -- return "09:00 AM"
                strText = strText & ":00 AM"
            ElseIf strText.Length = 2 And strText.Contains(":") Then
                'User enters hours, but no minutes -- return "09:00 AM"
                strText = strText & "00 AM"
            ElseIf strText.Length = 3 And Not strText.Contains(":") Then
                strText = strText.Substring(0, 1) & ":" & strText.Substring(1) & " AM"
            End If

        ElseIf strText.Contains("P") Then
            'Remove P & M
            strText = strText.Replace("P", "")
            strText = strText.Replace("M", "")
            strText = strText.Trim 'Re-trim again after removing P & M for accuracy
            'Replace any time delimeter with ":"
            strText = strText.Replace(" ", ":")
            'Add proper end characters if user does not enter any ":" delimeter or "P" or "M"
            If strText = Space(0) Then
                strText = "12:00 PM"
            ElseIf strText.Length = 1 Then
                'User enter only a single digit -- return "4:00 PM"
                strText = strText & ":00 PM"
            ElseIf strText.Length = 2 And Not strText.Contains(":") Then
                'User enters 2 digits, thus an hour value -- return "09:00 PM"
                strText = strText & ":00 PM"
            ElseIf strText.Length = 2 And strText.Contains(":") Then
                'User enters hours, but no minutes -- return "09:00 PM"
                strText = strText & "00 PM"
            ElseIf strText.Length = 3 And strText.Contains(":") Then
                strText = strText & "0 PM"
            ElseIf strText.Length = 3 Then
                strText = strText.Substring(0, 1) & ":" & strText.Substring(1) & " PM"
            End If

        Else
            'No meridian specified
            'Replace any time delimeter with ":"
            strText = strText.Replace(" ", ":")
            'Truncate after the 2nd ":" anything after a 2nd ":" is likely a user error such as "10:00:00:00:34"
            If strText.Length > 8 Then
                ' Keeps "HH:MM:SS" only. Example: "10:00:00:00:34" becomes "10:00:00".
                strText = strText.Substring(0, 8)
            End If
            'Add proper end characters if user does not enter any ":" delimeter or "A" or "M"
            If strText = Space(0) Then
                strText = "12:00 AM"
            ElseIf strText.Length = 1 Then
                'User enter only a single digit -- return "4:00"
                strText = strText & ":00"
            ElseIf strText.Length = 2 And Not strText.Contains(":") Then
                'User enters 2 digits, thus an hour value -- return "09:00"
                strText = strText & ":00"
            ElseIf strText.Length = 2 And strText.Contains(":") Then
                'User enters hours, but no minutes -- return "09:00"
                strText = strText & "00"
            ElseIf strText.Length >= 3 And Not strText.Contains(":") Then
                'Test for hours > 12 for default settings
                Dim iHours As Integer = 0
                ' When the first two digits read 12 through 24, or 10 or 11 with four or more
                ' digits, they are taken as the hour, otherwise only the first digit is.
                Dim strHours As String = strText.Substring(0, 2)
                If IsNumeric(strHours) Then
                    iHours = CInt(strHours)
                End If
                'Test for 24-hour time
                If (iHours >= 12 Or (iHours >= 10 And strText.Length >= 4)) And iHours <= 24 Then
                    ' "1430" becomes "14:30".
                    strText = strText.Substring(0, 2) & ":" & strText.Substring(2)
                Else
                    ' "930" becomes "9:30".
                    strText = strText.Substring(0, 1) & ":" & strText.Substring(1)
                End If

            End If
        End If

        ' Text that still does not parse is returned as it is, and ValidTime flags it.
        Return strText
    End Function

    Private Sub ValidTime(ByVal objText As Object)
        'Parse string for time
        Dim strText As String = Space(0)
        ' Reset first so any early exit leaves no stale value or valid flag behind.
        dTimeValue = Nothing
        bIsValidTime = False


        ' Returns with bIsValidTime still False and the error icon unchanged.
        If IsNothing(objText) Or IsDBNull(objText) Then
            Me.Text = Space(0)

            Return
        End If


        'Start parsing strings
        strText = objText
        'Remove any current formatting before proceeding
        If IsDate(strText) Then
            ' A string that already parses, including a full date and time, is reduced to its
            ' short time, which drops the date part.
            strText = CDate(strText).ToShortTimeString
        End If
        'Trim any left and right buffer spaces
        strText = strText.Trim
        'Replace any other delimters with common ":"
        strText = strText.Replace(".", ":")
        strText = strText.Replace(",", ":")
        strText = strText.Replace(";", ":")
        strText = strText.Replace("/", ":")

        'Parse the string if it is not a date
        If Not IsDate(strText) Then
            'boundry checking added automatically in ParseTime()
            strText = ParseTime(strText) 'Parse the user string
        End If

        'Perform final validation (Text Displayed in control)
        If IsDate(strText) Then
            ' An out-of-range time keeps the entry on screen and flags it. Unparseable input
            ' is erased instead.
            If CDate(strText) >= constMinTime And CDate(strText) <= constMaxTime Then
                dTimeValue = CDate(strText)
                Me.Text = dTimeValue.ToShortTimeString
                ' Clears any error icon left by an earlier entry.
                ErrorProvider1.SetError(Me, Space(0))
                bIsValidTime = True
            Else
                ErrorProvider1.SetError(Me, clsMessageText.ValidTimeError)
                bIsValidTime = False
            End If
        ElseIf strText = Space(0) Then
            'Allow No time to be set
            Me.Text = Space(0)
            dTimeValue = Nothing
            bIsValidTime = True
            ErrorProvider1.SetError(Me, Space(0))
        Else
            'Otherwise return error
            ErrorProvider1.SetError(Me, clsMessageText.ValidTimeError)
            Me.Text = Space(0)
            dTimeValue = Nothing
            bIsValidTime = False
        End If
    End Sub
End Class
