' Adapts a shared main browse control to unit records by handling its events. It defines the grid
' columns and attaches a unit information report whose range is set from the current row's
' UnitCode. On non-basic systems it limits new records by a unit count. A special button opens a
' dialog to change the current unit's code and saves the row only if the dialog returns OK. The
' unit count command gets the browse's connection during standard initialization, before any
' new-record check uses it.
Imports FuelSharedCmds

Public Class UnitMasterBrowse

    Inherits FuelStdMainBrowse.MainBrowseControl
    '* Declarations 
    Private cmdUnitCount As New FuelSharedCmds.UnitCountClass

    '* Control Events
    Private Sub UnitMasterBrowse_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        cmdUnitCount = Nothing
    End Sub
    Private Sub UnitMasterBrowse_NewRecordsAllowedEvent() Handles Me.NewRecordsAllowedEvent
        ' When BasicSystem is true, NewRecordsAllowed is not set here at all.
        If Not Me.ConnectionClass.BasicSystem Then
            ' A count of 40 or fewer allows a new record. At 41 or more, the flag is cleared and
            ' the user sees a message instead.
            If cmdUnitCount.GetUnitCount < 41 Then
                NewRecordsAllowed = True
            Else
                NewRecordsAllowed = False
                MessageBox.Show(clsMessageText.LiteSystemMessage, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub
    Private Sub UnitMasterBrowse_GetReportCriteria() Handles MyBase.GetReportCriteria
        ' With no current row, FirstCode and LastCode keep whatever values they held before.
        If Not IsNothing(clsData.CurrentRow) Then
            ' First and last codes are both the current UnitCode, so the report range covers only
            ' that one unit.
            ReportClass.FirstCode = clsData.CurrentRow("UnitCode").ToString
            ReportClass.LastCode = clsData.CurrentRow("UnitCode").ToString
        End If

    End Sub

    Private Sub UnitMasterBrowse_CreateGrid() Handles Me.CreateGrid

        dataView.Columns.Add(clsColumns.UnitID(True, False))
        dataView.Columns.Add(clsColumns.Active(True))
        dataView.Columns.Add(clsColumns.UnitStatusCode(False, False))
        dataView.Columns.Add(clsColumns.VINNumber(False, False))
        dataView.Columns.Add(clsColumns.TagNumber(False, False))
        dataView.Columns.Add(clsColumns.ManufacturerCode(False))
        dataView.Columns.Add(clsColumns.ModelCode(False))
        dataView.Columns.Add(clsColumns.ModelYear(False, False))
        dataView.Columns.Add(clsColumns.DepartmentCode(False))
        dataView.Columns.Add(clsColumns.EmployeeCode(False, False))
        dataView.Columns.Add(clsColumns.LocationCode(False, False))
        dataView.Columns.Add(clsColumns.TaxCode(False, False))
        dataView.Columns.Add(clsColumns.LastOdometer(False))
        dataView.Columns.Add(clsColumns.LastHourMeter(False))
        dataView.Columns.Add(clsColumns.LastOtherMeter(False))


    End Sub

    '* Methods
    Private Sub UnitMasterBrowse_SpecialButtonClicked() Handles MyBase.SpecialButtonClicked

        Try
            Me.Cursor = Cursors.WaitCursor()
            Dim dtlCurrent As UnitMasterTable
            Dim frmChange As FuelChangeUnitID.ChangeUnitIDForm
            frmChange = New FuelChangeUnitID.ChangeUnitIDForm
            dtlCurrent = clsData
            ' Any failure reading the current row, opening the dialog or saving is caught below
            ' and shown in full.
            frmChange.UnitID = CInt(dtlCurrent.CurrentRow.Item("UnitID"))
            frmChange.OldUnitCode = CStr(dtlCurrent.CurrentRow.Item("UnitCode"))
            If frmChange.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The new code is written back and saved only on OK; a cancelled dialog leaves the
                ' row unchanged.
                dtlCurrent.CurrentRow.Item("UnitCode") = frmChange.NewUnitCode
                dtlCurrent.SaveRecord()
            End If
            frmChange = Nothing
            dtlCurrent = Nothing
            Me.Cursor = Cursors.Default()
        Catch ex As Exception
            ' The cursor is reset on the error path too, so the wait cursor does not stay after a
            ' failure.
            Me.Cursor = Cursors.Default()
            MessageBox.Show(ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub UnitMasterBrowse_CreateReportClass() Handles MyBase.CreateReportClass
        ReportClass = New FuelUnitMastRpt.UnitInformationSheetClass
    End Sub

    Private Sub UnitMasterBrowse_StandardInitialization() Handles MyBase.StandardInitialization
        HasDeleteButton = False
        HasPrintWhenZeroRecords = False
        ' The unit count command shares this browse's connection, which the new-record check
        ' depends on.
        cmdUnitCount.ConnectionClass = Me.ConnectionClass
    End Sub
End Class
