''' <summary>
''' Three list providers, each derived from ListStandardClass, supply lookup lists for units,
''' vendors and unit VIN numbers. CreateFormName sets each list's filters, sort orders, type-search
''' modes and whether adding is allowed, and the command builders later read those values through
''' CurrentFilter, CurrentSortOrder and CurrentTypeSearch. Each builder assembles one SQL string
''' from those settings and the base-class Criteria value: first, last, next, previous, exact match,
''' as-you-type, browse and, for vendors, insert. Criteria is always embedded with its apostrophes
''' doubled. CreateTable and CreateDataGridView shape the DataTable and grid that show the results.
''' </summary>
Public Class UnitMasterTableClass
    Inherits ListStandardClass

    ''' <summary>
    ''' Scratch buffer that every builder overwrites from scratch and then returns, so the returned
    ''' string is a builder's only output and no earlier call's text carries over.
    ''' </summary>
    Private strCommandText As String = Space(0)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Starts with the ACTIVE filter and the UnitID sort order, and turns adding off, which matches
    ''' InsertCommand returning an empty string.
    ''' </summary>
    Public Overrides Sub CreateFormName(ByVal value As String)
        FormName = value
        BrowseFormTitle = clsFormNames.UnitMasterTable

        ' The builders compare CurrentFilter to the literal "ACTIVE" and add an Active = 1
        ' condition only then, so "NO FILTER" and any other value add no condition.
        Filters.Add("ACTIVE")
        Filters.Add("NO FILTER")
        CurrentFilter = "ACTIVE"

        ' BrowseCommand maps each of these to a comparison column and an ORDER BY column. UnitID
        ' has no case of its own there and falls to Case Else, so it browses by UnitCode.
        SortOrders.Add(clsSortOrders.UnitID)
        SortOrders.Add(clsSortOrders.DepartmentCode)
        SortOrders.Add(clsSortOrders.EmployeeCode)
        SortOrders.Add(clsSortOrders.LocationCode)
        SortOrders.Add(clsSortOrders.ManufacturerCode)
        SortOrders.Add(clsSortOrders.ModelCode)
        SortOrders.Add(clsSortOrders.TagNumber)
        SortOrders.Add(clsSortOrders.VinNumber)
        CurrentSortOrder = clsSortOrders.UnitID

        TypeSearchs.Add("FIND FIRST")
        CurrentTypeSearch = "FIND FIRST"

        bAllowAdd = False
    End Sub

    ''' <summary>
    ''' Top 1 with an ascending UnitCode order returns the lowest unit code in the connection's
    ''' system; under the ACTIVE filter, inactive units are skipped.
    ''' </summary>
    Public Overrides Function FirstCommand() As String
        strCommandText = "Select Top 1 UnitMasterTable.UnitID AS ID, UnitMasterTable.UnitCode AS Code, UnitMasterTable.Active, " & _
                         "UnitMasterTable.PrimaryMeter, UnitMasterTable.LastOdometer, UnitMasterTable.LastHourMeter, " & _
                         "UnitMasterTable.LastFuelMeter, UnitMasterTable.LastOtherMeter From UnitMasterTable "
        ' SystemID is concatenated without quotes, so the database compares it as a number.
        strCommandText &= " WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "

        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (UnitMasterTable.Active = 1) "
        End If

        strCommandText &= " Order By UnitMasterTable.UnitCode;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Same query as FirstCommand but sorted descending, so the single row returned is the highest
    ''' unit code.
    ''' </summary>
    Public Overrides Function LastCommand() As String
        strCommandText = "Select Top 1 UnitMasterTable.UnitID AS ID, UnitMasterTable.UnitCode AS Code, UnitMasterTable.Active, " & _
                         "UnitMasterTable.PrimaryMeter, UnitMasterTable.LastOdometer, UnitMasterTable.LastHourMeter, " & _
                         "UnitMasterTable.LastFuelMeter, UnitMasterTable.LastOtherMeter From UnitMasterTable "
        strCommandText &= " WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (UnitMasterTable.Active = 1) "
        End If
        strCommandText &= " Order By UnitMasterTable.UnitCode DESC;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Returns the successor of Criteria: the smallest UnitCode strictly greater than it. With
    ''' codes A10, A20 and A30 and Criteria A20, the result is A30; with Criteria A30, no row comes
    ''' back.
    ''' </summary>
    Public Overrides Function NextCommand() As String
        strCommandText = "Select Top 1 UnitMasterTable.UnitID AS ID, UnitMasterTable.UnitCode AS Code, UnitMasterTable.Active, " & _
                         "UnitMasterTable.PrimaryMeter, UnitMasterTable.LastOdometer, UnitMasterTable.LastHourMeter, " & _
                         "UnitMasterTable.LastFuelMeter, UnitMasterTable.LastOtherMeter From UnitMasterTable "
        strCommandText &= " WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (UnitMasterTable.Active = 1) "
        End If
        ' Doubling apostrophes keeps the literal intact: O'NEIL becomes 'O''NEIL'. The comparison
        ' is a string comparison, so '100' sorts before '20'.
        strCommandText &= " AND (UnitMasterTable.UnitCode > '" & Replace(Criteria, "'", "''") & "') "
        strCommandText &= " Order By UnitMasterTable.UnitCode;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Mirror of NextCommand: strictly less than Criteria, sorted descending, Top 1. With codes
    ''' A10, A20 and A30 and Criteria A20, the result is A10.
    ''' </summary>
    Public Overrides Function PreviousCommand() As String
        strCommandText = "Select Top 1 UnitMasterTable.UnitID AS ID, UnitMasterTable.UnitCode AS Code, UnitMasterTable.Active, " & _
                         "UnitMasterTable.PrimaryMeter, UnitMasterTable.LastOdometer, UnitMasterTable.LastHourMeter, " & _
                         "UnitMasterTable.LastFuelMeter, UnitMasterTable.LastOtherMeter From UnitMasterTable "
        strCommandText &= " WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (UnitMasterTable.Active = 1) "
        End If
        strCommandText &= " AND (UnitMasterTable.UnitCode < '" & Replace(Criteria, "'", "''") & "') "
        strCommandText &= " Order By UnitMasterTable.UnitCode DESC;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Exact-code lookup that ignores CurrentFilter, so an inactive unit is still found while the
    ''' ACTIVE filter is on. Unlike the other single-row queries, it also returns SystemID.
    ''' </summary>
    Public Overrides Function CodeCommand() As String
        strCommandText = "Select Top 1 UnitMasterTable.SystemID, UnitMasterTable.UnitID AS ID, UnitMasterTable.UnitCode AS Code, UnitMasterTable.Active, " & _
                         "UnitMasterTable.PrimaryMeter, UnitMasterTable.LastOdometer, UnitMasterTable.LastHourMeter, " & _
                         "UnitMasterTable.LastFuelMeter, UnitMasterTable.LastOtherMeter From UnitMasterTable "
        strCommandText &= " WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        strCommandText &= " AND  (UnitMasterTable.UnitCode = '" & Replace(Criteria, "'", "''") & "') "
        strCommandText &= " Order By UnitMasterTable.UnitCode;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' An empty string is returned here because this list does not allow adding.
    ''' </summary>
    Public Overrides Function InsertCommand() As String
        Return Space(0)
    End Function

    ''' <summary>
    ''' Returns up to MaxRecords rows, each joined to its status, model, manufacturer, department,
    ''' location and employee rows. Because all six are INNER JOINs, a unit with no matching row in
    ''' any one of those tables is left out of the browse.
    ''' </summary>
    Public Overrides Function BrowseCommand() As String
        strCommandText = "Select Top " & MaxRecords.ToString & " UnitMasterTable.UnitID AS ID, UnitMasterTable.SystemID, UnitMasterTable.UnitCode AS Code, UnitMasterTable.Active, " & _
                         "UnitMasterTable.VINNumber, UnitMasterTable.TagNumber, UnitStatusCodeTable.UnitStatusCode, " & _
                         "ModelCodeTable.ModelCode, UnitMasterTable.ModelYear, ManufacturerCodeTable.ManufacturerCode, " & _
                         "DepartmentCodeTable.DepartmentCode, LocationCodeTable.LocationCode, EmployeeMasterTable.EmployeeCode " & _
                         "FROM UnitMasterTable INNER JOIN UnitStatusCodeTable ON UnitMasterTable.UnitStatusID = UnitStatusCodeTable.UnitStatusID " & _
                         "INNER JOIN ModelCodeTable ON UnitMasterTable.ModelID = ModelCodeTable.ModelID " & _
                         "INNER JOIN ManufacturerCodeTable ON UnitMasterTable.ManufacturerID = ManufacturerCodeTable.ManufacturerID " & _
                         "INNER JOIN DepartmentCodeTable ON UnitMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID " & _
                         "INNER JOIN LocationCodeTable ON UnitMasterTable.LocationID = LocationCodeTable.LocationID " & _
                         "INNER JOIN EmployeeMasterTable ON UnitMasterTable.EmployeeID = EmployeeMasterTable.EmployeeID "
        strCommandText &= " WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID.ToString & ") "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (UnitMasterTable.Active = 1) "
        End If
        ' The first Select Case picks the column Criteria is compared with, and the second picks
        ' the matching ORDER BY, so the starting point and the sort key stay on the same column.
        ' For example, sort DepartmentCode with Criteria MAINT gives departments at or after
        ' MAINT, ordered by department and then unit code.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode
                strCommandText &= " AND (DepartmentCodeTable.DepartmentCode "
            Case clsSortOrders.EmployeeCode
                strCommandText &= " AND (EmployeeMasterTable.EmployeeCode "
            Case clsSortOrders.LocationCode
                strCommandText &= " AND (LocationCodeTable.LocationCode "
            Case clsSortOrders.ManufacturerCode
                strCommandText &= " AND (ManufacturerCodeTable.ManufacturerCode "
            Case clsSortOrders.ModelCode
                strCommandText &= " AND (ModelCodeTable.ModelCode "
            Case clsSortOrders.VinNumber
                strCommandText &= " AND (UnitMasterTable.VINNumber "
            Case clsSortOrders.TagNumber
                strCommandText &= " AND (UnitMasterTable.TagNumber "
            Case Else
                strCommandText &= " AND (UnitMasterTable.UnitCode "
        End Select
        ' Completes the condition opened by whichever case ran, including its closing parenthesis.
        ' Each case leaves the condition open, so this line has to follow the Select Case.
        strCommandText &= " >= '" & Replace(Criteria, "'", "''") & "') "

        ' UnitCode is the secondary key, so units that share a department, model, VIN or other
        ' value appear in a fixed order.
        Select Case CurrentSortOrder
            Case clsSortOrders.DepartmentCode
                strCommandText &= " Order By DepartmentCodeTable.DepartmentCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.EmployeeCode
                strCommandText &= " Order By EmployeeMasterTable.EmployeeCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.LocationCode
                strCommandText &= " Order By LocationCodeTable.LocationCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.ManufacturerCode
                strCommandText &= " Order By ManufacturerCodeTable.ManufacturerCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.ModelCode
                strCommandText &= " Order By ModelCodeTable.ModelCode, UnitMasterTable.UnitCode;"
            Case clsSortOrders.VinNumber
                strCommandText &= " Order By UnitMasterTable.VINNumber, UnitMasterTable.UnitCode;"
            Case clsSortOrders.TagNumber
                strCommandText &= " Order By UnitMasterTable.TagNumber, UnitMasterTable.UnitCode;"
            Case Else
                strCommandText &= " Order By UnitMasterTable.UnitCode;"
        End Select

        Return strCommandText
    End Function

    ''' <summary>
    ''' Uses &gt;= rather than &gt;, so a partial entry finds the first code at or after it. Typing
    ''' TR returns TRK01 if that is the next code in order, and an exact match returns itself.
    ''' </summary>
    Public Overrides Function TypingCommand() As String
        strCommandText = "Select Top 1 UnitMasterTable.UnitID AS ID, UnitMasterTable.UnitCode AS Code, UnitMasterTable.Active, " & _
                         "UnitMasterTable.PrimaryMeter, UnitMasterTable.LastOdometer, UnitMasterTable.LastHourMeter, " & _
                         "UnitMasterTable.LastFuelMeter, UnitMasterTable.LastOtherMeter From UnitMasterTable "
        strCommandText &= " WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (UnitMasterTable.Active = 1) "
        End If
        strCommandText &= " AND (UnitMasterTable.UnitCode >= '" & Replace(Criteria, "'", "''") & "') "
        strCommandText &= " Order By UnitMasterTable.UnitCode;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Defines 24 typed columns. The meter readings are Single, PrimaryMeter and ModelYear are
    ''' strings, and each lookup code has its numeric ID beside it.
    ''' </summary>
    Public Overrides Sub CreateTable(ByVal dt As DataTable)
        With dt.Columns
            .Add("UnitID", Type.GetType("System.Int32"))
            .Add("SystemID", Type.GetType("System.Int32"))
            .Add("UnitCode", Type.GetType("System.String"))
            .Add("Active", Type.GetType("System.Boolean"))
            .Add("VINNumber", Type.GetType("System.String"))
            .Add("TagNumber", Type.GetType("System.String"))
            .Add("UnitStatusID", Type.GetType("System.Int32"))
            .Add("UnitStatusCode", Type.GetType("System.String"))
            .Add("ModelID", Type.GetType("System.Int32"))
            .Add("ModelCode", Type.GetType("System.String"))
            .Add("ModelYear", Type.GetType("System.String"))
            .Add("ManufacturerID", Type.GetType("System.Int32"))
            .Add("ManufacturerCode", Type.GetType("System.String"))
            .Add("DepartmentID", Type.GetType("System.Int32"))
            .Add("DepartmentCode", Type.GetType("System.String"))
            .Add("LocationID", Type.GetType("System.Int32"))
            .Add("LocationCode", Type.GetType("System.String"))
            .Add("EmployeeID", Type.GetType("System.Int32"))
            .Add("EmployeeCode", Type.GetType("System.String"))
            .Add("PrimaryMeter", Type.GetType("System.String"))
            .Add("LastOdometer", Type.GetType("System.Single"))
            .Add("LastHourMeter", Type.GetType("System.Single"))
            .Add("LastFuelMeter", Type.GetType("System.Single"))
            .Add("LastOtherMeter", Type.GetType("System.Single"))
        End With
    End Sub

    ''' <summary>
    ''' Columns are added in display order with the unit ID first. ScrollBars are set to Both
    ''' because eleven columns will usually be wider than the grid.
    ''' </summary>
    Public Overrides Sub CreateDataGridView(ByVal dg As DataGridView)
        dg.Columns.Add(clsColumns.UnitID(True, True))
        dg.Columns.Add(clsColumns.Active(True))
        dg.Columns.Add(clsColumns.UnitStatusCode(False, False))
        dg.Columns.Add(clsColumns.VINNumber(False, False))
        dg.Columns.Add(clsColumns.TagNumber(False, False))
        dg.Columns.Add(clsColumns.ManufacturerCode(False))
        dg.Columns.Add(clsColumns.ModelCode(False))
        dg.Columns.Add(clsColumns.ModelYear(False, False))
        dg.Columns.Add(clsColumns.DepartmentCode(False))
        dg.Columns.Add(clsColumns.LocationCode(False, False))
        dg.Columns.Add(clsColumns.EmployeeCode(False, False))

        dg.ScrollBars = ScrollBars.Both
    End Sub

