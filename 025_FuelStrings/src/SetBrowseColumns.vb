''' <summary>
''' Builds DataGridView columns one at a time. Each public function creates a new text-box or
''' check-box column and binds it by DataPropertyName to a field of the grid's data source. It takes
''' the header caption from the ColumnHeaders resource and sets the frozen state, width and minimum
''' width, plus a cell format and alignment where the field is numeric or a date. Every column is
''' read-only except Tagged, and a returned column is ready to add to a grid's Columns collection.
''' The two private fields are reassigned on every call, so no call depends on an earlier one.
''' Several functions take an optional flag; in those that test it, True binds a field named Code
''' instead of the usual name.
''' </summary>
Public Class SetBrowseColumns
    ''' <summary>
    ''' Working reference to the text column being built. Every text-column function replaces it
    ''' with a new instance, so after a call it points at the column just returned, and nothing in
    ''' this class reads it back later.
    ''' </summary>
    Private dataGridTextColumn As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Same role for check-box columns. Each Boolean-column function overwrites it, so two calls
    ''' never return the same column object, and each result can go into a different grid.
    ''' </summary>
    Private dataGridBoolColumn As DataGridViewCheckBoxColumn
    ''' <summary>
    ''' Builds a read-only check box for the Active field. When bFrozen is True the column stays in
    ''' place during horizontal scrolling, and the grid also freezes every column to its left, so
    ''' freezing a column placed late in the order freezes all the columns before it.
    ''' </summary>
    Public Function Active(ByVal bFrozen As Boolean) As DataGridViewCheckBoxColumn
        dataGridBoolColumn = New DataGridViewCheckBoxColumn()
        ' Cells fill only when the grid's DataSource exposes a column or property with exactly
        ' this name; otherwise the column stays blank.
        dataGridBoolColumn.DataPropertyName = "Active"
        ' The caption comes from the strongly typed ColumnHeaders resource, so the text follows
        ' the UI culture's resource lookup rather than the field name.
        dataGridBoolColumn.HeaderText = My.Resources.ColumnHeaders.colActive
        dataGridBoolColumn.Frozen = bFrozen
        ' Read-only at column level, so the user cannot toggle the box in the grid even when the
        ' underlying row could be edited.
        dataGridBoolColumn.ReadOnly = True
        ' Starts 60 pixels wide. MinimumWidth 30 is the narrowest the user can drag it to, half
        ' the starting width, as with most columns here.
        dataGridBoolColumn.Width = 60
        dataGridBoolColumn.MinimumWidth = 30
        Return dataGridBoolColumn
    End Function
    ''' <summary>
    ''' Same size and the same Active caption as Active(), but bound to the ActiveEmployee field.
    ''' The two functions are independent, so a change to one does not carry over to the other.
    ''' </summary>
    Public Function ActiveEmployee(ByVal bFrozen As Boolean) As DataGridViewCheckBoxColumn
        dataGridBoolColumn = New DataGridViewCheckBoxColumn()
        dataGridBoolColumn.DataPropertyName = "ActiveEmployee"
        dataGridBoolColumn.HeaderText = My.Resources.ColumnHeaders.colActive
        dataGridBoolColumn.Frozen = bFrozen
        dataGridBoolColumn.ReadOnly = True
        dataGridBoolColumn.Width = 60
        dataGridBoolColumn.MinimumWidth = 30
        Return dataGridBoolColumn
    End Function
    ''' <summary>
    ''' Right-aligned currency column for Amount, at the 90/45 width shared by most numeric columns
    ''' in this class.
    ''' </summary>
    Public Function Amount(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Amount"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colAmount
        dataGridTextColumn.Frozen = bFrozen
        ' c2 uses the current culture's currency symbol and two decimals, so 1234.5 displays as
        ' $1,234.50 under en-US. A value stored as a string is shown as stored, because only
        ' formattable values take the format.
        dataGridTextColumn.DefaultCellStyle.Format = "c2"
        ' Right alignment lines figures up by their last digit across rows.
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' The method name and the bound field differ: this reads PartCost and labels it with the
    ''' AverageCost caption. Search for PartCost when tracing where the values come from.
    ''' </summary>
    Public Function AverageCost(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "PartCost"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colAverageCost
        dataGridTextColumn.Frozen = bFrozen
        ' c3 keeps three decimals, one more than the c2 money columns, so 2.4567 displays as
        ' $2.457 under en-US.
        dataGridTextColumn.DefaultCellStyle.Format = "c3"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Short-date column bound to BeginningDate, not to a field named BeginDate.
    ''' </summary>
    Public Function BeginDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "BeginningDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colBeginningDate
        dataGridTextColumn.Frozen = bFrozen
        ' d is the current culture's short date pattern, so any time-of-day part of a DateTime
        ' value is not shown.
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        ' Dates stay left-aligned, while the numeric and currency columns here align right.
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Plain text with no format string, so the phone value appears exactly as stored. 110/55 is
    ''' the width pair shared by the other phone and fax number columns here.
    ''' </summary>
    Public Function CellPhone(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "CellPhone"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colCellPhone
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 110
        dataGridTextColumn.MinimumWidth = 55
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Unformatted text column for City, 100 pixels wide with a 50-pixel floor.
    ''' </summary>
    Public Function City(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "City"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colCity
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds the generic Code field under the Code caption. The functions whose bUseCode flag
    ''' switches the binding use this same field name but keep their own captions.
    ''' </summary>
    Public Function Code(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Code"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Wide column for long free text: 500 pixels at first and never narrower than 250. If frozen,
    ''' it stays on screen at that width, because frozen columns do not scroll away.
    ''' </summary>
    Public Function Comments(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Comments"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colComments
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 500
        dataGridTextColumn.MinimumWidth = 250
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Twin of Comments bound to the singular field name. It reuses the colComments caption, so
    ''' both functions produce the same header text.
    ''' </summary>
    Public Function Comment(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Comment"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colComments
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 500
        dataGridTextColumn.MinimumWidth = 250
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Text column for CompanyName at 160/80, the width most name and code columns here use.
    ''' </summary>
    Public Function CompanyName(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "CompanyName"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colCompanyName
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Text column for Contact with the same 160/80 sizing as CompanyName.
    ''' </summary>
    Public Function Contact(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Contact"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colContact
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Three-decimal currency column like AverageCost, so 0.1 displays as $0.100 under en-US.
    ''' </summary>
    Public Function CostPerUnit(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "CostPerUnit"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colCostPerUnit
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "c3"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Short-date column for DateScheduled, left-aligned at 90/45.
    ''' </summary>
    Public Function DateScheduled(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "DateScheduled"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colDateScheduled
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Same short-date setup as DateScheduled but narrower. It is the only date column here whose
    ''' minimum, 35, is not half its starting width of 75.
    ''' </summary>
    Public Function DateCompleted(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "DateCompleted"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colDateCompleted
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 75
        dataGridTextColumn.MinimumWidth = 35
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Lookup code column at 160/80. It has no flag, so it always binds DepartmentCode.
    ''' </summary>
    Public Function DepartmentCode(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "DepartmentCode"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colDepartmentCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Email text at the 160/80 width. The caption property is colEMail with a capital M, so that
    ''' spelling has to match the resource entry.
    ''' </summary>
    Public Function Email(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Email"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colEMail
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' bUseCode chooses the bound field. False, the default, reads EmployeeCode; True reads Code,
    ''' for a source whose rows expose the value under that name. The caption and width are the same
    ''' either way.
    ''' </summary>
    Public Function EmployeeCode(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()

        ' The negated test puts the default path first, so callers that leave the argument out get
        ' the EmployeeCode binding.
        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "EmployeeCode"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If

        ' The header and sizing are set after the branch, so both bindings share them.
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colEmployeeCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds MainCode under the EmployeeVendor caption. The field name does not follow the method
    ''' name, so the source must expose MainCode for the cells to fill.
    ''' </summary>
    Public Function EmployeeVendor(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "MainCode"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colEmployeeVendor
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Short-date column for EnteredDate, at the 90/45 size most date columns use.
    ''' </summary>
    Public Function EnteredDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "EnteredDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colEnteredDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Reads EndingDate, not EndDate, and shows it in the culture's short date form.
    ''' </summary>
    Public Function EndDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "EndingDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colEndingDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Text column for ExpirationDate, 100 pixels wide with a 50-pixel floor. It keeps the grid's
    ''' default cell style, with no format or alignment of its own.
    ''' </summary>
    Public Function ExpirationDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "ExpirationDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colExpirationDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Short-date column for Expires, left-aligned at 90/45.
    ''' </summary>
    Public Function Expires(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Expires"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colExpires
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Read-only check box for Exempt, sized like Active at 60/30.
    ''' </summary>
    Public Function Exempt(ByVal bFrozen As Boolean) As DataGridViewCheckBoxColumn
        dataGridBoolColumn = New DataGridViewCheckBoxColumn()
        dataGridBoolColumn.DataPropertyName = "Exempt"
        dataGridBoolColumn.HeaderText = My.Resources.ColumnHeaders.colExempt
        dataGridBoolColumn.Frozen = bFrozen
        dataGridBoolColumn.ReadOnly = True
        dataGridBoolColumn.Width = 60
        dataGridBoolColumn.MinimumWidth = 30
        Return dataGridBoolColumn
    End Function
    ''' <summary>
    ''' Read-only check box for Flagged, slightly wider at 75/40.
    ''' </summary>
    Public Function Flagged(ByVal bFrozen As Boolean) As DataGridViewCheckBoxColumn
        dataGridBoolColumn = New DataGridViewCheckBoxColumn()
        dataGridBoolColumn.DataPropertyName = "Flagged"
        dataGridBoolColumn.HeaderText = My.Resources.ColumnHeaders.colFlagged
        dataGridBoolColumn.Frozen = bFrozen
        dataGridBoolColumn.ReadOnly = True
        dataGridBoolColumn.Width = 75
        dataGridBoolColumn.MinimumWidth = 40
        Return dataGridBoolColumn
    End Function
    ''' <summary>
    ''' Fax number as stored text, at the phone-column width of 110/55.
    ''' </summary>
    Public Function Fax(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Fax"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colFax
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 110
        dataGridTextColumn.MinimumWidth = 55
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds FaxNumber but reuses the colFax caption, so it reads the same as Fax() in the header
    ''' row.
    ''' </summary>
    Public Function FaxNumber(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "FaxNumber"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colFax
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 110
        dataGridTextColumn.MinimumWidth = 55
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Text column for FirstName at 90/45, narrower than the 160-pixel name columns.
    ''' </summary>
    Public Function FirstName(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "FirstName"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colFirstName
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Text column for FluidCategory, 100 pixels wide with a 50-pixel floor.
    ''' </summary>
    Public Function FluidCategory(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "FluidCategory"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colFluidCategory
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' The method name and the bound field are spelled differently, so a search for the field
    ''' Frequency will not find this method by name.
    ''' </summary>
    Public Function Frequencey(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Frequency"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colFrequency
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Fuel quantity with one decimal, right-aligned.
    ''' </summary>
    Public Function FuelQty(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "FuelQty"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colFuelQty
        dataGridTextColumn.Frozen = bFrozen
        ' n1 gives one decimal with group separators, so 1234.56 displays as 1,234.6 under en-US.
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Fuel cost as two-decimal currency, laid out like Amount.
    ''' </summary>
    Public Function FuelCost(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "FuelCost"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colFuelCost
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "c2"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Read-only check box for FuelTaxReport at 70/35.
    ''' </summary>
    Public Function FuelTaxReport(ByVal bFrozen As Boolean) As DataGridViewCheckBoxColumn
        dataGridBoolColumn = New DataGridViewCheckBoxColumn()
        dataGridBoolColumn.DataPropertyName = "FuelTaxReport"
        dataGridBoolColumn.HeaderText = My.Resources.ColumnHeaders.colFuelTaxReport
        dataGridBoolColumn.Frozen = bFrozen
        dataGridBoolColumn.ReadOnly = True
        dataGridBoolColumn.Width = 70
        dataGridBoolColumn.MinimumWidth = 35
        Return dataGridBoolColumn
    End Function
    ''' <summary>
    ''' Read-only check box for FuelConsumptionReport. At 90/45 it is the widest check-box column
    ''' here, leaving room for a longer caption.
    ''' </summary>
    Public Function FuelConsumptionReport(ByVal bFrozen As Boolean) As DataGridViewCheckBoxColumn
        dataGridBoolColumn = New DataGridViewCheckBoxColumn()
        dataGridBoolColumn.DataPropertyName = "FuelConsumptionReport"
        dataGridBoolColumn.HeaderText = My.Resources.ColumnHeaders.colFuelConsumptionReport
        dataGridBoolColumn.Frozen = bFrozen
        dataGridBoolColumn.ReadOnly = True
        dataGridBoolColumn.Width = 90
        dataGridBoolColumn.MinimumWidth = 45
        Return dataGridBoolColumn
    End Function
    ''' <summary>
    ''' Home phone as stored text at 110/55.
    ''' </summary>
    Public Function HomePhone(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "HomePhone"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colHomePhone
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 110
        dataGridTextColumn.MinimumWidth = 55
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Hour meter reading with one decimal, so 1520.25 displays as 1,520.3 under en-US, since n1
    ''' rounds to one place.
    ''' </summary>
    Public Function HourMeter(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "HourMeter"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colHourMeter
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Hours with one decimal, laid out the same way as HourMeter.
    ''' </summary>
    Public Function Hours(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Hours"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colHours
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Bound field name is HoseNO, with a capital O.
    ''' </summary>
    Public Function HoseNo(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "HoseNO"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colHoseNO
        dataGridTextColumn.Frozen = bFrozen
        ' n0 shows a whole number with group separators: 1234 displays as 1,234, and a fractional
        ' 12.6 is rounded to 13.
        dataGridTextColumn.DefaultCellStyle.Format = "n0"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Read-only check box for Imported at 75/40, the same size as Flagged.
    ''' </summary>
    Public Function Imported(ByVal bFrozen As Boolean) As DataGridViewCheckBoxColumn
        dataGridBoolColumn = New DataGridViewCheckBoxColumn()
        dataGridBoolColumn.DataPropertyName = "Imported"
        dataGridBoolColumn.HeaderText = My.Resources.ColumnHeaders.colImported
        dataGridBoolColumn.Frozen = bFrozen
        dataGridBoolColumn.ReadOnly = True
        dataGridBoolColumn.Width = 75
        dataGridBoolColumn.MinimumWidth = 40
        Return dataGridBoolColumn
    End Function
    ''' <summary>
    ''' Short-date column for Issued at 90/45.
    ''' </summary>
    Public Function Issued(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Issued"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colIssued
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Short-date column for LastDate at 90/45.
    ''' </summary>
    Public Function LastDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Last fuel meter reading with one decimal, right-aligned.
    ''' </summary>
    Public Function LastFuelMeter(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastFuelMeter"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastFuelMeter
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds LastGallons but reuses the colLastFuelMeter caption, so in a grid that holds both
    ''' columns the two headers read the same.
    ''' </summary>
    Public Function LastGallons(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastGallons"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastFuelMeter
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Last hour meter reading with one decimal, right-aligned.
    ''' </summary>
    Public Function LastHourMeter(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastHourMeter"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastHourMeter
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds LastHours under the colLastHourMeter caption, the same header text as LastHourMeter().
    ''' </summary>
    Public Function LastHours(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastHours"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastHourMeter
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Last odometer reading with one decimal, right-aligned.
    ''' </summary>
    Public Function LastOdometer(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastOdometer"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastOdometer
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds LastMiles under the colLastOdometer caption, so its header matches LastOdometer().
    ''' </summary>
    Public Function LastMiles(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastMiles"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastOdometer
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Last reading of the other meter with one decimal, right-aligned.
    ''' </summary>
    Public Function LastOtherMeter(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastOtherMeter"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastOtherMeter
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds LastOther under the colLastOtherMeter caption, the same text LastOtherMeter() shows.
    ''' </summary>
    Public Function LastOther(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastOther"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastOtherMeter
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Text column for LastName at 90/45, matching FirstName.
    ''' </summary>
    Public Function LastName(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastName"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastName
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Last reading with one decimal, right-aligned at 90/45.
    ''' </summary>
    Public Function LastReading(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LastReading"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLastReading
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' License number as stored text, 140 pixels wide with a 70-pixel floor.
    ''' </summary>
    Public Function LicenseNumber(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LicenseNumber"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLicenseNumber
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 140
        dataGridTextColumn.MinimumWidth = 70
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Lookup code column for LicenseTypeCode at 160/80, with no Code switch.
    ''' </summary>
    Public Function LicenseTypeCode(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "LicenseTypeCode"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLicenseTypeCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' False, the default, binds LocationCode; True binds Code. The caption and the 160/80 sizing
    ''' do not change with the flag.
    ''' </summary>
    Public Function LocationCode(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        ' Only the DataPropertyName depends on the flag; every later setting is shared by both
        ' paths.
        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "LocationCode"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If

        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colLocationCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Lookup code column for ManufacturerCode at 160/80.
    ''' </summary>
    Public Function ManufacturerCode(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "ManufacturerCode"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colManufacturerCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Meter number as unformatted text at 90/45, so a value stored as text keeps its exact
    ''' characters.
    ''' </summary>
    Public Function MeterNumber(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "MeterNumber"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colMeterNumber
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Meter type as text at 110/55.
    ''' </summary>
    Public Function MeterType(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "MeterType"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colMeterType
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 110
        dataGridTextColumn.MinimumWidth = 55
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Lookup code column for ModelCode at 160/80.
    ''' </summary>
    Public Function ModelCode(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "ModelCode"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colModelCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' False, the default, binds ModelYear; True binds Code. No numeric format is set, so a numeric
    ''' year appears without group separators.
    ''' </summary>
    Public Function ModelYear(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()

        ' The flag affects only the binding, not the caption or the width.
        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "ModelYear"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colModelYear
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Miles with one decimal, right-aligned.
    ''' </summary>
    Public Function Miles(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Miles"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colMiles
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Minimum MPG with three decimals.
    ''' </summary>
    Public Function MinMPG(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "MinMPG"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colMinMPG
        dataGridTextColumn.Frozen = bFrozen
        ' n3 keeps three decimals, so 18.25 displays as 18.250 and 18.2506 as 18.251 under en-US.
        dataGridTextColumn.DefaultCellStyle.Format = "n3"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Maximum MPG, formatted like MinMPG so the two columns line up digit for digit.
    ''' </summary>
    Public Function MaxMPG(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "MaxMPG"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colMaxMPG
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n3"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' MPG with three decimals, matching MinMPG and MaxMPG.
    ''' </summary>
    Public Function MPG(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "MPG"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colMPG
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n3"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Generic Name field as text at 160/80.
    ''' </summary>
    Public Function Name(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Name"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colName
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Short-date column for NextDate at 90/45.
    ''' </summary>
    Public Function NextDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "NextDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colNextDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' The method is named for kilometers, while the binding and caption use the NextMiles names.
    ''' No unit conversion is applied, so values appear as stored with one decimal.
    ''' </summary>
    Public Function NextKilometers(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "NextMiles"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colNextMiles
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Named for liters, but it binds NextGallons under the colNextGallons caption. Values show as
    ''' stored, with one decimal.
    ''' </summary>
    Public Function NextLiters(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "NextGallons"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colNextGallons
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Next hours value with one decimal, right-aligned.
    ''' </summary>
    Public Function NextHours(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "NextHours"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colNextHours
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Next value for the other meter with one decimal, right-aligned.
    ''' </summary>
    Public Function NextOther(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "NextOther"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colNextOther
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' New reading with one decimal, right-aligned at 90/45.
    ''' </summary>
    Public Function NewReading(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "NewReading"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colNewReading
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Night phone as stored text at the 110/55 phone width.
    ''' </summary>
    Public Function NightPhone(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "NightPhone"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colNightPhone
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 110
        dataGridTextColumn.MinimumWidth = 55
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Notes gets the same 500/250 free-text sizing as Comments.
    ''' </summary>
    Public Function Notes(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Notes"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colNotes
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 500
        dataGridTextColumn.MinimumWidth = 250
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' NoteDate has no date format or alignment, unlike most date columns here, so cells show the
    ''' field's default text form.
    ''' </summary>
    Public Function NoteDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "NoteDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colNoteDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Text column for OnOffRoadUse at 110/55.
    ''' </summary>
    Public Function OnOffRoadUse(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "OnOffRoadUse"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colOnOffRoadUse
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 110
        dataGridTextColumn.MinimumWidth = 55
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Odometer reading with one decimal, right-aligned.
    ''' </summary>
    Public Function Odometer(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Odometer"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colOdometer
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Other meter reading with one decimal, right-aligned.
    ''' </summary>
    Public Function OtherMeter(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "OtherMeter"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colOtherMeter
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds Other under the colOtherMeter caption, the same header as OtherMeter().
    ''' </summary>
    Public Function Other(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Other"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colOtherMeter
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' The bound field is OtherCost, which differs from the method name. It shows as two-decimal
    ''' currency, like FuelCost.
    ''' </summary>
    Public Function OtheCost(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "OtherCost"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colOtherCost
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "c2"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Phone as stored text at 110/55.
    ''' </summary>
    Public Function Phone(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Phone"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colPhone
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 110
        dataGridTextColumn.MinimumWidth = 55
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds PhoneNumber but reuses the colPhone caption, so its header reads like Phone().
    ''' </summary>
    Public Function PhoneNumber(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "PhoneNumber"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colPhone
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 110
        dataGridTextColumn.MinimumWidth = 55
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Phone extension as text, narrower at 80/40.
    ''' </summary>
    Public Function PhoneExtension(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "PhoneExtension"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colPhoneExtension
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 80
        dataGridTextColumn.MinimumWidth = 40
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Text column with no numeric format, so a postal code stored as a string keeps any leading
    ''' zeros.
    ''' </summary>
    Public Function PostalCode(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "PostalCode"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colPostalCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Pump transaction number as text. At 180 pixels with a 90-pixel floor, it is the widest
    ''' column here apart from the free-text ones.
    ''' </summary>
    Public Function PumpTransactionNo(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "PumpTransactionNo"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colPumpTransactionNo
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 180
        dataGridTextColumn.MinimumWidth = 90
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Quantity on hand with two decimals, at 100/50.
    ''' </summary>
    Public Function QtyOnHand(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "QtyOnHand"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colQtyOnHand
        dataGridTextColumn.Frozen = bFrozen
        ' n2 shows two decimals with group separators, so 1500 displays as 1,500.00 under en-US.
        dataGridTextColumn.DefaultCellStyle.Format = "n2"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Quantity with two decimals. The caption property is spelled colQuanitity, and that spelling
    ''' has to match the resource entry.
    ''' </summary>
    Public Function Quantity(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Quantity"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colQuanitity
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n2"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Change between readings with one decimal, right-aligned.
    ''' </summary>
    Public Function ReadingChange(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "ReadingChange"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colReadingChange
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Short-date column for ReadingDate at 90/45.
    ''' </summary>
    Public Function ReadingDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "ReadingDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colReadingDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Reading with one decimal, right-aligned.
    ''' </summary>
    Public Function Reading(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Reading"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colReading
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n1"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Security ID as a whole number with group separators, right-aligned, so 10234 displays as
    ''' 10,234 under en-US.
    ''' </summary>
    Public Function SecurityID(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "SecurityID"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colSecurityID
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n0"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Status as text at 75/40.
    ''' </summary>
    Public Function Status(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Status"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colStatus
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 75
        dataGridTextColumn.MinimumWidth = 40
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Source as text at 120/60.
    ''' </summary>
    Public Function Source(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Source"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colSource
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 120
        dataGridTextColumn.MinimumWidth = 60
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' State as text at 100/50.
    ''' </summary>
    Public Function State(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "State"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colState
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Short-date column for StartDate, wider at 100/50 than the usual 90/45 date columns.
    ''' </summary>
    Public Function StartDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "StartDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colStartDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Short-date column for StopDate at the usual 90/45.
    ''' </summary>
    Public Function StopDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "StopDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colStopDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Check box for Tagged. It is the only column this class leaves editable, so the user can tick
    ''' rows directly in the grid.
    ''' </summary>
    Public Function Tagged(ByVal bFrozen As Boolean) As DataGridViewCheckBoxColumn
        dataGridBoolColumn = New DataGridViewCheckBoxColumn()
        dataGridBoolColumn.DataPropertyName = "Tagged"
        dataGridBoolColumn.HeaderText = My.Resources.ColumnHeaders.colTagged
        ' ReadOnly False applies at column level only. If the grid itself is read-only, the box
        ' still cannot be toggled.
        dataGridBoolColumn.ReadOnly = False
        dataGridBoolColumn.Frozen = bFrozen
        dataGridBoolColumn.Width = 70
        dataGridBoolColumn.MinimumWidth = 35
        Return dataGridBoolColumn
    End Function
    ''' <summary>
    ''' Tag number as text at 100/50.
    ''' </summary>
    Public Function TagNumber(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "TagNumber"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colTagNumber
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' False, the default, binds TaxCode; True binds Code. The caption and the 160/80 sizing stay
    ''' the same.
    ''' </summary>
    Public Function TaxCode(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "TaxCode"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colTaxCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' False, the default, binds TankCode; True binds Code. The header and width do not depend on
    ''' the flag.
    ''' </summary>
    Public Function TankCode(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "TankCode"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colTankCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' False binds TicketID and True binds Code. The n0 format
    ''' below applies to whichever property is bound, but only when its value is numeric.
    ''' </summary>
    Public Function TicketID(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "TicketID"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If

        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colTicketID
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n0"
        ' Left-aligned, while HoseNo and SecurityID, the other n0 columns, align right.
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Total cost as two-decimal currency, right-aligned.
    ''' </summary>
    Public Function TotalCost(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "TotalCost"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colTotalCost
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "c2"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds TotalQuantity under the same colQuanitity caption as Quantity(), with two decimals.
    ''' </summary>
    Public Function TotalQuantity(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "TotalQuantity"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colQuanitity
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "n2"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Reads the same TotalCost field as TotalCost() but formats it c5, so 12.3 displays as
    ''' $12.30000 under en-US. The extra places show fractions of a cent that c2 rounds away.
    ''' </summary>
    Public Function TotalFuelCost(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "TotalCost"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colTotalCost
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "c5"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' False, the default, binds TypeFluidCode; True binds Code. The caption and the 160/80 sizing
    ''' are shared by both.
    ''' </summary>
    Public Function TypeFluidCode(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()

        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "TypeFluidCode"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colTypeFluidCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' UnitID binds UnitCode by default, or Code when bUseCode is True. It is sized at 120/60,
    ''' narrower than the other code columns.
    ''' </summary>
    Public Function UnitID(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "UnitCode"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colUnitID
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 120
        dataGridTextColumn.MinimumWidth = 60
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' False, the default, binds UnitStatusCode; True binds Code. The header and width are shared
    ''' by both paths.
    ''' </summary>
    Public Function UnitStatusCode(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "UnitStatusCode"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If

        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colUnitStatusCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' User name as text at 160/80.
    ''' </summary>
    Public Function UserName(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "UserName"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colUserName
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Caption is the generic colDate. Only alignment is set, with no Format, so cells use the
    ''' value's default string conversion under the current culture; 120 pixels leaves room for that
    ''' longer text.
    ''' </summary>
    Public Function UpdateDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "UpdateDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 120
        dataGridTextColumn.MinimumWidth = 60
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Unit of measure as text at 100/50.
    ''' </summary>
    Public Function UnitOfMeasure(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "UnitOfMeasure"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colUnitOfMeasure
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 100
        dataGridTextColumn.MinimumWidth = 50
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' False, the default, binds VendorCode; True binds Code. The caption and the 160/80 sizing do
    ''' not change.
    ''' </summary>
    Public Function VendorCode(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "VendorCode"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colVendorCode
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Short-date column for VendorDate at 90/45.
    ''' </summary>
    Public Function VendorDate(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "VendorDate"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colVendorDate
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "d"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds VendorAmount under the colAmount caption, so its header matches Amount(). It shows as
    ''' two-decimal currency.
    ''' </summary>
    Public Function VendorAmount(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "VendorAmount"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colAmount
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "c2"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Binds VendorTotal under the colTotalCost caption, with two-decimal currency like
    ''' TotalCost().
    ''' </summary>
    Public Function VendorTotal(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "VendorTotal"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colTotalCost
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "c2"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Vendor name as text at 160/80.
    ''' </summary>
    Public Function VendorName(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "VendorName"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colVendorName
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 160
        dataGridTextColumn.MinimumWidth = 80
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' False, the default, binds VINNumber; True binds Code. Both use the 140/70 sizing, like
    ''' LicenseNumber.
    ''' </summary>
    Public Function VINNumber(ByVal bFrozen As Boolean, Optional ByVal bUseCode As Boolean = False) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        If Not bUseCode Then
            dataGridTextColumn.DataPropertyName = "VINNumber"
        Else
            dataGridTextColumn.DataPropertyName = "Code"
        End If

        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colVINNumber
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 140
        dataGridTextColumn.MinimumWidth = 70
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Variance as currency with five decimals. A negative value uses the current culture's
    ''' negative currency pattern rather than a plain minus sign in every culture.
    ''' </summary>
    Public Function Variance(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "Variance"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colVariance
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.DefaultCellStyle.Format = "c5"
        dataGridTextColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 90
        dataGridTextColumn.MinimumWidth = 45
        Return dataGridTextColumn
    End Function
    ''' <summary>
    ''' Work phone as stored text at the 110/55 phone width.
    ''' </summary>
    Public Function WorkPhone(ByVal bFrozen As Boolean) As DataGridViewTextBoxColumn
        dataGridTextColumn = New DataGridViewTextBoxColumn()
        dataGridTextColumn.DataPropertyName = "WorkPhone"
        dataGridTextColumn.HeaderText = My.Resources.ColumnHeaders.colWorkPhone
        dataGridTextColumn.Frozen = bFrozen
        dataGridTextColumn.ReadOnly = True
        dataGridTextColumn.Width = 110
        dataGridTextColumn.MinimumWidth = 55
        Return dataGridTextColumn
    End Function
End Class 'SetBrowseColumns
