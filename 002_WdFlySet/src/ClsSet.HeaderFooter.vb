''' <summary>
''' The header and footer settings of a document's sections, by the part of the document a section
''' belongs to: the cover, up to five front and five closing sections recognised by their keywords,
''' the other front and closing sections, chapter 1 and chapters 2 onward (the worker's
''' ProcessSectionHeaders applies them).
''' </summary>
Partial Public Class ClsSet
    Public 页眉页脚_封面 As Struct_页眉页脚
    Public 页眉页脚_首部节1 As Struct_页眉页脚
    Public 页眉页脚_首部节2 As Struct_页眉页脚
    Public 页眉页脚_首部节3 As Struct_页眉页脚
    Public 页眉页脚_首部节4 As Struct_页眉页脚
    Public 页眉页脚_首部节5 As Struct_页眉页脚
    Public 页眉页脚_非特定节前部 As Struct_页眉页脚
    Public 页眉页脚_第1章 As Struct_页眉页脚
    Public 页眉页脚_第2到X章 As Struct_页眉页脚
    Public 页眉页脚_尾部节1 As Struct_页眉页脚
    Public 页眉页脚_尾部节2 As Struct_页眉页脚
    Public 页眉页脚_尾部节3 As Struct_页眉页脚
    Public 页眉页脚_尾部节4 As Struct_页眉页脚
    Public 页眉页脚_尾部节5 As Struct_页眉页脚
    Public 页眉页脚_非特定节尾部 As Struct_页眉页脚
End Class
