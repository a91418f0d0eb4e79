''' <summary>
''' The class and entry names that frmPassword writes to its log, as the other callers pass them.
''' </summary>
Public Class Logs

    Public Class Classes
        Public Const main As String = "Main"
        Public Const VIP As String = "VIP"
    End Class

    Public Class Entries
        Public Const coupon As String = "coupon"
        Public Const vip_percent As String = "vip_percent"
        Public Const vip_points As String = "vip_points"
    End Class

End Class
