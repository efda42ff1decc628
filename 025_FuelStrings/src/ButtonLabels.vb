''' <summary>
''' Supplies the display text for buttons, tooltips, labels and tool items by reading each string
''' from the ButtonLabels resource set under My.Resources, so that captions live in resources rather
''' than in form code. Every function is a parameterless instance member that assigns one resource
''' property to its own name, and in Visual Basic that assignment becomes the return value. The
''' class holds no fields, so any instance returns the same text and callers may use the functions
''' in any order. Each call reads the generated resource property again, so the text follows the UI
''' culture in effect at the moment of the call.
''' </summary>
Public Class ButtonLabels

    ''' <summary>
    ''' Assigning to the function name sets the return value without leaving the function, and
    ''' because nothing follows it acts like Return. The key is reached as a generated property
    ''' rather than by a string name, so a misspelled key fails at compile time instead of returning
    ''' Nothing at run time.
    ''' </summary>
    Public Function AdjustFuelButton() As String
        AdjustFuelButton = My.Resources.ButtonLabels.btnAdjustFuels

    End Function

    Public Function BackupAndShrinkButton() As String
        ' The function and key names differ here: the resource key adds Now, so searching for the
        ' function name will not find the resource entry.
        BackupAndShrinkButton = My.Resources.ButtonLabels.btnBackupAndShrinkNow

    End Function

    Public Function BackupNowButton() As String
        BackupNowButton = My.Resources.ButtonLabels.btnBackupNow

    End Function

    Public Function DeleteCodeButton() As String
        DeleteCodeButton = My.Resources.ButtonLabels.btnDeleteCode

    End Function

    Public Function DisplayBrowseTip() As String
        DisplayBrowseTip = My.Resources.ButtonLabels.tipDisplayBrowse

    End Function

    ''' <summary>
    ''' The tip-prefixed tipDisplayForm entry is read here, so callers get tooltip text. It is one
    ''' of two display tips; DisplayBrowseTip supplies the browse one.
    ''' </summary>
    Public Function DisplayBrowseForm() As String
        DisplayBrowseForm = My.Resources.ButtonLabels.tipDisplayForm

    End Function

    ''' <summary>
    ''' Although its name has no Button suffix, this function reads the btn-prefixed btnNoFilter
    ''' entry, so it returns button caption text.
    ''' </summary>
    Public Function ByNoFilter() As String
        ByNoFilter = My.Resources.ButtonLabels.btnNoFilter

    End Function

    Public Function CancelButton() As String
        CancelButton = My.Resources.ButtonLabels.btnCancel

    End Function

    Public Function CreateNewMeterButton() As String
        CreateNewMeterButton = My.Resources.ButtonLabels.btnCreateNewMeter

    End Function

    Public Function ChangeUnitIDButton() As String
        ChangeUnitIDButton = My.Resources.ButtonLabels.btnChangeUnitID

    End Function

    Public Function ChangeUnitIDTip() As String
        ' This tooltip comes from btnChangeUnitIDToolTip. That key carries the btn prefix, unlike
        ' the tip-prefixed keys read by most Tip functions, so any rename in the resource file
        ' must keep this property name in step.
        ChangeUnitIDTip = My.Resources.ButtonLabels.btnChangeUnitIDToolTip

    End Function

    Public Function DeleteButton() As String
        DeleteButton = My.Resources.ButtonLabels.btnDelete

    End Function

    Public Function DeleteTip() As String
        DeleteTip = My.Resources.ButtonLabels.tipDelete

    End Function

    Public Function EditButton() As String
        EditButton = My.Resources.ButtonLabels.btnEdit

    End Function

    Public Function EditTip() As String
        EditTip = My.Resources.ButtonLabels.tipEdit

    End Function

    Public Function EmployeeInfoButton() As String
        EmployeeInfoButton = My.Resources.ButtonLabels.btnEmployeeInfo

    End Function

    Public Function EmployeeMasterButton() As String
        EmployeeMasterButton = My.Resources.ButtonLabels.btnEmployeeMaster

    End Function

    Public Function EmployeeMasterTip() As String
        EmployeeMasterTip = My.Resources.ButtonLabels.tipEmployeeMasterButton

    End Function

    Public Function FluidTicketButton() As String
        FluidTicketButton = My.Resources.ButtonLabels.btnFluidTickets

    End Function

    Public Function FluidTicketTip() As String
        FluidTicketTip = My.Resources.ButtonLabels.tipFluidTicketsButton

    End Function

    ''' <summary>
    ''' FirstTip, LastTip, NextTip and PreviousTip return navigation tooltips only; this class has
    ''' no matching caption functions for them.
    ''' </summary>
    Public Function FirstTip() As String
        FirstTip = My.Resources.ButtonLabels.tipFirst

    End Function

    Public Function FilterInstructions() As String
        ' The entry read here has the lbl prefix, so this is label text. The HideInstructions
        ' function below reads a btn entry instead.
        FilterInstructions = My.Resources.ButtonLabels.lblFilterInstructions

    End Function

    Public Function GeneralInfoButton() As String
        GeneralInfoButton = My.Resources.ButtonLabels.btnGeneralInfo

    End Function

    Public Function HideInstructions() As String
        HideInstructions = My.Resources.ButtonLabels.btnHideInstructions

    End Function

    ''' <summary>
    ''' Help has three separate entries: a label, a button caption and a tooltip. Changing one entry
    ''' does not change the other two.
    ''' </summary>
    Public Function HelpLabel() As String
        HelpLabel = My.Resources.ButtonLabels.lblHelp

    End Function

    Public Function HelpButton() As String
        HelpButton = My.Resources.ButtonLabels.btnHelp

    End Function

    Public Function HelpTip() As String
        HelpTip = My.Resources.ButtonLabels.tipHelp

    End Function

    Public Function ImportTicketsButton() As String
        ImportTicketsButton = My.Resources.ButtonLabels.btnImportTickets

    End Function

    Public Function ImportPaymentsButton() As String
        ImportPaymentsButton = My.Resources.ButtonLabels.btnImportPayments

    End Function

    Public Function LocationInfoButton() As String
        LocationInfoButton = My.Resources.ButtonLabels.btnLocationInfo

    End Function

    Public Function LastTip() As String
        LastTip = My.Resources.ButtonLabels.tipLast

    End Function

    Public Function NewButton() As String
        NewButton = My.Resources.ButtonLabels.btnNew

    End Function

    Public Function NewTip() As String
        NewTip = My.Resources.ButtonLabels.tipNew

    End Function

    Public Function NextTip() As String
        NextTip = My.Resources.ButtonLabels.tipNext

    End Function

    Public Function OkButton() As String
        ' The key is spelled btnOK in capitals. The generated property name must match the
        ' resource key exactly, so the casing in the key decides what is written here.
        OkButton = My.Resources.ButtonLabels.btnOK

    End Function

    Public Function PurgeTableButton() As String
        PurgeTableButton = My.Resources.ButtonLabels.btnPurgeTable

    End Function

    Public Function PostTicketsFormButton() As String
        PostTicketsFormButton = My.Resources.ButtonLabels.btnPostTicketsForm

    End Function

    Public Function PostedTickets() As String
        PostedTickets = My.Resources.ButtonLabels.btnPostedTickets

    End Function

    Public Function PreviousTip() As String
        ' The member is tipPrevous, spelled as the resource key stands. It must keep that spelling
        ' for the generated property to resolve, whatever the function itself is called.
        PreviousTip = My.Resources.ButtonLabels.tipPrevous

    End Function

    Public Function PreviewButton() As String
        PreviewButton = My.Resources.ButtonLabels.btnPreview

    End Function

    Public Function PrintButton() As String
        PrintButton = My.Resources.ButtonLabels.btnPrint

    End Function

    Public Function PrintTip() As String
        PrintTip = My.Resources.ButtonLabels.tipPrint

    End Function

    Public Function PreviewTip() As String
        PreviewTip = My.Resources.ButtonLabels.tipPreview

    End Function

    Public Function PostTicketsButton() As String
        PostTicketsButton = My.Resources.ButtonLabels.btnPostTickets

    End Function

    Public Function PostTicketsTip() As String
        PostTicketsTip = My.Resources.ButtonLabels.tipPostTickets

    End Function

    Public Function PurchaseFuelButton() As String
        ' The key btnPurchasefuel uses a lowercase f. The property is referenced exactly as
        ' generated from that key.
        PurchaseFuelButton = My.Resources.ButtonLabels.btnPurchasefuel

    End Function

    Public Function RecoverTicketsButton() As String
        RecoverTicketsButton = My.Resources.ButtonLabels.btnRecoverTickets

    End Function

    Public Function SaveButton() As String
        SaveButton = My.Resources.ButtonLabels.btnSave

    End Function

    Public Function SaveTip() As String
        SaveTip = My.Resources.ButtonLabels.tipSave

    End Function

    Public Function SaveNewButton() As String
        SaveNewButton = My.Resources.ButtonLabels.btnSaveNew

    End Function

    Public Function SaveNewTip() As String
        SaveNewTip = My.Resources.ButtonLabels.tipSaveNew

    End Function

    Public Function ShrinkNowButton() As String
        ShrinkNowButton = My.Resources.ButtonLabels.btnShrinkNow

    End Function

    Public Function ShowRemindersButton() As String
        ShowRemindersButton = My.Resources.ButtonLabels.btnShowReminders

    End Function

    Public Function ShowRemindersTip() As String
        ShowRemindersTip = My.Resources.ButtonLabels.tipShowRemindersButton

    End Function

    Public Function TankCodeSpecialButton() As String
        TankCodeSpecialButton = My.Resources.ButtonLabels.btnTankCodeSpecial

    End Function

    Public Function TankTable() As String
        ' TankTable has no Button suffix but returns the btn-prefixed btnTankTable caption.
        TankTable = My.Resources.ButtonLabels.btnTankTable
    End Function

    Public Function TankCodeSpecialTip() As String
        TankCodeSpecialTip = My.Resources.ButtonLabels.tipTankCodeSpecial

    End Function

    Public Function UnitMasterButton() As String
        UnitMasterButton = My.Resources.ButtonLabels.btnUnitMaster

    End Function

    Public Function UnitMasterTip() As String
        UnitMasterTip = My.Resources.ButtonLabels.tipUnitMasterButton

    End Function

    Public Function UnitInformationButton() As String
        ' The resource key is shorter than the function name, btnUnitInfo against
        ' UnitInformationButton, so a search by function name will not find the entry.
        UnitInformationButton = My.Resources.ButtonLabels.btnUnitInfo

    End Function

    Public Function UpdateFuelTankButton() As String
        UpdateFuelTankButton = My.Resources.ButtonLabels.btnUpdateFuelTank

    End Function

    Public Function UndoButton() As String
        UndoButton = My.Resources.ButtonLabels.btnUndo

    End Function

    Public Function UndoTip() As String
        UndoTip = My.Resources.ButtonLabels.tipUndo

    End Function

    Public Function UpdateUnitButton() As String
        UpdateUnitButton = My.Resources.ButtonLabels.btnUpdateUnit

    End Function

    Public Function VendorButton() As String
        ' VendorButton and VendorTip both read keys ending in VendorInfo, which pairs this caption
        ' with its tooltip.
        VendorButton = My.Resources.ButtonLabels.btnVendorInfo

    End Function

    Public Function VendorTip() As String
        VendorTip = My.Resources.ButtonLabels.tipVendorInfo

    End Function

    Public Function ViewButton() As String
        ViewButton = My.Resources.ButtonLabels.btnView

    End Function

    Public Function ViewTip() As String
        ViewTip = My.Resources.ButtonLabels.tipView

    End Function

    Public Function toolCriteria() As String
        ' Inside a function, the bare name refers to its own return variable. Because this
        ' function shares its name with the resource property, the full My.Resources path is
        ' needed to reach the resource rather than the local result.
        toolCriteria = My.Resources.ButtonLabels.toolCriteria

    End Function

    Public Function toolFilter() As String
        toolFilter = My.Resources.ButtonLabels.toolFilter

    End Function

    Public Function toolMaxRecords() As String
        toolMaxRecords = My.Resources.ButtonLabels.toolMaxRecords

    End Function

    Public Function toolMoveRecords() As String
        toolMoveRecords = My.Resources.ButtonLabels.toolMoveRecords

    End Function

    Public Function toolSortOrder() As String
        toolSortOrder = My.Resources.ButtonLabels.toolSortOrder

    End Function

    Public Function toolTypeSearch() As String
        ' This is the last of the tool-prefixed entries. Like the others in this group, it returns
        ' text for a tool item rather than a button or tooltip, and it relies on the same full
        ' qualification to avoid the name clash.
        toolTypeSearch = My.Resources.ButtonLabels.toolTypeSearch

    End Function
End Class
