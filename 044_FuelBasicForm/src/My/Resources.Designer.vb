Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The strongly typed resources of FuelBasicForm.Resources (My/Resources.resx).
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("FuelBasicForm.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Tutorial_DepartmentCode() As String
            Get
                Return ResourceManager.GetString("Tutorial_DepartmentCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Tutorial_LicenseType() As String
            Get
                Return ResourceManager.GetString("Tutorial_LicenseType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Tutorial_Manufacturer() As String
            Get
                Return ResourceManager.GetString("Tutorial_Manufacturer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Tutorial_TaxCode() As String
            Get
                Return ResourceManager.GetString("Tutorial_TaxCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Tutorial_UnitStatusCode() As String
            Get
                Return ResourceManager.GetString("Tutorial_UnitStatusCode", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
