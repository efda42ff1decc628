' Wraps one Crystal Reports report and feeds it from SQL Server: callers set the connection, code
' ranges, dates and filters, then call GenerateReport. Derived classes supply the report-specific
' parts through protected events. InitializeClass fires on construction and whenever a connection
' is assigned. During generation, GetReport must load crReport, GetSQLCommand must set SQLCommand
' and may fill SQLParameters, and FormatReport writes the header text. The finished report is
' either printed through a print dialog or shown in a ReportViewer form. The helper methods fill
' standard text objects in the sections given through ReportHeader and PageHeader.
Imports FuelConnection
Imports FuelStrings
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Public Class ReportClass
    ''' <summary>
    ''' Must be assigned before generation; Company, SystemID, CreateDataTable and GenerateReport
    ''' all read it and fail with a null reference while it is Nothing.
    ''' </summary>
    Private clsConn As FuelConnection.ConnectionClass
    Protected crReport As ReportDocument
    Protected clsCrystalReportLabels As CrystalReportLabels = New CrystalReportLabels
    Protected clsCrystalReportColumns As CrystalReportColumns = New CrystalReportColumns
    Protected clsSortOrders As SortOrders = New SortOrders
    Protected clsFormLabels As FormLabels = New FormLabels
    Protected clsReportFormLabels As ReportFormLabels = New ReportFormLabels
    Protected clsFormNames As ReportFormNames = New ReportFormNames
    Protected clsReportNames As ReportNames = New ReportNames
    Protected clsMessageText As MessageText = New MessageText
    ''' <summary>
    ''' The adapter and command are created once per instance and reused by every CreateDataTable
    ''' call, so command text, connection and parameters carry over from one run to the next.
    ''' </summary>
    Private sqlDA As SqlDataAdapter = New SqlDataAdapter
    Private sqlCMD As SqlCommand = New SqlCommand
    ''' <summary>
    ''' Copies of the connection's server, database and login values, taken each time
    ''' ConnectionClass is assigned.
    ''' </summary>
    Private strServerName As String
    Private strInitialCatalog As String
    Private strUserID As String
    Private strPassword As String
    Private bIntegratedSecurity As Boolean

    ''' <summary>
    ''' The four events are the hooks for derived classes: InitializeClass on setup, GetReport to
    ''' assign crReport, GetSQLCommand to set SQLCommand, and FormatReport to fill report text after
    ''' the data is bound.
    ''' </summary>
    Protected Delegate Sub FormatReportEventHandler()
    Protected Delegate Sub GetSQLCommandEventHandler()
    Protected Delegate Sub GetReportEventHandler()
    Protected Delegate Sub InitializeClassEventHandler()
    Protected Event FormatReport As FormatReportEventHandler
    Protected Event GetSQLCommand As GetSQLCommandEventHandler
    Protected Event GetReport As GetReportEventHandler
    Protected Event InitializeClass As InitializeClassEventHandler
    Private strFormName As String = Space(0)
    Private strFirstCode As String = Space(0)
    ''' <summary>
    ''' A run of Z characters stands for the open upper end of the code range until a caller sets
    ''' one.
    ''' </summary>
    Private strLastCode As String = "ZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZ"
    Private strFirstCode1 As String = Space(0)
    Private strLastCode1 As String = "ZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZ"
    Private strCompanyName As String = Space(0)
    Private strReportTitle As String = Space(0)
    Private strSQLCommand As String = Space(0)
    Private intSystemID As Integer = 0
    Private bActiveOnly As Boolean = True
    Private bIncludeDescription As Boolean = False
    Private bFilterBoolean1 As Boolean = False
    Private bFilterBoolean2 As Boolean = False
    Private strFilterString1 As String = Space(0)
    Private strFilterString2 As String = Space(0)
    Private dblFilterNumber1 As Double = 0
    Private dblFilterNumber2 As Double = 0
    Private dblFilterNumber3 As Double = 0
    Private dFirstDate As Date = "2000-01-01"
    Private dLastDate As Date = Now
    Private dTime As Date
    Private intRelatedID As Integer = 0
    Private strReportLevel As String = Space(0)
    Private strSortOrder As String = Space(0)
    Private strTypeReport As String = Space(0)

    Protected aReportLevels As ArrayList = New ArrayList
    Protected aSortOrders As ArrayList = New ArrayList
    Protected aTypeReports As ArrayList = New ArrayList
    ''' <summary>
    ''' Selects how the code-range getters treat their values: True returns text as stored, False
    ''' forces numeric values and substitutes numeric bounds for anything non-numeric.
    ''' </summary>
    Protected bStringCriteria As Boolean = True
    ''' <summary>
    ''' Becomes the Owner of the preview window.
    ''' </summary>
    Private frmOwner As Form
    ''' <summary>
    ''' Must be set before Format_ReportHeader or Format_PageHeader is called, since both look up
    ''' text objects by name inside these sections.
    ''' </summary>
    Private secReportHeader As Section
    Private secPageHeader As Section
    Private strReportTitleText As String = Space(0)

    Public Property ConnectionClass() As ConnectionClass
        Get
            Return clsConn
        End Get
        Set(ByVal Value As ConnectionClass)
            ' The credentials are read straight away, so the connection object must be fully
            ' configured before it is assigned.
            clsConn = Value

            strServerName = clsConn.DataSource
            strInitialCatalog = clsConn.InitialCatalog
            strUserID = clsConn.SQLUserID
            strPassword = clsConn.SQLPassword
            bIntegratedSecurity = clsConn.IntegratedSecurity

            ' Raised after the fields are filled, so a handler can already use the connection
            ' values.
            RaiseEvent InitializeClass()

        End Set
    End Property

    Public Property FormName() As String
        Get
            Return strFormName
        End Get
        Set(ByVal Value As String)
            strFormName = Value
        End Set
    End Property

    Public Property FirstCode() As String
        Get
            ' In string mode the stored value is returned even when empty; in numeric mode a
            ' non-numeric start code such as "ABC" becomes "0".
            If bStringCriteria Then
                Return strFirstCode
            ElseIf IsNumeric(strFirstCode) Then
                Return strFirstCode
            Else
                Return "0"
            End If
        End Get
        Set(ByVal Value As String)
            strFirstCode = Value
        End Set
    End Property

    Public Property LastCode() As String
        Get
            If bStringCriteria Then
                ' An empty value, or Nothing, which VB compares equal to an empty string, gives a
                ' long run of Z so the range stays open at the top.
                If strLastCode <> Space(0) Then
                    Return strLastCode
                Else
                    Return "ZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZ"
                End If
            ElseIf IsNumeric(strLastCode) Then
                Return strLastCode
            Else
                ' For example, with bStringCriteria False and LastCode set to "ABC", the getter
                ' returns "999999999".
                Return "999999999"
            End If
        End Get
        Set(ByVal Value As String)
            strLastCode = Value
        End Set
    End Property

    ''' <summary>
    ''' The second code range follows the same rules as FirstCode and LastCode.
    ''' </summary>
    Public Property FirstCode1() As String
        Get
            If bStringCriteria Then
                Return strFirstCode1
            ElseIf IsNumeric(strFirstCode1) Then
                Return strFirstCode1
            Else
                Return "0"
            End If
        End Get
        Set(ByVal Value As String)
            strFirstCode1 = Value
        End Set
    End Property

    Public Property LastCode1() As String
        Get
            If bStringCriteria Then
                If strLastCode1 <> Space(0) Then
                    Return strLastCode1
                Else
                    Return "ZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZZ"
                End If
            ElseIf IsNumeric(strLastCode1) Then
                Return strLastCode1
            Else
                Return "999999999"
            End If
        End Get
        Set(ByVal Value As String)
            strLastCode1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Read through the ConnectionClass property on every call, so it reflects the connection
    ''' currently assigned.
    ''' </summary>
    Public ReadOnly Property Company() As String
        Get
            Return ConnectionClass.CompanyName()
        End Get
    End Property

    Public ReadOnly Property SystemID() As Integer
        Get
            Return ConnectionClass.SystemID()
        End Get
    End Property


    Public Property CurrentReportLevel() As String
        Get
            Return strReportLevel
        End Get
        Set(ByVal Value As String)
            strReportLevel = Value
        End Set
    End Property

    Public Property CurrentSortOrder() As String
        Get
            Return strSortOrder
        End Get
        Set(ByVal Value As String)
            strSortOrder = Value
        End Set
    End Property

    Public Property CurrentTypeReport() As String
        Get
            Return strTypeReport
        End Get
        Set(ByVal Value As String)
            strTypeReport = Value
        End Set
    End Property

    Public Property ActiveOnly() As Boolean
        Get
            Return bActiveOnly
        End Get
        Set(ByVal Value As Boolean)
            bActiveOnly = Value
        End Set
    End Property

    Public Property IncludeDescription() As Boolean
        Get
            Return bIncludeDescription
        End Get
        Set(ByVal Value As Boolean)
            bIncludeDescription = Value
        End Set
    End Property

    Public Property OwnerForm() As Form
        Get
            Return frmOwner
        End Get
        Set(ByVal Value As Form)
            frmOwner = Value
        End Set
    End Property

    Public Property FilterBoolean1() As Boolean
        Get
            Return bFilterBoolean1
        End Get
        Set(ByVal Value As Boolean)
            bFilterBoolean1 = Value
        End Set
    End Property

    Public Property FilterBoolean2() As Boolean
        Get
            Return bFilterBoolean2
        End Get
        Set(ByVal Value As Boolean)
            bFilterBoolean2 = Value
        End Set
    End Property

    Public Property FilterString1() As String
        Get
            Return strFilterString1
        End Get
        Set(ByVal Value As String)
            strFilterString1 = Value
        End Set
    End Property

    Public Property FilterString2() As String
        Get
            Return strFilterString2
        End Get
        Set(ByVal Value As String)
            strFilterString2 = Value
        End Set
    End Property

    Public Property FilterNumber1() As Double
        Get
            Return dblFilterNumber1
        End Get
        Set(ByVal Value As Double)
            dblFilterNumber1 = Value
        End Set
    End Property

    Public Property FilterNumber2() As Double
        Get
            Return dblFilterNumber2
        End Get
        Set(ByVal Value As Double)
            dblFilterNumber2 = Value
        End Set
    End Property

    Public Property FilterNumber3() As Double
        Get
            Return dblFilterNumber3
        End Get
        Set(ByVal Value As Double)
            dblFilterNumber3 = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds year-month-day text with no zero padding and a midnight time; a single-digit month or
    ''' day therefore appears as one digit.
    ''' </summary>
    Public Property FirstDate() As Object
        Get
            If Not IsNothing(dFirstDate) Then
                Return CStr(dFirstDate.Year) & "-" & CStr(dFirstDate.Month) & "-" & CStr(dFirstDate.Day) & " 00:00:00"
            Else
                Return CStr(Now.Year) & "-" & CStr(Now.Month) & "-" & CStr(Now.Day) & " 00:00:00"
            End If
        End Get
        Set(ByVal Value As Object)
            ' A value that is not a date resets the field to the default Date value rather than
            ' keeping the previous date.
            If IsDate(Value) Then
                dFirstDate = Value
            Else
                Dim tDate As Date
                dFirstDate = tDate
            End If
        End Set
    End Property

    Public Property LastDate() As Object
        Get
            If Not IsNothing(dLastDate) Then
                ' The end of the range is pushed to 23:59:59 so rows from the last day are
                ' included.
                Return CStr(dLastDate.Year) & "-" & CStr(dLastDate.Month) & "-" & CStr(dLastDate.Day) & " 23:59:59"
            Else
                Return CStr(Now.Year) & "-" & CStr(Now.Month) & "-" & CStr(Now.Day) & " 23:59:59"
            End If
        End Get
        Set(ByVal Value As Object)
            If IsDate(Value) Then
                dLastDate = Value
            Else
                Dim tDate As Date
                dLastDate = tDate
            End If
        End Set
    End Property

    Public Property RelatedID() As Integer
        Get
            Return intRelatedID
        End Get
        Set(ByVal Value As Integer)
            intRelatedID = Value
        End Set
    End Property

    Public Property ReportTitleText() As String
        Get
            Return strReportTitleText
        End Get
        Set(ByVal Value As String)
            strReportTitleText = Value
        End Set
    End Property

    Public Property ReportHeader() As Section
        Get
            Return secReportHeader
        End Get
        Set(ByVal Value As Section)
            secReportHeader = Value
        End Set
    End Property

    Public Property PageHeader() As Section
        Get
            Return secPageHeader
        End Get
        Set(ByVal Value As Section)
            secPageHeader = Value
        End Set
    End Property

    Public Property TimeFilter() As Date
        Get
            Return dTime
        End Get
        Set(ByVal Value As Date)
            dTime = Value
        End Set
    End Property


    ''' <summary>
    ''' Uses the same text layout as the FirstDate getter.
    ''' </summary>
    Public ReadOnly Property FirstDateString() As String
        Get
            Return CStr(dFirstDate.Year) & "-" & CStr(dFirstDate.Month) & "-" & CStr(dFirstDate.Day) & " 00:00:00"
        End Get
    End Property

    Public ReadOnly Property LastDateString() As String
        Get
            Return CStr(dLastDate.Year) & "-" & CStr(dLastDate.Month) & "-" & CStr(dLastDate.Day) & " 23:59:59"
        End Get
    End Property

    ''' <summary>
    ''' Set by the GetSQLCommand handler; CreateDataTable reads it immediately after raising that
    ''' event.
    ''' </summary>
    Protected Property SQLCommand() As String
        Get
            Return strSQLCommand
        End Get
        Set(ByVal Value As String)
            strSQLCommand = Value
        End Set
    End Property

    ''' <summary>
    ''' Parameters of the command that runs SQLCommand, for GetSQLCommand handlers that pass their
    ''' values as parameters. The command is reused, so such a handler clears them first.
    ''' </summary>
    Protected ReadOnly Property SQLParameters() As SqlParameterCollection
        Get
            Return sqlCMD.Parameters
        End Get
    End Property

    Protected Property ReportTitle() As String
        Get
            Return strReportTitle
        End Get
        Set(ByVal Value As String)
            strReportTitle = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs the derived class's query and returns its rows as a DataTable. An error is shown in a
    ''' message box rather than thrown, so callers always get a table back, which is empty if the
    ''' query failed before any rows were read.
    ''' </summary>
    Public Function CreateDataTable() As DataTable
        Dim dtReportTable As DataTable = New DataTable
        Try

            ' The handler has to set SQLCommand, and clear and add parameters if it uses them,
            ' before the command text is taken on the next line.
            RaiseEvent GetSQLCommand()

            sqlCMD.CommandText = SQLCommand
            sqlCMD.Connection = clsConn.SQLConnection
            ' Joining the connection's current transaction lets the query run on a connection that
            ' has a transaction open.
            sqlCMD.Transaction = clsConn.SQLTransaction

            sqlDA.SelectCommand = sqlCMD

            ' Fill opens the connection if it is closed and closes it again afterwards; an open
            ' connection is left open.
            sqlDA.Fill(dtReportTable)

        Catch exc As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & exc.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

        Return dtReportTable
    End Function

    ''' <summary>
    ''' Raises InitializeClass once on construction; the ConnectionClass setter raises it again.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        RaiseEvent InitializeClass()

    End Sub

    ''' <summary>
    ''' Uses the short date format of the current culture, unlike the fixed year-month-day text of
    ''' FirstDateString.
    ''' </summary>
    Public Sub SetDateCriteria(ByVal txtObj As TextObject)
        txtObj.Text = clsCrystalReportLabels.DateRange() & "  " & dFirstDate.ToShortDateString & "  -  " & dLastDate.ToShortDateString
    End Sub

    ''' <summary>
    ''' Shows only FilterString1; FilterString2 is not included.
    ''' </summary>
    Public Sub SetFilter(ByVal txtObj As TextObject)
        txtObj.Text = clsCrystalReportLabels.Filter() & "  " & FilterString1
    End Sub

    ''' <summary>
    ''' Builds and outputs the report in three separately guarded stages: load the report and bind
    ''' data, format it, then print or preview. An error in one stage is shown and the later stages
    ''' still run, so a formatting or output error can follow a failed data stage.
    ''' </summary>
    Public Sub GenerateReport(Optional ByVal bToPrinter As Boolean = False)

        Dim rptViewer As ReportViewer = New ReportViewer
        Dim crConnInfo As CrystalDecisions.Shared.TableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo
        Dim crDatabase As CrystalDecisions.CrystalReports.Engine.Database
        Dim crDatabaseTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim i As Integer
        Dim intCount As Integer
        Dim sReport1 As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Try

            ' The GetReport handler must assign crReport; every following step uses it.
            RaiseEvent GetReport()

            ' Logon values come from the current connection so the report does not use the server
            ' stored in the report file.
            crReport.SetDatabaseLogon(ConnectionClass.SQLUserID, ConnectionClass.SQLPassword, ConnectionClass.DataSource, ConnectionClass.InitialCatalog, True)

            intCount = crReport.Subreports.Count

            ' Subreports keep their own logon details, so each one is given the same credentials.
            For i = 0 To intCount - 1
                sReport1 = crReport.Subreports.Item(i)
                sReport1.SetDatabaseLogon(ConnectionClass.SQLUserID, ConnectionClass.SQLPassword, ConnectionClass.DataSource, ConnectionClass.InitialCatalog, True)
            Next

            crDatabase = crReport.Database

            ' Table-level logon info is also replaced and applied, so every table points at the
            ' current server and database.
            For Each crDatabaseTable In crReport.Database.Tables
                crConnInfo = crDatabaseTable.LogOnInfo
                crConnInfo.ConnectionInfo.ServerName = ConnectionClass.DataSource
                crConnInfo.ConnectionInfo.DatabaseName = ConnectionClass.InitialCatalog
                crConnInfo.ConnectionInfo.UserID = ConnectionClass.SQLUserID
                crConnInfo.ConnectionInfo.Password = ConnectionClass.SQLPassword
                crDatabaseTable.ApplyLogOnInfo(crConnInfo)
            Next crDatabaseTable

            ' CreateDataTable raises GetSQLCommand here, so the query is built only after
            ' GetReport has run.
            crReport.SetDataSource(CreateDataTable)

        Catch exc As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & exc.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

        Try
            ' Runs after the data is bound, so handlers can use both the data and the section
            ' properties.
            RaiseEvent FormatReport()

        Catch exc As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & exc.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

        Try
            If bToPrinter = True Then
                Dim dlgPrinter As New PrintDialog
                Dim prtSettings As PrinterSettings = New PrinterSettings

                dlgPrinter.AllowCurrentPage = False
                dlgPrinter.AllowPrintToFile = False
                dlgPrinter.AllowSelection = False
                dlgPrinter.AllowSomePages = True

                ' The report is printed only when the user confirms the dialog; cancelling ends
                ' the method without output.
                If dlgPrinter.ShowDialog() = DialogResult.OK Then
                    prtSettings = dlgPrinter.PrinterSettings
                    crReport.PrintOptions.PrinterName = dlgPrinter.PrinterSettings.PrinterName
                    ' Copies and the page range come from the dialog; collation is switched off.
                    crReport.PrintToPrinter(prtSettings.Copies, False, prtSettings.FromPage, prtSettings.ToPage)
                End If
                dlgPrinter = Nothing
                prtSettings = Nothing
            Else
                ' The viewer owns the report document from here and closes it when the viewer form
                ' closes.
                rptViewer.Owner = frmOwner
                rptViewer.Text = "FuelWise VB - " & ReportTitleText
                rptViewer.CrystalReport = crReport
                rptViewer.PreviewReport()
            End If
            rptViewer = Nothing
            crDatabase = Nothing
            crDatabaseTable = Nothing
            crConnInfo = Nothing
        Catch exc As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & exc.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Expects a text object named "CompanyName" in the report header section and text objects
    ''' named "rptDate", "rptTime" and "rptPage" in the page header section; it fills them with the
    ''' company name and the localized labels.
    ''' </summary>
    Public Sub Format_ReportHeader()
        Dim txtReportObject As TextObject

        txtReportObject = secReportHeader.ReportObjects.Item("CompanyName")
        txtReportObject.Text = ConnectionClass.CompanyName
        txtReportObject = secPageHeader.ReportObjects.Item("rptDate")
        txtReportObject.Text = clsCrystalReportLabels.ReportDate()
        txtReportObject = secPageHeader.ReportObjects.Item("rptTime")
        txtReportObject.Text = clsCrystalReportLabels.TimeLabel()
        txtReportObject = secPageHeader.ReportObjects.Item("rptPage")
        txtReportObject.Text = clsCrystalReportLabels.Page()

    End Sub

    ''' <summary>
    ''' Writes the title and criteria lines into text objects named "ReportName", "Criteria1" and
    ''' "Criteria2" in the page header section.
    ''' </summary>
    Public Sub Format_PageHeader()
        Dim txtReportObject As TextObject

        txtReportObject = secPageHeader.ReportObjects.Item("ReportName")
        txtReportObject.Text = strReportTitleText
        txtReportObject = secPageHeader.ReportObjects.Item("Criteria1")
        ' Goes through the FirstCode and LastCode getters, so defaults show here; with string
        ' criteria and an empty LastCode, the Z run is printed as the upper bound.
        txtReportObject.Text = clsCrystalReportLabels.From() & "  " & FirstCode & "  -   " & LastCode
        txtReportObject = secPageHeader.ReportObjects.Item("Criteria2")
        If ActiveOnly Then
            txtReportObject.Text = clsCrystalReportLabels.ActiveOnlyYes()
        Else
            txtReportObject.Text = clsCrystalReportLabels.ActiveOnlyNo()
        End If

    End Sub

End Class
