' A text box that uppercases typed input and trims leading and trailing whitespace from every
' value assigned through Text. It reports an unset text as an empty string rather than Nothing,
' and ValidText passes values through Text.
Imports System.ComponentModel
Imports FuelStrings



Public Class FuelTextBox

    Public Overrides Property Text() As String
        Get
            If IsNothing(MyBase.Text) Or IsDBNull(MyBase.Text) Then
                MyBase.Text = Space(0)
            End If
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            ' Nothing becomes an empty string and other values are trimmed, so "  ab " is stored
            ' as "ab".
            If Not IsNothing(Value) And Not IsDBNull(Value) Then
                Value = Value.Trim
            Else
                Value = Space(0)
            End If
            MyBase.Text = Value
        End Set
    End Property

    Public Property ValidText As Object
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As Object)
            ' Non-null objects are converted with ToString, so 42 is stored as "42".
            Me.Text = If(Value Is Nothing, Nothing, Value.ToString)
        End Set
    End Property

    Private Sub FuelTextBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        Me.BackColor = Drawing.Color.White
    End Sub

    Private Sub FuelTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        Me.SelectionStart = 0
        Me.SelectAll()
    End Sub

    Private Sub FuelTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        Dim strValue As String = Me.Text
        strValue = strValue.Trim
        If strValue.Length = 0 Then
            strValue = Space(0)
        End If
        ' Typing does not run the overridden setter, so this re-assignment is what trims
        ' whitespace the user typed.
        Me.Text = strValue
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.CharacterCasing = CharacterCasing.Upper
        Me.Text = Space(0)
    End Sub
End Class
