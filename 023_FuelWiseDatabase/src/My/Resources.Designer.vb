Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The strongly typed resources of FuelWiseDatabase.Resources.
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelWiseDatabase.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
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

        Friend ReadOnly Property frmDatabaseUtility() As String
            Get
                Return ResourceManager.GetString("frmDatabaseUtility", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblInstructions() As String
            Get
                Return ResourceManager.GetString("lblInstructions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblServerName() As String
            Get
                Return ResourceManager.GetString("lblServerName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblCompanyCode() As String
            Get
                Return ResourceManager.GetString("lblCompanyCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblUseSQLSecurity() As String
            Get
                Return ResourceManager.GetString("lblUseSQLSecurity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblYes() As String
            Get
                Return ResourceManager.GetString("lblYes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblSystemAdminName() As String
            Get
                Return ResourceManager.GetString("lblSystemAdminName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblPassword() As String
            Get
                Return ResourceManager.GetString("lblPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblDatabaseProgress() As String
            Get
                Return ResourceManager.GetString("lblDatabaseProgress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblConversionProgress() As String
            Get
                Return ResourceManager.GetString("lblConversionProgress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblVersion() As String
            Get
                Return ResourceManager.GetString("lblVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnCreateEmpty() As String
            Get
                Return ResourceManager.GetString("btnCreateEmpty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnConvertExisting() As String
            Get
                Return ResourceManager.GetString("btnConvertExisting", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnCancel() As String
            Get
                Return ResourceManager.GetString("btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgSuccess() As String
            Get
                Return ResourceManager.GetString("msgSuccess", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgErrorTitle() As String
            Get
                Return ResourceManager.GetString("msgErrorTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFolderDialogInstructions() As String
            Get
                Return ResourceManager.GetString("strFolderDialogInstructions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOpenFileTitle() As String
            Get
                Return ResourceManager.GetString("strOpenFileTitle", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
