Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class ButtonLabels
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.ButtonLabels", GetType(ButtonLabels).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property btnAdjustFuels() As String
            Get
                Return ResourceManager.GetString("btnAdjustFuels", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnBackupAndShrinkNow() As String
            Get
                Return ResourceManager.GetString("btnBackupAndShrinkNow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnBackupNow() As String
            Get
                Return ResourceManager.GetString("btnBackupNow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnCancel() As String
            Get
                Return ResourceManager.GetString("btnCancel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnChangeUnitID() As String
            Get
                Return ResourceManager.GetString("btnChangeUnitID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnChangeUnitIDToolTip() As String
            Get
                Return ResourceManager.GetString("btnChangeUnitIDToolTip", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnCreateNewMeter() As String
            Get
                Return ResourceManager.GetString("btnCreateNewMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnDelete() As String
            Get
                Return ResourceManager.GetString("btnDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnDeleteCode() As String
            Get
                Return ResourceManager.GetString("btnDeleteCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnEdit() As String
            Get
                Return ResourceManager.GetString("btnEdit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnEmployeeInfo() As String
            Get
                Return ResourceManager.GetString("btnEmployeeInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnEmployeeMaster() As String
            Get
                Return ResourceManager.GetString("btnEmployeeMaster", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnFluidTickets() As String
            Get
                Return ResourceManager.GetString("btnFluidTickets", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnGeneralInfo() As String
            Get
                Return ResourceManager.GetString("btnGeneralInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnHelp() As String
            Get
                Return ResourceManager.GetString("btnHelp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnHideInstructions() As String
            Get
                Return ResourceManager.GetString("btnHideInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnImportPayments() As String
            Get
                Return ResourceManager.GetString("btnImportPayments", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnImportTickets() As String
            Get
                Return ResourceManager.GetString("btnImportTickets", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnLocationInfo() As String
            Get
                Return ResourceManager.GetString("btnLocationInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnNew() As String
            Get
                Return ResourceManager.GetString("btnNew", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnNoFilter() As String
            Get
                Return ResourceManager.GetString("btnNoFilter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnOK() As String
            Get
                Return ResourceManager.GetString("btnOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPostedTickets() As String
            Get
                Return ResourceManager.GetString("btnPostedTickets", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPostTickets() As String
            Get
                Return ResourceManager.GetString("btnPostTickets", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPostTicketsForm() As String
            Get
                Return ResourceManager.GetString("btnPostTicketsForm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPreview() As String
            Get
                Return ResourceManager.GetString("btnPreview", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPrint() As String
            Get
                Return ResourceManager.GetString("btnPrint", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPurchasefuel() As String
            Get
                Return ResourceManager.GetString("btnPurchasefuel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnPurgeTable() As String
            Get
                Return ResourceManager.GetString("btnPurgeTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnRecoverTickets() As String
            Get
                Return ResourceManager.GetString("btnRecoverTickets", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnSave() As String
            Get
                Return ResourceManager.GetString("btnSave", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnSaveNew() As String
            Get
                Return ResourceManager.GetString("btnSaveNew", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnShowReminders() As String
            Get
                Return ResourceManager.GetString("btnShowReminders", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnShrinkNow() As String
            Get
                Return ResourceManager.GetString("btnShrinkNow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnSpecial() As String
            Get
                Return ResourceManager.GetString("btnSpecial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnTankCodeSpecial() As String
            Get
                Return ResourceManager.GetString("btnTankCodeSpecial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnTankTable() As String
            Get
                Return ResourceManager.GetString("btnTankTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnUndo() As String
            Get
                Return ResourceManager.GetString("btnUndo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnUnitInfo() As String
            Get
                Return ResourceManager.GetString("btnUnitInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnUnitMaster() As String
            Get
                Return ResourceManager.GetString("btnUnitMaster", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnUpdateFuelTank() As String
            Get
                Return ResourceManager.GetString("btnUpdateFuelTank", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnUpdateUnit() As String
            Get
                Return ResourceManager.GetString("btnUpdateUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnVendorInfo() As String
            Get
                Return ResourceManager.GetString("btnVendorInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property btnView() As String
            Get
                Return ResourceManager.GetString("btnView", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFilterInstructions() As String
            Get
                Return ResourceManager.GetString("lblFilterInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblHelp() As String
            Get
                Return ResourceManager.GetString("lblHelp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipDelete() As String
            Get
                Return ResourceManager.GetString("tipDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipDisplayBrowse() As String
            Get
                Return ResourceManager.GetString("tipDisplayBrowse", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipDisplayForm() As String
            Get
                Return ResourceManager.GetString("tipDisplayForm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipEdit() As String
            Get
                Return ResourceManager.GetString("tipEdit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipEmployeeMasterButton() As String
            Get
                Return ResourceManager.GetString("tipEmployeeMasterButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipFirst() As String
            Get
                Return ResourceManager.GetString("tipFirst", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipFluidTicketsButton() As String
            Get
                Return ResourceManager.GetString("tipFluidTicketsButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipHelp() As String
            Get
                Return ResourceManager.GetString("tipHelp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipLast() As String
            Get
                Return ResourceManager.GetString("tipLast", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipNew() As String
            Get
                Return ResourceManager.GetString("tipNew", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipNext() As String
            Get
                Return ResourceManager.GetString("tipNext", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipPostTickets() As String
            Get
                Return ResourceManager.GetString("tipPostTickets", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipPreview() As String
            Get
                Return ResourceManager.GetString("tipPreview", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipPrevous() As String
            Get
                Return ResourceManager.GetString("tipPrevous", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipPrint() As String
            Get
                Return ResourceManager.GetString("tipPrint", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipSave() As String
            Get
                Return ResourceManager.GetString("tipSave", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipSaveNew() As String
            Get
                Return ResourceManager.GetString("tipSaveNew", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipShowRemindersButton() As String
            Get
                Return ResourceManager.GetString("tipShowRemindersButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipTankCodeSpecial() As String
            Get
                Return ResourceManager.GetString("tipTankCodeSpecial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipUndo() As String
            Get
                Return ResourceManager.GetString("tipUndo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipUnitMasterButton() As String
            Get
                Return ResourceManager.GetString("tipUnitMasterButton", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipVendorInfo() As String
            Get
                Return ResourceManager.GetString("tipVendorInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tipView() As String
            Get
                Return ResourceManager.GetString("tipView", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property toolCriteria() As String
            Get
                Return ResourceManager.GetString("toolCriteria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property toolFilter() As String
            Get
                Return ResourceManager.GetString("toolFilter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property toolMaxRecords() As String
            Get
                Return ResourceManager.GetString("toolMaxRecords", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property toolMoveRecords() As String
            Get
                Return ResourceManager.GetString("toolMoveRecords", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property toolSortOrder() As String
            Get
                Return ResourceManager.GetString("toolSortOrder", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property toolTypeSearch() As String
            Get
                Return ResourceManager.GetString("toolTypeSearch", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
