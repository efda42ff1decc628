' Builds SQL text for a list and browse control over fuel tanks in TankCodeTable, ordered by
' TankCode and limited to the current SystemID. CreateFormName offers the ACTIVE and NO FILTER
' filters and starts on ACTIVE. Most builders read CurrentFilter at call time and add an Active =
' 1 condition when it is ACTIVE. The one-row builders share an ID/Code/Active shape, BrowseCommand
' adds fluid type, quantity on hand and fuel cost, and CreateTable defines the matching columns.
Imports System.Data.SqlClient
Imports FuelStrings.clsFormNames
Imports FuelStrings.clsFormTypes
Imports FuelStrings.clsSortOrders
Imports FuelConnection.ConnectionClass

Public Class TankTableClass
Inherits ListStandardClass


	''' <summary>
	''' Shared scratch buffer that each builder overwrites before returning it.
	''' </summary>
	Dim strCommandText As String = Space(0)


	Public Overrides Sub CreateFormName(ByVal value As String)
		FormName = value
		BrowseFormTitle = clsFormNames.TankCodeTable()

		Filters.Add("ACTIVE")
		Filters.Add("NO FILTER")
		' ACTIVE is the starting filter, so inactive tanks stay hidden until NO FILTER is chosen.
		CurrentFilter = "ACTIVE"

		SortOrders.Add(clsSortOrders.TankCode)
		CurrentSortOrder = clsSortOrders.TankCode

		TypeSearchs.Add("FIND FIRST")
		CurrentTypeSearch = "FIND FIRST"

		bAllowAdd = False
	End Sub


	Public Overrides Function FirstCommand() As String
		strCommandText = _
		"Select Top 1 [TankCodeTable].TankID AS ID, " & _
		"[TankCodeTable].TankCode AS Code, " & _
		"Active From TankCodeTable "

		' TankCode > '' skips tanks with an empty code, and NULL codes also fail this comparison.
		strCommandText += " Where ([TankCodeTable].TankCode > '') "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND ([TankCodeTable].Active = 1) "
		strCommandText += " AND ([TankCodeTable].[SystemID] = " & SystemID & ") "
		strCommandText += " Order By [TankCodeTable].TankCode;"
		Return strCommandText
	End Function


	Public Overrides Function LastCommand() As String
		strCommandText = _
		"Select Top 1 [TankCodeTable].TankID AS ID, " & _
		"[TankCodeTable].TankCode AS Code, " & _
		"Active From TankCodeTable "

		' Unlike FirstCommand, this has no empty-code condition; it filters only by SystemID and,
		' under ACTIVE, by the Active flag.
		strCommandText += " WHERE ([TankCodeTable].[SystemID] = " & SystemID & ") "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND ([TankCodeTable].Active = 1) "
		strCommandText += " Order By [TankCodeTable].TankCode DESC;"
		Return strCommandText
	End Function


	Public Overrides Function NextCommand() As String
		strCommandText = _
		"Select Top 1 [TankCodeTable].TankID AS ID, " & _
		"[TankCodeTable].TankCode AS Code, " & _
		"Active From TankCodeTable "

		' Criteria holds the current tank code, and doubled quotes keep it a single SQL literal.
		' Strict > returns the tank after it.
		strCommandText += " Where ([TankCodeTable].TankCode > '" & Replace(Criteria, "'", "''") & "') "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND ([TankCodeTable].Active = 1) "
		strCommandText += " AND ([TankCodeTable].[SystemID] = " & SystemID & ") "
		strCommandText += " Order By [TankCodeTable].TankCode;"
		Return strCommandText
	End Function


	Public Overrides Function PreviousCommand() As String
		strCommandText = _
		"Select Top 1 [TankCodeTable].TankID AS ID, " & _
		"[TankCodeTable].TankCode AS Code, " & _
		"Active From TankCodeTable "

		' Strict < with descending order returns the tank just before Criteria.
		strCommandText += " Where ([TankCodeTable].TankCode < '" & Replace(Criteria, "'", "''") & "') "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND ([TankCodeTable].Active = 1) "
		strCommandText += " AND ([TankCodeTable].[SystemID] = " & SystemID & ") "
		strCommandText += " Order By [TankCodeTable].TankCode DESC;"
		Return strCommandText
	End Function


	Public Overrides Function CodeCommand() As String
		strCommandText = _
		"Select Top 1 [TankCodeTable].TankID AS ID, " & _
		"[TankCodeTable].TankCode AS Code, " & _
		"Active From TankCodeTable "

		' There is no Active condition, so an exact code lookup finds the tank whatever the
		' current filter is.
		strCommandText += " Where ([TankCodeTable].TankCode = '" & Replace(Criteria, "'", "''") & "') "
		strCommandText += " AND ([TankCodeTable].[SystemID] = " & SystemID & ") "
		strCommandText += " Order By [TankCodeTable].TankCode;"
		Return strCommandText
	End Function


	''' <summary>
	''' Returns an empty string; no insert text is built for tanks.
	''' </summary>
	Public Overrides Function InsertCommand() As String
		Return Space(0)
	End Function


	Public Overrides Function BrowseCommand() As String
		' The inner join to TypeFluidCodeTable leaves out tanks whose TypeFluidID has no match.
		' Here the filter is appended after the SystemID condition, and because both are joined
		' with AND the result is the same.
		strCommandText = _
		"Select Top " & MaxRecords.ToString & " " & _
		"[TankCodeTable].[TankID] AS ID, " & _
		"[TankCodeTable].[SystemID], " & _
		"[TankCodeTable].[TankCode] AS Code, " & _
		"[TankCodeTable].[Active], " & _
		"[TankCodeTable].[TypeFluidID], " & _
		"[TypeFluidCodeTable].[TypeFluidCode], " & _
		"[TankCodeTable].[QtyOnHand], " & _
		"[TankCodeTable].[FuelCost] " & _
		"FROM [TankCodeTable] " & _
		"INNER JOIN TypeFluidCodeTable ON [TankCodeTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] "

		strCommandText += " Where ([TankCodeTable].[TankCode] >= '" & Replace(Criteria, "'", "''") & "') "
		strCommandText += " AND ([TankCodeTable].[SystemID] = " & SystemID & ") "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND ([TankCodeTable].[Active] = 1) "
		strCommandText += " Order By [TankCodeTable].[TankCode];"
		Return strCommandText
	End Function


	Public Overrides Function TypingCommand() As String
		strCommandText = _
		"Select Top 1 [TankCodeTable].TankID AS ID, " & _
		"[TankCodeTable].TankCode AS Code, " & _
		"Active From TankCodeTable "

		' >= includes an exact match: with codes T1 and T2, typing "T1" lands on T1 and typing
		' "T15" lands on T2.
		strCommandText += " Where ([TankCodeTable].TankCode >= '" & Replace(Criteria, "'", "''") & "') "
		If CurrentFilter = "ACTIVE" Then strCommandText += " AND ([TankCodeTable].Active = 1) "
		strCommandText += " AND ([TankCodeTable].[SystemID] = " & SystemID & ") "
		strCommandText += " Order By [TankCodeTable].TankCode;"
		Return strCommandText
	End Function


	''' <summary>
	''' The columns mirror the projection of BrowseCommand, with QtyOnHand and FuelCost held as
	''' Single.
	''' </summary>
	Public Overrides Sub CreateTable(ByVal dt As DataTable)
		With dt
			.Columns.Add("ID", Type.GetType("System.Int32"))

			.Columns.Add("SystemID", Type.GetType("System.Int32"))
			.Columns.Add("Code", System.Type.GetType("System.String"))
			.Columns.Add("Active", System.Type.GetType("System.Boolean"))
			.Columns.Add("TypeFluidID", Type.GetType("System.Int32"))
			.Columns.Add("TypeFluidCode", System.Type.GetType("System.String"))
			.Columns.Add("QtyOnHand", Type.GetType("System.Single"))
			.Columns.Add("FuelCost", Type.GetType("System.Single"))
		End With
	End Sub


	''' <summary>
	''' The grid shows the code and active flag first, then fluid type, quantity and cost, with both
	''' scroll bars enabled.
	''' </summary>
	Public Overrides Sub CreateDataGridView(ByVal dg As DataGridView)
		dg.Columns.Add(clsColumns.TankCode(True, True))
		dg.Columns.Add(clsColumns.Active(True))
		dg.Columns.Add(clsColumns.TypeFluidCode(False, False))
		dg.Columns.Add(clsColumns.QtyOnHand(False))
		dg.Columns.Add(clsColumns.FuelCost(False))

        dg.ScrollBars = ScrollBars.Both
	End Sub

End Class
