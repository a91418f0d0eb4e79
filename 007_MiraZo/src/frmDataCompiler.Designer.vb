<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataCompiler
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.bgworkerSalesData = New System.ComponentModel.BackgroundWorker()
        Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
        Me.cklstReports = New System.Windows.Forms.CheckedListBox()
        Me.checkAll = New System.Windows.Forms.CheckBox()
        Me.datetimeStart = New System.Windows.Forms.DateTimePicker()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.datetimeEnd = New System.Windows.Forms.DateTimePicker()
        Me.pgbarTotal = New System.Windows.Forms.ProgressBar()
        Me.pgbarCurrent = New System.Windows.Forms.ProgressBar()
        Me.lblTotalProgress = New System.Windows.Forms.Label()
        Me.lblCurrentReport = New System.Windows.Forms.Label()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.EventLog1 = New System.Diagnostics.EventLog()
        Me.txtboxResults = New System.Windows.Forms.TextBox()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.bgworkerGiftCards = New System.ComponentModel.BackgroundWorker()
        Me.bgworkerCatSales = New System.ComponentModel.BackgroundWorker()
        Me.bgworkerInsOuts = New System.ComponentModel.BackgroundWorker()
        Me.bgworkerFeesCollected = New System.ComponentModel.BackgroundWorker()
        Me.bgworkerPaymentMethod = New System.ComponentModel.BackgroundWorker()
        Me.bgworkerOrderMethod = New System.ComponentModel.BackgroundWorker()
        Me.bgworkerCompData = New System.ComponentModel.BackgroundWorker()
        Me.bgworkerPostRemovals = New System.ComponentModel.BackgroundWorker()
        Me.bgworkerPreRemovals = New System.ComponentModel.BackgroundWorker()
        Me.bgworkerAccountData = New System.ComponentModel.BackgroundWorker()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bgworkerSalesData
        '
        Me.bgworkerSalesData.WorkerReportsProgress = True
        '
        'tmrStart
        '
        Me.tmrStart.Enabled = True
        Me.tmrStart.Interval = 2000
        '
        'cklstReports
        '
        Me.cklstReports.FormattingEnabled = True
        Me.cklstReports.Items.AddRange(New Object() {"Compile Sales Data", "Compile Giftcard Data", "Compile Category Sales", "Compile Pasy Ins/Outs", "Compile Fees Collected", "Compile Payment Method Data", "Compile Order Method Data", "Compile Comp Data by Employee", "Compile Post-Send Item removal by Employee", "Compile Pre-Send Item Removal by Employee", "Compile Account Data"})
        Me.cklstReports.Location = New System.Drawing.Point(12, 35)
        Me.cklstReports.Margin = New System.Windows.Forms.Padding(5)
        Me.cklstReports.Name = "cklstReports"
        Me.cklstReports.Size = New System.Drawing.Size(249, 439)
        Me.cklstReports.TabIndex = 0
        '
        'checkAll
        '
        Me.checkAll.AutoSize = True
        Me.checkAll.Location = New System.Drawing.Point(13, 13)
        Me.checkAll.Name = "checkAll"
        Me.checkAll.Size = New System.Drawing.Size(60, 17)
        Me.checkAll.TabIndex = 1
        Me.checkAll.Text = "Run All"
        Me.checkAll.UseVisualStyleBackColor = True
        '
        'datetimeStart
        '
        Me.datetimeStart.Location = New System.Drawing.Point(269, 35)
        Me.datetimeStart.Name = "datetimeStart"
        Me.datetimeStart.Size = New System.Drawing.Size(200, 20)
        Me.datetimeStart.TabIndex = 2
        Me.datetimeStart.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(269, 13)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(53, 13)
        Me.lblStart.TabIndex = 3
        Me.lblStart.Text = "Start date"
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.Location = New System.Drawing.Point(475, 13)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(50, 13)
        Me.lblEnd.TabIndex = 5
        Me.lblEnd.Text = "End date"
        '
        'datetimeEnd
        '
        Me.datetimeEnd.Location = New System.Drawing.Point(475, 35)
        Me.datetimeEnd.Name = "datetimeEnd"
        Me.datetimeEnd.Size = New System.Drawing.Size(200, 20)
        Me.datetimeEnd.TabIndex = 4
        Me.datetimeEnd.Value = New Date(2014, 12, 31, 0, 0, 0, 0)
        '
        'pgbarTotal
        '
        Me.pgbarTotal.Location = New System.Drawing.Point(269, 109)
        Me.pgbarTotal.Name = "pgbarTotal"
        Me.pgbarTotal.Size = New System.Drawing.Size(406, 23)
        Me.pgbarTotal.TabIndex = 6
        '
        'pgbarCurrent
        '
        Me.pgbarCurrent.Location = New System.Drawing.Point(269, 151)
        Me.pgbarCurrent.Name = "pgbarCurrent"
        Me.pgbarCurrent.Size = New System.Drawing.Size(406, 23)
        Me.pgbarCurrent.TabIndex = 7
        '
        'lblTotalProgress
        '
        Me.lblTotalProgress.AutoSize = True
        Me.lblTotalProgress.Location = New System.Drawing.Point(272, 93)
        Me.lblTotalProgress.Name = "lblTotalProgress"
        Me.lblTotalProgress.Size = New System.Drawing.Size(78, 13)
        Me.lblTotalProgress.TabIndex = 8
        Me.lblTotalProgress.Text = "Total Progress:"
        '
        'lblCurrentReport
        '
        Me.lblCurrentReport.AutoSize = True
        Me.lblCurrentReport.Location = New System.Drawing.Point(272, 135)
        Me.lblCurrentReport.Name = "lblCurrentReport"
        Me.lblCurrentReport.Size = New System.Drawing.Size(123, 13)
        Me.lblCurrentReport.TabIndex = 9
        Me.lblCurrentReport.Text = "Current Report Progress:"
        '
        'btnRun
        '
        Me.btnRun.Enabled = False
        Me.btnRun.Location = New System.Drawing.Point(437, 180)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(75, 23)
        Me.btnRun.TabIndex = 10
        Me.btnRun.Text = "Compile Data"
        Me.btnRun.UseVisualStyleBackColor = True
        '
        'EventLog1
        '
        Me.EventLog1.SynchronizingObject = Me
        '
        'txtboxResults
        '
        Me.txtboxResults.Location = New System.Drawing.Point(272, 229)
        Me.txtboxResults.Multiline = True
        Me.txtboxResults.Name = "txtboxResults"
        Me.txtboxResults.Size = New System.Drawing.Size(400, 245)
        Me.txtboxResults.TabIndex = 11
        '
        'lblResults
        '
        Me.lblResults.AutoSize = True
        Me.lblResults.Location = New System.Drawing.Point(277, 213)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(45, 13)
        Me.lblResults.TabIndex = 12
        Me.lblResults.Text = "Results:"
        '
        'bgworkerGiftCards
        '
        Me.bgworkerGiftCards.WorkerReportsProgress = True
        '
        'bgworkerCatSales
        '
        Me.bgworkerCatSales.WorkerReportsProgress = True
        '
        'bgworkerInsOuts
        '
        Me.bgworkerInsOuts.WorkerReportsProgress = True
        '
        'bgworkerFeesCollected
        '
        Me.bgworkerFeesCollected.WorkerReportsProgress = True
        '
        'bgworkerPaymentMethod
        '
        Me.bgworkerPaymentMethod.WorkerReportsProgress = True
        '
        'bgworkerOrderMethod
        '
        Me.bgworkerOrderMethod.WorkerReportsProgress = True
        '
        'bgworkerCompData
        '
        Me.bgworkerCompData.WorkerReportsProgress = True
        '
        'bgworkerPostRemovals
        '
        Me.bgworkerPostRemovals.WorkerReportsProgress = True
        '
        'bgworkerPreRemovals
        '
        Me.bgworkerPreRemovals.WorkerReportsProgress = True
        '
        'bgworkerAccountData
        '
        Me.bgworkerAccountData.WorkerReportsProgress = True
        '
        'frmDataCompiler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 493)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.txtboxResults)
        Me.Controls.Add(Me.btnRun)
        Me.Controls.Add(Me.lblCurrentReport)
        Me.Controls.Add(Me.lblTotalProgress)
        Me.Controls.Add(Me.pgbarCurrent)
        Me.Controls.Add(Me.pgbarTotal)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.datetimeEnd)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.datetimeStart)
        Me.Controls.Add(Me.checkAll)
        Me.Controls.Add(Me.cklstReports)
        Me.Name = "frmDataCompiler"
        Me.Text = "Data Compiler GUI"
        Me.TopMost = True
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bgworkerSalesData As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrStart As System.Windows.Forms.Timer
    Friend WithEvents cklstReports As System.Windows.Forms.CheckedListBox
    Friend WithEvents checkAll As System.Windows.Forms.CheckBox
    Friend WithEvents datetimeStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents datetimeEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents pgbarTotal As System.Windows.Forms.ProgressBar
    Friend WithEvents pgbarCurrent As System.Windows.Forms.ProgressBar
    Friend WithEvents lblTotalProgress As System.Windows.Forms.Label
    Friend WithEvents lblCurrentReport As System.Windows.Forms.Label
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents txtboxResults As System.Windows.Forms.TextBox
    Friend WithEvents bgworkerGiftCards As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgworkerCatSales As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgworkerInsOuts As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgworkerFeesCollected As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgworkerPaymentMethod As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgworkerOrderMethod As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgworkerCompData As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgworkerPostRemovals As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgworkerPreRemovals As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgworkerAccountData As System.ComponentModel.BackgroundWorker
End Class
