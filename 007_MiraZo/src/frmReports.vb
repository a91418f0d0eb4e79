''' <summary>
''' Shows a menu of report buttons, sorted into sales, menu, promotion, inventory, customer and
''' labor panels, and opens the chosen report as a web page in the default browser. Each report
''' handler follows the same steps. It shows a modal frmPassword with a permission string, and stops
''' if that dialog does not return OK. It then builds a URL from serverPath and a fixed page path,
''' hands it to Process.Start, enables the main form's send-to-back timer and closes this form.
''' serverPath is filled once in the Load handler from the registry "server" value, so the report
''' handlers depend on Load having run. The category buttons only change which panel is on top, and
''' Button3 closes the form with an OK result.
''' </summary>
Public Class frmReports
    ''' <summary>
    ''' Reference to the main window, set by the caller before the form is shown. Every report
    ''' handler reads formMain.formLogin and formMain.tmrSendToBack, so a report click throws
    ''' NullReferenceException if this is still Nothing.
    ''' </summary>
    Public formMain As frmMain
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The fourth argument is the only one that varies in this form. It is "reports_sales" for
        ' the sales, menu, promotion, inventory and customer buttons, and "reports_labor" for the
        ' labor buttons. The other arguments are the same for every report.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        ' The dialog gets both the main form and that form's login form before ShowDialog runs, so
        ' it can work with them while it is open.
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        ' Using disposes the password dialog on both exits: the early Return when access is not
        ' granted, and the normal fall-through to the URL.
        Using frmPass
            ' Any result other than OK, such as Cancel or closing the box, returns before the URL
            ' is built, so no browser opens, the timer stays off and this form stays open.
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/dailyTransactionReport.sales.php?access=REPORT_ACCESS_KEY")
        ' Only switches the main form's timer on. What it does on its ticks is defined on the main
        ' form.
        formMain.tmrSendToBack.Enabled = True
        ' Closing without setting DialogResult makes a caller's ShowDialog return Cancel, even
        ' though a report was opened. Button3 is the only button that returns OK.
        Me.Close()
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Same gate as Button1. The page this button opens orders the hourly comparison by the
        ' time the transaction was entered.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/hourlySalesComparisonReportByTimeEntered.sales.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Counterpart of Button8: the same hourly comparison, ordered by the time the transaction
        ' was completed instead.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/hourlySalesComparisonReportByTimeTransactionCompleted.sales.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Hourly transaction listing, gated by the same "reports_sales" permission as the other
        ' sales buttons.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/hourlyTransactionReport.sales.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Full transaction report. After the dialog, the steps are the same as every other sales
        ' handler.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/transactionReport.sales.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Opens the per-terminal performance page from the sales panel.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/terminalPerformanceReport.sales.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' Per-table performance page. The gate, timer and close steps are unchanged.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/tablePerformanceReport.sales.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' This sales-panel button opens the same itemPerformanceReport.menu.php page as Button69
        ' on the menu panel. A change to that path has to be made in both handlers.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/itemPerformanceReport.menu.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' Opens the same categoryPerformanceReport.menu.php page as Button70, so the two handlers
        ' must be kept in step.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/categoryPerformanceReport.menu.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' Credit card detail page, behind the sales permission like the rest of this panel.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/creditCardDetailReport.sales.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Operations report, the last handler on the sales panel.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/operationsReport.sales.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    '--Menu 
    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        ' Menu panel handlers still pass "reports_sales", so the menu reports use the same
        ' permission as the sales reports.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/itemReport.menu.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button68.Click
        ' Item price listing from the menu panel.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/itemPriceReport.menu.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button69.Click
        ' Duplicate target of Button14, reached from the menu panel instead of the sales panel.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/itemPerformanceReport.menu.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button70.Click
        ' Duplicate target of Button15, reached from the menu panel.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/categoryPerformanceReport.menu.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    '--Promo
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        ' The single promotion report, coupon usage. It is also gated by "reports_sales" rather
        ' than a separate permission.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/couponUsageReport.promotion.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    '-- Inventory
    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        ' The inventory panel handlers also pass "reports_sales", so one permission opens both
        ' sales and inventory pages.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/currentMarketValueReport.inventory.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        ' Gain and loss page for inventory. Apart from the path, the steps are unchanged.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/gainAndLossReport.inventory.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        ' Retail markup page for inventory.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/retailMarkupReport.inventory.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        ' Theoretical-to-actual comparison page. The path is used exactly as written, and the web
        ' server must have a file with this name.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/theorecticalToActualComparisonReport.inventory.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        ' Cost report, the last inventory handler.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/costReport.inventory.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    '-- Customer
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        ' Unlike the reports/ pages, the customer pages sit directly in the application's web
        ' folder with flat names (reports_cust_*.php). Moving a page means editing the path in its
        ' own handler.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports_cust_loyalty.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        ' Customer performance page, also in the flat web folder and behind the sales permission.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports_cust_perf.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        ' Customer registration page, the last of the three customer handlers.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_sales", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports_cust_reg.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    '-- Labor / Employees
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' The labor handlers switch the permission string to "reports_labor", so this group is
        ' gated separately from every other panel.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/employeeHoursReport.employee.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Employee payroll page, behind the labor permission.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/employeePayrollReport.employee.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' Payroll income page, behind the same labor permission as its neighbours.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/employeePayrollIncomeReport.employee.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        ' Claimed tip page for employees.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/claimedTipReport.employee.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        ' Credit card tip page for employees.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/creditTipsReport.employee.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        ' Detail of removals made after sending, as named by the page. Its counterpart for
        ' removals before sending is Button25.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/postSendRemovalDetailReport.employee.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        ' Counterpart of Button24 for removals made before sending.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/preSendRemovalDetailReport.employee.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        ' Employee performance page, behind the labor permission.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/employeePerformanceReport.employee.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ' Manager performance page, the last labor handler in the reports/ folder.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports/managerPerformanceReport.employee.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Uses the labor permission but the flat page layout, like the customer reports:
        ' reports_fee_group.php sits in the web folder itself.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports_fee_group.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Weekly schedule page, also a flat-layout page behind the labor permission.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports_schedule_weekly.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Job schedule page, the last of the flat-layout labor pages.
        Dim frmPass As New frmPassword("View Report", 0, "", "reports_labor", True, "")
        frmPass.formMain = formMain
        frmPass.formLogin = formMain.formLogin
        Using frmPass
            If Not frmPass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return
            End If
        End Using
        Process.Start("http://" & serverPath & "/MELRATRA/reports_schedule_jobs.php?access=REPORT_ACCESS_KEY")
        formMain.tmrSendToBack.Enabled = True
        Me.Close()
    End Sub
    Private Sub c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c.Click
        ' The category panels overlap, and BringToFront only changes their z-order, so the chosen
        ' panel covers the others. Nothing is hidden or disposed, and each panel keeps its buttons
        ' while it is behind another.
        pnlSales.BringToFront()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Puts the labor panel on top. Its buttons are the ones that use the "reports_labor"
        ' permission.
        pnlEmployee.BringToFront()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Puts the inventory panel over the other panels.
        pnlInv.BringToFront()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Puts the customer panel on top. Its pages use the flat URL layout.
        pnlCustomer.BringToFront()
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Puts the promotion panel, with its single coupon report, on top.
        pnlPromo.BringToFront()
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Puts the menu panel on top. Two of its buttons open the same pages as two sales buttons.
        pnlMenu.BringToFront()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' This is the only path that sets a result, so a caller's ShowDialog returns OK here.
        ' After a report opens, the caller gets Cancel because those handlers close without
        ' setting one.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Host name shared by every report URL. It is Nothing until frmReports_Load runs and is never
    ''' changed afterwards.
    ''' </summary>
    Dim serverPath As String
    Private Sub frmReports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The registry reader is created on each load, so a changed "server" value is picked up
        ' the next time this form opens.
        Dim registryReader As New MELRATRA.RegistryReader
        ' The value is passed through CStr before the string checks below. Any missing-value
        ' handling is up to the registry reader.
        Dim serverName As String = CStr(registryReader.ReadValue("server"))
        ' The comma is tested before the backslash, and IndexOf finds the first match.
        ' "dbhost,1433" becomes "dbhost", and "a,b,c" becomes "a".
        If serverName.Contains(",") Then
            serverPath = serverName.Substring(0, serverName.IndexOf(","))
        ElseIf serverName.Contains("\") Then
            serverPath = serverName.Substring(0, serverName.IndexOf("\"))
        Else
            ' A plain value such as "dbhost" is used unchanged as the URL host.
            serverPath = serverName
        End If
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' InitializeComponent has to run first, because the background and theme calls work on the
        ' controls it creates. Called earlier, Me.Controls would still be empty.
        Call frmLogin.setFormBackground(Me, True)
        ' The theme is applied to Me.Controls once, at construction, so any controls added later
        ' do not get it from this call.
        Call frmLogin.applyTheme(Me.Controls)

    End Sub


End Class
