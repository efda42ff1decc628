Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class MessageStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.MessageStrings", GetType(MessageStrings).Assembly)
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
        
        Friend Shared ReadOnly Property msgAddCodeQueston() As String
            Get
                Return ResourceManager.GetString("msgAddCodeQueston", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgAndString() As String
            Get
                Return ResourceManager.GetString("msgAndString", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupAndShrinkNow() As String
            Get
                Return ResourceManager.GetString("msgBackupAndShrinkNow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupAndShrinkNowLong() As String
            Get
                Return ResourceManager.GetString("msgBackupAndShrinkNowLong", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupComplete() As String
            Get
                Return ResourceManager.GetString("msgBackupComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupNotPerformed() As String
            Get
                Return ResourceManager.GetString("msgBackupNotPerformed", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupNow() As String
            Get
                Return ResourceManager.GetString("msgBackupNow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgBackupNowLong() As String
            Get
                Return ResourceManager.GetString("msgBackupNowLong", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgConnectionError() As String
            Get
                Return ResourceManager.GetString("msgConnectionError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgConstraintException() As String
            Get
                Return ResourceManager.GetString("msgConstraintException", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgCriteriaDateError() As String
            Get
                Return ResourceManager.GetString("msgCriteriaDateError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgCriteriaDateErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgCriteriaDateErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgCriteriaNumberError() As String
            Get
                Return ResourceManager.GetString("msgCriteriaNumberError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgCriteriaTextError() As String
            Get
                Return ResourceManager.GetString("msgCriteriaTextError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDateCompleted() As String
            Get
                Return ResourceManager.GetString("msgDateCompleted", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDateRangeErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgDateRangeErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDateValidErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgDateValidErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDelete() As String
            Get
                Return ResourceManager.GetString("msgDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteCodeError() As String
            Get
                Return ResourceManager.GetString("msgDeleteCodeError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteCodeSuccess() As String
            Get
                Return ResourceManager.GetString("msgDeleteCodeSuccess", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeletePostedTicketMessage() As String
            Get
                Return ResourceManager.GetString("msgDeletePostedTicketMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteRelatedRecords() As String
            Get
                Return ResourceManager.GetString("msgDeleteRelatedRecords", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteRelationError() As String
            Get
                Return ResourceManager.GetString("msgDeleteRelationError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteUnitMessage() As String
            Get
                Return ResourceManager.GetString("msgDeleteUnitMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteUnknownConstantError() As String
            Get
                Return ResourceManager.GetString("msgDeleteUnknownConstantError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteUnknownError() As String
            Get
                Return ResourceManager.GetString("msgDeleteUnknownError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDeleteUnknownUnit() As String
            Get
                Return ResourceManager.GetString("msgDeleteUnknownUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgDuplicateRecordError() As String
            Get
                Return ResourceManager.GetString("msgDuplicateRecordError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgEditError1() As String
            Get
                Return ResourceManager.GetString("msgEditError1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgEditError2() As String
            Get
                Return ResourceManager.GetString("msgEditError2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgEditPostedTicketMessage() As String
            Get
                Return ResourceManager.GetString("msgEditPostedTicketMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgEmployeeLicensesDue() As String
            Get
                Return ResourceManager.GetString("msgEmployeeLicensesDue", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorBackorderdPos() As String
            Get
                Return ResourceManager.GetString("msgErrorBackorderdPos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorCantReceiveMore() As String
            Get
                Return ResourceManager.GetString("msgErrorCantReceiveMore", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorExceedsMax() As String
            Get
                Return ResourceManager.GetString("msgErrorExceedsMax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorFuelTankSize() As String
            Get
                Return ResourceManager.GetString("msgErrorFuelTankSize", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorMeterLessThanMax() As String
            Get
                Return ResourceManager.GetString("msgErrorMeterLessThanMax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorMPG1() As String
            Get
                Return ResourceManager.GetString("msgErrorMPG1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorMPG2() As String
            Get
                Return ResourceManager.GetString("msgErrorMPG2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgErrorTitle() As String
            Get
                Return ResourceManager.GetString("msgErrorTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgImportSuccessMessage() As String
            Get
                Return ResourceManager.GetString("msgImportSuccessMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgImportTicketsInstructions() As String
            Get
                Return ResourceManager.GetString("msgImportTicketsInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgInactiveCode() As String
            Get
                Return ResourceManager.GetString("msgInactiveCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgKeyPressError() As String
            Get
                Return ResourceManager.GetString("msgKeyPressError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgLastBackup() As String
            Get
                Return ResourceManager.GetString("msgLastBackup", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgLastShrink() As String
            Get
                Return ResourceManager.GetString("msgLastShrink", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgLiteSystemMessage() As String
            Get
                Return ResourceManager.GetString("msgLiteSystemMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgLoginMessage() As String
            Get
                Return ResourceManager.GetString("msgLoginMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgMaintenanceTitle() As String
            Get
                Return ResourceManager.GetString("msgMaintenanceTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgMessageBoxTitle() As String
            Get
                Return ResourceManager.GetString("msgMessageBoxTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgMustEnterSoftwareKey() As String
            Get
                Return ResourceManager.GetString("msgMustEnterSoftwareKey", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgMustEnterValidCode() As String
            Get
                Return ResourceManager.GetString("msgMustEnterValidCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNewDateErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgNewDateErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNewMeterSuccess() As String
            Get
                Return ResourceManager.GetString("msgNewMeterSuccess", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNewMeterWarning() As String
            Get
                Return ResourceManager.GetString("msgNewMeterWarning", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNoActionRequired() As String
            Get
                Return ResourceManager.GetString("msgNoActionRequired", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNoDetailRecords() As String
            Get
                Return ResourceManager.GetString("msgNoDetailRecords", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNoMaintenanceRequired() As String
            Get
                Return ResourceManager.GetString("msgNoMaintenanceRequired", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNoReportMessage() As String
            Get
                Return ResourceManager.GetString("msgNoReportMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNumberKeyPressError() As String
            Get
                Return ResourceManager.GetString("msgNumberKeyPressError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNumberValidError() As String
            Get
                Return ResourceManager.GetString("msgNumberValidError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgNumberValidRange() As String
            Get
                Return ResourceManager.GetString("msgNumberValidRange", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgOldDateErrorMessage() As String
            Get
                Return ResourceManager.GetString("msgOldDateErrorMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPostQuestionMessage() As String
            Get
                Return ResourceManager.GetString("msgPostQuestionMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPostSuccessMessage() As String
            Get
                Return ResourceManager.GetString("msgPostSuccessMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPostTicketsComplete() As String
            Get
                Return ResourceManager.GetString("msgPostTicketsComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPostTicketsInstructions() As String
            Get
                Return ResourceManager.GetString("msgPostTicketsInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPostTicketsQuestion() As String
            Get
                Return ResourceManager.GetString("msgPostTicketsQuestion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPurgeQuestion() As String
            Get
                Return ResourceManager.GetString("msgPurgeQuestion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgPurgeSuccess() As String
            Get
                Return ResourceManager.GetString("msgPurgeSuccess", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgRecordCount() As String
            Get
                Return ResourceManager.GetString("msgRecordCount", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgRecoverFluidInstructions() As String
            Get
                Return ResourceManager.GetString("msgRecoverFluidInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgRecoverFluidSuccessMessage() As String
            Get
                Return ResourceManager.GetString("msgRecoverFluidSuccessMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgShrinkBackupComplete() As String
            Get
                Return ResourceManager.GetString("msgShrinkBackupComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgShrinkComplete() As String
            Get
                Return ResourceManager.GetString("msgShrinkComplete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgShrinkNow() As String
            Get
                Return ResourceManager.GetString("msgShrinkNow", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgShrinkNowLong() As String
            Get
                Return ResourceManager.GetString("msgShrinkNowLong", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgSingleUserError() As String
            Get
                Return ResourceManager.GetString("msgSingleUserError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgUpdateFuelTankInstructions() As String
            Get
                Return ResourceManager.GetString("msgUpdateFuelTankInstructions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgUpdateOtherError() As String
            Get
                Return ResourceManager.GetString("msgUpdateOtherError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgValidTimeError() As String
            Get
                Return ResourceManager.GetString("msgValidTimeError", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property msgVehicleLicensesDue() As String
            Get
                Return ResourceManager.GetString("msgVehicleLicensesDue", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
