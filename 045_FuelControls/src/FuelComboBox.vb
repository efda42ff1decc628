Public Class FuelComboBox

  ''' ********************************************************************************************
  '''   Procedure:  FuelComboBox_EnabledChanged
  '''   Purpose  :  Change background to white on control Enable and also.
  ''' ********************************************************************************************
  Private Sub FuelComboBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
    ' Runs on both enable and disable, so the background stays white either way.
    Me.BackColor = System.Drawing.Color.White
  End Sub

  ''' ********************************************************************************************
  '''   Property :  ValidText
  '''   Purpose  :  Setting this property forces the list to be upper case.
  ''' ********************************************************************************************
  Public Property ValidText() As Object
    Get
      Return Me.Text
    End Get
    Set(ByVal Value As Object)
      Dim strText As String = Microsoft.VisualBasic.Space(0)
      If Not IsDBNull(Value) Then
        strText = CStr(Value).Trim
        strText = strText.ToUpper
        ' Items must be stored trimmed and in upper case to match.
        Me.SelectedItem = strText
      Else
        ' DBNull picks the first entry, so the list needs at least one item.
        Me.SelectedIndex = 0
      End If
    End Set
  End Property


End Class
