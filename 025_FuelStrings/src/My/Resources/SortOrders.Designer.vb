Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class SortOrders
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.SortOrders", GetType(SortOrders).Assembly)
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
        
        Friend Shared ReadOnly Property sortBirthDate() As String
            Get
                Return ResourceManager.GetString("sortBirthDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortDateTime() As String
            Get
                Return ResourceManager.GetString("sortDateTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortDepartmentCode() As String
            Get
                Return ResourceManager.GetString("sortDepartmentCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortDepartmentLocation() As String
            Get
                Return ResourceManager.GetString("sortDepartmentLocation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortDepartmentUnit() As String
            Get
                Return ResourceManager.GetString("sortDepartmentUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortEmployeeCode() As String
            Get
                Return ResourceManager.GetString("sortEmployeeCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLicenseNumber() As String
            Get
                Return ResourceManager.GetString("sortLicenseNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLicenseTypeCode() As String
            Get
                Return ResourceManager.GetString("sortLicenseTypeCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLocationCode() As String
            Get
                Return ResourceManager.GetString("sortLocationCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLocationDepartment() As String
            Get
                Return ResourceManager.GetString("sortLocationDepartment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLocationType() As String
            Get
                Return ResourceManager.GetString("sortLocationType", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortLocationUnit() As String
            Get
                Return ResourceManager.GetString("sortLocationUnit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortManufacturerCode() As String
            Get
                Return ResourceManager.GetString("sortManufacturerCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortModelCode() As String
            Get
                Return ResourceManager.GetString("sortModelCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortModelYear() As String
            Get
                Return ResourceManager.GetString("sortModelYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortPumpNumber() As String
            Get
                Return ResourceManager.GetString("sortPumpNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortPumpTranNo() As String
            Get
                Return ResourceManager.GetString("sortPumpTranNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTagNumber() As String
            Get
                Return ResourceManager.GetString("sortTagNumber", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTankCode() As String
            Get
                Return ResourceManager.GetString("sortTankCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTaxCode() As String
            Get
                Return ResourceManager.GetString("sortTaxCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTicketID() As String
            Get
                Return ResourceManager.GetString("sortTicketID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTransactionDate() As String
            Get
                Return ResourceManager.GetString("sortTransactionDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortTypeFluidCode() As String
            Get
                Return ResourceManager.GetString("sortTypeFluidCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortUnitID() As String
            Get
                Return ResourceManager.GetString("sortUnitID", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortUnitStatusCode() As String
            Get
                Return ResourceManager.GetString("sortUnitStatusCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortUserName() As String
            Get
                Return ResourceManager.GetString("sortUserName", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortVendorCode() As String
            Get
                Return ResourceManager.GetString("sortVendorCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property sortVINNumber() As String
            Get
                Return ResourceManager.GetString("sortVINNumber", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
