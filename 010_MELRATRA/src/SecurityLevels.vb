Partial Public Class Security

    ''' <summary>
    ''' The password level frmPassword asks for: main is the everyday manager check (0, as the
    ''' other callers pass it), vip the VIP card changes.
    ''' </summary>
    Public Enum password_level
        main = 0
        vip = 1
    End Enum

End Class
