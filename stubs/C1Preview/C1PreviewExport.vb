' Stand-in for ComponentOne's C1.C1Preview.Export exporters (the report engine's document writers).
Namespace C1.C1Preview.Export

    Public Class C1dExporter
        Public Property ShowOptions As Boolean
        Public Property Preview As Boolean
    End Class

    Public Class C1dxExporter
        Public Property ShowOptions As Boolean
        Public Property Preview As Boolean
    End Class

End Namespace
