''' <summary>The licence checks read the signed-in user's state; the server refuses, so they fail until a test sets it.</summary>
Public Class GateTests

    <Fact>
    Public Sub Gates_hold_for_an_unregistered_user_and_open_for_a_licence_in_force()
        Dim s As New ClsSet
        Assert.False(s.Chk_Valid)
        Assert.False(s.Fus_A)
        Assert.Equal("", s.Set_GetNetString())

        s.C_用户 = New Struct_User With {.UserType = 2}
        Assert.True(s.Chk_Valid And s.Fus_A And s.Fus_B And s.Fus_C = False And s.Fus_D = False)

        s.C_用户 = New Struct_User With {.UserType = 1, .LtdCount = 3, .LtdTimeOut = True}
        Assert.False(s.Chk_Valid)
        Assert.True(s.Fus_C)
    End Sub
End Class
