Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The strongly typed resources of FuelSecurity.Resources.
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("FuelSecurity.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property frmCreateSecurity() As String
            Get
                Return ResourceManager.GetString("frmCreateSecurity", resourceCulture)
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

        Friend ReadOnly Property lblDomain() As String
            Get
                Return ResourceManager.GetString("lblDomain", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblSysAdminName() As String
            Get
                Return ResourceManager.GetString("lblSysAdminName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblPassword() As String
            Get
                Return ResourceManager.GetString("lblPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblUseSQLServerSecurity() As String
            Get
                Return ResourceManager.GetString("lblUseSQLServerSecurity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblNewWindowsLogin() As String
            Get
                Return ResourceManager.GetString("lblNewWindowsLogin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblYes() As String
            Get
                Return ResourceManager.GetString("lblYes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblVersion() As String
            Get
                Return ResourceManager.GetString("lblVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnCancel() As String
            Get
                Return ResourceManager.GetString("btnCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnCreateSQLServerSecurity() As String
            Get
                Return ResourceManager.GetString("btnCreateSQLServerSecurity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnCreateWindowsSecurity() As String
            Get
                Return ResourceManager.GetString("btnCreateWindowsSecurity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnRevokeWindowsSecurity() As String
            Get
                Return ResourceManager.GetString("btnRevokeWindowsSecurity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property btnRevokeSQLSecurity() As String
            Get
                Return ResourceManager.GetString("btnRevokeSQLSecurity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgSuccess() As String
            Get
                Return ResourceManager.GetString("msgSuccess", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgRevokeSuccess() As String
            Get
                Return ResourceManager.GetString("msgRevokeSuccess", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgErrorTitle() As String
            Get
                Return ResourceManager.GetString("msgErrorTitle", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
