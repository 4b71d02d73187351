Namespace DynamicDLL.localInterface

    ''' <summary>The type of SharedState.DocumentInterface; nothing in the program uses it.</summary>
    Public Interface DocInter
    End Interface

End Namespace
