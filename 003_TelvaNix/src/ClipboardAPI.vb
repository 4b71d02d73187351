Namespace TelvaNix
    Public Class ClipboardAPI

        ''' <summary>
        ''' The other calls need the clipboard opened by this first; pair each successful open with
        ''' CloseClipboard, or other programs stay locked out.
        ''' </summary>
        Public Declare Auto Function OpenClipboard Lib "user32.dll" Alias "OpenClipboard" (ByVal hWnd As IntPtr) As Boolean

        Public Declare Auto Function EmptyClipboard Lib "user32.dll" Alias "EmptyClipboard" () As Boolean
        ''' <summary>
        ''' Once this succeeds, the system owns the passed handle, so the caller must not free it.
        ''' </summary>
        Public Declare Auto Function SetClipboardData Lib "user32.dll" Alias "SetClipboardData" (ByVal uFormat As Int32, ByVal hWnd As IntPtr) As IntPtr
        Public Declare Auto Function CloseClipboard Lib "user32.dll" Alias "CloseClipboard" () As Boolean
        Public Declare Auto Function GetClipboardData Lib "user32.dll" Alias "GetClipboardData" (ByVal uFormat As Int32) As IntPtr
        Public Declare Auto Function IsClipboardFormatAvailable Lib "user32.dll" Alias "IsClipboardFormatAvailable" (ByVal uFormat As Int32) As Int16

    End Class

End Namespace
