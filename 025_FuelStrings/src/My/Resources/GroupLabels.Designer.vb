Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class GroupLabels
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.GroupLabels", GetType(GroupLabels).Assembly)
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
        
        Friend Shared ReadOnly Property grpCostInfo() As String
            Get
                Return ResourceManager.GetString("grpCostInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpCurrentValues() As String
            Get
                Return ResourceManager.GetString("grpCurrentValues", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpDataEntryConstants() As String
            Get
                Return ResourceManager.GetString("grpDataEntryConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpFuel() As String
            Get
                Return ResourceManager.GetString("grpFuel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpFuelConstants() As String
            Get
                Return ResourceManager.GetString("grpFuelConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpFuelInformation() As String
            Get
                Return ResourceManager.GetString("grpFuelInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpGeneralInfo() As String
            Get
                Return ResourceManager.GetString("grpGeneralInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpMaintenance() As String
            Get
                Return ResourceManager.GetString("grpMaintenance", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpMeterInformation() As String
            Get
                Return ResourceManager.GetString("grpMeterInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpMeters() As String
            Get
                Return ResourceManager.GetString("grpMeters", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpMiscellaneous() As String
            Get
                Return ResourceManager.GetString("grpMiscellaneous", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpNewValues() As String
            Get
                Return ResourceManager.GetString("grpNewValues", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpOldValues() As String
            Get
                Return ResourceManager.GetString("grpOldValues", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpOptions() As String
            Get
                Return ResourceManager.GetString("grpOptions", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpOtherConstants() As String
            Get
                Return ResourceManager.GetString("grpOtherConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpReadOnlyInfo() As String
            Get
                Return ResourceManager.GetString("grpReadOnlyInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpRemindersSection() As String
            Get
                Return ResourceManager.GetString("grpRemindersSection", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpServiceInterval() As String
            Get
                Return ResourceManager.GetString("grpServiceInterval", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpSize() As String
            Get
                Return ResourceManager.GetString("grpSize", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpStandardWarranty() As String
            Get
                Return ResourceManager.GetString("grpStandardWarranty", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpStatMeters() As String
            Get
                Return ResourceManager.GetString("grpStatMeters", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpStatOther() As String
            Get
                Return ResourceManager.GetString("grpStatOther", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpStatRepairCosts() As String
            Get
                Return ResourceManager.GetString("grpStatRepairCosts", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpStatus() As String
            Get
                Return ResourceManager.GetString("grpStatus", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpTaxConstants() As String
            Get
                Return ResourceManager.GetString("grpTaxConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpTransaction() As String
            Get
                Return ResourceManager.GetString("grpTransaction", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpTreadInfo() As String
            Get
                Return ResourceManager.GetString("grpTreadInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpUnitInformation() As String
            Get
                Return ResourceManager.GetString("grpUnitInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpUnitTrackerConstants() As String
            Get
                Return ResourceManager.GetString("grpUnitTrackerConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpUserDefinedFields() As String
            Get
                Return ResourceManager.GetString("grpUserDefinedFields", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpValidateMetersOnROs() As String
            Get
                Return ResourceManager.GetString("grpValidateMetersOnROs", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpWarrantyInfo() As String
            Get
                Return ResourceManager.GetString("grpWarrantyInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property grpWeight() As String
            Get
                Return ResourceManager.GetString("grpWeight", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
