' Temporary: SoltaVel.CAD is out of 005's build until issue 14 brings CAD*.vb in; this file goes then.
Namespace SoltaVel
    Public Class CAD
    End Class
End Namespace