End Class

''' <summary>
''' Vendor list over VendorCodeTable. None of its queries filters by SystemID, and it is the one
''' list here that allows adding, through InsertCommand.
''' </summary>
Public Class VendorTableClass
    Inherits ListStandardClass

    Private strCommandText As String = Space(0)

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub CreateFormName(ByVal value As String)
        FormName = value
        BrowseFormTitle = clsFormNames.VendorTable

        Filters.Add("ACTIVE")
        Filters.Add("NO FILTER")
        CurrentFilter = "ACTIVE"

        ' VendorCode is the only sort order, so every builder here orders by VendorCode.
        SortOrders.Add(clsSortOrders.VendorCode)
        CurrentSortOrder = clsSortOrders.VendorCode

        TypeSearchs.Add("FIND FIRST")
        CurrentTypeSearch = "FIND FIRST"

        bAllowAdd = True
    End Sub

    ''' <summary>
    ''' The VendorCode &gt; '' condition skips empty codes and gives the optional Active clause a
    ''' WHERE to follow with AND.
    ''' </summary>
    Public Overrides Function FirstCommand() As String
        strCommandText = "Select Top 1 VendorID AS ID, VendorCode AS Code, Active From VendorCodeTable "
        strCommandText &= " Where (VendorCode > '') "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (Active = 1) "
        End If
        strCommandText &= " Order By VendorCode;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' No condition comes before the filter here, so the Active test opens the WHERE clause itself
    ''' and is left out completely when the filter is off.
    ''' </summary>
    Public Overrides Function LastCommand() As String
        strCommandText = "Select Top 1 VendorID AS ID, VendorCode AS Code, Active From VendorCodeTable "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " WHERE (Active = 1) "
        End If
        strCommandText &= " Order By VendorCode DESC;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' The Criteria comparison opens the WHERE clause, so the optional Active test is joined with
    ''' AND. Like the unit list, this returns the smallest code strictly after Criteria.
    ''' </summary>
    Public Overrides Function NextCommand() As String
        strCommandText = "Select Top 1 VendorID AS ID, VendorCode AS Code, Active From VendorCodeTable "
        strCommandText &= " Where (VendorCode > '" & Replace(Criteria, "'", "''") & "') "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (Active = 1) "
        End If
        strCommandText &= " Order By VendorCode;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Returns the largest vendor code strictly before Criteria, because the descending sort puts
    ''' it first under Top 1.
    ''' </summary>
    Public Overrides Function PreviousCommand() As String
        strCommandText = "Select Top 1 VendorID AS ID, VendorCode AS Code, Active From VendorCodeTable "
        strCommandText &= " Where (VendorCode < '" & Replace(Criteria, "'", "''") & "') "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (Active = 1) "
        End If
        strCommandText &= " Order By VendorCode DESC;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Exact match that ignores CurrentFilter, so inactive vendors can still be found by code.
    ''' </summary>
    Public Overrides Function CodeCommand() As String
        strCommandText = "Select Top 1 VendorID AS ID, VendorCode AS Code, Active From VendorCodeTable "
        strCommandText &= " Where (VendorCode = '" & Replace(Criteria, "'", "''") & "') "
        strCommandText &= " Order By VendorCode;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Sends two statements as one batch. The first inserts Criteria as a new, active vendor code.
    ''' The second reads back the row whose VendorID equals SCOPE_IDENTITY(), which is the identity
    ''' generated by that insert in the same scope. For example, Criteria V100 returns one row
    ''' holding V100 and its newly assigned VendorID.
    ''' </summary>
    Public Overrides Function InsertCommand() As String
        strCommandText = "Insert Into VendorCodeTable(VendorCode, Active) Values ('" & Replace(Criteria, "'", "''") & "', 1);" & _
            "Select VendorID, VendorCode From VendorCodeTable WHERE (VendorID = SCOPE_IDENTITY())"
        Return strCommandText
    End Function

    ''' <summary>
    ''' Returns up to MaxRecords vendors starting at Criteria, along with name, contact, phone and
    ''' fax for the browse grid. MaxRecords is converted to text implicitly by the concatenation.
    ''' </summary>
    Public Overrides Function BrowseCommand() As String
        strCommandText = "Select Top " & MaxRecords & " VendorCodeTable.VendorID AS ID, VendorCodeTable.VendorCode AS CODE, " & _
                         "VendorCodeTable.Active, VendorCodeTable.VendorName, VendorCodeTable.Contact, VendorCodeTable.Phone, VendorCodeTable.Fax " & _
                         "From VendorCodeTable "
        strCommandText &= " Where (VendorCode >= '" & Replace(Criteria, "'", "''") & "') "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (Active = 1) "
        End If
        strCommandText &= " Order By VendorCode;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Same as-you-type rule as the unit list: the first vendor code at or after Criteria, within
    ''' the filter.
    ''' </summary>
    Public Overrides Function TypingCommand() As String
        strCommandText = "Select Top 1 VendorID AS ID, VendorCode AS Code, Active From VendorCodeTable "
        strCommandText &= " Where (VendorCode >= '" & Replace(Criteria, "'", "''") & "') "
        If CurrentFilter = "ACTIVE" Then
            strCommandText &= " AND (Active = 1) "
        End If
        strCommandText &= " Order By VendorCode;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Column names match the ID and Code aliases and the extra columns that BrowseCommand selects.
    ''' </summary>
    Public Overrides Sub CreateTable(ByVal dt As DataTable)
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Code", Type.GetType("System.String"))
        dt.Columns.Add("Active", Type.GetType("System.Boolean"))
        dt.Columns.Add("VendorName", Type.GetType("System.String"))
        dt.Columns.Add("Contact", Type.GetType("System.String"))
        dt.Columns.Add("Phone", Type.GetType("System.String"))
        dt.Columns.Add("Fax", Type.GetType("System.String"))
    End Sub

    Public Overrides Sub CreateDataGridView(ByVal dg As DataGridView)
        dg.Columns.Add(clsColumns.VendorCode(True, True))
        dg.Columns.Add(clsColumns.Active(True))
        dg.Columns.Add(clsColumns.VendorName(False))
        dg.Columns.Add(clsColumns.Phone(False))
        dg.Columns.Add(clsColumns.Fax(False))
        dg.Columns.Add(clsColumns.Contact(False, False))

        dg.ScrollBars = ScrollBars.Both
    End Sub

