Partial Class frmClientes
	Inherits System.Windows.Forms.Form

End Class
