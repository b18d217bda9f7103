''' <summary>
''' Only sets the caption "RALRANIXGroupBox" through InitializeComponent. It holds no controls.
''' </summary>
Friend Class Form1

	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

End Class
