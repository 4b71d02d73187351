''' <summary>
''' The licence checks. They read the signed-in user's state as the server gave it (C_用户); the
''' server stand-in answers every account as unregistered and refuses every rule request, so each
''' check fails until a test sets that state itself.
''' </summary>
Partial Public Class ClsSet
    ''' <summary>The signed-in user as the server reported: type (0 unregistered, 1 time-limited, 2 permanent), time-out, uses and money left.</summary>
    Public C_用户 As Struct_User

    ''' <summary>The user holds a licence in force: permanent, or time-limited and not timed out.</summary>
    Public ReadOnly Property Chk_Valid As Boolean
        Get
            Return C_用户.UserType = 2 OrElse (C_用户.UserType = 1 AndAlso Not C_用户.LtdTimeOut)
        End Get
    End Property

    ''' <summary>A: the user is registered.</summary>
    Public ReadOnly Property Fus_A As Boolean
        Get
            Return C_用户.UserType = 1 OrElse C_用户.UserType = 2
        End Get
    End Property

    ''' <summary>B: the licence has uses left (permanent, or a time-limited count above zero).</summary>
    Public ReadOnly Property Fus_B As Boolean
        Get
            Return C_用户.UserType = 2 OrElse (C_用户.UserType = 1 AndAlso C_用户.LtdCount > 0)
        End Get
    End Property

    ''' <summary>C: a time-limited licence has run out of time.</summary>
    Public ReadOnly Property Fus_C As Boolean
        Get
            Return C_用户.UserType = 1 AndAlso C_用户.LtdTimeOut
        End Get
    End Property

    ''' <summary>D: a time-limited licence has spent more than its money.</summary>
    Public ReadOnly Property Fus_D As Boolean
        Get
            Return C_用户.UserType = 1 AndAlso C_用户.LtdMoney < 0
        End Get
    End Property

    ''' <summary>
    ''' The paragraph rule string from the server (rule/paragraph), asked for the signed-in user;
    ''' "" when the server refuses or cannot be reached (the callers log that and go on).
    ''' </summary>
    Public Function Set_GetNetString() As String
        Return Service.Function.CoreService.Ask("rule/paragraph", New Specialized.NameValueCollection From {{"account", C_用户.UserName}})
    End Function
End Class
