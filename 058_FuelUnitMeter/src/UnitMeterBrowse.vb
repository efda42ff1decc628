' Sets up a browse form for unit meter records by handling its CreateGrid, CreateReportClass and
' StandardInitialization events: it builds the grid columns, assigns the report object and hides
' the new, delete and special buttons.
Imports System.Windows.Forms
Imports FuelStdReport
Imports FuelStdBrowseCtrl
Imports FuelStdMainBrowse
Imports FuelUnitMeterRpt

Public Class UnitMeterBrowse

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub UnitMeterBrowse_CreateGrid() Handles Me.CreateGrid

        ' Columns are added in this order, so the grid shows them left to right as listed.
        Me.dataView.Columns.Add(clsColumns.UnitID(True, False))
        Me.dataView.Columns.Add(clsColumns.Active(True))
        Me.dataView.Columns.Add(clsColumns.MeterNumber(False, False))
        Me.dataView.Columns.Add(clsColumns.MeterType(False))
        Me.dataView.Columns.Add(clsColumns.StartDate(False))
        Me.dataView.Columns.Add(clsColumns.StopDate(False))
        Me.dataView.Columns.Add(clsColumns.Reading(False))
    End Sub

    Private Sub UnitMeterBrowse_CreateReportClass() Handles Me.CreateReportClass

        Me.ReportClass = New ReplacementMeterClass
    End Sub

    Private Sub UnitMeterBrowse_StandardInitialization() Handles Me.StandardInitialization

        ' With these buttons off, the form cannot create or delete records from here.
        Me.HasDeleteButton = False
        Me.HasNewButton = False
        Me.HasSpecialButton = False
    End Sub
End Class
