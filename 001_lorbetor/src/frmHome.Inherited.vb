Partial Public Class frmHome
    Inherits System.Windows.Forms.Form

#Region " Inherited "
#End Region
    
End Class
