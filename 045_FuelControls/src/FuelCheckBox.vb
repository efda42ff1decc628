Imports FuelStrings
''' <summary>
''' A checkbox whose stored value is 1 or 0 rather than True or False.
''' </summary>
Public Class FuelCheckBox

  Private clsFormLabels As New FormLabels


  ''' ********************************************************************************************
  '''   Procedure:  FuelCheckBox_Disposed
  '''   Purpose  :  Clean up module level variables on closure.
  ''' ********************************************************************************************
  Private Sub FuelCheckBox_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    Me.clsFormLabels = Nothing

  End Sub

  ''' ********************************************************************************************
  '''   Procedure:  FuelCheckBox_Resize
  '''   Purpose  :  Force size of control from Resize event to prevent resizing from other sources.
  ''' ********************************************************************************************
  Private Sub FuelCheckBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    ' Text and AutoSize are reset on every resize, so any size set elsewhere is replaced by the
    ' size of the label.
    Me.Text = clsFormLabels.YesLabel

    Me.AutoSize = True

  End Sub

  ''' ********************************************************************************************
  '''   Property :  ValidValue
  '''   Purpose  :  Returns the Fuel standard valid value(s) for a checkbox.
  '''   Inputs   :  Checked boolean
  '''   Returns  :  An object containing the validated data.
  ''' ********************************************************************************************
  Public Property ValidValue() As Object
    Get
      ' Returns an Integer so the value can go straight into a numeric flag column.
      If Checked Then
        Return 1
      Else
        Return 0
      End If
    End Get
    Set(ByVal Value As Object)
      If Value.GetType.Equals(GetType(Boolean)) Then
        Checked = CBool(Value)
      ElseIf IsNumeric(Value) Then
        Checked = (CDbl(Value) <> 0)
      Else
        Checked = True
      End If
    End Set
  End Property


End Class
