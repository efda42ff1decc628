#Region " Value classes "
''' <Summary>Passes the names of the record navigation moves.</Summary>
Public Class MoveRecords
    ''' <summary>
    ''' Each navigation value is its own member name spelled exactly, so any code that compares
    ''' against these strings matches the names as written here.
    ''' </summary>
    Public Const MoveFirst As String = "MoveFirst"
    Public Const MovePrevious As String = "MovePrevious"
    Public Const MoveNext As String = "MoveNext"
    Public Const MoveLast As String = "MoveLast"
    Public Const MoveCode As String = "MoveCode"
    Public Const MoveTyping As String = "MoveTyping"
End Class

''' <summary>Provides the most used master codes</summary>
Public Class General
    Public Const UnknownCode As String = "UNKNOWN"
    ''' <summary>
    ''' Holds only a file name and no folder, so the code that opens the help file must supply the
    ''' location.
    ''' </summary>
    Public Const HelpFileName As String = "FuelWiseHelp.chm"
    Public Const GeneralHelpTopic As String = "FuelWise VB Desktop"
End Class

''' <Summary>prodives the codes for the search string types</Summary>
Public Class TypeSearchs
    ''' <summary>
    ''' Each search mode is a fixed uppercase phrase, and "FIND FIRST" contains a space, so a caller
    ''' must pass the exact text to match one of these values.
    ''' </summary>
    Public Const conFindFirst As String = "FIND FIRST"
    Public Const conExact As String = "EXACT"
    Public Const conContains As String = "CONTAINS"
End Class

''' <Summary>Types of meters</Summary>
Public Class MeterTypes
    ''' <summary>
    ''' Meter types are uppercase words, and some contain a space; "HOUR METER" and "HOURMETER"
    ''' would count as different values.
    ''' </summary>
    Public Const Odometer As String = "ODOMETER"
    Public Const HourMeter As String = "HOUR METER"
    Public Const FuelMeter As String = "FUEL METER"
    Public Const OtherMeter As String = "OTHER METER"
End Class

''' <Summary>Types of application</Summary>
Public Class TypeUse
    Public Const Road As String = "ROAD"
    Public Const OffRoad As String = "OFF ROAD"
End Class

''' <Summary>Units of measure</Summary>
Public Class UnitOfMeasure
    ''' <summary>
    ''' Units are whole uppercase words, with no abbreviation.
    ''' </summary>
    Public Const constGallons As String = "GALLONS"
    Public Const constQuarts As String = "QUARTS"
    Public Const constLiters As String = "LITERS"
End Class

''' <Summary>Categories of fluids</Summary>
Public Class FluidCategory
    Public Const constFuel As String = "FUEL"
    Public Const constDifferential As String = "DIFFERENTIAL FLUID"
    Public Const constHydraulic As String = "HYDRAULIC FLUID"
    Public Const constMotorOil As String = "MOTOR OIL"
    ''' <summary>
    ''' "NONE" is a value separate from "OTHER FLUID", so a fluid with no category can be told apart
    ''' from one that has an unlisted category.
    ''' </summary>
    Public Const constNone As String = "NONE"
    Public Const constOther As String = "OTHER FLUID"
    Public Const constTransmission As String = "TRANSMISSION FLUID"
End Class

''' <Summary>Types of frequency</Summary>
Public Class Frequency
    Public Const freqEach As String = "EACH"
    Public Const freqAt As String = "AT"
    ''' <summary>
    ''' This value contains a space between IN and ACTIVE, so it does not equal "INACTIVE".
    ''' </summary>
    Public Const freqInActive As String = "IN ACTIVE"
End Class

''' <Summary>Codes for the filters</Summary>
Public Class Filters
    Public Const conActive As String = "ACTIVE"
    Public Const conNoFilter As String = "NO FILTER"
    Public Const conOpen As String = "OPEN"
    ''' <summary>
    ''' "OPEN" and "OPEN ONLY" are separate values, so choosing one filter never matches the other.
    ''' </summary>
    Public Const conOpenOnly As String = "OPEN ONLY"
    Public Const conClosed As String = "CLOSED"
    Public Const conEstimate As String = "ESTIMATE"
    Public Const conApproved As String = "APPROVED"
    Public Const conSuspended As String = "SUSPENDED"
    Public Const conCancelled As String = "CANCELLED"
    Public Const conVehicleDown As String = "VEHICLE DOWN"
    Public Const conTransfer As String = "TRANSFER"
    Public Const conTagged As String = "TAGGED"
    Public Const conFlagged As String = "FLAGGED"
    Public Const conNotTagged As String = "NOT TAGGED"
    Public Const conOnRent As String = "ON RENT"
    Public Const conIssued As String = "ISSUED"
    Public Const conPosted As String = "POSTED"
    Public Const conReceived As String = "RECEIVED"
    ''' <summary>
    ''' These three values are mixed-case words with no spaces, unlike the uppercase phrases above,
    ''' so any comparison must use this exact spelling.
    ''' </summary>
    Public Const conOpenSuspendedRepairOrdersOnly As String = "OpenSuspendedRepairOrdersOnly"
    Public Const conIssuedPOsOnly As String = "IssuedPOsOnly"
    Public Const conClosedRepairOrdersOnly As String = "ClosedRepairOrdersOnly"
    Public Const conPassed As String = "PASSED"
    Public Const conFailed As String = "FAILED"
    Public Const conVariance As String = "VARIANCE"
    Public Const conNoTicket As String = "NO TICKET"
    Public Const conImported As String = "IMPORTED"
    Public Const conNotImported As String = "NOT IMPORTED"
    Public Const conExempt As String = "EXEMPT"
    Public Const conPurchase As String = "PURCHASE"
    Public Const conReturn As String = "RETURN"
End Class

''' <Summary>Descriptions of the repair order updates</Summary>
Public Class ROUpdateCodes
    Public Const AddROHeader As String = "ADD REPAIR ORDER"
    Public Const UpdateROHeader As String = "UPDATE REPAIR ORDER"
    ''' <summary>
    ''' Values that end in " - " put a dash before any text joined after them; the header, close,
    ''' cancel and reopen values have no such ending.
    ''' </summary>
    Public Const AddRODeteil As String = "ADD REPAIR CODE - "
    Public Const UpdateRODetail As String = "UPDATE REPAIR CODE - "
    Public Const DeleteRODetail As String = "DELETE REPAIR CODE - "
    Public Const AddROLabor As String = "ADD LABOR - "
    Public Const UpdateROLabor As String = "UPDATE LABOR - "
    Public Const DeleteROLabor As String = "DELETE LABOR - "
    Public Const AddROVendor As String = "ADD VENDOR - "
    Public Const UpdateROVendor As String = "UPDATE VENDOR - "
    Public Const DeleteROVendor As String = "DELETE VENDOR - "
    Public Const AddROPart As String = "ADD PART - "
    Public Const UpdateROPart As String = "UPDATE PART - "
    Public Const DeleteROPart As String = "DELETE PART - "
    Public Const CloseRepairOrder As String = "CLOSE REPAIR ORDER"
    Public Const CancelRepairOrder As String = "CANCEL REPAIR ORDER"
    Public Const ReOpenRepairOrder As String = "REOPEN REPAIR ORDER"
End Class

#End Region
