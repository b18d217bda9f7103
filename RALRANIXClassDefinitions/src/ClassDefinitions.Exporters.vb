Public Class C1dClass
    Inherits C1.C1Preview.Export.C1dExporter
    ''' <summary>
    ''' Sets up exporting to run without an options dialog and without opening the exported result
    ''' afterwards.
    ''' </summary>
    Public Sub New()
        MyBase.ShowOptions = False
        MyBase.Preview = False
    End Sub
End Class

Public Class C1dXclass
    Inherits C1.C1Preview.Export.C1dxExporter
    ''' <summary>
    ''' Applies the same two settings as C1dClass, on the C1dxExporter base instead.
    ''' </summary>
    Public Sub New()
        MyBase.ShowOptions = False
        MyBase.Preview = False
    End Sub
End Class
