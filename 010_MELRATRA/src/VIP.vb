''' <summary>
''' Declares a public class named VIP that has no members.
''' </summary>
Public Class VIP

End Class