End Class

''' <summary>
''' VIN lookup list drawn from UnitMasterTable. Each single-row query returns the VIN as Code with a
''' constant 0 as ID and a constant 1 as Active, so every row appears active and carries no real
''' key.
''' </summary>
Public Class VINNumberTableClass
    Inherits ListStandardClass

    Private strCommandText As String = Space(0)


    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub CreateFormName(ByVal value As String)
        FormName = value
        BrowseFormTitle = clsFormNames.VINNumberTable


        ' NO FILTER is the only filter, and none of this class's builders reads CurrentFilter.
        Filters.Add("NO FILTER")
        CurrentFilter = "NO FILTER"

        SortOrders.Add(clsSortOrders.VinNumber)
        CurrentSortOrder = clsSortOrders.VinNumber

        ' BrowseCommand is the only builder that reads CurrentTypeSearch. The other builders
        ' always use ordered comparisons.
        TypeSearchs.Add("FIND FIRST")
        TypeSearchs.Add("CONTAINS")
        CurrentTypeSearch = "FIND FIRST"

        bAllowAdd = False
    End Sub

    Public Overrides Function FirstCommand() As String
        ' Lowest VIN in the connection's system. The constant ID and Active columns give the row
        ' the same ID, Code and Active shape that the unit and vendor lists return.
        strCommandText = "Select Top 1 0 AS ID, UnitMasterTable.VINNumber AS Code, 1 AS Active From UnitMasterTable "
        strCommandText &= " WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        strCommandText &= "Order By UnitMasterTable.VINNumber;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Highest VIN in the system, found by the descending sort under Top 1.
    ''' </summary>
    Public Overrides Function LastCommand() As String
        strCommandText = "Select Top 1 0 AS ID, UnitMasterTable.VINNumber AS Code, 1 AS Active From UnitMasterTable "
        strCommandText &= " WHERE (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        strCommandText &= "Order By UnitMasterTable.VINNumber DESC;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Next VIN strictly after Criteria within the system. Duplicate VINs across units collapse to
    ''' one step, because the next step compares against the VIN value itself.
    ''' </summary>
    Public Overrides Function NextCommand() As String
        strCommandText = "Select Top 1 0 AS ID, UnitMasterTable.VINNumber AS Code, 1 AS Active From UnitMasterTable "
        strCommandText &= " Where (UnitMasterTable.VINNumber > '" & Replace(Criteria, "'", "''") & "') "
        strCommandText &= " AND (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        strCommandText &= " Order By UnitMasterTable.VINNumber;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Previous VIN strictly before Criteria within the system, taken by the descending order and
    ''' Top 1.
    ''' </summary>
    Public Overrides Function PreviousCommand() As String
        strCommandText = "Select Top 1 0 AS ID, UnitMasterTable.VINNumber AS Code, 1 AS Active From UnitMasterTable "
        strCommandText &= " Where (UnitMasterTable.VINNumber < '" & Replace(Criteria, "'", "''") & "') "
        strCommandText &= " AND (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        strCommandText &= " Order By UnitMasterTable.VINNumber DESC;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Exact VIN match within the system. When several units share the VIN, Top 1 returns one row.
    ''' </summary>
    Public Overrides Function CodeCommand() As String
        strCommandText = "Select Top 1 0 AS ID, UnitMasterTable.VINNumber AS Code, 1 AS Active From UnitMasterTable "
        strCommandText &= " Where (UnitMasterTable.VINNumber = '" & Replace(Criteria, "'", "''") & "') "
        strCommandText &= " AND (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        strCommandText &= " Order By UnitMasterTable.VINNumber;"

        Return strCommandText
    End Function

    Public Overrides Function InsertCommand() As String
        Return strCommandText
    End Function

    ''' <summary>
    ''' Up to MaxRecords distinct rows joined to the same six lookup tables as the unit browse.
    ''' DISTINCT removes rows only when every selected column is identical.
    ''' </summary>
    Public Overrides Function BrowseCommand() As String
        strCommandText = "Select Distinct Top " & MaxRecords & " 0 AS ID, UnitMasterTable.VINNumber AS Code, " & _
            "UnitMasterTable.UnitCode, UnitMasterTable.Active, UnitMasterTable.VINNumber, UnitStatusCodeTable.UnitStatusCode, " & _
            "ModelCodeTable.ModelCode, UnitMasterTable.ModelYear, ManufacturerCodeTable.ManufacturerCode, " & _
            "DepartmentCodeTable.DepartmentCode, LocationCodeTable.LocationCode, EmployeeMasterTable.EmployeeCode " & _
            "FROM UnitMasterTable INNER JOIN UnitStatusCodeTable ON UnitMasterTable.UnitStatusID = UnitStatusCodeTable.UnitStatusID " & _
            "INNER JOIN ModelCodeTable ON UnitMasterTable.ModelID = ModelCodeTable.ModelID " & _
            "INNER JOIN ManufacturerCodeTable ON UnitMasterTable.ManufacturerID = ManufacturerCodeTable.ManufacturerID " & _
            "INNER JOIN DepartmentCodeTable ON UnitMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID " & _
            "INNER JOIN LocationCodeTable ON UnitMasterTable.LocationID = LocationCodeTable.LocationID " & _
            "INNER JOIN EmployeeMasterTable ON UnitMasterTable.EmployeeID = EmployeeMasterTable.EmployeeID "
        Select Case CurrentTypeSearch
            ' CONTAINS wraps Criteria in % wildcards, so 4T1 matches any VIN with 4T1 anywhere in
            ' it. Any other mode uses >= to start at or after Criteria in VIN order.
            Case "CONTAINS"
                strCommandText &= " Where (UnitMasterTable.VINNumber Like '%" & Replace(Criteria, "'", "''") & "%') "
            Case Else
                strCommandText &= " Where (UnitMasterTable.VINNumber >= '" & Replace(Criteria, "'", "''") & "') "
        End Select

        ' Added after either search condition, so both modes stay within the connection's system.
        strCommandText &= " AND (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "

        strCommandText &= " Order By UnitMasterTable.VINNumber;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' As-you-type lookup: the first VIN at or after the partial entry within the system, in
    ''' ascending VIN order.
    ''' </summary>
    Public Overrides Function TypingCommand() As String
        strCommandText = "Select Top 1 0 AS ID, UnitMasterTable.VINNumber AS Code, 1 AS Active From UnitMasterTable "
        strCommandText &= " Where (UnitMasterTable.VINNumber >= '" & Replace(Criteria, "'", "''") & "') "
        strCommandText &= " AND (UnitMasterTable.SystemID = " & ConnectionClass.SystemID & ") "
        strCommandText &= " Order By UnitMasterTable.VINNumber;"

        Return strCommandText
    End Function

    ''' <summary>
    ''' Four columns that hold the single-row lookup result, plus SystemID.
    ''' </summary>
    Public Overrides Sub CreateTable(ByVal dt As DataTable)
        dt.Columns.Add("SystemID", Type.GetType("System.Int32"))
        dt.Columns.Add("ID", Type.GetType("System.Int32"))
        dt.Columns.Add("Code", Type.GetType("System.String"))
        dt.Columns.Add("Active", Type.GetType("System.Boolean"))
    End Sub

    ''' <summary>
    ''' The VIN column is added first as the list's key column, followed by unit and lookup details.
    ''' ScrollBars are set to Both to fit nine columns.
    ''' </summary>
    Public Overrides Sub CreateDataGridView(ByVal dg As DataGridView)
        dg.Columns.Add(clsColumns.VINNumber(True, True))
        dg.Columns.Add(clsColumns.UnitID(True, False))
        dg.Columns.Add(clsColumns.Active(True))
        dg.Columns.Add(clsColumns.UnitStatusCode(False, False))
        dg.Columns.Add(clsColumns.ModelCode(False))
        dg.Columns.Add(clsColumns.ModelYear(False, False))
        dg.Columns.Add(clsColumns.DepartmentCode(False))
        dg.Columns.Add(clsColumns.LocationCode(False, False))
        dg.Columns.Add(clsColumns.EmployeeCode(False, False))
        dg.ScrollBars = ScrollBars.Both
    End Sub


End Class
