''' <summary>
''' Converts between Date values and whole-second counts from 1 January 1970, so timestamps produced
''' by returnTimeStamp can be turned back into dates by returnDateTime.
''' </summary>
Public Class Time
    Function returnTimeStamp(ByVal thisDate As Date) As Object
        Dim mTimeSpan As TimeSpan
        Dim mTimeStamp As Integer
        Dim mDate As Date = New DateTime(1970, 1, 1, 0, 0, 0, 0)

        mTimeSpan = thisDate - mDate.ToLocalTime
        mTimeStamp = mTimeSpan.TotalSeconds
        ' Dates in daylight saving time lose 3600 seconds, so a summer date yields a count one
        ' hour lower.
        If thisDate.IsDaylightSavingTime = True Then mTimeStamp -= 3600
        returnTimeStamp = mTimeStamp
    End Function
    Public Function returnDateTime(ByVal timestamp As Integer) As Object
        If timestamp >= 0 Then
            returnDateTime = CDate("1.1.1970 00:00:00").AddSeconds(timestamp)
        Else
            returnDateTime = CDate("1.1.1970 00:00:00")
        End If
    End Function
End Class
