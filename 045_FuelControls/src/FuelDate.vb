Imports FuelStrings
Imports System.ComponentModel

Public Class FuelDate

  Private dDateValue As Date = Nothing
  Private bValidKeyPressed As Boolean = True
  Private bIsValidDate As Boolean = True
  Private strDatePattern As String
  Private bValidateDateRange As Boolean = True
  ''' <summary>
  ''' These bounds match the range of a SQL Server datetime column; UniversalDate returns DBNull for
  ''' dates on or outside them.
  ''' </summary>
  Private constMinDate As Date = CDate("1753-01-01")
  Private constMaxDate As Date = CDate("9999-12-31")
  Private clsValidate As New FuelShared.DateValidationFunctions
  Private clsMessageText As New FuelStrings.MessageText


  ''' ********************************************************************************************
  '''   Procedure:  FuelDate_Disposed
  '''   Purpose  :  Clean up module level variables on closure.
  ''' ********************************************************************************************
  Private Sub FuelDate_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    Me.clsValidate = Nothing
    Me.clsMessageText = Nothing

  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelDate_EnabledChanged
  '''   Purpose  :  Force white background on enable,
  '''   Inputs   :  sender - Me
  '''               e - generated event
  '''   Returns  :  Nothing
  ''' ********************************************************************************************
  Private Sub FuelDate_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
    Me.BackColor = System.Drawing.Color.White

  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelDate_Enter
  '''   Purpose  :  Highlight the complete date.
  ''' ********************************************************************************************
  Private Sub FuelDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
    Me.SelectionStart = 0
    Me.SelectAll()

  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelDate_KeyDown
  '''   Purpose  :  Handle the KeyDown event to trap certain keys.
  ''' ********************************************************************************************
  Private Sub FuelDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    bValidKeyPressed = True

    ' Control shortcuts such as copy and paste pass unchecked, so pasted text is only checked on
    ' validation.
    If e.Modifiers = Keys.Control Then
      bValidKeyPressed = True
    Else
      ' Empty Case branches accept the key. VB does not fall through, so only Return runs
      ' ValidateDate.
      Select Case e.KeyCode
        Case Keys.D0 To Keys.D9
        Case Keys.NumPad0 To Keys.NumPad9
        Case Keys.Back
        Case Keys.Delete
        Case Keys.Decimal
        Case Keys.OemQuestion
        Case Keys.OemBackslash
        Case Keys.OemPeriod
        Case Keys.OemMinus
        Case Keys.Subtract
        Case Keys.Divide
        Case Keys.Space
        Case Keys.OemSemicolon
        Case Keys.Return
          ValidateDate(Me.Text)
        Case Else
          bValidKeyPressed = False
      End Select
    End If
  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelDate_KeyPress
  '''   Purpose  :  Trap all invalid keys intended for container.
  ''' ********************************************************************************************
  Private Sub FuelDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    If Not bValidKeyPressed Then
      ' KeyPress fires only for character keys, so arrows and other non-character keys are never
      ' blocked here.
      e.Handled = True
      ErrorProvider1.SetError(Me, clsMessageText.NumberKeyPressError)
      Beep()
    End If
  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelDate_Layout
  '''   Purpose  :  Always force width of FuelDate.
  ''' ********************************************************************************************
  Private Sub FuelDate_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
    ' Reset on every layout pass, so a width set in the designer or by a parent never holds.
    Me.Width = 75

  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelDate_Validating
  '''   Purpose  :  Validate a record on exit but only if the field is enabled.
  ''' ********************************************************************************************
  Private Sub FuelDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
    If Not ValidateDate(Me.Text) Then
      ' Cancelling keeps focus here until the text is empty or a valid date.
      e.Cancel = True
    Else
      e.Cancel = False
    End If
  End Sub

  ''' ********************************************************************************************
  '''   Function :  ValidateDate
  '''   Purpose  :  General function to validate entry in FuelDate.
  '''   Inputs   :  String
  '''   Returns  :  True if valid date
  ''' ********************************************************************************************
  Private Function ValidateDate(ByVal strValue As String) As Boolean
    Dim bSuccess As Boolean = False

    ' Empty text is valid: the stored date and the error icon are both cleared.
    If strValue = Microsoft.VisualBasic.Space(0) Then
      dDateValue = Nothing
      MyBase.Text = Microsoft.VisualBasic.Space(0)
      ErrorProvider1.SetError(Me, Microsoft.VisualBasic.Space(0))
      bIsValidDate = True
      Return True
    End If

    ' A disabled field skips the range check so any stored date can be shown, whatever
    ' ValidateDateRange says.
    If Me.Enabled Then
      clsValidate.ValidateDateRange = bValidateDateRange
    Else
      clsValidate.ValidateDateRange = False
    End If
    clsValidate.ValidateDateString(strValue)
    If Not clsValidate.IsValidDate Then
      dDateValue = Nothing
      ' MyBase.Text is used so the overridden Text setter does not validate again. Invalid input
      ' is wiped from the field.
      MyBase.Text = Microsoft.VisualBasic.Space(0)
    Else
      dDateValue = clsValidate.ValidDate
      ' Shown in the current culture's short date format, whatever format was typed.
      MyBase.Text = clsValidate.ValidDate.ToShortDateString
      bSuccess = True
    End If

    If Me.Enabled Then
      ' Only an enabled field shows the validator's message; a disabled one is always cleared.
      ErrorProvider1.SetError(Me, clsValidate.ErrorMessage)
    Else
      ErrorProvider1.SetError(Me, Microsoft.VisualBasic.Space(0))
    End If
    bIsValidDate = bSuccess
    Return bSuccess
  End Function

  ''' ********************************************************************************************
  '''   Property :  Text
  '''   Purpose  :  To validate on setting.
  ''' ********************************************************************************************
  Public Overrides Property Text() As String
    Get
      Return MyBase.Text
    End Get
    Set(ByVal Value As String)
      ' Every assignment is validated, so setting invalid text leaves the field empty.
      ValidateDate(Value)
    End Set
  End Property

  ''' ********************************************************************************************
  '''   Property :  IsValidDate
  '''   Purpose  :  Determine if validation of the date was successful.
  ''' ********************************************************************************************
  Public ReadOnly Property IsValidDate() As Boolean
    Get
      Return bIsValidDate

    End Get
  End Property

  ''' ********************************************************************************************
  '''   Property :  UniversalDate
  '''   Purpose  :  In case of straight database updates, universal dates are required.
  '''   Inputs   :  None.  Allowes Type conversion after the get.
  '''   Returns  :  nothing on error, universal date if valid.
  ''' ********************************************************************************************
  Public ReadOnly Property UniversalDate() As Object
    Get
      ' Revalidates first so the result reflects the text now shown.
      ValidateDate(Text)
      If Not IsNothing(dDateValue) And Not IsDBNull(dDateValue) Then
        ' Strict comparisons. A Date cannot be Nothing, so an empty field holds Date.MinValue,
        ' which fails this check; the two bound dates themselves also give DBNull.
        If dDateValue > constMinDate And dDateValue < constMaxDate Then
          ' Parts are not zero padded: year 2020, month 3, day 5 gives 2020-3-5.
          Return dDateValue.Year & "-" & dDateValue.Month & "-" & dDateValue.Day
        Else
          Return DBNull.Value
        End If
      Else
        Return DBNull.Value
      End If
    End Get
  End Property

  ''' ********************************************************************************************
  '''   Property :  ValidText
  '''   Purpose  :  When setting, check if data is valid and force it into the field.
  '''   Inputs   :  String
  ''' ********************************************************************************************
  Public WriteOnly Property ValidText() As Object
    Set(ByVal Value As Object)
      If Not IsNothing(Value) Then
        ' DBNull.Value.ToString is empty, so DBNull clears the field like an empty string.
        ValidateDate(Value.ToString)
      Else
        ' Nothing clears the field without validating, so any error icon is left as it was.
        dDateValue = Nothing
        MyBase.Text = Microsoft.VisualBasic.Space(0)
      End If
    End Set
  End Property

  ''' ********************************************************************************************
  '''   Property :  ValidateDateRange
  '''   Purpose  :  On setting allows setting of date range validation to off.
  ''' ********************************************************************************************
  Public WriteOnly Property ValidateDateRange() As Boolean
    Set(ByVal Value As Boolean)
      ' Takes effect on the next validation; the current text is not rechecked.
      bValidateDateRange = Value
    End Set
  End Property

End Class
