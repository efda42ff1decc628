''' <summary>
''' Checks the key stored in My.Settings, not a passed value. The other properties hold the result
''' of the last ValidKey read and are all False until then.
''' </summary>
Public Class ValidateKey
    Private bValidKey As Boolean = False
    Private bBasicSystem As Boolean = False
    Private bNetworkSystem As Boolean = False
    Private strFuelPumpKey As String = Space(0)
    Private bMultiCompany As Boolean = False
    Private bUseSqlSecurity As Boolean = False

    Public Sub ChangeKey(ByVal strKey As String)
        My.Settings.SoftwareKey = strKey
        My.Settings.Save()
    End Sub

    Private Sub ClearKey()
        My.Settings.SoftwareKey = Space(0)
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Key layout by index: 0-7 edition, 9-12 network, 14-17 multi-company, and an optional 19 for
    ''' SQL security. Characters 8, 13 and 18 are never read, so any separator passes.
    ''' </summary>
    Private Sub CheckKey()
        Dim strWorkString As String = Space(0)
        Dim strArg As String = Space(0)

        ' Flags are reset first so a failed check leaves none set from an earlier pass.
        bValidKey = False
        bBasicSystem = False
        bNetworkSystem = False
        strFuelPumpKey = Space(0)
        bMultiCompany = False
        bUseSqlSecurity = False

        '####################################################################################
        ' get key
        '####################################################################################

        strWorkString = My.Settings.SoftwareKey


        ' Eighteen characters reach index 17, the end of the last required segment, so the
        ' Substring calls below cannot run past the end.
        If strWorkString.Length < 18 Then
            ClearKey()
            bValidKey = False
            Exit Sub
        End If

        '####################################################################################
        ' Key Part 1
        ' basic or dealer system
        '####################################################################################
        strArg = strWorkString.Substring(0, 8)

        ' Every failed segment clears the saved key and exits, so the flags of later segments stay
        ' False.
        Select Case strArg
            Case "DB415CD3"
                ' basic system
                bBasicSystem = True
                ' the key is good
                ' read next argument
            Case "C0D4E8DA"
                ' dealer system
                bBasicSystem = False
                ' the key is good
                ' read next arg
            Case Else
                ' the key is bogus clear it out
                ClearKey()
                ' reset gl
                bValidKey = False
                Exit Sub
        End Select

        '####################################################################################
        ' Key Part 2
        ' network system true or false
        '####################################################################################
        strArg = strWorkString.Substring(9, 4)

        Select Case strArg
            Case "FC87"
                ' network system
                bNetworkSystem = True
                ' the key is good
                ' read next argument
            Case "DEE7"
                ' single system
                bNetworkSystem = False
                ' the key is good
                ' read next arg
            Case Else
                ' the key is bogus clear it out
                ClearKey()
                ' reset gl
                bValidKey = False
                Exit Sub
        End Select
        '####################################################################################
        ' Key Part 4
        ' multi company true or false
        '####################################################################################
        strArg = strWorkString.Substring(14, 4)

        Select Case strArg
            Case "B373"
                bMultiCompany = True
            Case "BD85"
                bMultiCompany = False
            Case Else
                ClearKey()
                bValidKey = False
                Exit Sub
        End Select

        '####################################################################################
        ' Key Part 5
        ' sql 2005 security mode
        ' can be any length above minimum
        '####################################################################################
        If Len(strWorkString) > 19 Then
            'have more arguments to read
            strArg = strWorkString.Substring(19, 1)
            ' A character at index 19 must be 1. Any other value rejects the whole key instead of
            ' leaving SQL security off. Characters after index 19 are ignored.
            Select Case strArg
                Case "1"
                    bUseSqlSecurity = True
                    'this is a valid key
                Case Else
                    ' the key is bogus clear it out
                    ClearKey()
                    ' reset gl
                    bValidKey = False
                    Exit Sub
            End Select
        End If



        '####################################################################################
        ' key is good mark it as active
        '####################################################################################
        bValidKey = True

        Exit Sub

    End Sub

    Public ReadOnly Property ValidKey() As Boolean
        Get
            ' Every read re-runs the check and can wipe the saved key.
            CheckKey()
            ValidKey = bValidKey
        End Get
    End Property

    Public ReadOnly Property BasicSystem() As Boolean
        Get
            BasicSystem = bBasicSystem
        End Get
    End Property

    Public ReadOnly Property NetworkSystem() As Boolean
        Get
            NetworkSystem = bNetworkSystem
        End Get
    End Property

    Public ReadOnly Property FuelPumpKey() As String
        Get
            FuelPumpKey = strFuelPumpKey
        End Get
    End Property

    Public ReadOnly Property MultiCompany() As Boolean
        Get
            MultiCompany = bMultiCompany
        End Get
    End Property

    Public ReadOnly Property SQLSecurityMode() As Boolean
        Get
            SQLSecurityMode = bUseSqlSecurity
        End Get
    End Property
End Class
