''' <summary>
''' Holds one report category's id and name, plus a total that starts at zero.
''' </summary>
Public Class ReportCat
  Public _catID As Integer
  Public _catName As String
  Public _total As Double

  Sub New(ByVal catID As Integer, ByVal catName As String)
    _catID = catID
    _catName = catName
  End Sub
End Class
