' Builds three receipt-printer report strings. The coupon report reads discounted orders from the
' database, grouped per employee, and looks up each employee's name. The two removal reports first
' have the passed calculator object compile post-send item removal data, then read its parallel
' arrays by index. All three start with a centred, enlarged title and timestamp, add a banner when
' connected to the training database, and finish with a bold total line.
#Region "Imports"

Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility.VB6
#End Region

Partial Public Class Orders

    Public Function CreateCoupReport()

        ' Each printer control sequence starts with the escape character: "|cA" centres, "|3C"
        ' enlarges, "|bC" bolds, "|uC" underlines, and "|N" resets to normal.
        Dim ESC As New FixedLengthString(1)
        ESC.Value = Chr(27)

        Dim sql As String
        Dim text As String = ESC.Value & "|cA" & ESC.Value & "|3CCoupon/Discount Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        text += ESC.Value + "|N" + ESC.Value + "|bC" & ESC.Value & "|uC" & MakePrintString(My.Settings.register_chars, "Employee (#)", "Amount") & vbCrLf
        ' InStr returns a position above zero when the connection string contains the training
        ' database name, so any match adds the banner.
        If InStr(mConnString, "melratra_trainer") Then
            text &= vbCrLf & ESC.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & ESC.Value & "|N"
        End If

        Dim discount As Decimal
        ' Only completed orders (status C) still open for end of day (eod_status O) with a
        ' positive discount count. Each row gives the discount total, the employee id and the
        ' order count.
        sql = "SELECT SUM(discount) AS discount, employee_id, COUNT(*) AS number " _
            & "FROM orders " _
            & "WHERE status = 'C' AND eod_status = 'O' AND discount > 0 " _
            & "GROUP BY employee_id"
        Dim empName As String
        Try
            mConn = New SqlClient.SqlConnection(mConnString)
            mConn.Open()
            mCommand = New SqlClient.SqlCommand(sql, mConn)
            mReader = mCommand.ExecuteReader
            Do While mReader.Read
                ' Rows with a zero total or a non-positive id are skipped, so they add nothing to
                ' the total.
                If mReader.GetDecimal(0) > 0 And mReader.GetValue(1) > 0 Then
                    ' The id is quote-doubled before being embedded. The name columns are
                    ' decrypted by SQL Server with a passphrase and joined with a space.
                    sql = "SELECT CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',fname)) + ' ' + CONVERT(varchar(max),DECRYPTBYPASSPHRASE('YOUR_PASSPHRASE',lname)) AS name " _
                        & "FROM employees " _
                        & "WHERE employee_id = '" & Replace(CStr(mReader.GetValue(1)), "'", "''") & "'"
                    ' The label is the name followed by the order count, e.g. a count of 3 gives
                    ' "name(3)".
                    empName = mQuery.SelectString(sql, 0) & "(" & mReader.GetValue(2) & ")"
                    text &= ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, empName, Format(mReader.GetDecimal(0), "c")) & vbCrLf
                    ' Only printed rows are summed, so the total matches the listed amounts.
                    discount += mReader.GetDecimal(0)
                End If
            Loop
            mReader.Close()
            mConn.Close()
            mConn.Dispose()
        Catch myerror As SqlException
            mConn.Dispose()
            ErrorLog.AppEventLog(myerror, "")
            text &= vbCrLf & ESC.Value & "|N" & ESC.Value & "|bC" & "*** INCOMPLETE - DATABASE ERROR ***" & vbCrLf
        End Try
        text &= vbCrLf & ESC.Value & "|N" & ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Total", Format(discount, "c")) & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ESC.Value & "|N"
        Return text
    End Function

    Public Function CreateManagerRemovalReport(calc)

        Dim ESC As New FixedLengthString(1)
        ESC.Value = Chr(27)

        ' compilePostSIR must run before the arrays below are read. Because calc is untyped, its
        ' members are resolved at run time.
        calc.compilePostSIR()

        Dim i As Integer
        Dim text As String = ESC.Value & "|cA" & ESC.Value & "|3CManager Post Send Item Removal Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        If InStr(mConnString, "melratra_trainer") Then
            text &= vbCrLf & ESC.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & ESC.Value & "|N"
        End If
        text += ESC.Value + "|N" + ESC.Value + "|bC" & ESC.Value & "|uC" & MakePrintString(My.Settings.register_chars, "Manager (#)", "Amount") & vbCrLf
        Dim numEmps As Integer
        Dim totalMgr As Integer = 0
        Dim totalAmount As Double = 0
        With calc
            numEmps = .numEmps
            ' The bound is inclusive, so each array needs numEmps + 1 entries. An index with no
            ' name or no positive amount is skipped.
            For i = 0 To numEmps
                If Not IsNothing(.mgrNameArray(i)) And .todayMgrPostSIRArray(i) > 0 Then
                    text &= ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, .mgrNameArray(i) & "(" & CStr(.todayMgrPostSIRCount(i)) & ")", Format(.todayMgrPostSIRArray(i), "c")) & vbCrLf
                    totalAmount += .todayMgrPostSIRArray(i)
                    ' Summed removal counts appear as n in "Total(n)" next to the summed amount.
                    totalMgr += .todayMgrPostSIRCount(i)
                End If
            Next
        End With

        text &= vbCrLf & ESC.Value & "|N" & ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Total(" & totalMgr & ")", Format(totalAmount, "c")) & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ESC.Value & "|N"
        Return (text)
    End Function

    Public Function CreateEmpRemovalReport(calc)

        Dim ESC As New FixedLengthString(1)
        ESC.Value = Chr(27)

        ' As in the manager report, the data must be compiled before the employee arrays are read.
        calc.compilePostSIR()

        Dim i As Integer
        Dim text As String = ESC.Value & "|cA" & ESC.Value & "|3CEmployee Post Send Item Removal Report" & vbCrLf & Format(Now, "g") & vbCrLf & vbCrLf
        If InStr(mConnString, "melratra_trainer") Then
            text &= vbCrLf & ESC.Value & "|cA*** TRAINING MODE ***" & vbCrLf & vbCrLf & ESC.Value & "|N"
        End If
        text += ESC.Value + "|N" + ESC.Value + "|bC" & ESC.Value & "|uC" & MakePrintString(My.Settings.register_chars, "Employee (#)", "Amount") & vbCrLf
        Dim numEmps As Integer
        Dim totalEmp As Integer = 0
        Dim totalAmount As Double = 0
        With calc
            numEmps = .numEmps
            For i = 0 To numEmps
                ' This mirrors the manager report but reads the per-employee arrays, so both
                ' reports draw on one compile of the same data.
                If Not IsNothing(.empNameArray(i)) And .todayEmpPostSIRArray(i) > 0 Then
                    text &= ESC.Value & "|N" & MakePrintString(My.Settings.register_chars, .empNameArray(i) & "(" & CStr(.todayEmpPostSIRCount(i)) & ")", Format(.todayEmpPostSIRArray(i), "c")) & vbCrLf
                    totalEmp += .todayEmpPostSIRCount(i)
                    totalAmount += .todayEmpPostSIRArray(i)
                End If
            Next
        End With

        text &= vbCrLf & ESC.Value & "|N" & ESC.Value & "|bC" & MakePrintString(My.Settings.register_chars, "Total(" & totalEmp & ")", Format(totalAmount, "c")) & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & ESC.Value & "|N"
        Return (text)
    End Function

End Class
