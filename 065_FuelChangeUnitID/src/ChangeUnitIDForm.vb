Imports FuelStrings

''' <summary>
''' Asks for the new code of a unit. The caller sets UnitID and OldUnitCode, and after OK reads
''' NewUnitCode and saves it to the unit's row itself.
''' </summary>
Public Class ChangeUnitIDForm
    Private clsFormNames As New FormNames
    Private clsFormLabels As New FormLabels
    Private clsButtonLabels As New ButtonLabels

    Private intUnitID As Integer = 0
    Private strOldUnitCode As String = Space(0)
    Private strNewUnitCode As String = Space(0)

    Private Sub ChangeUnitIDForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.ChangeUnitID
        lblInstructions.Text = clsFormLabels.ChangeUnitIDInstructions
        lblOldUnitID.Text = clsFormLabels.OldUnitID
        lblNewUnitID.Text = clsFormLabels.NewUnitID
        btnOK.Text = clsButtonLabels.OkButton
        btnCancel.Text = clsButtonLabels.CancelButton
        txtOldUnitID.ValidText = strOldUnitCode
        txtNewUnitID.ValidText = strOldUnitCode
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strNewUnitCode = txtNewUnitID.Text.Trim.ToUpper
    End Sub

    Public Property UnitID() As Integer
        Get
            Return intUnitID
        End Get
        Set(ByVal value As Integer)
            intUnitID = value
        End Set
    End Property

    Public Property OldUnitCode() As String
        Get
            Return strOldUnitCode
        End Get
        Set(ByVal value As String)
            strOldUnitCode = value
        End Set
    End Property

    ''' <summary>
    ''' The code entered, upper case and trimmed; set when OK is clicked.
    ''' </summary>
    Public ReadOnly Property NewUnitCode() As String
        Get
            Return strNewUnitCode
        End Get
    End Property
End Class
