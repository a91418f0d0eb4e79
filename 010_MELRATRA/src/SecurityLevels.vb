Partial Public Class Security

    ''' <summary>
    ''' Whose password frmPassword takes: 0 (as every other caller passes) is any active employee
    ''' holding the privilege asked for; the privilege, not the level, tells VIP changes apart.
    ''' </summary>
    Public Enum password_level
        main = 0
        vip = 0
    End Enum

End Class
