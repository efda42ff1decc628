Imports FuelStrings

''' <summary>
''' About box: product, version, copyright, company and description of the running program, read
''' from My.Application.Info.
''' </summary>
Public Class AboutFuelWise
    ''' <summary>
    ''' The three string classes supply the window title and the captions, while every product
    ''' detail below comes from the assembly's attributes through My.Application.Info, so nothing
    ''' about the product is stored in the form itself.
    ''' </summary>
    Private clsFormNames As New FormNames
    Private clsFormLabels As New FormLabels
    Private clsButtonLabels As New ButtonLabels

    Private Sub AboutFuelWise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.AboutFuelWiseVB
        lblProductName.Text = My.Application.Info.ProductName
        lblVersion.Text = clsFormLabels.Version & My.Application.Info.Version.ToString
        lblCopyright.Text = My.Application.Info.Copyright
        lblCompanyName.Text = My.Application.Info.CompanyName
        txtDescription.Text = My.Application.Info.Description
        btnOK.Text = clsButtonLabels.OkButton
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
