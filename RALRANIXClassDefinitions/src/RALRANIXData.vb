' Keeps one DisplayData and one Parameters object shared by the whole process. The loading
' constructor builds both once, and every instance's properties read and write those same shared
' fields. A value set through any instance is therefore seen by all instances.
Imports System.Management
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

<Serializable()> _
   Public Class RALRANIXData
    Private Shared _DisplayData As DisplayData
    Private Shared _Parameters As Parameters

    Private Shared Instantiated As Boolean = False

    Public Sub New()

    End Sub

    Public Sub New(ByVal LoadData As Boolean)

        ' The Instantiated flag makes every loading construction after the first a no-op. A False
        ' argument leaves the shared objects unset.
        If Instantiated = False And LoadData = True Then
            _DisplayData = New DisplayData(LoadData)
            _Parameters = New Parameters(LoadData)
            Instantiated = True
        End If

    End Sub


    Public Property DisplayData() As DisplayData
        Get
            Return _DisplayData
        End Get
        Set(ByVal Value As DisplayData)
            _DisplayData = Value
        End Set
    End Property

    Public Property Parameters() As Parameters
        Get
            Return _Parameters
        End Get
        Set(ByVal Value As Parameters)
            _Parameters = Value
        End Set
    End Property


End Class
