Imports FuelStrings

''' <summary>
''' TypeNumber selects the format: 0 whole number, 1 number, 2 currency, 3 percent, 4 number without
''' leading zero or separators, 5 whole number without separators in the range 0 to 9999.
''' </summary>
Public Class FuelNumber
  Private clsMessageText As New MessageText
  Private bValidKeyPressed As Boolean = True
  Private numDecimalPlaces As Integer = 0
  Private numTypeNumber As Integer = 0
  Private dblValue As Double = 0
  Private dblOriginalValue As Double = 0
  Public Event ValueChanged()

  ''' <summary>
  ''' Default range is twelve digits either side of zero; TypeNumber resets it on each set.
  ''' </summary>
  Private constMax As Long = 999999999999
  Private constMin As Long = -999999999999

  ''' ********************************************************************************************
  '''   Procedure:  FuelNumber_Disposed
  '''   Purpose  :  Clean up module level variables on closure.
  ''' ********************************************************************************************
  Private Sub FuelNumber_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    Me.clsMessageText = Nothing

  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelNumber_EnabledChanged
  '''   Purpose  :  Force white background if enabled.
  ''' ********************************************************************************************
  Private Sub FuelNumber_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
    Me.BackColor = System.Drawing.Color.White

  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelNumber_Enter
  '''   Purpose  :  Handle the enter event by highlighting the field.
  ''' ********************************************************************************************
  Private Sub FuelNumber_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Enter
    ' Captured on entry so ValueChanged fires only when the value on leaving differs.
    dblOriginalValue = dblValue
    Me.SelectionStart = 0
    Me.SelectAll()

  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelNumber_KeyDown
  '''   Purpose  :  Screen all keys that the user can press with the exceptions of the special
  '''               keys like "Delete", "F1", etc.
  '''               This, however, will not filter out one carriage return and arrow keys.
  ''' ********************************************************************************************
  Private Sub FuelNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    bValidKeyPressed = True

    ' Control shortcuts pass, so pasted text is only checked in Validating.
    If e.Modifiers = Keys.Control Then
      bValidKeyPressed = True
    Else
      Select Case e.KeyCode
        Case Keys.D0 To Keys.D9
        Case Keys.NumPad0 To Keys.NumPad9
        Case Keys.Back
        Case Keys.Delete
        Case Keys.Decimal
        Case Keys.Add
        Case Keys.Subtract
        Case Keys.Oemcomma
        Case Keys.OemPeriod
        Case Keys.OemMinus
        Case Keys.Oemplus
        Case Keys.Return
        ' Tab, Left and Right are listed so navigation keys are not refused.
        Case Keys.Tab
        Case Keys.Left
        Case Keys.Right
        Case Else
          bValidKeyPressed = False
          ' The key is left to KeyPress, which marks it handled and shows the message.
      End Select
    End If

  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelNumber_KeyPress
  '''   Purpose  :  Reject all invalid keys intended for the container.
  ''' ********************************************************************************************
  Private Sub FuelNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    If Not bValidKeyPressed Then
      e.Handled = True
      ErrorProvider1.SetError(Me, clsMessageText.NumberKeyPressError)
      Beep()
    End If
  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelNumber_Validating
  '''   Purpose  :  Validate the number on exit and check it against the allowed range.
  ''' ********************************************************************************************
  Private Sub FuelNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
    Dim strText As String = Me.Text

    ' Percent signs and spaces can come from the formatted text and would fail IsNumeric.
    strText = strText.Replace("%", "")
    strText = strText.Replace(" ", "")

    If IsNumeric(strText) Then
      ' A disabled field keeps its last value and is never range checked.
      If Not Me.Enabled Then
        'just exit
        e.Cancel = False
        Exit Sub
      End If

      If TypeNumber = 0 Or TypeNumber = 5 Then
        ' Rounds to the nearest whole number, halves going to the even one: 2.5 becomes 2.
        dblValue = Math.Round(CDbl(strText), MidpointRounding.ToEven)
      ElseIf TypeNumber = 3 Then
        ' Typed figures are percents: 15 is stored as 0.15 and shown again as a percent by the
        ' Text setter.
        dblValue = CDbl(strText) / 100
      Else
        dblValue = CDbl(strText)
      End If
      ' Goes through the Text override, which reformats the value for the current type.
      Me.Text = dblValue.ToString
      If dblValue < constMin Or dblValue > constMax Then
        ErrorProvider1.SetError(Me, clsMessageText.NumberValidRange & constMin & clsMessageText.AndString & constMax & ".")
        e.Cancel = True
      Else
        ErrorProvider1.SetError(Me, Microsoft.VisualBasic.Space(0))
        e.Cancel = False
        If dblOriginalValue <> dblValue Then
          RaiseEvent ValueChanged()
        End If
      End If
    ElseIf strText = Microsoft.VisualBasic.Space(0) Then
      ' Empty text counts as zero and is accepted.
      dblValue = 0
      Me.Text = dblValue.ToString
      ErrorProvider1.SetError(Me, Microsoft.VisualBasic.Space(0))
      e.Cancel = False
      If dblOriginalValue <> dblValue Then
        RaiseEvent ValueChanged()
      End If
    Else
      ErrorProvider1.SetError(Me, clsMessageText.NumberValidError)
      ' The Text setter also resets the value to 0; focus stays until a number is entered.
      Me.Text = "0"
      e.Cancel = True
    End If

  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelNumber (New)
  '''   Purpose  :  Set values to stepalike.
  ''' ********************************************************************************************
  Public Sub New()
    MyBase.New()

    'This call is required by the Win Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
    Me.Text = "0"
    Me.TextAlign = System.Windows.Forms.HorizontalAlignment.Right

  End Sub

  ''' ********************************************************************************************
  '''   Property :  Text
  '''   Purpose  :  Format text field according to number format type.
  ''' ********************************************************************************************
  Public Overrides Property Text() As String
    Get
      Return MyBase.Text
    End Get
    Set(ByVal Value As String)
      ' Non-numeric input becomes 0, though for an unknown type the raw text is still shown.
      If IsNumeric(Value) And Not IsNothing(Value) And Not IsDBNull(Value) Then
        dblValue = CDbl(Value)
      Else
        dblValue = 0
      End If
      Select Case numTypeNumber
        Case 2
          MyBase.Text = FormatCurrency(dblValue, numDecimalPlaces, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        Case 1
          MyBase.Text = FormatNumber(dblValue, numDecimalPlaces, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        Case 0
          MyBase.Text = FormatNumber(dblValue, 0, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        Case 3
          MyBase.Text = FormatPercent(dblValue, numDecimalPlaces, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        Case 4
          ' No leading zero and no separators: 0.5 with 2 places gives .50.
          MyBase.Text = FormatNumber(dblValue, numDecimalPlaces, TriState.False, TriState.UseDefault, TriState.UseDefault)
          MyBase.Text = MyBase.Text.Replace(",", "")
        Case 5
          ' 1234 shows as 1234, not 1,234.
          MyBase.Text = FormatNumber(dblValue, 0, TriState.False, TriState.UseDefault, TriState.UseDefault)
          MyBase.Text = MyBase.Text.Replace(",", "")
        Case Else
          MyBase.Text = Value
      End Select
    End Set
  End Property

  ''' ********************************************************************************************
  '''   Property :  DecimalPlaces
  '''   Purpose  :  Set the number of decimal places for control.
  ''' ********************************************************************************************
  Public Property DecimalPlaces() As Integer
    Get
      Return numDecimalPlaces
    End Get
    Set(ByVal Value As Integer)
      ' Used by types 1 to 4 on the next Text assignment; ignored by types 0 and 5.
      numDecimalPlaces = Value
    End Set
  End Property

  ''' ********************************************************************************************
  '''   Property :  TypeNumber
  '''   Purpose  :  Set the the type of numeric data allowed in the field.
  ''' ********************************************************************************************
  Public Property TypeNumber() As Integer
    Get
      Return numTypeNumber
    End Get
    Set(ByVal Value As Integer)
      ' Changing the type does not reformat the current text; the next Text assignment does.
      numTypeNumber = Value
      If Value = 5 Then
        Me.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        constMax = 9999
        constMin = 0
      Else
        Me.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        constMax = 999999999999
        constMin = -999999999999
      End If
    End Set
  End Property

  ''' ********************************************************************************************
  '''   Property :  ValidText
  '''   Purpose  :  When setting, check if data is valid and force it into the field.
  '''   Inputs   :  String
  ''' ********************************************************************************************
  Public WriteOnly Property ValidText() As Object
    Set(ByVal Value As Object)
      ' DBNull gives an empty string, which the Text setter turns into 0.
      Text = Value.ToString
    End Set
  End Property

  ''' ********************************************************************************************
  '''   Property :  Value
  '''   Purpose  :  Returns the value of the field as a double.
  ''' ********************************************************************************************
  Public ReadOnly Property Value() As Double
    Get
      ' Updated only by Validating or a Text assignment, not while typing.
      Return dblValue

    End Get
  End Property

  ''' <summary>
  ''' Names of the TypeNumber values described above (019 calls this enum NumberFormat).
  ''' </summary>
  Public Enum TypeNumbers
    [Integer] = 0
    Number = 1
    [Decimal] = 1
    [Double] = 1
    Money = 2
  End Enum

  ''' <summary>
  ''' TypeNumbers.Integer for C#, where TypeNumber takes an Integer and an enum needs a cast.
  ''' </summary>
  Public NotInheritable Class [Type]
    Public Const [Integer] As Integer = TypeNumbers.Integer
  End Class

End Class

''' <summary>
''' Names of the DecimalPlaces values used.
''' </summary>
Public Enum DecimalPlaces
  One = 1
  Three = 3
End Enum
