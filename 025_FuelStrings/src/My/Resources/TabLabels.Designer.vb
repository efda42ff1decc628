Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class TabLabels
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.TabLabels", GetType(TabLabels).Assembly)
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
        
        Friend Shared ReadOnly Property tabCompanyInfo() As String
            Get
                Return ResourceManager.GetString("tabCompanyInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabDataEntryConstants() As String
            Get
                Return ResourceManager.GetString("tabDataEntryConstants", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabFuelMeters() As String
            Get
                Return ResourceManager.GetString("tabFuelMeters", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabFuelQtyAndCosts() As String
            Get
                Return ResourceManager.GetString("tabFuelQtyAndCosts", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabGeneralInfo() As String
            Get
                Return ResourceManager.GetString("tabGeneralInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabInformation() As String
            Get
                Return ResourceManager.GetString("tabInformation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabLicense() As String
            Get
                Return ResourceManager.GetString("tabLicense", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabMeterFuelMeter() As String
            Get
                Return ResourceManager.GetString("tabMeterFuelMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabMeterHourMeter() As String
            Get
                Return ResourceManager.GetString("tabMeterHourMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabMeterOdometer() As String
            Get
                Return ResourceManager.GetString("tabMeterOdometer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabMeterOtherMeter() As String
            Get
                Return ResourceManager.GetString("tabMeterOtherMeter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabMetersAndCosts() As String
            Get
                Return ResourceManager.GetString("tabMetersAndCosts", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabNotes() As String
            Get
                Return ResourceManager.GetString("tabNotes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabReminders() As String
            Get
                Return ResourceManager.GetString("tabReminders", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property tabStatus() As String
            Get
                Return ResourceManager.GetString("tabStatus", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
