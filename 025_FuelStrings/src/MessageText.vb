''' <summary>
''' Returns localized message text from the MessageStrings resource table, one parameterless
''' function per entry, each reading a single string through the generated
''' My.Resources.MessageStrings accessor. The class keeps no state and does no formatting, joining
''' or substitution, so any values shown alongside a message are added by the caller. Each call
''' repeats the resource lookup for the accessor's Culture or the current UI culture, which means
''' the text follows culture changes made while the program runs. Several function names differ from
''' their resource keys, so the key on each line, not the function name, is what ties a message to
''' its stored text.
''' </summary>
Public Class MessageText

    Public Function AddCodeQuestion() As String
        ' The key is spelled msgAddCodeQueston; it must match the resource entry exactly, so
        ' renaming the entry means editing this line as well.
        Return My.Resources.MessageStrings.msgAddCodeQueston
    End Function

    Public Function AndString() As String
        ' Returns the stored word on its own; the class does not place it between other strings.
        Return My.Resources.MessageStrings.msgAndString
    End Function


    ''' <summary>
    ''' The short and long backup-and-shrink prompts are separate entries. Editing one does not
    ''' change the other.
    ''' </summary>
    Public Function BackupAndShrinkNow() As String
        Return My.Resources.MessageStrings.msgBackupAndShrinkNow
    End Function

    Public Function BackupAndShrinkNowLong() As String
        Return My.Resources.MessageStrings.msgBackupAndShrinkNowLong
    End Function

    ''' <summary>
    ''' BackupNow and BackupNowLong, like the shrink pair further down, read two independent
    ''' entries, and which one appears is chosen by the caller.
    ''' </summary>
    Public Function BackupNow() As String
        Return My.Resources.MessageStrings.msgBackupNow
    End Function

    Public Function BackupNowLong() As String
        Return My.Resources.MessageStrings.msgBackupNowLong
    End Function

    Public Function BackupComplete() As String
        Return My.Resources.MessageStrings.msgBackupComplete
    End Function

    Public Function BackupNotPerformed() As String
        Return My.Resources.MessageStrings.msgBackupNotPerformed
    End Function

    Public Function ConstraintException() As String
        Return My.Resources.MessageStrings.msgConstraintException
    End Function

    Public Function ConnectionError() As String
        Return My.Resources.MessageStrings.msgConnectionError
    End Function

    Public Function CriteriaDateError() As String
        Return My.Resources.MessageStrings.msgCriteriaDateError
    End Function

    ''' <summary>
    ''' CriteriaDateError and CriteriaDateErrorMessage read two different entries, so changing one
    ''' leaves the other as it was.
    ''' </summary>
    Public Function CriteriaDateErrorMessage() As String
        Return My.Resources.MessageStrings.msgCriteriaDateErrorMessage
    End Function

    Public Function CriteriaTextError() As String
        Return My.Resources.MessageStrings.msgCriteriaTextError
    End Function

    Public Function CriteriaNumberError() As String
        Return My.Resources.MessageStrings.msgCriteriaNumberError
    End Function

    Public Function DateRangeErrorMessage() As String
        Return My.Resources.MessageStrings.msgDateRangeErrorMessage
    End Function

    Public Function DateValidErrorMessage() As String
        Return My.Resources.MessageStrings.msgDateValidErrorMessage
    End Function

    Public Function DeletePostedTicketMessage() As String
        Return My.Resources.MessageStrings.msgDeletePostedTicketMessage
    End Function

    Public Function DateCompleted() As String
        Return My.Resources.MessageStrings.msgDateCompleted
    End Function

    Public Function Delete() As String
        Return My.Resources.MessageStrings.msgDelete
    End Function

    Public Function DeleteCodeError() As String
        Return My.Resources.MessageStrings.msgDeleteCodeError
    End Function

    Public Function DeleteCodeSuccess() As String
        Return My.Resources.MessageStrings.msgDeleteCodeSuccess
    End Function

    Public Function DeleteUnknownError() As String
        Return My.Resources.MessageStrings.msgDeleteUnknownError
    End Function

    Public Function DeleteRelationError() As String
        Return My.Resources.MessageStrings.msgDeleteRelationError
    End Function

    Public Function DeleteUnitMessage() As String
        Return My.Resources.MessageStrings.msgDeleteUnitMessage
    End Function

    Public Function DeleteUnknownUnit() As String
        Return My.Resources.MessageStrings.msgDeleteUnknownUnit
    End Function

    Public Function DeleteUnknownConstantError() As String
        Return My.Resources.MessageStrings.msgDeleteUnknownConstantError
    End Function

    Public Function DuplicateRecordError() As String
        Return My.Resources.MessageStrings.msgDuplicateRecordError
    End Function

    ''' <summary>
    ''' EditError1 and EditError2 are stored as separate entries and returned unchanged; nothing
    ''' here combines them.
    ''' </summary>
    Public Function EditError1() As String
        Return My.Resources.MessageStrings.msgEditError1
    End Function

    Public Function EditError2() As String
        Return My.Resources.MessageStrings.msgEditError2
    End Function

    Public Function EmployeeLicensesDue() As String
        Return My.Resources.MessageStrings.msgEmployeeLicensesDue
    End Function

    Public Function ErrorCantReceiveMore() As String
        Return My.Resources.MessageStrings.msgErrorCantReceiveMore
    End Function

    Public Function ErrorBackorderedPOs() As String
        ' The key is msgErrorBackorderdPos, which is spelled differently from the function name,
        ' so searches by function name will not find the entry.
        Return My.Resources.MessageStrings.msgErrorBackorderdPos
    End Function

    Public Function ErrorMessage() As String
        Return My.Resources.MessageStrings.msgErrorMessage
    End Function

    ''' <summary>
    ''' ErrorTitle and ErrorMessage are separate entries and are returned independently of each
    ''' other.
    ''' </summary>
    Public Function ErrorTitle() As String
        Return My.Resources.MessageStrings.msgErrorTitle
    End Function

    Public Function EditPostedTicketMessage() As String
        Return My.Resources.MessageStrings.msgEditPostedTicketMessage
    End Function

    Public Function ErrorExceedsMax() As String
        Return My.Resources.MessageStrings.msgErrorExceedsMax
    End Function

    Public Function ErrorMeterLessThanMax() As String
        Return My.Resources.MessageStrings.msgErrorMeterLessThanMax
    End Function

    ''' <summary>
    ''' ErrorMPG1 and ErrorMPG2 each return one complete entry; this class does not join the two.
    ''' </summary>
    Public Function ErrorMPG1() As String
        Return My.Resources.MessageStrings.msgErrorMPG1
    End Function

    Public Function ErrorMPG2() As String
        Return My.Resources.MessageStrings.msgErrorMPG2
    End Function

    Public Function ErrorFuelTankSize() As String
        Return My.Resources.MessageStrings.msgErrorFuelTankSize
    End Function

    Public Function ImportTicketsInstructions() As String
        Return My.Resources.MessageStrings.msgImportTicketsInstructions
    End Function


    Public Function ImportSuccessMessage() As String
        Return My.Resources.MessageStrings.msgImportSuccessMessage
    End Function


    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so callers can write InactiveCode; the
    ''' resource key msgInactiveCode is written here exactly as generated.
    ''' </summary>
    Public Function InActiveCode() As String
        Return My.Resources.MessageStrings.msgInactiveCode
    End Function

    Public Function LiteSystemMessage() As String
        Return My.Resources.MessageStrings.msgLiteSystemMessage
    End Function

    Public Function LoginMessage() As String
        Return My.Resources.MessageStrings.msgLoginMessage
    End Function

    Public Function LastBackup() As String
        Return My.Resources.MessageStrings.msgLastBackup
    End Function

    Public Function LastShrink() As String
        Return My.Resources.MessageStrings.msgLastShrink
    End Function

    Public Function KeyPressError() As String
        Return My.Resources.MessageStrings.msgKeyPressError
    End Function

    Public Function MaintenanceTitle() As String
        Return My.Resources.MessageStrings.msgMaintenanceTitle
    End Function

    Public Function MustEnterValidCode() As String
        Return My.Resources.MessageStrings.msgMustEnterValidCode
    End Function

    Public Function MustEnterSoftwareKey() As String
        Return My.Resources.MessageStrings.msgMustEnterSoftwareKey
    End Function

    ''' <summary>
    ''' MessageBoxTitle is its own entry, separate from ErrorTitle and MaintenanceTitle, so changing
    ''' one title leaves the others as they are.
    ''' </summary>
    Public Function MessageBoxTitle() As String
        Return My.Resources.MessageStrings.msgMessageBoxTitle
    End Function

    Public Function NewMeterSuccess() As String
        Return My.Resources.MessageStrings.msgNewMeterSuccess
    End Function

    Public Function NewMeterWarning() As String
        Return My.Resources.MessageStrings.msgNewMeterWarning
    End Function

    Public Function NoMaintenanceRequired() As String
        Return My.Resources.MessageStrings.msgNoMaintenanceRequired
    End Function

    Public Function NoDetailRecords() As String
        Return My.Resources.MessageStrings.msgNoDetailRecords
    End Function

    Public Function NoReportMessage() As String
        Return My.Resources.MessageStrings.msgNoReportMessage
    End Function

    Public Function NewDateErrorMessage() As String
        Return My.Resources.MessageStrings.msgNewDateErrorMessage
    End Function

    Public Function NoActionRequired() As String
        Return My.Resources.MessageStrings.msgNoActionRequired
    End Function

    Public Function NumberKeyPressError() As String
        Return My.Resources.MessageStrings.msgNumberKeyPressError
    End Function

    Public Function NumberValidRange() As String
        Return My.Resources.MessageStrings.msgNumberValidRange
    End Function

    Public Function NumberValidError() As String
        Return My.Resources.MessageStrings.msgNumberValidError
    End Function

    Public Function OldDateErrorMessage() As String
        Return My.Resources.MessageStrings.msgOldDateErrorMessage
    End Function

    Public Function PostQuestionMessage() As String
        Return My.Resources.MessageStrings.msgPostQuestionMessage
    End Function

    Public Function PostSuccessMessage() As String
        Return My.Resources.MessageStrings.msgPostSuccessMessage
    End Function


    Public Function PostTicketsInstructions() As String
        Return My.Resources.MessageStrings.msgPostTicketsInstructions
    End Function

    Public Function PostTicketsComplete() As String
        Return My.Resources.MessageStrings.msgPostTicketsComplete
    End Function


    Public Function PostTicketsQuestion() As String
        Return My.Resources.MessageStrings.msgPostTicketsQuestion
    End Function

    Public Function PurgeSuccess() As String
        Return My.Resources.MessageStrings.msgPurgeSuccess
    End Function

    Public Function PurgeQuestion() As String
        Return My.Resources.MessageStrings.msgPurgeQuestion
    End Function

    Public Function RecordCount() As String
        ' The function takes no count and returns the stored text as is, so any number displayed
        ' with it comes from the caller.
        Return My.Resources.MessageStrings.msgRecordCount
    End Function

    Public Function RecoverFluidTicketInstructions() As String
        ' The key is msgRecoverFluidInstructions, which has no "Ticket" in it even though the
        ' function name does.
        Return My.Resources.MessageStrings.msgRecoverFluidInstructions
    End Function

    Public Function RecoverFluidTicketSuccess() As String
        ' The key msgRecoverFluidSuccessMessage differs from the function name in two places, so
        ' search by key when editing this text.
        Return My.Resources.MessageStrings.msgRecoverFluidSuccessMessage
    End Function

    Public Function SingleUserErrorMessage() As String
        ' The function name ends in ErrorMessage, but the key is msgSingleUserError.
        Return My.Resources.MessageStrings.msgSingleUserError
    End Function

    Public Function ShrinkBackupComplete() As String
        Return My.Resources.MessageStrings.msgShrinkBackupComplete
    End Function

    ''' <summary>
    ''' ShrinkComplete and ShrinkBackupComplete are distinct entries, so a change to one completion
    ''' message leaves the other untouched.
    ''' </summary>
    Public Function ShrinkComplete() As String
        Return My.Resources.MessageStrings.msgShrinkComplete
    End Function

    Public Function ShrinkNow() As String
        Return My.Resources.MessageStrings.msgShrinkNow
    End Function

    Public Function ShrinkNowLong() As String
        Return My.Resources.MessageStrings.msgShrinkNowLong
    End Function

    Public Function UpdateFuelTankInstructions() As String
        Return My.Resources.MessageStrings.msgUpdateFuelTankInstructions
    End Function

    Public Function ValidTimeError() As String
        Return My.Resources.MessageStrings.msgValidTimeError
    End Function

    Public Function VehicleLicensesDue() As String
        Return My.Resources.MessageStrings.msgVehicleLicensesDue
    End Function

End Class
