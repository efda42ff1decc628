Imports FuelConnection
Imports FuelStrings
Imports System.Data.SqlClient

''' <summary>
''' Dialog that deletes a unit together with every row that refers to it (fluid tickets, posted
''' fluid tickets, licences, meter history and its tracker row), in one transaction.
''' </summary>
Public Class DeleteUnit
    Private clsConn As ConnectionClass
    Private cmdSQL As New SqlCommand
    Private clsMessageText As New MessageText
    Private clsFormNames As New FormNames
    Private clsButtonLabels As New ButtonLabels
    Private clsFormLabels As New FormLabels

    Private Sub btnDeleteUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteUnit.Click
        If listUnitID.ValidText.ToString = "UNKNOWN" Then
            'Do not allow the unknown unit to be deleted
            MessageBox.Show(clsMessageText.DeleteUnknownUnit, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MessageBox.Show(clsMessageText.DeleteUnitMessage, clsMessageText.MessageBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            ExecuteDelete(listUnitID.Value)
            Me.Cursor = Cursors.Default
        End If
        btnDeleteUnit.Enabled = False
        listUnitID.ValidText = Space(0)
        listUnitID.PrimaryKey = 0
        listUnitID.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the rows of every table that holds the UnitID, then the unit itself. Any error
    ''' rolls back all of it.
    ''' </summary>
    Private Sub ExecuteDelete(ByVal intUnitID As Integer)
        Try
            clsConn.CreateSQLTransaction()

            cmdSQL.Connection = clsConn.SQLConnection
            cmdSQL.Transaction = clsConn.SQLTransaction
            cmdSQL.Parameters.Clear()
            cmdSQL.Parameters.AddWithValue("@UnitID", intUnitID)

            For Each strTable As String In New String() {"FluidTicketEntryTable", "PostedFluidTicketTable", "UnitLicenseTable", "UnitMeterTable", "TrackerMasterTable", "UnitMasterTable"}
                cmdSQL.CommandText = "Delete From " & strTable & " Where " & strTable & ".UnitID = @UnitID;"
                cmdSQL.ExecuteNonQuery()
            Next

            clsConn.CommitSQLTransaction()
        Catch ex As Exception
            clsConn.RollBackTransaction()
            MessageBox.Show(ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub listUnitID_SelectedCodeChanged() Handles listUnitID.SelectedCodeChanged
        btnDeleteUnit.Enabled = (listUnitID.Value <> 0)
    End Sub

    Private Sub listUnitID_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles listUnitID.Validated
        btnDeleteUnit.Focus()
    End Sub

    Private Sub DeleteUnit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        clsConn = Nothing
        cmdSQL = Nothing
        clsMessageText = Nothing
        clsFormNames = Nothing
        clsButtonLabels = Nothing
        clsFormLabels = Nothing
    End Sub

    Private Sub DeleteUnit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.DeleteUnit
        Me.Top = 0
        Me.Left = 0
        lblInstructions.Text = clsFormLabels.DeleteUnitInstructions
        lblSelectUnit.Text = clsFormLabels.SelectUnit
        btnDeleteUnit.Text = clsButtonLabels.DeleteButton
        btnCancel.Text = clsButtonLabels.CancelButton

        listUnitID.InitializeListBox(clsConn, "Unit Master Table", Space(0))
        listUnitID.PrimaryKey = 0
        listUnitID.ValidText = Space(0)
        btnDeleteUnit.Enabled = False
    End Sub

    ''' <summary>
    ''' Must be set before the form loads, because Load passes it to the unit list.
    ''' </summary>
    Public WriteOnly Property ConnectionClass() As ConnectionClass
        Set(ByVal vNewValue As ConnectionClass)
            clsConn = vNewValue
        End Set
    End Property
End Class
