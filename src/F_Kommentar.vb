Partial Friend Class F_Kommentar
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' All controls stay Nothing until InitializeComponent below has run.
	''' </summary>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
End Class
