Namespace Background

    ''' <summary>
    ''' The worker's commands, one member per command: what the main window's controls start through
    ''' the controller (Controller.Run), off the UI thread. TelvaNix.Worker implements them.
    ''' </summary>
    Public Interface IWorker
        ''' <summary>A7: takes the page setup, headings and other formats from the document into the settings.</summary>
        Sub ApplyFormattingPasses()
        ''' <summary>A8: one-click processing, the steps that C_企业化设置.一键处理_* switch on.</summary>
        Sub RunOneClickProcessing()
        ''' <summary>A9: the headers and footers of the document's sections.</summary>
        Sub ProcessSectionHeaders()
    End Interface

End Namespace
