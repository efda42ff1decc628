' Lets the user remove one master code in favour of another that is kept: they pick a code table,
' then a code to keep and a code to delete, and the delete button passes both codes to a deletion
' object for that table. Choosing a table replaces clsDelete with that table's object, passes it
' the connection and reloads both code lists. The caller must set ConnectionClass before a table
' is chosen, because every list load and every deletion uses that connection.
Imports FuelConnection
Imports FuelStrings

Public Class DeleteCodes
    Private clsConn As ConnectionClass
    ''' <summary>
    ''' Starts as a plain DeleteCodesStd; choosing a table replaces it with the object for that
    ''' table before the code lists are enabled.
    ''' </summary>
    Private clsDelete As New DeleteCodesStd
    Private clsMessageText As New MessageText
    Private clsFormNames As New FormNames
    Private clsButtonLabels As New ButtonLabels
    Private clsFormLabels As New FormLabels

    Private Sub btnDeleteCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCode.Click
        ' This check runs even when the button is enabled, so a code is never merged into itself.
        If listCodeToDelete.Value = listCodeToKeep.Value Then
            'Do not allow the same code to be deleted
            MessageBox.Show(clsMessageText.DeleteCodeError, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf listCodeToDelete.ValidText.ToString = "UNKNOWN" Then
            'Do not allow the unknown code to be deleted
            MessageBox.Show(clsMessageText.DeleteUnknownError, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            ' ExecuteDelete catches and shows errors from the delete itself, so control returns
            ' here and the cursor is put back.
            Me.Cursor = Cursors.WaitCursor
            ' Both codes must be set before ExecuteDelete runs, because it works on whatever
            ' values were last assigned.
            clsDelete.CodeToDelete = listCodeToDelete.Value
            clsDelete.CodeToKeep = listCodeToKeep.Value
            clsDelete.ExecuteDelete()
            Me.Cursor = Cursors.Default
        End If
        ' Runs after every click, including rejected ones: the delete selection is cleared and the
        ' button disabled, so a new code must be picked, while the kept code stays selected.
        btnDeleteCode.Enabled = False
        listCodeToDelete.ValidText = Space(0)
        listCodeToDelete.PrimaryKey = 0
        listCodeToDelete.Focus()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub cmbSelectTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSelectTable.SelectedIndexChanged
        ' Keeps its initial value when the combo text matches none of the names below, and the
        ' check after the branches uses that to disable the lists.
        Dim strTable As String = Space(0) 'Get the table from the combo box
        Dim str As String = cmbSelectTable.Text 'Change the table that is passed to the listbox

        ' These names must match the items added in DeleteCodes_Load exactly; a new table needs
        ' both an item there and a branch here.
        If str = "Department Code Table" Then
            clsDelete = New DepartmentCodeTable
            strTable = "Department Code Table"
        ElseIf str = "Employee Master Table" Then
            clsDelete = New EmployeeMasterTable
            strTable = "Employee Master Table"
        ElseIf str = "License Code Table" Then
            clsDelete = New LicenseTypeCodeTable
            strTable = "License Code Table"
        ElseIf str = "Location Code Table" Then
            clsDelete = New LocationCodeTable
            strTable = "Location Code Table"
        ElseIf str = "Manufacturer Code Table" Then
            clsDelete = New ManufacturerCodeTable
            strTable = "Manufacturer Code Table"
        ElseIf str = "Model Code Table" Then
            clsDelete = New ModelCodeTable
            strTable = "Model Code Table"
        ElseIf str = "Tank Code Table" Then
            clsDelete = New TankCodeTable
            strTable = "Tank Code Table"
        ElseIf str = "Tax Code Table" Then
            clsDelete = New TaxCodeTable
            strTable = "Tax Code Table"
        ElseIf str = "Type Fluid Code Table" Then
            clsDelete = New TypeFluidCodeTable
            strTable = "Type Fluid Code Table"
        ElseIf str = "Unit Status Code Table" Then
            clsDelete = New UnitStatusCodeTable
            strTable = "Unit Status Code Table"
        ElseIf str = "Vendor Code Table" Then
            clsDelete = New VendorCodeTable
            strTable = "Vendor Code Table"
        End If

        If strTable <> Space(0) Then
            ' The new deletion object gets the form's connection, so ConnectionClass must already
            ' be set when a table is picked.
            clsDelete.ConnectionClass = clsConn
            listCodeToKeep.Enabled = True
            listCodeToKeep.InitializeListBox(clsConn, strTable, Space(0))
            listCodeToDelete.Enabled = True
            listCodeToDelete.InitializeListBox(clsConn, strTable, Space(0))
        Else
            ' No table matched, so both lists are disabled; only the keep list is reloaded, here
            ' with no table name.
            listCodeToKeep.Enabled = False
            listCodeToKeep.InitializeListBox(clsConn, strTable, Space(0))
            listCodeToDelete.Enabled = False
        End If

        ' Both selections are cleared so codes chosen for the previous table cannot carry over to
        ' the new one.
        listCodeToKeep.PrimaryKey = 0
        listCodeToKeep.ValidText = Space(0)
        listCodeToDelete.PrimaryKey = 0
        listCodeToDelete.ValidText = Space(0)
    End Sub

    Private Sub listCodeToDelete_SelectedCodeChanged() Handles listCodeToDelete.SelectedCodeChanged
        ' A missing code on either side, or two equal codes, leave the button disabled.
        If listCodeToDelete.Value = 0 Or listCodeToKeep.Value = 0 Then
            btnDeleteCode.Enabled = False
        ElseIf listCodeToDelete.Value <> listCodeToKeep.Value Then
            btnDeleteCode.Enabled = True
        Else
            btnDeleteCode.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Once the delete list has accepted its entry, focus moves to the delete button so it can be
    ''' pressed next.
    ''' </summary>
    Private Sub listCodeToDelete_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles listCodeToDelete.Validated
        btnDeleteCode.Focus()
    End Sub

    Private Sub DeleteCodes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases the form's helper objects when it closes; the connection is only dropped here,
        ' not closed.
        clsConn = Nothing
        clsDelete = Nothing
        clsMessageText = Nothing
        clsFormNames = Nothing
        clsButtonLabels = Nothing
        clsFormLabels = Nothing
    End Sub

    Private Sub DeleteCodes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.DeleteMasterCodes
        Me.Top = 0
        Me.Left = 0
        lblInstructions.Text = clsFormLabels.DeleteCodesInstructions
        lblSelectTable.Text = clsFormLabels.SelectTable
        lblCodeToKeep.Text = clsFormLabels.CodeToKeep
        lblCodeToDelete.Text = clsFormLabels.CodeToDelete
        btnDeleteCode.Text = clsButtonLabels.DeleteCodeButton
        btnCancel.Text = clsButtonLabels.CancelButton

        ' Both lists and the button stay disabled until a table is chosen in cmbSelectTable.
        listCodeToDelete.Enabled = False
        listCodeToKeep.Enabled = False
        btnDeleteCode.Enabled = False

        Dim cbo As ComboBox.ObjectCollection = cmbSelectTable.Items
        With cbo
            .Add("Department Code Table")
            .Add("Employee Master Table")
            .Add("License Code Table")
            .Add("Location Code Table")
            .Add("Manufacturer Code Table")
            .Add("Model Code Table")
            .Add("Tank Code Table")
            .Add("Tax Code Table")
            .Add("Type Fluid Code Table")
            .Add("Unit Status Code Table")
            .Add("Vendor Code Table")
        End With
        cbo = Nothing
    End Sub

    ''' <summary>
    ''' Must be set by the code that opens the form, before the user chooses a table.
    ''' </summary>
    Public WriteOnly Property ConnectionClass() As ConnectionClass
        Set(ByVal vNewValue As ConnectionClass)
            clsConn = vNewValue
        End Set
    End Property
End Class
