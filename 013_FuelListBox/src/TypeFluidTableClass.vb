' Builds SQL text for a list and browse control over fluid types in TypeFluidCodeTable, ordered by
' TypeFluidCode. No SystemID condition appears, so every builder spans all rows of the table.
' CreateFormName starts on the ACTIVE filter, which the navigation and browse builders turn into
' Active = 1. InsertCommand is the one builder here that writes: it adds a new code and reads it
' back.
Imports System.Data.SqlClient
Imports FuelStrings.clsFormNames
Imports FuelStrings.clsFormTypes
Imports FuelStrings.clsSortOrders

Public Class TypeFluidTableClass
Inherits ListStandardClass


	Dim strCommandText As String = Space(0)


	Public Overrides Sub CreateFormName(ByVal value As String)
		FormName = value
		' bAllowAdd is not set here, so it keeps its inherited value.
		BrowseFormTitle = clsFormNames.TypeFluidTable()

		Filters.Add("ACTIVE")
		Filters.Add("NO FILTER")
		CurrentFilter = "ACTIVE"

		SortOrders.Add(clsSortOrders.TypeFluidCode)
		CurrentSortOrder = clsSortOrders.TypeFluidCode

		TypeSearchs.Add("FIND FIRST")
		CurrentTypeSearch = "FIND FIRST"
	End Sub


	Public Overrides Function FirstCommand() As String
		strCommandText = _
		"Select Top 1 TypeFluidID AS ID, " & _
		"TypeFluidCode AS Code, " & _
		"Active From TypeFluidCodeTable "

		' Skips empty and NULL codes, and the Active = 1 condition is then joined to it with AND.
		strCommandText += " Where (TypeFluidCode > '') "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND (Active = 1) "
		strCommandText += " Order By TypeFluidCode;"
		Return strCommandText
	End Function


	Public Overrides Function LastCommand() As String
		strCommandText = _
		"Select Top 1 TypeFluidID AS ID, " & _
		"TypeFluidCode AS Code, " & _
		"Active From TypeFluidCodeTable "

		' With no other condition present, the filter has to open the WHERE clause itself; under
		' NO FILTER the query has no WHERE clause at all.
		If CurrentFilter = "ACTIVE" Then strCommandText += " WHERE (Active = 1) "
		strCommandText += " Order By TypeFluidCode DESC;"
		Return strCommandText
	End Function


	Public Overrides Function NextCommand() As String
		strCommandText = _
		"Select Top 1 TypeFluidID AS ID, " & _
		"TypeFluidCode AS Code, " & _
		"Active From TypeFluidCodeTable "

		' Strict > after the current code returns the next fluid type; any quotes in Criteria are
		' doubled first.
		strCommandText += " Where (TypeFluidCode > '" & Replace(Criteria, "'", "''") & "') "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND (Active = 1) "
		strCommandText += " Order By TypeFluidCode;"
		Return strCommandText
	End Function


	Public Overrides Function PreviousCommand() As String
		strCommandText = _
		"Select Top 1 TypeFluidID AS ID, " & _
		"TypeFluidCode AS Code, " & _
		"Active From TypeFluidCodeTable "

		strCommandText += " Where (TypeFluidCode < '" & Replace(Criteria, "'", "''") & "') "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND (Active = 1) "
		strCommandText += " Order By TypeFluidCode DESC;"
		Return strCommandText
	End Function


	Public Overrides Function CodeCommand() As String
		strCommandText = _
		"Select Top 1 TypeFluidID AS ID, " & _
		"TypeFluidCode AS Code, " & _
		"Active From TypeFluidCodeTable "

		' The exact lookup ignores the ACTIVE filter, so inactive codes are still found.
		strCommandText += " Where (TypeFluidCode = '" & Replace(Criteria, "'", "''") & "') "
		strCommandText += " Order By TypeFluidCode;"
		Return strCommandText
	End Function


	Public Overrides Function InsertCommand() As String
		' Runs two statements in one batch. The insert adds Criteria as an active code, then
		' SCOPE_IDENTITY() picks up the identity value just generated in this scope, so the caller
		' gets the new row's ID and code back.
		strCommandText = "Insert Into TypeFluidCodeTable(TypeFluidCode, Active) Values ('" & Replace(Criteria, "'", "''") & "', 1);" & _
		"Select TypeFluidID, TypeFluidCode From TypeFluidCodeTable WHERE (TypeFluidID = SCOPE_IDENTITY())"
		Return strCommandText
	End Function


	Public Overrides Function BrowseCommand() As String
		' Adds FluidCategory and UnitOfMeasure to the ID/Code/Active shape; CreateTable defines
		' the same five columns.
		strCommandText = _
		"Select Top " & MaxRecords & " " & _
		"TypeFluidID AS ID, " & _
		"TypeFluidCode AS Code, " & _
		"Active, " & _
		"FluidCategory, " & _
		"UnitOfMeasure " & _
		"From TypeFluidCodeTable "

		strCommandText += " Where (TypeFluidCode >= '" & Replace(Criteria, "'", "''") & "') "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND (Active = 1) "
		strCommandText += " Order By TypeFluidCode;"
		Return strCommandText
	End Function


	Public Overrides Function TypingCommand() As String
		strCommandText = _
		"Select Top 1 TypeFluidID AS ID, " & _
		"TypeFluidCode AS Code, " & _
		"Active From TypeFluidCodeTable "

		' >= includes an exact hit on the typed code, and otherwise lands on the next code after
		' it.
		strCommandText += " Where (TypeFluidCode >= '" & Replace(Criteria, "'", "''") & "') "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND (Active = 1) "
		strCommandText += " Order By TypeFluidCode;"
		Return strCommandText
	End Function


	Public Overrides Sub CreateTable(ByVal dt As DataTable)
		With dt
			.Columns.Add("ID", Type.GetType("System.Int32"))
			.Columns.Add("Code", System.Type.GetType("System.String"))
			.Columns.Add("Active", System.Type.GetType("System.Boolean"))
			.Columns.Add("FluidCategory", System.Type.GetType("System.String"))
			.Columns.Add("UnitOfMeasure", System.Type.GetType("System.String"))
		End With
	End Sub


	''' <summary>
	''' The grid shows the code, active flag, category and unit of measure, with both scroll bars
	''' enabled.
	''' </summary>
	Public Overrides Sub CreateDataGridView(ByVal dg As DataGridView)
		dg.Columns.Add(clsColumns.TypeFluidCode(True, True))
		dg.Columns.Add(clsColumns.Active(True))
		dg.Columns.Add(clsColumns.FluidCategory(False))
		dg.Columns.Add(clsColumns.UnitOfMeasure(False))

		dg.ScrollBars = ScrollBars.Both
	End Sub

End Class
