Namespace Background

    ''' <summary>The worker's commands, one member per tool command (TelvaNix.Worker implements it).</summary>
    Public Interface IWorker
    End Interface

End Namespace
