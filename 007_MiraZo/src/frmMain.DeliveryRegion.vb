Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Delivery"
#End Region

End Class
