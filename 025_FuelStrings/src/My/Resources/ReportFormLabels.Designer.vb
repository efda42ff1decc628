Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
    Friend Class ReportFormLabels
        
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelStrings.ReportFormLabels", GetType(ReportFormLabels).Assembly)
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
        
        Friend Shared ReadOnly Property lblActiveOnly() As String
            Get
                Return ResourceManager.GetString("lblActiveOnly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDaysTillDue() As String
            Get
                Return ResourceManager.GetString("lblDaysTillDue", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblDaysTillExpire() As String
            Get
                Return ResourceManager.GetString("lblDaysTillExpire", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblExpirationDate() As String
            Get
                Return ResourceManager.GetString("lblExpirationDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFilter() As String
            Get
                Return ResourceManager.GetString("lblFilter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstCode() As String
            Get
                Return ResourceManager.GetString("lblFirstCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstCostCode() As String
            Get
                Return ResourceManager.GetString("lblFirstCostCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstDate() As String
            Get
                Return ResourceManager.GetString("lblFirstDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstDayOfMonth() As String
            Get
                Return ResourceManager.GetString("lblFirstDayOfMonth", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstDayOfYear() As String
            Get
                Return ResourceManager.GetString("lblFirstDayOfYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstDepartment() As String
            Get
                Return ResourceManager.GetString("lblFirstDepartment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstLocation() As String
            Get
                Return ResourceManager.GetString("lblFirstLocation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblFirstYear() As String
            Get
                Return ResourceManager.GetString("lblFirstYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblIncludeComment() As String
            Get
                Return ResourceManager.GetString("lblIncludeComment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblIncludeExempt() As String
            Get
                Return ResourceManager.GetString("lblIncludeExempt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastCode() As String
            Get
                Return ResourceManager.GetString("lblLastCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastDate() As String
            Get
                Return ResourceManager.GetString("lblLastDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastDepartment() As String
            Get
                Return ResourceManager.GetString("lblLastDepartment", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastLocation() As String
            Get
                Return ResourceManager.GetString("lblLastLocation", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLastYear() As String
            Get
                Return ResourceManager.GetString("lblLastYear", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblLocationCode() As String
            Get
                Return ResourceManager.GetString("lblLocationCode", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblMedium() As String
            Get
                Return ResourceManager.GetString("lblMedium", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblPageNo() As String
            Get
                Return ResourceManager.GetString("lblPageNo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblPercent() As String
            Get
                Return ResourceManager.GetString("lblPercent", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblReportDate() As String
            Get
                Return ResourceManager.GetString("lblReportDate", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblReportLevel() As String
            Get
                Return ResourceManager.GetString("lblReportLevel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblReportTime() As String
            Get
                Return ResourceManager.GetString("lblReportTime", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblSortOrder() As String
            Get
                Return ResourceManager.GetString("lblSortOrder", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblTaggedOnly() As String
            Get
                Return ResourceManager.GetString("lblTaggedOnly", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lblTypeReport() As String
            Get
                Return ResourceManager.GetString("lblTypeReport", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property levelDetail() As String
            Get
                Return ResourceManager.GetString("levelDetail", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property levelSummary() As String
            Get
                Return ResourceManager.GetString("levelSummary", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property levelTotals() As String
            Get
                Return ResourceManager.GetString("levelTotals", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
