' Restricts a text box to phone-number keystrokes and reformats the number when the control is
' validated. KeyDown sorts each key into bValidKeyPressed, and the KeyPress raised for the same
' keystroke reads that flag, rejecting the character with an error and a beep. Validating strips
' separators, reformats seven- or ten-character entries and copies the result into strText, which
' ValidText returns trimmed. Losing focus clears any error shown.
Imports System.ComponentModel
Imports FuelStrings

Public Class FuelPhoneNumber

    Private clsMessageText As New MessageText
    Private bValidKeyPressed As Boolean = True
    Private strText As String = Space(0)

    Public Property ValidText() As Object
        Get
            Return strText.Trim
        End Get
        Set(ByVal Value As Object)
            ' Null and DBNull both clear the cached text and the display; any other value sets
            ' both.
            If Not IsDBNull(Value) And Not IsNothing(Value) Then
                strText = Value
                Me.Text = Value
            Else
                strText = Space(0)
                Me.Text = Space(0)
            End If
        End Set
    End Property


    Private Sub FuelPhoneNumber_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        clsMessageText = Nothing
    End Sub

    Private Sub FuelPhoneNumber_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        Me.BackColor = Drawing.Color.White
    End Sub

    Private Sub FuelPhoneNumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        Me.SelectionStart = 0
        Me.SelectAll()
    End Sub

    Private Sub FuelPhoneNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        bValidKeyPressed = True
        ' Any Control combination passes so clipboard shortcuts still work; other modifiers are
        ' not checked, so Shift with an allowed key, such as Shift+9, also gets through.
        If e.Modifiers = Keys.Control Then
            bValidKeyPressed = True
        Else
            Select Case e.KeyCode
                Case Keys.Back, Keys.Delete, _
                Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9, _
                Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, _
                Keys.Decimal, Keys.Space, Keys.Subtract, Keys.Divide, Keys.Enter, Keys.OemMinus, Keys.OemPeriod
                    bValidKeyPressed = True
                Case Else
                    bValidKeyPressed = False
            End Select
        End If
    End Sub

    Private Sub FuelPhoneNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Not bValidKeyPressed Then
            ' Marking the event handled keeps the character out of the box, and the flag is reset
            ' so the next keystroke starts as valid.
            e.Handled = True
            ErrorProvider1.SetError(Me, clsMessageText.NumberKeyPressError)
            bValidKeyPressed = True
            Beep()
            Return
        End If
    End Sub


    Private Sub FuelPhoneNumber_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ErrorProvider1.SetError(Me, Nothing)
    End Sub

    Private Sub FuelPhoneNumber_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize snaps the width back to 90, so the control keeps one fixed width.
        Me.Width = 90
    End Sub

    Private Sub FuelPhoneNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        'Validate phone #

        'Remove any odd characters
        Dim str As String = Me.Text
        str = str.Replace(" ", "")
        str = str.Replace(".", "")
        str = str.Replace("-", "")
        str = str.Replace("/", "")
        ' Only lengths 7 and 10 are reformatted: 555.123.4567 becomes (555) 123-4567 and 5551234
        ' becomes 555-1234; any other length leaves the box text unchanged, separators included.
        Select Case str.Length
            Case 7
                'Add in the "-"
                str = str.Substring(0, 3) & "-" & str.Substring(3, 4)
                Me.Text = str
            Case 10
                str = "(" & str.Substring(0, 3) & ") " & str.Substring(3, 3) & "-" & str.Substring(6, 4)
                Me.Text = str

        End Select
        ' Copied for every length, so ValidText returns whatever the box ends up showing.
        strText = Me.Text
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.CharacterCasing = CharacterCasing.Upper
        ' Fourteen characters fits the longest formatted result, such as (555) 123-4567.
        Me.MaxLength = 14
    End Sub
End Class
