Imports System.Xml.Serialization

''' <summary>
''' The amino-acid parameter set of Parameters, stored beside Bacteria and handled the same way:
''' New(True) is the set made with default data, and DecryptAll/EncryptAll are called around the
''' clone that SaveSimulation takes. No code reads an amino-acid value yet, so the set holds no
''' field and both methods have nothing to convert.
''' </summary>
<Serializable()>
Public Class AminoAcids

    Public Sub New()
    End Sub

    Public Sub New(LoadData As Boolean)
    End Sub

    Public Sub DecryptAll()
    End Sub

    Public Sub EncryptAll()
    End Sub

End Class
